Namespace GarviLin.Catalogue
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDMThanhPhanMonTheoHe
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub
	'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmddelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSo_TT As System.Windows.Forms.TextBox
    Friend WithEvents txtTy_le As System.Windows.Forms.TextBox
    Friend WithEvents txtTy_le_nhom As System.Windows.Forms.TextBox
    Friend WithEvents txtNhom_thanh_phan As System.Windows.Forms.TextBox
    Friend WithEvents grdThanhPhanMon As System.Windows.Forms.DataGridView
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkChon_mac_dinh As System.Windows.Forms.CheckBox
    Friend WithEvents cmbID_he As System.Windows.Forms.ComboBox
    Friend WithEvents cmbThanhPhanMon As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdSaoChep As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdXoaThanhPhan As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbID_he1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblSo_thanh_phan As System.Windows.Forms.Label
    Friend WithEvents STT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ky_hieu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_thanh_phan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ty_le As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ty_le_nhom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nhom_thanh_phan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_he As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chon_mac_dinh As System.Windows.Forms.DataGridViewCheckBoxColumn
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDMThanhPhanMonTheoHe))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.cmdSaoChep = New System.Windows.Forms.ToolStripButton()
        Me.cmddelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdXoaThanhPhan = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtSo_TT = New System.Windows.Forms.TextBox()
        Me.txtTy_le = New System.Windows.Forms.TextBox()
        Me.txtTy_le_nhom = New System.Windows.Forms.TextBox()
        Me.txtNhom_thanh_phan = New System.Windows.Forms.TextBox()
        Me.grdThanhPhanMon = New System.Windows.Forms.DataGridView()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkChon_mac_dinh = New System.Windows.Forms.CheckBox()
        Me.cmbThanhPhanMon = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbID_he = New System.Windows.Forms.ComboBox()
        Me.cmbID_he1 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblSo_thanh_phan = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.STT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ky_hieu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_thanh_phan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ty_le = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ty_le_nhom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nhom_thanh_phan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_he = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chon_mac_dinh = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdThanhPhanMon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdSave, Me.cmdEdit, Me.cmdCancel, Me.cmdSaoChep, Me.cmddelete, Me.cmdXoaThanhPhan, Me.cmdClose})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'cmdAdd
        '
        resources.ApplyResources(Me.cmdAdd, "cmdAdd")
        Me.cmdAdd.Image = My.Resources.Resources.Add
        Me.cmdAdd.Name = "cmdAdd"
        '
        'cmdSave
        '
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdEdit
        '
        resources.ApplyResources(Me.cmdEdit, "cmdEdit")
        Me.cmdEdit.Image = My.Resources.Resources.Edit
        Me.cmdEdit.Name = "cmdEdit"
        '
        'cmdCancel
        '
        Me.cmdCancel.Image = My.Resources.Resources.Cancel
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'cmdSaoChep
        '
        resources.ApplyResources(Me.cmdSaoChep, "cmdSaoChep")
        Me.cmdSaoChep.Image = My.Resources.Resources.Add
        Me.cmdSaoChep.Name = "cmdSaoChep"
        '
        'cmddelete
        '
        resources.ApplyResources(Me.cmddelete, "cmddelete")
        Me.cmddelete.Image = My.Resources.Resources.Delete
        Me.cmddelete.Name = "cmddelete"
        '
        'cmdXoaThanhPhan
        '
        resources.ApplyResources(Me.cmdXoaThanhPhan, "cmdXoaThanhPhan")
        Me.cmdXoaThanhPhan.Image = My.Resources.Resources.Delete
        Me.cmdXoaThanhPhan.Name = "cmdXoaThanhPhan"
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Image = My.Resources.Resources.Close
        Me.cmdClose.Name = "cmdClose"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'txtSo_TT
        '
        resources.ApplyResources(Me.txtSo_TT, "txtSo_TT")
        Me.txtSo_TT.Name = "txtSo_TT"
        '
        'txtTy_le
        '
        resources.ApplyResources(Me.txtTy_le, "txtTy_le")
        Me.txtTy_le.Name = "txtTy_le"
        '
        'txtTy_le_nhom
        '
        resources.ApplyResources(Me.txtTy_le_nhom, "txtTy_le_nhom")
        Me.txtTy_le_nhom.Name = "txtTy_le_nhom"
        '
        'txtNhom_thanh_phan
        '
        resources.ApplyResources(Me.txtNhom_thanh_phan, "txtNhom_thanh_phan")
        Me.txtNhom_thanh_phan.Name = "txtNhom_thanh_phan"
        '
        'grdThanhPhanMon
        '
        Me.grdThanhPhanMon.AllowUserToAddRows = False
        Me.grdThanhPhanMon.AllowUserToDeleteRows = False
        Me.grdThanhPhanMon.AllowUserToResizeColumns = False
        Me.grdThanhPhanMon.AllowUserToResizeRows = False
        resources.ApplyResources(Me.grdThanhPhanMon, "grdThanhPhanMon")
        Me.grdThanhPhanMon.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdThanhPhanMon.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.STT, Me.Ky_hieu, Me.Ten_thanh_phan, Me.Ty_le, Me.Ty_le_nhom, Me.Nhom_thanh_phan, Me.Ten_he, Me.Chon_mac_dinh})
        Me.grdThanhPhanMon.Name = "grdThanhPhanMon"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'chkChon_mac_dinh
        '
        resources.ApplyResources(Me.chkChon_mac_dinh, "chkChon_mac_dinh")
        Me.chkChon_mac_dinh.BackColor = System.Drawing.Color.Transparent
        Me.chkChon_mac_dinh.Name = "chkChon_mac_dinh"
        Me.chkChon_mac_dinh.UseVisualStyleBackColor = False
        '
        'cmbThanhPhanMon
        '
        Me.cmbThanhPhanMon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbThanhPhanMon, "cmbThanhPhanMon")
        Me.cmbThanhPhanMon.Name = "cmbThanhPhanMon"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Name = "Label5"
        '
        'cmbID_he
        '
        Me.cmbID_he.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbID_he, "cmbID_he")
        Me.cmbID_he.Name = "cmbID_he"
        '
        'cmbID_he1
        '
        Me.cmbID_he1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbID_he1, "cmbID_he1")
        Me.cmbID_he1.Name = "cmbID_he1"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Name = "Label8"
        '
        'lblSo_thanh_phan
        '
        resources.ApplyResources(Me.lblSo_thanh_phan, "lblSo_thanh_phan")
        Me.lblSo_thanh_phan.BackColor = System.Drawing.Color.Transparent
        Me.lblSo_thanh_phan.ForeColor = System.Drawing.Color.Red
        Me.lblSo_thanh_phan.Name = "lblSo_thanh_phan"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Name = "Label10"
        '
        'STT
        '
        Me.STT.DataPropertyName = "STT"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.STT.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.STT, "STT")
        Me.STT.Name = "STT"
        '
        'Ky_hieu
        '
        Me.Ky_hieu.DataPropertyName = "Ky_hieu"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ky_hieu.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Ky_hieu, "Ky_hieu")
        Me.Ky_hieu.Name = "Ky_hieu"
        '
        'Ten_thanh_phan
        '
        Me.Ten_thanh_phan.DataPropertyName = "Ten_thanh_phan"
        resources.ApplyResources(Me.Ten_thanh_phan, "Ten_thanh_phan")
        Me.Ten_thanh_phan.Name = "Ten_thanh_phan"
        '
        'Ty_le
        '
        Me.Ty_le.DataPropertyName = "Ty_le"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ty_le.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Ty_le, "Ty_le")
        Me.Ty_le.Name = "Ty_le"
        '
        'Ty_le_nhom
        '
        Me.Ty_le_nhom.DataPropertyName = "Ty_le_nhom"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ty_le_nhom.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Ty_le_nhom, "Ty_le_nhom")
        Me.Ty_le_nhom.Name = "Ty_le_nhom"
        '
        'Nhom_thanh_phan
        '
        Me.Nhom_thanh_phan.DataPropertyName = "Nhom_thanh_phan"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Nhom_thanh_phan.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Nhom_thanh_phan, "Nhom_thanh_phan")
        Me.Nhom_thanh_phan.Name = "Nhom_thanh_phan"
        '
        'Ten_he
        '
        Me.Ten_he.DataPropertyName = "Ten_he"
        resources.ApplyResources(Me.Ten_he, "Ten_he")
        Me.Ten_he.Name = "Ten_he"
        '
        'Chon_mac_dinh
        '
        Me.Chon_mac_dinh.DataPropertyName = "Chon_mac_dinh"
        resources.ApplyResources(Me.Chon_mac_dinh, "Chon_mac_dinh")
        Me.Chon_mac_dinh.Name = "Chon_mac_dinh"
        '
        'frmDMThanhPhanMonTheoHe
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblSo_thanh_phan)
        Me.Controls.Add(Me.cmbID_he1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmbID_he)
        Me.Controls.Add(Me.cmbThanhPhanMon)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grdThanhPhanMon)
        Me.Controls.Add(Me.txtNhom_thanh_phan)
        Me.Controls.Add(Me.txtTy_le_nhom)
        Me.Controls.Add(Me.txtTy_le)
        Me.Controls.Add(Me.txtSo_TT)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.chkChon_mac_dinh)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.KeyPreview = True
        Me.Name = "frmDMThanhPhanMonTheoHe"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdThanhPhanMon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
End Namespace
