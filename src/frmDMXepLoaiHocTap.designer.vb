Namespace GarviLin.Catalogue
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDMXepLoaiHocTap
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDMXepLoaiHocTap))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridViewDM = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmbID_he = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.LabelMaEn = New System.Windows.Forms.Label()
        Me.txtMaEn = New System.Windows.Forms.TextBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LabelDenDiem = New System.Windows.Forms.Label()
        Me.txtDenDiem = New System.Windows.Forms.TextBox()
        Me.LabelTuDiem = New System.Windows.Forms.Label()
        Me.LabelMa = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtTen_xep_loai = New System.Windows.Forms.TextBox()
        Me.txtTuDiem = New System.Windows.Forms.TextBox()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cmbID_he_loc = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ID_xep_loai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Xep_loai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Xep_loai_en = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tu_diem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Den_diem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID_he = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridViewDM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridViewDM
        '
        Me.DataGridViewDM.AllowUserToAddRows = False
        Me.DataGridViewDM.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.DataGridViewDM, "DataGridViewDM")
        Me.DataGridViewDM.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewDM.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_xep_loai, Me.Xep_loai, Me.Xep_loai_en, Me.Tu_diem, Me.Den_diem, Me.ID_he})
        Me.DataGridViewDM.Name = "DataGridViewDM"
        Me.DataGridViewDM.ReadOnly = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.cmbID_he)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.LabelMaEn)
        Me.GroupBox1.Controls.Add(Me.txtMaEn)
        Me.GroupBox1.Controls.Add(Me.CheckBox2)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.LabelDenDiem)
        Me.GroupBox1.Controls.Add(Me.txtDenDiem)
        Me.GroupBox1.Controls.Add(Me.LabelTuDiem)
        Me.GroupBox1.Controls.Add(Me.LabelMa)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtTen_xep_loai)
        Me.GroupBox1.Controls.Add(Me.txtTuDiem)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'cmbID_he
        '
        Me.cmbID_he.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbID_he, "cmbID_he")
        Me.cmbID_he.Name = "cmbID_he"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'LabelMaEn
        '
        resources.ApplyResources(Me.LabelMaEn, "LabelMaEn")
        Me.LabelMaEn.Name = "LabelMaEn"
        '
        'txtMaEn
        '
        Me.txtMaEn.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtMaEn, "txtMaEn")
        Me.txtMaEn.Name = "txtMaEn"
        '
        'CheckBox2
        '
        resources.ApplyResources(Me.CheckBox2, "CheckBox2")
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'LabelDenDiem
        '
        resources.ApplyResources(Me.LabelDenDiem, "LabelDenDiem")
        Me.LabelDenDiem.Name = "LabelDenDiem"
        '
        'txtDenDiem
        '
        Me.txtDenDiem.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtDenDiem, "txtDenDiem")
        Me.txtDenDiem.Name = "txtDenDiem"
        '
        'LabelTuDiem
        '
        resources.ApplyResources(Me.LabelTuDiem, "LabelTuDiem")
        Me.LabelTuDiem.Name = "LabelTuDiem"
        '
        'LabelMa
        '
        resources.ApplyResources(Me.LabelMa, "LabelMa")
        Me.LabelMa.Name = "LabelMa"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'txtTen_xep_loai
        '
        Me.txtTen_xep_loai.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtTen_xep_loai, "txtTen_xep_loai")
        Me.txtTen_xep_loai.Name = "txtTen_xep_loai"
        '
        'txtTuDiem
        '
        Me.txtTuDiem.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtTuDiem, "txtTuDiem")
        Me.txtTuDiem.Name = "txtTuDiem"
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
        Me.cmdAdd.Image = Global.My.Resources.Resources.Add
        resources.ApplyResources(Me.cmdAdd, "cmdAdd")
        Me.cmdAdd.Name = "cmdAdd"
        '
        'cmdEdit
        '
        Me.cmdEdit.Image = Global.My.Resources.Resources.Edit
        resources.ApplyResources(Me.cmdEdit, "cmdEdit")
        Me.cmdEdit.Name = "cmdEdit"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = Global.My.Resources.Resources.Delete
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        Me.cmdDelete.Name = "cmdDelete"
        '
        'cmdClose
        '
        Me.cmdClose.Image = Global.My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'cmdSave
        '
        Me.cmdSave.Image = Global.My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdCancel
        '
        Me.cmdCancel.Image = Global.My.Resources.Resources.Cancel
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'cmbID_he_loc
        '
        Me.cmbID_he_loc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbID_he_loc, "cmbID_he_loc")
        Me.cmbID_he_loc.Name = "cmbID_he_loc"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Name = "Label20"
        '
        'ID_xep_loai
        '
        Me.ID_xep_loai.DataPropertyName = FieldID
        resources.ApplyResources(Me.ID_xep_loai, "ID_xep_loai")
        Me.ID_xep_loai.Name = "ID_xep_loai"
        Me.ID_xep_loai.ReadOnly = True
        '
        'Xep_loai
        '
        Me.Xep_loai.DataPropertyName = FieldMa
        resources.ApplyResources(Me.Xep_loai, "Xep_loai")
        Me.Xep_loai.Name = "Xep_loai"
        Me.Xep_loai.ReadOnly = True
        '
        'Xep_loai_en
        '
        Me.Xep_loai_en.DataPropertyName = FieldMaEn
        resources.ApplyResources(Me.Xep_loai_en, "Xep_loai_en")
        Me.Xep_loai_en.Name = "Xep_loai_en"
        Me.Xep_loai_en.ReadOnly = True
        '
        'Tu_diem
        '
        Me.Tu_diem.DataPropertyName = FieldTuDiem
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tu_diem.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Tu_diem, "Tu_diem")
        Me.Tu_diem.Name = "Tu_diem"
        Me.Tu_diem.ReadOnly = True
        '
        'Den_diem
        '
        Me.Den_diem.DataPropertyName = FieldDenDiem
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Den_diem.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Den_diem, "Den_diem")
        Me.Den_diem.Name = "Den_diem"
        Me.Den_diem.ReadOnly = True
        '
        'ID_he
        '
        Me.ID_he.DataPropertyName = "ID_he"
        resources.ApplyResources(Me.ID_he, "ID_he")
        Me.ID_he.Name = "ID_he"
        Me.ID_he.ReadOnly = True
        '
        'frmDMXepLoaiHocTap
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmbID_he_loc)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.DataGridViewDM)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Name = "frmDMXepLoaiHocTap"
        CType(Me.DataGridViewDM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridViewDM As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents LabelTuDiem As System.Windows.Forms.Label
    Friend WithEvents LabelMa As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtTen_xep_loai As System.Windows.Forms.TextBox
    Friend WithEvents txtTuDiem As System.Windows.Forms.TextBox
    Friend WithEvents LabelDenDiem As System.Windows.Forms.Label
    Friend WithEvents txtDenDiem As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LabelMaEn As System.Windows.Forms.Label
    Friend WithEvents txtMaEn As System.Windows.Forms.TextBox
    Friend WithEvents cmbID_he_loc As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmbID_he As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ID_xep_loai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Xep_loai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Xep_loai_en As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tu_diem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Den_diem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID_he As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
