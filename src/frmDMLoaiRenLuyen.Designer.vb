Namespace GarviLin.Catalogue
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDMLoaiRenLuyen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDMLoaiRenLuyen))
        Me.DataGridViewDM = New System.Windows.Forms.DataGridView
        Me.ID_loai_rl = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ky_hieu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_loai = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Diem = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Tinh_diem = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Hoc_tap = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Diem_tru = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Hien_thi = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkHienThi = New System.Windows.Forms.CheckBox
        Me.chkDiemTru = New System.Windows.Forms.CheckBox
        Me.chkHocTap = New System.Windows.Forms.CheckBox
        Me.chkTinhDiem = New System.Windows.Forms.CheckBox
        Me.LabelOther = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtOther = New System.Windows.Forms.TextBox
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
        Me.DataGridViewDM.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_loai_rl, Me.Ky_hieu, Me.Ten_loai, Me.Diem, Me.Tinh_diem, Me.Hoc_tap, Me.Diem_tru, Me.Hien_thi})
        Me.DataGridViewDM.Name = "DataGridViewDM"
        Me.DataGridViewDM.ReadOnly = True
        '
        'ID_loai_rl
        '
        Me.ID_loai_rl.DataPropertyName = "ID_loai_rl"
        resources.ApplyResources(Me.ID_loai_rl, "ID_loai_rl")
        Me.ID_loai_rl.Name = "ID_loai_rl"
        Me.ID_loai_rl.ReadOnly = True
        '
        'Ky_hieu
        '
        Me.Ky_hieu.DataPropertyName = "Ky_hieu"
        resources.ApplyResources(Me.Ky_hieu, "Ky_hieu")
        Me.Ky_hieu.Name = "Ky_hieu"
        Me.Ky_hieu.ReadOnly = True
        '
        'Ten_loai
        '
        Me.Ten_loai.DataPropertyName = "Ten_loai"
        resources.ApplyResources(Me.Ten_loai, "Ten_loai")
        Me.Ten_loai.Name = "Ten_loai"
        Me.Ten_loai.ReadOnly = True
        '
        'Diem
        '
        Me.Diem.DataPropertyName = "Diem"
        resources.ApplyResources(Me.Diem, "Diem")
        Me.Diem.Name = "Diem"
        Me.Diem.ReadOnly = True
        '
        'Tinh_diem
        '
        Me.Tinh_diem.DataPropertyName = "Tinh_diem"
        resources.ApplyResources(Me.Tinh_diem, "Tinh_diem")
        Me.Tinh_diem.Name = "Tinh_diem"
        Me.Tinh_diem.ReadOnly = True
        '
        'Hoc_tap
        '
        Me.Hoc_tap.DataPropertyName = "Hoc_tap"
        resources.ApplyResources(Me.Hoc_tap, "Hoc_tap")
        Me.Hoc_tap.Name = "Hoc_tap"
        Me.Hoc_tap.ReadOnly = True
        '
        'Diem_tru
        '
        Me.Diem_tru.DataPropertyName = "Diem_tru"
        resources.ApplyResources(Me.Diem_tru, "Diem_tru")
        Me.Diem_tru.Name = "Diem_tru"
        Me.Diem_tru.ReadOnly = True
        '
        'Hien_thi
        '
        Me.Hien_thi.DataPropertyName = "Hien_thi"
        resources.ApplyResources(Me.Hien_thi, "Hien_thi")
        Me.Hien_thi.Name = "Hien_thi"
        Me.Hien_thi.ReadOnly = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.chkHienThi)
        Me.GroupBox1.Controls.Add(Me.chkDiemTru)
        Me.GroupBox1.Controls.Add(Me.chkHocTap)
        Me.GroupBox1.Controls.Add(Me.chkTinhDiem)
        Me.GroupBox1.Controls.Add(Me.LabelOther)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtOther)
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
        'chkHienThi
        '
        resources.ApplyResources(Me.chkHienThi, "chkHienThi")
        Me.chkHienThi.Name = "chkHienThi"
        Me.chkHienThi.UseVisualStyleBackColor = True
        '
        'chkDiemTru
        '
        resources.ApplyResources(Me.chkDiemTru, "chkDiemTru")
        Me.chkDiemTru.Name = "chkDiemTru"
        Me.chkDiemTru.UseVisualStyleBackColor = True
        '
        'chkHocTap
        '
        resources.ApplyResources(Me.chkHocTap, "chkHocTap")
        Me.chkHocTap.Name = "chkHocTap"
        Me.chkHocTap.UseVisualStyleBackColor = True
        '
        'chkTinhDiem
        '
        resources.ApplyResources(Me.chkTinhDiem, "chkTinhDiem")
        Me.chkTinhDiem.Name = "chkTinhDiem"
        Me.chkTinhDiem.UseVisualStyleBackColor = True
        '
        'LabelOther
        '
        resources.ApplyResources(Me.LabelOther, "LabelOther")
        Me.LabelOther.Name = "LabelOther"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtOther
        '
        Me.txtOther.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtOther, "txtOther")
        Me.txtOther.Name = "txtOther"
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
        'frmDMLoaiRenLuyen
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataGridViewDM)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Name = "frmDMLoaiRenLuyen"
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
    Friend WithEvents LabelOther As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtOther As System.Windows.Forms.TextBox
    Friend WithEvents chkDiemTru As System.Windows.Forms.CheckBox
    Friend WithEvents chkHocTap As System.Windows.Forms.CheckBox
    Friend WithEvents chkTinhDiem As System.Windows.Forms.CheckBox
    Friend WithEvents chkHienThi As System.Windows.Forms.CheckBox
    Friend WithEvents ID_loai_rl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ky_hieu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_loai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tinh_diem As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Hoc_tap As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Diem_tru As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Hien_thi As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
End Namespace
