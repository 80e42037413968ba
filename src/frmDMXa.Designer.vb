Namespace GarviLin.Catalogue
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDMXa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDMXa))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabelTenEn = New System.Windows.Forms.Label()
        Me.txtTenEn = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbParentsID = New System.Windows.Forms.ComboBox()
        Me.LabelParent = New System.Windows.Forms.Label()
        Me.LabelTen = New System.Windows.Forms.Label()
        Me.LabelMa = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtMa = New System.Windows.Forms.TextBox()
        Me.txtTen = New System.Windows.Forms.TextBox()
        Me.DataGridViewDM = New System.Windows.Forms.DataGridView()
        Me.ID_xa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_xa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_xa_en = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID_huyen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cmbID_huyen = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbID_tinh = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolStrip.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridViewDM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.LabelTenEn)
        Me.GroupBox1.Controls.Add(Me.txtTenEn)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cmbParentsID)
        Me.GroupBox1.Controls.Add(Me.LabelParent)
        Me.GroupBox1.Controls.Add(Me.LabelTen)
        Me.GroupBox1.Controls.Add(Me.LabelMa)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtMa)
        Me.GroupBox1.Controls.Add(Me.txtTen)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'LabelTenEn
        '
        resources.ApplyResources(Me.LabelTenEn, "LabelTenEn")
        Me.LabelTenEn.Name = "LabelTenEn"
        '
        'txtTenEn
        '
        Me.txtTenEn.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtTenEn, "txtTenEn")
        Me.txtTenEn.Name = "txtTenEn"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'cmbParentsID
        '
        Me.cmbParentsID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbParentsID.FormattingEnabled = True
        resources.ApplyResources(Me.cmbParentsID, "cmbParentsID")
        Me.cmbParentsID.Name = "cmbParentsID"
        '
        'LabelParent
        '
        resources.ApplyResources(Me.LabelParent, "LabelParent")
        Me.LabelParent.Name = "LabelParent"
        '
        'LabelTen
        '
        resources.ApplyResources(Me.LabelTen, "LabelTen")
        Me.LabelTen.Name = "LabelTen"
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
        'txtMa
        '
        Me.txtMa.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtMa, "txtMa")
        Me.txtMa.Name = "txtMa"
        '
        'txtTen
        '
        Me.txtTen.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtTen, "txtTen")
        Me.txtTen.Name = "txtTen"
        '
        'DataGridViewDM
        '
        Me.DataGridViewDM.AllowUserToAddRows = False
        Me.DataGridViewDM.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.DataGridViewDM, "DataGridViewDM")
        Me.DataGridViewDM.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewDM.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_xa, Me.Ten_xa, Me.Ten_xa_en, Me.ID_huyen})
        Me.DataGridViewDM.Name = "DataGridViewDM"
        Me.DataGridViewDM.ReadOnly = True
        '
        'ID_xa
        '
        Me.ID_xa.DataPropertyName = "ID_xa"
        resources.ApplyResources(Me.ID_xa, "ID_xa")
        Me.ID_xa.Name = "ID_xa"
        Me.ID_xa.ReadOnly = True
        '
        'Ten_xa
        '
        Me.Ten_xa.DataPropertyName = "Ten_xa"
        resources.ApplyResources(Me.Ten_xa, "Ten_xa")
        Me.Ten_xa.Name = "Ten_xa"
        Me.Ten_xa.ReadOnly = True
        '
        'Ten_xa_en
        '
        Me.Ten_xa_en.DataPropertyName = "Ten_xa_en"
        resources.ApplyResources(Me.Ten_xa_en, "Ten_xa_en")
        Me.Ten_xa_en.Name = "Ten_xa_en"
        Me.Ten_xa_en.ReadOnly = True
        '
        'ID_huyen
        '
        Me.ID_huyen.DataPropertyName = "ID_huyen"
        resources.ApplyResources(Me.ID_huyen, "ID_huyen")
        Me.ID_huyen.Name = "ID_huyen"
        Me.ID_huyen.ReadOnly = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'cmbID_huyen
        '
        Me.cmbID_huyen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_huyen.FormattingEnabled = True
        resources.ApplyResources(Me.cmbID_huyen, "cmbID_huyen")
        Me.cmbID_huyen.Name = "cmbID_huyen"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'cmbID_tinh
        '
        Me.cmbID_tinh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_tinh.FormattingEnabled = True
        resources.ApplyResources(Me.cmbID_tinh, "cmbID_tinh")
        Me.cmbID_tinh.Name = "cmbID_tinh"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'frmDMXa
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmbID_tinh)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbID_huyen)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DataGridViewDM)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "frmDMXa"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridViewDM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridViewDM As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtMa As System.Windows.Forms.TextBox
    Friend WithEvents txtTen As System.Windows.Forms.TextBox
    Friend WithEvents LabelTen As System.Windows.Forms.Label
    Friend WithEvents LabelMa As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbParentsID As System.Windows.Forms.ComboBox
    Friend WithEvents LabelParent As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LabelTenEn As System.Windows.Forms.Label
    Friend WithEvents txtTenEn As System.Windows.Forms.TextBox
    Friend WithEvents cmbID_huyen As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbID_tinh As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ID_xa As DataGridViewTextBoxColumn
    Friend WithEvents Ten_xa As DataGridViewTextBoxColumn
    Friend WithEvents Ten_xa_en As DataGridViewTextBoxColumn
    Friend WithEvents ID_huyen As DataGridViewTextBoxColumn
End Class
End Namespace
