Namespace GarviLin.Catalogue
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDMLoaiGiayTo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDMLoaiGiayTo))
        Me.DataGridViewDM = New System.Windows.Forms.DataGridView
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmbID_phong_ban = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbID_he = New System.Windows.Forms.ComboBox
        Me.labHe = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblNhom = New System.Windows.Forms.Label
        Me.txtNhom = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblSTT = New System.Windows.Forms.Label
        Me.txtSTT = New System.Windows.Forms.TextBox
        Me.chkChon = New System.Windows.Forms.CheckBox
        Me.chkBat_buoc = New System.Windows.Forms.CheckBox
        Me.LabelGhi_chu = New System.Windows.Forms.Label
        Me.txtGhi_chu = New System.Windows.Forms.TextBox
        Me.LabelTen = New System.Windows.Forms.Label
        Me.LabelMa = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtMa = New System.Windows.Forms.TextBox
        Me.txtTen = New System.Windows.Forms.TextBox
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.chkTuyen_sinh = New System.Windows.Forms.CheckBox
        Me.ID_giay_to = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ID_phong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ID_he = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_he = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma_giay_To = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_giay_to = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Bat_buoc = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Mac_dinh = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Tuyen_sinh = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.STT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nhom = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ghi_chu = New System.Windows.Forms.DataGridViewTextBoxColumn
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
        Me.DataGridViewDM.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_giay_to, Me.ID_phong, Me.ID_he, Me.Ten_he, Me.Ma_giay_To, Me.Ten_giay_to, Me.Bat_buoc, Me.Mac_dinh, Me.Tuyen_sinh, Me.STT, Me.Nhom, Me.Ghi_chu})
        Me.DataGridViewDM.Name = "DataGridViewDM"
        Me.DataGridViewDM.ReadOnly = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.chkTuyen_sinh)
        Me.GroupBox1.Controls.Add(Me.cmbID_phong_ban)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmbID_he)
        Me.GroupBox1.Controls.Add(Me.labHe)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.lblNhom)
        Me.GroupBox1.Controls.Add(Me.txtNhom)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lblSTT)
        Me.GroupBox1.Controls.Add(Me.txtSTT)
        Me.GroupBox1.Controls.Add(Me.chkChon)
        Me.GroupBox1.Controls.Add(Me.chkBat_buoc)
        Me.GroupBox1.Controls.Add(Me.LabelGhi_chu)
        Me.GroupBox1.Controls.Add(Me.txtGhi_chu)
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
        'cmbID_phong_ban
        '
        Me.cmbID_phong_ban.FormattingEnabled = True
        resources.ApplyResources(Me.cmbID_phong_ban, "cmbID_phong_ban")
        Me.cmbID_phong_ban.Name = "cmbID_phong_ban"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'cmbID_he
        '
        Me.cmbID_he.FormattingEnabled = True
        resources.ApplyResources(Me.cmbID_he, "cmbID_he")
        Me.cmbID_he.Name = "cmbID_he"
        '
        'labHe
        '
        resources.ApplyResources(Me.labHe, "labHe")
        Me.labHe.Name = "labHe"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'lblNhom
        '
        resources.ApplyResources(Me.lblNhom, "lblNhom")
        Me.lblNhom.Name = "lblNhom"
        '
        'txtNhom
        '
        Me.txtNhom.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtNhom, "txtNhom")
        Me.txtNhom.Name = "txtNhom"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblSTT
        '
        resources.ApplyResources(Me.lblSTT, "lblSTT")
        Me.lblSTT.Name = "lblSTT"
        '
        'txtSTT
        '
        Me.txtSTT.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtSTT, "txtSTT")
        Me.txtSTT.Name = "txtSTT"
        '
        'chkChon
        '
        resources.ApplyResources(Me.chkChon, "chkChon")
        Me.chkChon.Name = "chkChon"
        Me.chkChon.UseVisualStyleBackColor = True
        '
        'chkBat_buoc
        '
        resources.ApplyResources(Me.chkBat_buoc, "chkBat_buoc")
        Me.chkBat_buoc.Name = "chkBat_buoc"
        Me.chkBat_buoc.UseVisualStyleBackColor = True
        '
        'LabelGhi_chu
        '
        resources.ApplyResources(Me.LabelGhi_chu, "LabelGhi_chu")
        Me.LabelGhi_chu.Name = "LabelGhi_chu"
        '
        'txtGhi_chu
        '
        Me.txtGhi_chu.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtGhi_chu, "txtGhi_chu")
        Me.txtGhi_chu.Name = "txtGhi_chu"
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
        'chkTuyen_sinh
        '
        resources.ApplyResources(Me.chkTuyen_sinh, "chkTuyen_sinh")
        Me.chkTuyen_sinh.Name = "chkTuyen_sinh"
        Me.chkTuyen_sinh.UseVisualStyleBackColor = True
        '
        'ID_giay_to
        '
        Me.ID_giay_to.DataPropertyName = "ID_giay_to"
        resources.ApplyResources(Me.ID_giay_to, "ID_giay_to")
        Me.ID_giay_to.Name = "ID_giay_to"
        Me.ID_giay_to.ReadOnly = True
        '
        'ID_phong
        '
        Me.ID_phong.DataPropertyName = "ID_phong"
        resources.ApplyResources(Me.ID_phong, "ID_phong")
        Me.ID_phong.Name = "ID_phong"
        Me.ID_phong.ReadOnly = True
        '
        'ID_he
        '
        Me.ID_he.DataPropertyName = "ID_he"
        resources.ApplyResources(Me.ID_he, "ID_he")
        Me.ID_he.Name = "ID_he"
        Me.ID_he.ReadOnly = True
        '
        'Ten_he
        '
        Me.Ten_he.DataPropertyName = "Ten_he"
        resources.ApplyResources(Me.Ten_he, "Ten_he")
        Me.Ten_he.Name = "Ten_he"
        Me.Ten_he.ReadOnly = True
        '
        'Ma_giay_To
        '
        Me.Ma_giay_To.DataPropertyName = "Ma_giay_To"
        resources.ApplyResources(Me.Ma_giay_To, "Ma_giay_To")
        Me.Ma_giay_To.Name = "Ma_giay_To"
        Me.Ma_giay_To.ReadOnly = True
        '
        'Ten_giay_to
        '
        Me.Ten_giay_to.DataPropertyName = "Ten_giay_to"
        resources.ApplyResources(Me.Ten_giay_to, "Ten_giay_to")
        Me.Ten_giay_to.Name = "Ten_giay_to"
        Me.Ten_giay_to.ReadOnly = True
        '
        'Bat_buoc
        '
        Me.Bat_buoc.DataPropertyName = "Bat_buoc"
        resources.ApplyResources(Me.Bat_buoc, "Bat_buoc")
        Me.Bat_buoc.Name = "Bat_buoc"
        Me.Bat_buoc.ReadOnly = True
        '
        'Mac_dinh
        '
        Me.Mac_dinh.DataPropertyName = "Mac_dinh"
        resources.ApplyResources(Me.Mac_dinh, "Mac_dinh")
        Me.Mac_dinh.Name = "Mac_dinh"
        Me.Mac_dinh.ReadOnly = True
        '
        'Tuyen_sinh
        '
        Me.Tuyen_sinh.DataPropertyName = "Tuyen_sinh"
        resources.ApplyResources(Me.Tuyen_sinh, "Tuyen_sinh")
        Me.Tuyen_sinh.Name = "Tuyen_sinh"
        Me.Tuyen_sinh.ReadOnly = True
        '
        'STT
        '
        Me.STT.DataPropertyName = "STT"
        resources.ApplyResources(Me.STT, "STT")
        Me.STT.Name = "STT"
        Me.STT.ReadOnly = True
        '
        'Nhom
        '
        Me.Nhom.DataPropertyName = "Nhom"
        resources.ApplyResources(Me.Nhom, "Nhom")
        Me.Nhom.Name = "Nhom"
        Me.Nhom.ReadOnly = True
        '
        'Ghi_chu
        '
        Me.Ghi_chu.DataPropertyName = "Ghi_chu"
        resources.ApplyResources(Me.Ghi_chu, "Ghi_chu")
        Me.Ghi_chu.Name = "Ghi_chu"
        Me.Ghi_chu.ReadOnly = True
        '
        'frmDMLoaiGiayTo
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataGridViewDM)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Name = "frmDMLoaiGiayTo"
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
    Friend WithEvents LabelTen As System.Windows.Forms.Label
    Friend WithEvents LabelMa As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtMa As System.Windows.Forms.TextBox
    Friend WithEvents txtTen As System.Windows.Forms.TextBox
    Friend WithEvents LabelGhi_chu As System.Windows.Forms.Label
    Friend WithEvents txtGhi_chu As System.Windows.Forms.TextBox
    Friend WithEvents chkChon As System.Windows.Forms.CheckBox
    Friend WithEvents chkBat_buoc As System.Windows.Forms.CheckBox
    Friend WithEvents lblSTT As System.Windows.Forms.Label
    Friend WithEvents txtSTT As System.Windows.Forms.TextBox
    Friend WithEvents lblNhom As System.Windows.Forms.Label
    Friend WithEvents txtNhom As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbID_he As System.Windows.Forms.ComboBox
    Friend WithEvents labHe As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbID_phong_ban As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkTuyen_sinh As System.Windows.Forms.CheckBox
    Friend WithEvents ID_giay_to As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID_phong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID_he As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_he As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_giay_To As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_giay_to As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Bat_buoc As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Mac_dinh As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Tuyen_sinh As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents STT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nhom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
