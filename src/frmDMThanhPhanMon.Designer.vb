Namespace GarviLin.Catalogue
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDMThanhPhanMon
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDMThanhPhanMon))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton
        Me.cmddelete = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkChuyen_can = New System.Windows.Forms.CheckBox
        Me.txtSo_TT = New System.Windows.Forms.TextBox
        Me.txtKy_hieu = New System.Windows.Forms.TextBox
        Me.txtTen_TP = New System.Windows.Forms.TextBox
        Me.txtTy_le = New System.Windows.Forms.TextBox
        Me.txtTy_le_nhom = New System.Windows.Forms.TextBox
        Me.txtNhom_thanh_phan = New System.Windows.Forms.TextBox
        Me.grdThanhPhanMon = New System.Windows.Forms.DataGridView
        Me.STT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ky_hieu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_thanh_phan = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ty_le = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ty_le_nhom = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nhom_thanh_phan = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Chuyen_can = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Chon_mac_dinh = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Thuc_hanh = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.chkChon_mac_dinh = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkThuc_hanh = New System.Windows.Forms.CheckBox
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdThanhPhanMon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmddelete, Me.cmdClose, Me.cmdSave, Me.cmdCancel})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'cmdAdd
        '
        resources.ApplyResources(Me.cmdAdd, "cmdAdd")
        Me.cmdAdd.Image = My.Resources.Resources.Add
        Me.cmdAdd.Name = "cmdAdd"
        '
        'cmdEdit
        '
        resources.ApplyResources(Me.cmdEdit, "cmdEdit")
        Me.cmdEdit.Image = My.Resources.Resources.Edit
        Me.cmdEdit.Name = "cmdEdit"
        '
        'cmddelete
        '
        resources.ApplyResources(Me.cmddelete, "cmddelete")
        Me.cmddelete.Image = My.Resources.Resources.Delete
        Me.cmddelete.Name = "cmddelete"
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Image = My.Resources.Resources.Close
        Me.cmdClose.Name = "cmdClose"
        '
        'cmdSave
        '
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdCancel
        '
        Me.cmdCancel.Image = My.Resources.Resources.Cancel
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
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
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Name = "Label5"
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
        'chkChuyen_can
        '
        resources.ApplyResources(Me.chkChuyen_can, "chkChuyen_can")
        Me.chkChuyen_can.BackColor = System.Drawing.Color.Transparent
        Me.chkChuyen_can.Name = "chkChuyen_can"
        Me.chkChuyen_can.UseVisualStyleBackColor = False
        '
        'txtSo_TT
        '
        resources.ApplyResources(Me.txtSo_TT, "txtSo_TT")
        Me.txtSo_TT.Name = "txtSo_TT"
        '
        'txtKy_hieu
        '
        resources.ApplyResources(Me.txtKy_hieu, "txtKy_hieu")
        Me.txtKy_hieu.Name = "txtKy_hieu"
        '
        'txtTen_TP
        '
        resources.ApplyResources(Me.txtTen_TP, "txtTen_TP")
        Me.txtTen_TP.Name = "txtTen_TP"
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
        Me.grdThanhPhanMon.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.STT, Me.Ky_hieu, Me.Ten_thanh_phan, Me.Ty_le, Me.Ty_le_nhom, Me.Nhom_thanh_phan, Me.Chuyen_can, Me.Chon_mac_dinh, Me.Thuc_hanh})
        Me.grdThanhPhanMon.Name = "grdThanhPhanMon"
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
        resources.ApplyResources(Me.Nhom_thanh_phan, "Nhom_thanh_phan")
        Me.Nhom_thanh_phan.Name = "Nhom_thanh_phan"
        '
        'Chuyen_can
        '
        Me.Chuyen_can.DataPropertyName = "Chuyen_can"
        resources.ApplyResources(Me.Chuyen_can, "Chuyen_can")
        Me.Chuyen_can.Name = "Chuyen_can"
        '
        'Chon_mac_dinh
        '
        Me.Chon_mac_dinh.DataPropertyName = "Chon_mac_dinh"
        resources.ApplyResources(Me.Chon_mac_dinh, "Chon_mac_dinh")
        Me.Chon_mac_dinh.Name = "Chon_mac_dinh"
        '
        'Thuc_hanh
        '
        Me.Thuc_hanh.DataPropertyName = "Thuc_hanh"
        resources.ApplyResources(Me.Thuc_hanh, "Thuc_hanh")
        Me.Thuc_hanh.Name = "Thuc_hanh"
        '
        'chkChon_mac_dinh
        '
        resources.ApplyResources(Me.chkChon_mac_dinh, "chkChon_mac_dinh")
        Me.chkChon_mac_dinh.BackColor = System.Drawing.Color.Transparent
        Me.chkChon_mac_dinh.Name = "chkChon_mac_dinh"
        Me.chkChon_mac_dinh.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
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
        'chkThuc_hanh
        '
        resources.ApplyResources(Me.chkThuc_hanh, "chkThuc_hanh")
        Me.chkThuc_hanh.BackColor = System.Drawing.Color.Transparent
        Me.chkThuc_hanh.Name = "chkThuc_hanh"
        Me.chkThuc_hanh.UseVisualStyleBackColor = False
        '
        'frmDMThanhPhanMon
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.chkThuc_hanh)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grdThanhPhanMon)
        Me.Controls.Add(Me.txtNhom_thanh_phan)
        Me.Controls.Add(Me.txtTy_le_nhom)
        Me.Controls.Add(Me.txtTy_le)
        Me.Controls.Add(Me.txtTen_TP)
        Me.Controls.Add(Me.txtKy_hieu)
        Me.Controls.Add(Me.txtSo_TT)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.chkChon_mac_dinh)
        Me.Controls.Add(Me.chkChuyen_can)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label8)
        Me.Name = "frmDMThanhPhanMon"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdThanhPhanMon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmddelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkChuyen_can As System.Windows.Forms.CheckBox
    Friend WithEvents txtSo_TT As System.Windows.Forms.TextBox
    Friend WithEvents txtKy_hieu As System.Windows.Forms.TextBox
    Friend WithEvents txtTen_TP As System.Windows.Forms.TextBox
    Friend WithEvents txtTy_le As System.Windows.Forms.TextBox
    Friend WithEvents txtTy_le_nhom As System.Windows.Forms.TextBox
    Friend WithEvents txtNhom_thanh_phan As System.Windows.Forms.TextBox
    Friend WithEvents grdThanhPhanMon As System.Windows.Forms.DataGridView
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkChon_mac_dinh As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkThuc_hanh As System.Windows.Forms.CheckBox
    Friend WithEvents STT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ky_hieu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_thanh_phan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ty_le As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ty_le_nhom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nhom_thanh_phan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuyen_can As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Chon_mac_dinh As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Thuc_hanh As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
End Namespace
