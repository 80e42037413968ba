Namespace GarviLin.Catalogue
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDMLoaiDichVu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDMLoaiDichVu))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.DataGridViewDM = New System.Windows.Forms.DataGridView
        Me.ID_loai_dich_vu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma_loai_dich_vu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_loai_dich_vu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Thoi_han_xu_ly = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Muc_phi_dich_vu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ghi_chu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblThoi_han = New System.Windows.Forms.Label
        Me.txtThoi_han = New System.Windows.Forms.TextBox
        Me.lblGhi_chu = New System.Windows.Forms.Label
        Me.LabelMuc_phi = New System.Windows.Forms.Label
        Me.txtGhi_chu = New System.Windows.Forms.TextBox
        Me.txtMuc_phi = New System.Windows.Forms.TextBox
        Me.LabelTen = New System.Windows.Forms.Label
        Me.LabelMa = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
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
        Me.DataGridViewDM.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_loai_dich_vu, Me.Ma_loai_dich_vu, Me.Ten_loai_dich_vu, Me.Thoi_han_xu_ly, Me.Muc_phi_dich_vu, Me.Ghi_chu})
        Me.DataGridViewDM.Name = "DataGridViewDM"
        Me.DataGridViewDM.ReadOnly = True
        '
        'ID_loai_dich_vu
        '
        Me.ID_loai_dich_vu.DataPropertyName = "ID_loai_dich_vu"
        resources.ApplyResources(Me.ID_loai_dich_vu, "ID_loai_dich_vu")
        Me.ID_loai_dich_vu.Name = "ID_loai_dich_vu"
        Me.ID_loai_dich_vu.ReadOnly = True
        '
        'Ma_loai_dich_vu
        '
        Me.Ma_loai_dich_vu.DataPropertyName = "Ma_loai_dich_vu"
        resources.ApplyResources(Me.Ma_loai_dich_vu, "Ma_loai_dich_vu")
        Me.Ma_loai_dich_vu.Name = "Ma_loai_dich_vu"
        Me.Ma_loai_dich_vu.ReadOnly = True
        '
        'Ten_loai_dich_vu
        '
        Me.Ten_loai_dich_vu.DataPropertyName = "Ten_loai_dich_vu"
        resources.ApplyResources(Me.Ten_loai_dich_vu, "Ten_loai_dich_vu")
        Me.Ten_loai_dich_vu.Name = "Ten_loai_dich_vu"
        Me.Ten_loai_dich_vu.ReadOnly = True
        '
        'Thoi_han_xu_ly
        '
        Me.Thoi_han_xu_ly.DataPropertyName = "Thoi_han_xu_ly"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Thoi_han_xu_ly.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.Thoi_han_xu_ly, "Thoi_han_xu_ly")
        Me.Thoi_han_xu_ly.Name = "Thoi_han_xu_ly"
        Me.Thoi_han_xu_ly.ReadOnly = True
        '
        'Muc_phi_dich_vu
        '
        Me.Muc_phi_dich_vu.DataPropertyName = "Muc_phi_dich_vu"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Muc_phi_dich_vu.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Muc_phi_dich_vu, "Muc_phi_dich_vu")
        Me.Muc_phi_dich_vu.Name = "Muc_phi_dich_vu"
        Me.Muc_phi_dich_vu.ReadOnly = True
        '
        'Ghi_chu
        '
        Me.Ghi_chu.DataPropertyName = "Ghi_chu"
        resources.ApplyResources(Me.Ghi_chu, "Ghi_chu")
        Me.Ghi_chu.Name = "Ghi_chu"
        Me.Ghi_chu.ReadOnly = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.lblThoi_han)
        Me.GroupBox1.Controls.Add(Me.txtThoi_han)
        Me.GroupBox1.Controls.Add(Me.lblGhi_chu)
        Me.GroupBox1.Controls.Add(Me.LabelMuc_phi)
        Me.GroupBox1.Controls.Add(Me.txtGhi_chu)
        Me.GroupBox1.Controls.Add(Me.txtMuc_phi)
        Me.GroupBox1.Controls.Add(Me.LabelTen)
        Me.GroupBox1.Controls.Add(Me.LabelMa)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtMa)
        Me.GroupBox1.Controls.Add(Me.txtTen)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'lblThoi_han
        '
        resources.ApplyResources(Me.lblThoi_han, "lblThoi_han")
        Me.lblThoi_han.Name = "lblThoi_han"
        '
        'txtThoi_han
        '
        Me.txtThoi_han.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtThoi_han, "txtThoi_han")
        Me.txtThoi_han.Name = "txtThoi_han"
        '
        'lblGhi_chu
        '
        resources.ApplyResources(Me.lblGhi_chu, "lblGhi_chu")
        Me.lblGhi_chu.Name = "lblGhi_chu"
        '
        'LabelMuc_phi
        '
        resources.ApplyResources(Me.LabelMuc_phi, "LabelMuc_phi")
        Me.LabelMuc_phi.Name = "LabelMuc_phi"
        '
        'txtGhi_chu
        '
        Me.txtGhi_chu.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtGhi_chu, "txtGhi_chu")
        Me.txtGhi_chu.Name = "txtGhi_chu"
        '
        'txtMuc_phi
        '
        Me.txtMuc_phi.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtMuc_phi, "txtMuc_phi")
        Me.txtMuc_phi.Name = "txtMuc_phi"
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
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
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
        'frmDMLoaiDichVu
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataGridViewDM)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Name = "frmDMLoaiDichVu"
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
    Friend WithEvents LabelMuc_phi As System.Windows.Forms.Label
    Friend WithEvents txtMuc_phi As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblThoi_han As System.Windows.Forms.Label
    Friend WithEvents txtThoi_han As System.Windows.Forms.TextBox
    Friend WithEvents lblGhi_chu As System.Windows.Forms.Label
    Friend WithEvents txtGhi_chu As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ID_loai_dich_vu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_loai_dich_vu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_loai_dich_vu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Thoi_han_xu_ly As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Muc_phi_dich_vu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
End Namespace
