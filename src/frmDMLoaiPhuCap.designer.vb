Namespace GarviLin.Catalogue
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDMLoaiPhuCap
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
        Me.DataGridViewDM = New System.Windows.Forms.DataGridView
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkChuc_vu = New System.Windows.Forms.CheckBox
        Me.lblHieuLuc = New System.Windows.Forms.Label
        Me.txtHieuLuc = New System.Windows.Forms.TextBox
        Me.LabelDenNgay = New System.Windows.Forms.Label
        Me.LabelTuNgay = New System.Windows.Forms.Label
        Me.LabelLuongCoBan = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtLuongCoBan = New System.Windows.Forms.TextBox
        Me.txtDenNgay = New System.Windows.Forms.TextBox
        Me.txtTuNgay = New System.Windows.Forms.TextBox
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.chkUu_dai = New System.Windows.Forms.CheckBox
        Me.chkTrach_nhiem = New System.Windows.Forms.CheckBox
        CType(Me.DataGridViewDM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridViewDM
        '
        Me.DataGridViewDM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewDM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewDM.Location = New System.Drawing.Point(0, 189)
        Me.DataGridViewDM.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridViewDM.Name = "DataGridViewDM"
        Me.DataGridViewDM.ReadOnly = True
        Me.DataGridViewDM.Size = New System.Drawing.Size(566, 333)
        Me.DataGridViewDM.TabIndex = 35
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.chkTrach_nhiem)
        Me.GroupBox1.Controls.Add(Me.chkUu_dai)
        Me.GroupBox1.Controls.Add(Me.chkChuc_vu)
        Me.GroupBox1.Controls.Add(Me.lblHieuLuc)
        Me.GroupBox1.Controls.Add(Me.txtHieuLuc)
        Me.GroupBox1.Controls.Add(Me.LabelDenNgay)
        Me.GroupBox1.Controls.Add(Me.LabelTuNgay)
        Me.GroupBox1.Controls.Add(Me.LabelLuongCoBan)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtLuongCoBan)
        Me.GroupBox1.Controls.Add(Me.txtDenNgay)
        Me.GroupBox1.Controls.Add(Me.txtTuNgay)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 25)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(566, 164)
        Me.GroupBox1.TabIndex = 34
        Me.GroupBox1.TabStop = False
        '
        'chkChuc_vu
        '
        Me.chkChuc_vu.AutoSize = True
        Me.chkChuc_vu.Location = New System.Drawing.Point(83, 132)
        Me.chkChuc_vu.Name = "chkChuc_vu"
        Me.chkChuc_vu.Size = New System.Drawing.Size(133, 20)
        Me.chkChuc_vu.TabIndex = 92
        Me.chkChuc_vu.Text = "Phụ cấp chức vụ"
        Me.chkChuc_vu.UseVisualStyleBackColor = True
        '
        'lblHieuLuc
        '
        Me.lblHieuLuc.Location = New System.Drawing.Point(12, 105)
        Me.lblHieuLuc.Name = "lblHieuLuc"
        Me.lblHieuLuc.Size = New System.Drawing.Size(142, 16)
        Me.lblHieuLuc.TabIndex = 91
        Me.lblHieuLuc.Text = "Tên tỉnh   :"
        Me.lblHieuLuc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblHieuLuc.Visible = False
        '
        'txtHieuLuc
        '
        Me.txtHieuLuc.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtHieuLuc.Location = New System.Drawing.Point(158, 102)
        Me.txtHieuLuc.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtHieuLuc.MaxLength = 200
        Me.txtHieuLuc.Name = "txtHieuLuc"
        Me.txtHieuLuc.Size = New System.Drawing.Size(301, 23)
        Me.txtHieuLuc.TabIndex = 90
        Me.txtHieuLuc.Visible = False
        '
        'LabelDenNgay
        '
        Me.LabelDenNgay.Location = New System.Drawing.Point(12, 74)
        Me.LabelDenNgay.Name = "LabelDenNgay"
        Me.LabelDenNgay.Size = New System.Drawing.Size(142, 16)
        Me.LabelDenNgay.TabIndex = 89
        Me.LabelDenNgay.Text = "Tên tỉnh   :"
        Me.LabelDenNgay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelTuNgay
        '
        Me.LabelTuNgay.Location = New System.Drawing.Point(12, 45)
        Me.LabelTuNgay.Name = "LabelTuNgay"
        Me.LabelTuNgay.Size = New System.Drawing.Size(142, 16)
        Me.LabelTuNgay.TabIndex = 89
        Me.LabelTuNgay.Text = "Tên tỉnh   :"
        Me.LabelTuNgay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLuongCoBan
        '
        Me.LabelLuongCoBan.Location = New System.Drawing.Point(12, 19)
        Me.LabelLuongCoBan.Name = "LabelLuongCoBan"
        Me.LabelLuongCoBan.Size = New System.Drawing.Size(142, 16)
        Me.LabelLuongCoBan.TabIndex = 88
        Me.LabelLuongCoBan.Text = "Mã tỉnh   :"
        Me.LabelLuongCoBan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(465, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 30)
        Me.Label1.TabIndex = 87
        Me.Label1.Text = "(*)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(465, 12)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(28, 30)
        Me.Label16.TabIndex = 86
        Me.Label16.Text = "(*)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLuongCoBan
        '
        Me.txtLuongCoBan.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtLuongCoBan.Location = New System.Drawing.Point(158, 16)
        Me.txtLuongCoBan.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtLuongCoBan.MaxLength = 200
        Me.txtLuongCoBan.Name = "txtLuongCoBan"
        Me.txtLuongCoBan.Size = New System.Drawing.Size(301, 23)
        Me.txtLuongCoBan.TabIndex = 84
        '
        'txtDenNgay
        '
        Me.txtDenNgay.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDenNgay.Location = New System.Drawing.Point(158, 71)
        Me.txtDenNgay.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDenNgay.MaxLength = 200
        Me.txtDenNgay.Name = "txtDenNgay"
        Me.txtDenNgay.Size = New System.Drawing.Size(301, 23)
        Me.txtDenNgay.TabIndex = 85
        '
        'txtTuNgay
        '
        Me.txtTuNgay.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTuNgay.Location = New System.Drawing.Point(158, 42)
        Me.txtTuNgay.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTuNgay.MaxLength = 200
        Me.txtTuNgay.Name = "txtTuNgay"
        Me.txtTuNgay.Size = New System.Drawing.Size(301, 23)
        Me.txtTuNgay.TabIndex = 85
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdDelete, Me.cmdClose, Me.cmdSave, Me.cmdCancel})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(566, 25)
        Me.ToolStrip.TabIndex = 33
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = My.Resources.Resources.Add
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(64, 22)
        Me.cmdAdd.Text = "Thêm"
        '
        'cmdEdit
        '
        Me.cmdEdit.Image = My.Resources.Resources.Edit
        Me.cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(54, 22)
        Me.cmdEdit.Text = "Sửa"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(52, 22)
        Me.cmdDelete.Text = "Xoá"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(65, 22)
        Me.cmdClose.Text = "Thoát"
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(53, 22)
        Me.cmdSave.Text = "Lưu"
        Me.cmdSave.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Image = My.Resources.Resources.Cancel
        Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(52, 22)
        Me.cmdCancel.Text = "Hủy"
        Me.cmdCancel.Visible = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'chkUu_dai
        '
        Me.chkUu_dai.AutoSize = True
        Me.chkUu_dai.Location = New System.Drawing.Point(222, 132)
        Me.chkUu_dai.Name = "chkUu_dai"
        Me.chkUu_dai.Size = New System.Drawing.Size(123, 20)
        Me.chkUu_dai.TabIndex = 92
        Me.chkUu_dai.Text = "Phụ cấp ưu đãi"
        Me.chkUu_dai.UseVisualStyleBackColor = True
        '
        'chkTrach_nhiem
        '
        Me.chkTrach_nhiem.AutoSize = True
        Me.chkTrach_nhiem.Location = New System.Drawing.Point(360, 132)
        Me.chkTrach_nhiem.Name = "chkTrach_nhiem"
        Me.chkTrach_nhiem.Size = New System.Drawing.Size(157, 20)
        Me.chkTrach_nhiem.TabIndex = 92
        Me.chkTrach_nhiem.Text = "Phụ cấp trách nhiệm"
        Me.chkTrach_nhiem.UseVisualStyleBackColor = True
        '
        'frmDMLoaiPhuCap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(566, 522)
        Me.Controls.Add(Me.DataGridViewDM)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmDMLoaiPhuCap"
        Me.Text = "frmTemplet1"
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
    Friend WithEvents LabelTuNgay As System.Windows.Forms.Label
    Friend WithEvents LabelLuongCoBan As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtLuongCoBan As System.Windows.Forms.TextBox
    Friend WithEvents txtTuNgay As System.Windows.Forms.TextBox
    Friend WithEvents LabelDenNgay As System.Windows.Forms.Label
    Friend WithEvents txtDenNgay As System.Windows.Forms.TextBox
    Friend WithEvents lblHieuLuc As System.Windows.Forms.Label
    Friend WithEvents txtHieuLuc As System.Windows.Forms.TextBox
    Friend WithEvents chkChuc_vu As System.Windows.Forms.CheckBox
    Friend WithEvents chkTrach_nhiem As System.Windows.Forms.CheckBox
    Friend WithEvents chkUu_dai As System.Windows.Forms.CheckBox
End Class
End Namespace
