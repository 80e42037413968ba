Namespace GarviLin.Catalogue
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDMHeDaoTao
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDMHeDaoTao))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.DataGridViewDM = New System.Windows.Forms.DataGridView
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.txtTen = New System.Windows.Forms.TextBox
        Me.txtMa = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.LabelMa = New System.Windows.Forms.Label
        Me.LabelTen = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LabelHinh_thuc_dao_tao_en = New System.Windows.Forms.Label
        Me.txtHinh_thuc_dao_tao_en = New System.Windows.Forms.TextBox
        Me.LabelHinh_thuc_dao_tao = New System.Windows.Forms.Label
        Me.txtHinh_thuc_dao_tao = New System.Windows.Forms.TextBox
        Me.LabelBac_dao_tao_en = New System.Windows.Forms.Label
        Me.txtBac_dao_tao_en = New System.Windows.Forms.TextBox
        Me.LabelBac_dao_tao = New System.Windows.Forms.Label
        Me.txtBac_dao_tao = New System.Windows.Forms.TextBox
        Me.LabelQuyChe = New System.Windows.Forms.Label
        Me.txtQuyChe = New System.Windows.Forms.TextBox
        Me.txtTenEn = New System.Windows.Forms.TextBox
        Me.LabelTenEn = New System.Windows.Forms.Label
        Me.ID_he = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma_he = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_he = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_he_en = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Quy_che = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_bac_dao_tao = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_bac_dao_tao_en = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Hinh_thuc_dao_tao = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Hinh_thuc_dao_tao_en = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.DataGridViewDM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridViewDM
        '
        Me.DataGridViewDM.AllowUserToAddRows = False
        Me.DataGridViewDM.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.DataGridViewDM, "DataGridViewDM")
        Me.DataGridViewDM.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewDM.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_he, Me.Ma_he, Me.Ten_he, Me.Ten_he_en, Me.Quy_che, Me.Ten_bac_dao_tao, Me.Ten_bac_dao_tao_en, Me.Hinh_thuc_dao_tao, Me.Hinh_thuc_dao_tao_en})
        Me.DataGridViewDM.Name = "DataGridViewDM"
        Me.DataGridViewDM.ReadOnly = True
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdDelete, Me.cmdClose, Me.cmdSave, Me.cmdCancel})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = My.Resources.Resources.Add
        resources.ApplyResources(Me.cmdAdd, "cmdAdd")
        Me.cmdAdd.Name = "cmdAdd"
        '
        'cmdEdit
        '
        Me.cmdEdit.Image = My.Resources.Resources.Edit
        resources.ApplyResources(Me.cmdEdit, "cmdEdit")
        Me.cmdEdit.Name = "cmdEdit"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        Me.cmdDelete.Name = "cmdDelete"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdCancel
        '
        Me.cmdCancel.Image = My.Resources.Resources.Cancel
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'txtTen
        '
        Me.txtTen.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtTen, "txtTen")
        Me.txtTen.Name = "txtTen"
        '
        'txtMa
        '
        Me.txtMa.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtMa, "txtMa")
        Me.txtMa.Name = "txtMa"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'LabelMa
        '
        resources.ApplyResources(Me.LabelMa, "LabelMa")
        Me.LabelMa.BackColor = System.Drawing.Color.Transparent
        Me.LabelMa.Name = "LabelMa"
        '
        'LabelTen
        '
        resources.ApplyResources(Me.LabelTen, "LabelTen")
        Me.LabelTen.BackColor = System.Drawing.Color.Transparent
        Me.LabelTen.Name = "LabelTen"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.LabelHinh_thuc_dao_tao_en)
        Me.GroupBox1.Controls.Add(Me.txtHinh_thuc_dao_tao_en)
        Me.GroupBox1.Controls.Add(Me.LabelHinh_thuc_dao_tao)
        Me.GroupBox1.Controls.Add(Me.txtHinh_thuc_dao_tao)
        Me.GroupBox1.Controls.Add(Me.LabelBac_dao_tao_en)
        Me.GroupBox1.Controls.Add(Me.txtBac_dao_tao_en)
        Me.GroupBox1.Controls.Add(Me.LabelBac_dao_tao)
        Me.GroupBox1.Controls.Add(Me.txtBac_dao_tao)
        Me.GroupBox1.Controls.Add(Me.LabelQuyChe)
        Me.GroupBox1.Controls.Add(Me.txtQuyChe)
        Me.GroupBox1.Controls.Add(Me.txtTenEn)
        Me.GroupBox1.Controls.Add(Me.LabelTen)
        Me.GroupBox1.Controls.Add(Me.LabelMa)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtMa)
        Me.GroupBox1.Controls.Add(Me.txtTen)
        Me.GroupBox1.Controls.Add(Me.LabelTenEn)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'LabelHinh_thuc_dao_tao_en
        '
        resources.ApplyResources(Me.LabelHinh_thuc_dao_tao_en, "LabelHinh_thuc_dao_tao_en")
        Me.LabelHinh_thuc_dao_tao_en.BackColor = System.Drawing.Color.Transparent
        Me.LabelHinh_thuc_dao_tao_en.Name = "LabelHinh_thuc_dao_tao_en"
        '
        'txtHinh_thuc_dao_tao_en
        '
        Me.txtHinh_thuc_dao_tao_en.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtHinh_thuc_dao_tao_en, "txtHinh_thuc_dao_tao_en")
        Me.txtHinh_thuc_dao_tao_en.Name = "txtHinh_thuc_dao_tao_en"
        '
        'LabelHinh_thuc_dao_tao
        '
        resources.ApplyResources(Me.LabelHinh_thuc_dao_tao, "LabelHinh_thuc_dao_tao")
        Me.LabelHinh_thuc_dao_tao.BackColor = System.Drawing.Color.Transparent
        Me.LabelHinh_thuc_dao_tao.Name = "LabelHinh_thuc_dao_tao"
        '
        'txtHinh_thuc_dao_tao
        '
        Me.txtHinh_thuc_dao_tao.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtHinh_thuc_dao_tao, "txtHinh_thuc_dao_tao")
        Me.txtHinh_thuc_dao_tao.Name = "txtHinh_thuc_dao_tao"
        '
        'LabelBac_dao_tao_en
        '
        resources.ApplyResources(Me.LabelBac_dao_tao_en, "LabelBac_dao_tao_en")
        Me.LabelBac_dao_tao_en.BackColor = System.Drawing.Color.Transparent
        Me.LabelBac_dao_tao_en.Name = "LabelBac_dao_tao_en"
        '
        'txtBac_dao_tao_en
        '
        Me.txtBac_dao_tao_en.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtBac_dao_tao_en, "txtBac_dao_tao_en")
        Me.txtBac_dao_tao_en.Name = "txtBac_dao_tao_en"
        '
        'LabelBac_dao_tao
        '
        resources.ApplyResources(Me.LabelBac_dao_tao, "LabelBac_dao_tao")
        Me.LabelBac_dao_tao.BackColor = System.Drawing.Color.Transparent
        Me.LabelBac_dao_tao.Name = "LabelBac_dao_tao"
        '
        'txtBac_dao_tao
        '
        Me.txtBac_dao_tao.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtBac_dao_tao, "txtBac_dao_tao")
        Me.txtBac_dao_tao.Name = "txtBac_dao_tao"
        '
        'LabelQuyChe
        '
        resources.ApplyResources(Me.LabelQuyChe, "LabelQuyChe")
        Me.LabelQuyChe.BackColor = System.Drawing.Color.Transparent
        Me.LabelQuyChe.Name = "LabelQuyChe"
        '
        'txtQuyChe
        '
        Me.txtQuyChe.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtQuyChe, "txtQuyChe")
        Me.txtQuyChe.Name = "txtQuyChe"
        '
        'txtTenEn
        '
        Me.txtTenEn.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtTenEn, "txtTenEn")
        Me.txtTenEn.Name = "txtTenEn"
        '
        'LabelTenEn
        '
        resources.ApplyResources(Me.LabelTenEn, "LabelTenEn")
        Me.LabelTenEn.BackColor = System.Drawing.Color.Transparent
        Me.LabelTenEn.Name = "LabelTenEn"
        '
        'ID_he
        '
        Me.ID_he.DataPropertyName = "ID_he"
        resources.ApplyResources(Me.ID_he, "ID_he")
        Me.ID_he.Name = "ID_he"
        Me.ID_he.ReadOnly = True
        '
        'Ma_he
        '
        Me.Ma_he.DataPropertyName = "Ma_he"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_he.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.Ma_he, "Ma_he")
        Me.Ma_he.Name = "Ma_he"
        Me.Ma_he.ReadOnly = True
        '
        'Ten_he
        '
        Me.Ten_he.DataPropertyName = "Ten_he"
        resources.ApplyResources(Me.Ten_he, "Ten_he")
        Me.Ten_he.Name = "Ten_he"
        Me.Ten_he.ReadOnly = True
        '
        'Ten_he_en
        '
        Me.Ten_he_en.DataPropertyName = "Ten_he_en"
        resources.ApplyResources(Me.Ten_he_en, "Ten_he_en")
        Me.Ten_he_en.Name = "Ten_he_en"
        Me.Ten_he_en.ReadOnly = True
        '
        'Quy_che
        '
        Me.Quy_che.DataPropertyName = "Quy_che"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Quy_che.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Quy_che, "Quy_che")
        Me.Quy_che.Name = "Quy_che"
        Me.Quy_che.ReadOnly = True
        '
        'Ten_bac_dao_tao
        '
        Me.Ten_bac_dao_tao.DataPropertyName = "Ten_bac_dao_tao"
        resources.ApplyResources(Me.Ten_bac_dao_tao, "Ten_bac_dao_tao")
        Me.Ten_bac_dao_tao.Name = "Ten_bac_dao_tao"
        Me.Ten_bac_dao_tao.ReadOnly = True
        '
        'Ten_bac_dao_tao_en
        '
        Me.Ten_bac_dao_tao_en.DataPropertyName = "Ten_bac_dao_tao_en"
        resources.ApplyResources(Me.Ten_bac_dao_tao_en, "Ten_bac_dao_tao_en")
        Me.Ten_bac_dao_tao_en.Name = "Ten_bac_dao_tao_en"
        Me.Ten_bac_dao_tao_en.ReadOnly = True
        '
        'Hinh_thuc_dao_tao
        '
        Me.Hinh_thuc_dao_tao.DataPropertyName = "Hinh_thuc_dao_tao"
        resources.ApplyResources(Me.Hinh_thuc_dao_tao, "Hinh_thuc_dao_tao")
        Me.Hinh_thuc_dao_tao.Name = "Hinh_thuc_dao_tao"
        Me.Hinh_thuc_dao_tao.ReadOnly = True
        '
        'Hinh_thuc_dao_tao_en
        '
        Me.Hinh_thuc_dao_tao_en.DataPropertyName = "Hinh_thuc_dao_tao_en"
        resources.ApplyResources(Me.Hinh_thuc_dao_tao_en, "Hinh_thuc_dao_tao_en")
        Me.Hinh_thuc_dao_tao_en.Name = "Hinh_thuc_dao_tao_en"
        Me.Hinh_thuc_dao_tao_en.ReadOnly = True
        '
        'frmDMHeDaoTao
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataGridViewDM)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Name = "frmDMHeDaoTao"
        CType(Me.DataGridViewDM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridViewDM As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelTen As System.Windows.Forms.Label
    Friend WithEvents LabelMa As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtMa As System.Windows.Forms.TextBox
    Friend WithEvents txtTen As System.Windows.Forms.TextBox
    Friend WithEvents txtTenEn As System.Windows.Forms.TextBox
    Friend WithEvents LabelTenEn As System.Windows.Forms.Label
    Friend WithEvents LabelQuyChe As System.Windows.Forms.Label
    Friend WithEvents txtQuyChe As System.Windows.Forms.TextBox
    Friend WithEvents LabelHinh_thuc_dao_tao_en As System.Windows.Forms.Label
    Friend WithEvents txtHinh_thuc_dao_tao_en As System.Windows.Forms.TextBox
    Friend WithEvents LabelHinh_thuc_dao_tao As System.Windows.Forms.Label
    Friend WithEvents txtHinh_thuc_dao_tao As System.Windows.Forms.TextBox
    Friend WithEvents LabelBac_dao_tao_en As System.Windows.Forms.Label
    Friend WithEvents txtBac_dao_tao_en As System.Windows.Forms.TextBox
    Friend WithEvents LabelBac_dao_tao As System.Windows.Forms.Label
    Friend WithEvents txtBac_dao_tao As System.Windows.Forms.TextBox
    Friend WithEvents ID_he As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_he As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_he As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_he_en As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Quy_che As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_bac_dao_tao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_bac_dao_tao_en As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hinh_thuc_dao_tao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hinh_thuc_dao_tao_en As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
