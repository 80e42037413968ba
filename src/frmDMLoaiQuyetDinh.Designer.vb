Namespace GarviLin.Catalogue
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDMLoaiQuyetDinh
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.DataGridViewDM = New System.Windows.Forms.DataGridView
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.radXoa_ten_khoi_lop = New System.Windows.Forms.RadioButton
        Me.radThoi_hoc_quy_che = New System.Windows.Forms.RadioButton
        Me.radChuyen_truong_den = New System.Windows.Forms.RadioButton
        Me.radChuyen_truong_di = New System.Windows.Forms.RadioButton
        Me.radChuyen_lop = New System.Windows.Forms.RadioButton
        Me.radHoc_tiep = New System.Windows.Forms.RadioButton
        Me.radNgung_hoc = New System.Windows.Forms.RadioButton
        Me.radThoi_hoc = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.LabelTen = New System.Windows.Forms.Label
        Me.LabelMa = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtMa_QD = New System.Windows.Forms.TextBox
        Me.txtTen_QD = New System.Windows.Forms.TextBox
        Me.Ma_QD = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_loai_QD = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngung_hoc = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Thoi_hoc = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Thoi_hoc_quy_che = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Xoa_ten_khoi_lop = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Hoc_tiep = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Chuyen_lop = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Chuyen_truong_di = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Chuyen_truong_den = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.ID_loai_qd = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewDM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdDelete, Me.cmdClose, Me.cmdSave, Me.cmdCancel})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(1095, 25)
        Me.ToolStrip.TabIndex = 33
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = My.Resources.Resources.Add
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(63, 22)
        Me.cmdAdd.Text = "Thêm"
        '
        'cmdEdit
        '
        Me.cmdEdit.Image = My.Resources.Resources.Edit
        Me.cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(53, 22)
        Me.cmdEdit.Text = "Sửa"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(51, 22)
        Me.cmdDelete.Text = "Xoá"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(64, 22)
        Me.cmdClose.Text = "Thoát"
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(52, 22)
        Me.cmdSave.Text = "Lưu"
        Me.cmdSave.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Image = My.Resources.Resources.Cancel
        Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(51, 22)
        Me.cmdCancel.Text = "Hủy"
        Me.cmdCancel.Visible = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'DataGridViewDM
        '
        Me.DataGridViewDM.AllowUserToAddRows = False
        Me.DataGridViewDM.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewDM.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewDM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewDM.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ma_QD, Me.Ten_loai_QD, Me.Ngung_hoc, Me.Thoi_hoc, Me.Thoi_hoc_quy_che, Me.Xoa_ten_khoi_lop, Me.Hoc_tiep, Me.Chuyen_lop, Me.Chuyen_truong_di, Me.Chuyen_truong_den, Me.ID_loai_qd})
        Me.DataGridViewDM.Location = New System.Drawing.Point(0, 141)
        Me.DataGridViewDM.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridViewDM.Name = "DataGridViewDM"
        Me.DataGridViewDM.ReadOnly = True
        Me.DataGridViewDM.RowHeadersWidth = 30
        Me.DataGridViewDM.Size = New System.Drawing.Size(1095, 379)
        Me.DataGridViewDM.TabIndex = 37
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.radXoa_ten_khoi_lop)
        Me.GroupBox1.Controls.Add(Me.radThoi_hoc_quy_che)
        Me.GroupBox1.Controls.Add(Me.radChuyen_truong_den)
        Me.GroupBox1.Controls.Add(Me.radChuyen_truong_di)
        Me.GroupBox1.Controls.Add(Me.radChuyen_lop)
        Me.GroupBox1.Controls.Add(Me.radHoc_tiep)
        Me.GroupBox1.Controls.Add(Me.radNgung_hoc)
        Me.GroupBox1.Controls.Add(Me.radThoi_hoc)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.LabelTen)
        Me.GroupBox1.Controls.Add(Me.LabelMa)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtMa_QD)
        Me.GroupBox1.Controls.Add(Me.txtTen_QD)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 25)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(1095, 108)
        Me.GroupBox1.TabIndex = 36
        Me.GroupBox1.TabStop = False
        '
        'radXoa_ten_khoi_lop
        '
        Me.radXoa_ten_khoi_lop.AutoSize = True
        Me.radXoa_ten_khoi_lop.Location = New System.Drawing.Point(467, 76)
        Me.radXoa_ten_khoi_lop.Name = "radXoa_ten_khoi_lop"
        Me.radXoa_ten_khoi_lop.Size = New System.Drawing.Size(73, 20)
        Me.radXoa_ten_khoi_lop.TabIndex = 92
        Me.radXoa_ten_khoi_lop.TabStop = True
        Me.radXoa_ten_khoi_lop.Text = "Xóa tên"
        Me.radXoa_ten_khoi_lop.UseVisualStyleBackColor = True
        '
        'radThoi_hoc_quy_che
        '
        Me.radThoi_hoc_quy_che.AutoSize = True
        Me.radThoi_hoc_quy_che.Location = New System.Drawing.Point(345, 76)
        Me.radThoi_hoc_quy_che.Name = "radThoi_hoc_quy_che"
        Me.radThoi_hoc_quy_che.Size = New System.Drawing.Size(116, 20)
        Me.radThoi_hoc_quy_che.TabIndex = 91
        Me.radThoi_hoc_quy_che.TabStop = True
        Me.radThoi_hoc_quy_che.Text = "Buộc Thôi học"
        Me.radThoi_hoc_quy_che.UseVisualStyleBackColor = True
        '
        'radChuyen_truong_den
        '
        Me.radChuyen_truong_den.AutoSize = True
        Me.radChuyen_truong_den.Location = New System.Drawing.Point(887, 76)
        Me.radChuyen_truong_den.Name = "radChuyen_truong_den"
        Me.radChuyen_truong_den.Size = New System.Drawing.Size(149, 20)
        Me.radChuyen_truong_den.TabIndex = 90
        Me.radChuyen_truong_den.TabStop = True
        Me.radChuyen_truong_den.Text = "Chuyển trường đến"
        Me.radChuyen_truong_den.UseVisualStyleBackColor = True
        '
        'radChuyen_truong_di
        '
        Me.radChuyen_truong_di.AutoSize = True
        Me.radChuyen_truong_di.Location = New System.Drawing.Point(745, 76)
        Me.radChuyen_truong_di.Name = "radChuyen_truong_di"
        Me.radChuyen_truong_di.Size = New System.Drawing.Size(136, 20)
        Me.radChuyen_truong_di.TabIndex = 89
        Me.radChuyen_truong_di.TabStop = True
        Me.radChuyen_truong_di.Text = "Chuyển trường đi"
        Me.radChuyen_truong_di.UseVisualStyleBackColor = True
        '
        'radChuyen_lop
        '
        Me.radChuyen_lop.AutoSize = True
        Me.radChuyen_lop.Location = New System.Drawing.Point(642, 76)
        Me.radChuyen_lop.Name = "radChuyen_lop"
        Me.radChuyen_lop.Size = New System.Drawing.Size(98, 20)
        Me.radChuyen_lop.TabIndex = 88
        Me.radChuyen_lop.TabStop = True
        Me.radChuyen_lop.Text = "Chuyển lớp"
        Me.radChuyen_lop.UseVisualStyleBackColor = True
        '
        'radHoc_tiep
        '
        Me.radHoc_tiep.AutoSize = True
        Me.radHoc_tiep.Location = New System.Drawing.Point(555, 76)
        Me.radHoc_tiep.Name = "radHoc_tiep"
        Me.radHoc_tiep.Size = New System.Drawing.Size(76, 20)
        Me.radHoc_tiep.TabIndex = 87
        Me.radHoc_tiep.TabStop = True
        Me.radHoc_tiep.Text = "Học tiếp"
        Me.radHoc_tiep.UseVisualStyleBackColor = True
        '
        'radNgung_hoc
        '
        Me.radNgung_hoc.AutoSize = True
        Me.radNgung_hoc.Location = New System.Drawing.Point(136, 76)
        Me.radNgung_hoc.Name = "radNgung_hoc"
        Me.radNgung_hoc.Size = New System.Drawing.Size(94, 20)
        Me.radNgung_hoc.TabIndex = 86
        Me.radNgung_hoc.TabStop = True
        Me.radNgung_hoc.Text = "Ngừng học"
        Me.radNgung_hoc.UseVisualStyleBackColor = True
        '
        'radThoi_hoc
        '
        Me.radThoi_hoc.AutoSize = True
        Me.radThoi_hoc.Location = New System.Drawing.Point(236, 76)
        Me.radThoi_hoc.Name = "radThoi_hoc"
        Me.radThoi_hoc.Size = New System.Drawing.Size(103, 20)
        Me.radThoi_hoc.TabIndex = 85
        Me.radThoi_hoc.TabStop = True
        Me.radThoi_hoc.Text = "Xin Thôi học"
        Me.radThoi_hoc.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(12, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 16)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "Loại quyết định:"
        '
        'LabelTen
        '
        Me.LabelTen.AutoSize = True
        Me.LabelTen.BackColor = System.Drawing.Color.Transparent
        Me.LabelTen.Location = New System.Drawing.Point(6, 46)
        Me.LabelTen.Name = "LabelTen"
        Me.LabelTen.Size = New System.Drawing.Size(106, 16)
        Me.LabelTen.TabIndex = 83
        Me.LabelTen.Text = "Tên quyết định:"
        '
        'LabelMa
        '
        Me.LabelMa.AutoSize = True
        Me.LabelMa.BackColor = System.Drawing.Color.Transparent
        Me.LabelMa.Location = New System.Drawing.Point(12, 20)
        Me.LabelMa.Name = "LabelMa"
        Me.LabelMa.Size = New System.Drawing.Size(55, 16)
        Me.LabelMa.TabIndex = 82
        Me.LabelMa.Text = "Mã QĐ:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(475, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 30)
        Me.Label1.TabIndex = 81
        Me.Label1.Text = "(*)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(321, 6)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(28, 30)
        Me.Label16.TabIndex = 80
        Me.Label16.Text = "(*)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMa_QD
        '
        Me.txtMa_QD.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtMa_QD.Location = New System.Drawing.Point(136, 13)
        Me.txtMa_QD.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtMa_QD.MaxLength = 20
        Me.txtMa_QD.Name = "txtMa_QD"
        Me.txtMa_QD.Size = New System.Drawing.Size(179, 23)
        Me.txtMa_QD.TabIndex = 76
        '
        'txtTen_QD
        '
        Me.txtTen_QD.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTen_QD.Location = New System.Drawing.Point(136, 44)
        Me.txtTen_QD.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTen_QD.MaxLength = 50
        Me.txtTen_QD.Name = "txtTen_QD"
        Me.txtTen_QD.Size = New System.Drawing.Size(333, 23)
        Me.txtTen_QD.TabIndex = 77
        '
        'Ma_QD
        '
        Me.Ma_QD.DataPropertyName = "Ma_QD"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_QD.DefaultCellStyle = DataGridViewCellStyle1
        Me.Ma_QD.HeaderText = "Mã QĐ"
        Me.Ma_QD.Name = "Ma_QD"
        Me.Ma_QD.ReadOnly = True
        '
        'Ten_loai_QD
        '
        Me.Ten_loai_QD.DataPropertyName = "Ten_loai_QD"
        Me.Ten_loai_QD.HeaderText = "Tên quyết định"
        Me.Ten_loai_QD.Name = "Ten_loai_QD"
        Me.Ten_loai_QD.ReadOnly = True
        Me.Ten_loai_QD.Width = 300
        '
        'Ngung_hoc
        '
        Me.Ngung_hoc.DataPropertyName = "Ngung_hoc"
        Me.Ngung_hoc.HeaderText = "Ngừng học"
        Me.Ngung_hoc.Name = "Ngung_hoc"
        Me.Ngung_hoc.ReadOnly = True
        Me.Ngung_hoc.Width = 80
        '
        'Thoi_hoc
        '
        Me.Thoi_hoc.DataPropertyName = "Thoi_hoc"
        Me.Thoi_hoc.HeaderText = "Xin Thôi học"
        Me.Thoi_hoc.Name = "Thoi_hoc"
        Me.Thoi_hoc.ReadOnly = True
        Me.Thoi_hoc.Width = 80
        '
        'Thoi_hoc_quy_che
        '
        Me.Thoi_hoc_quy_che.DataPropertyName = "Thoi_hoc_quy_che"
        Me.Thoi_hoc_quy_che.HeaderText = "Buộc thôi học"
        Me.Thoi_hoc_quy_che.Name = "Thoi_hoc_quy_che"
        Me.Thoi_hoc_quy_che.ReadOnly = True
        Me.Thoi_hoc_quy_che.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Thoi_hoc_quy_che.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Thoi_hoc_quy_che.Width = 80
        '
        'Xoa_ten_khoi_lop
        '
        Me.Xoa_ten_khoi_lop.DataPropertyName = "Xoa_ten_khoi_lop"
        Me.Xoa_ten_khoi_lop.HeaderText = "Xóa tên khỏi lớp"
        Me.Xoa_ten_khoi_lop.Name = "Xoa_ten_khoi_lop"
        Me.Xoa_ten_khoi_lop.ReadOnly = True
        Me.Xoa_ten_khoi_lop.Width = 80
        '
        'Hoc_tiep
        '
        Me.Hoc_tiep.DataPropertyName = "Hoc_tiep"
        Me.Hoc_tiep.HeaderText = "Học tiếp"
        Me.Hoc_tiep.Name = "Hoc_tiep"
        Me.Hoc_tiep.ReadOnly = True
        Me.Hoc_tiep.Width = 80
        '
        'Chuyen_lop
        '
        Me.Chuyen_lop.DataPropertyName = "Chuyen_lop"
        Me.Chuyen_lop.HeaderText = "Chuyển lớp"
        Me.Chuyen_lop.Name = "Chuyen_lop"
        Me.Chuyen_lop.ReadOnly = True
        Me.Chuyen_lop.Width = 80
        '
        'Chuyen_truong_di
        '
        Me.Chuyen_truong_di.DataPropertyName = "Chuyen_truong_di"
        Me.Chuyen_truong_di.HeaderText = "Chuyển trường đi"
        Me.Chuyen_truong_di.Name = "Chuyen_truong_di"
        Me.Chuyen_truong_di.ReadOnly = True
        Me.Chuyen_truong_di.Width = 80
        '
        'Chuyen_truong_den
        '
        Me.Chuyen_truong_den.DataPropertyName = "Chuyen_truong_den"
        Me.Chuyen_truong_den.HeaderText = "Chuyển trường đến"
        Me.Chuyen_truong_den.Name = "Chuyen_truong_den"
        Me.Chuyen_truong_den.ReadOnly = True
        Me.Chuyen_truong_den.Width = 90
        '
        'ID_loai_qd
        '
        Me.ID_loai_qd.DataPropertyName = "ID_loai_qd"
        Me.ID_loai_qd.HeaderText = "ID_loai_qd"
        Me.ID_loai_qd.Name = "ID_loai_qd"
        Me.ID_loai_qd.ReadOnly = True
        Me.ID_loai_qd.Visible = False
        '
        'frmDMLoaiQuyetDinh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1095, 522)
        Me.Controls.Add(Me.DataGridViewDM)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmDMLoaiQuyetDinh"
        Me.Text = "Danh Mục Loại Quyết định"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewDM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents DataGridViewDM As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelTen As System.Windows.Forms.Label
    Friend WithEvents LabelMa As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtMa_QD As System.Windows.Forms.TextBox
    Friend WithEvents txtTen_QD As System.Windows.Forms.TextBox
    Friend WithEvents radChuyen_truong_den As System.Windows.Forms.RadioButton
    Friend WithEvents radChuyen_truong_di As System.Windows.Forms.RadioButton
    Friend WithEvents radChuyen_lop As System.Windows.Forms.RadioButton
    Friend WithEvents radHoc_tiep As System.Windows.Forms.RadioButton
    Friend WithEvents radNgung_hoc As System.Windows.Forms.RadioButton
    Friend WithEvents radThoi_hoc As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents radXoa_ten_khoi_lop As System.Windows.Forms.RadioButton
    Friend WithEvents radThoi_hoc_quy_che As System.Windows.Forms.RadioButton
    Friend WithEvents Ma_QD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_loai_QD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngung_hoc As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Thoi_hoc As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Thoi_hoc_quy_che As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Xoa_ten_khoi_lop As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Hoc_tiep As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Chuyen_lop As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Chuyen_truong_di As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Chuyen_truong_den As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ID_loai_qd As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
