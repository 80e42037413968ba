Namespace GarviLin.Catalogue
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTool1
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TxtLop = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ID_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_lop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Chon1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ID_sv1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID_dt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID_mon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OptionAll1 = New System.Windows.Forms.CheckBox()
        Me.btnLoc = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbID_lop1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbID_nganh = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnXoa = New System.Windows.Forms.Button()
        Me.OptionAll2 = New System.Windows.Forms.CheckBox()
        Me.btnGan = New System.Windows.Forms.Button()
        Me.lblTong1 = New System.Windows.Forms.Label()
        Me.lblTong2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbID_lop = New System.Windows.Forms.ComboBox()
        Me.Option3 = New System.Windows.Forms.CheckBox()
        Me.cmbID_cn = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtLop
        '
        Me.TxtLop.Location = New System.Drawing.Point(103, 35)
        Me.TxtLop.Name = "TxtLop"
        Me.TxtLop.Size = New System.Drawing.Size(454, 20)
        Me.TxtLop.TabIndex = 0
        Me.TxtLop.Text = "AND left(right(Ten_lop,3),1)='A'"
        '
        'DataGridView1
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.ID_sv, Me.Ma_sv, Me.Ho_ten, Me.Ten_lop, Me.id_lop})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridView1.Location = New System.Drawing.Point(2, 80)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridView1.Size = New System.Drawing.Size(555, 458)
        Me.DataGridView1.TabIndex = 1
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.HeaderText = "Chọn"
        Me.Chon.Name = "Chon"
        Me.Chon.ReadOnly = True
        '
        'ID_sv
        '
        Me.ID_sv.DataPropertyName = "ID_sv"
        Me.ID_sv.HeaderText = "ID_sv"
        Me.ID_sv.Name = "ID_sv"
        Me.ID_sv.ReadOnly = True
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        Me.Ma_sv.HeaderText = "Mã sv"
        Me.Ma_sv.Name = "Ma_sv"
        Me.Ma_sv.ReadOnly = True
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        Me.Ho_ten.HeaderText = "Họ Tên"
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.ReadOnly = True
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        Me.Ten_lop.HeaderText = "Tên lớp"
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        '
        'id_lop
        '
        Me.id_lop.DataPropertyName = "ID_lop"
        Me.id_lop.HeaderText = "id_lop"
        Me.id_lop.Name = "id_lop"
        Me.id_lop.ReadOnly = True
        '
        'DataGridView2
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon1, Me.ID_sv1, Me.ID_dt, Me.ID_mon})
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridView2.Location = New System.Drawing.Point(598, 80)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridView2.Size = New System.Drawing.Size(555, 458)
        Me.DataGridView2.TabIndex = 2
        '
        'Chon1
        '
        Me.Chon1.DataPropertyName = "Chon"
        Me.Chon1.HeaderText = "Chọn"
        Me.Chon1.Name = "Chon1"
        Me.Chon1.ReadOnly = True
        '
        'ID_sv1
        '
        Me.ID_sv1.DataPropertyName = "ID_sv"
        Me.ID_sv1.HeaderText = "ID_sv"
        Me.ID_sv1.Name = "ID_sv1"
        Me.ID_sv1.ReadOnly = True
        '
        'ID_dt
        '
        Me.ID_dt.DataPropertyName = "ID_dt"
        Me.ID_dt.HeaderText = "ID_dt"
        Me.ID_dt.Name = "ID_dt"
        Me.ID_dt.ReadOnly = True
        Me.ID_dt.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ID_dt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ID_mon
        '
        Me.ID_mon.DataPropertyName = "ID_mon"
        Me.ID_mon.HeaderText = "ID_mon"
        Me.ID_mon.Name = "ID_mon"
        Me.ID_mon.ReadOnly = True
        Me.ID_mon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ID_mon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'OptionAll1
        '
        Me.OptionAll1.AutoSize = True
        Me.OptionAll1.Location = New System.Drawing.Point(12, 61)
        Me.OptionAll1.Name = "OptionAll1"
        Me.OptionAll1.Size = New System.Drawing.Size(66, 17)
        Me.OptionAll1.TabIndex = 3
        Me.OptionAll1.Text = "Chọn tất"
        Me.OptionAll1.UseVisualStyleBackColor = True
        '
        'btnLoc
        '
        Me.btnLoc.Location = New System.Drawing.Point(482, 55)
        Me.btnLoc.Name = "btnLoc"
        Me.btnLoc.Size = New System.Drawing.Size(75, 23)
        Me.btnLoc.TabIndex = 4
        Me.btnLoc.Text = "Lọc"
        Me.btnLoc.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(598, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Tên lớp:"
        '
        'cmbID_lop1
        '
        Me.cmbID_lop1.FormattingEnabled = True
        Me.cmbID_lop1.Location = New System.Drawing.Point(714, 36)
        Me.cmbID_lop1.Name = "cmbID_lop1"
        Me.cmbID_lop1.Size = New System.Drawing.Size(439, 21)
        Me.cmbID_lop1.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Điều kiện ngành:"
        '
        'cmbID_nganh
        '
        Me.cmbID_nganh.FormattingEnabled = True
        Me.cmbID_nganh.Location = New System.Drawing.Point(103, 12)
        Me.cmbID_nganh.Name = "cmbID_nganh"
        Me.cmbID_nganh.Size = New System.Drawing.Size(241, 21)
        Me.cmbID_nganh.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Điều kiện lớp:"
        '
        'btnXoa
        '
        Me.btnXoa.Location = New System.Drawing.Point(1078, 57)
        Me.btnXoa.Name = "btnXoa"
        Me.btnXoa.Size = New System.Drawing.Size(75, 23)
        Me.btnXoa.TabIndex = 16
        Me.btnXoa.Text = "Xóa"
        Me.btnXoa.UseVisualStyleBackColor = True
        '
        'OptionAll2
        '
        Me.OptionAll2.AutoSize = True
        Me.OptionAll2.Location = New System.Drawing.Point(598, 61)
        Me.OptionAll2.Name = "OptionAll2"
        Me.OptionAll2.Size = New System.Drawing.Size(70, 17)
        Me.OptionAll2.TabIndex = 15
        Me.OptionAll2.Text = "Chọn Tất"
        Me.OptionAll2.UseVisualStyleBackColor = True
        '
        'btnGan
        '
        Me.btnGan.Location = New System.Drawing.Point(563, 285)
        Me.btnGan.Name = "btnGan"
        Me.btnGan.Size = New System.Drawing.Size(30, 23)
        Me.btnGan.TabIndex = 12
        Me.btnGan.Text = ">>"
        Me.btnGan.UseVisualStyleBackColor = True
        '
        'lblTong1
        '
        Me.lblTong1.AutoSize = True
        Me.lblTong1.Location = New System.Drawing.Point(244, 60)
        Me.lblTong1.Name = "lblTong1"
        Me.lblTong1.Size = New System.Drawing.Size(39, 13)
        Me.lblTong1.TabIndex = 17
        Me.lblTong1.Text = "Label6"
        '
        'lblTong2
        '
        Me.lblTong2.AutoSize = True
        Me.lblTong2.Location = New System.Drawing.Point(838, 60)
        Me.lblTong2.Name = "lblTong2"
        Me.lblTong2.Size = New System.Drawing.Size(39, 13)
        Me.lblTong2.TabIndex = 18
        Me.lblTong2.Text = "Label7"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(359, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Lớp:"
        '
        'cmbID_lop
        '
        Me.cmbID_lop.FormattingEnabled = True
        Me.cmbID_lop.Location = New System.Drawing.Point(392, 11)
        Me.cmbID_lop.Name = "cmbID_lop"
        Me.cmbID_lop.Size = New System.Drawing.Size(164, 21)
        Me.cmbID_lop.TabIndex = 20
        '
        'Option3
        '
        Me.Option3.AutoSize = True
        Me.Option3.Location = New System.Drawing.Point(928, 59)
        Me.Option3.Name = "Option3"
        Me.Option3.Size = New System.Drawing.Size(133, 17)
        Me.Option3.TabIndex = 21
        Me.Option3.Text = "Chi trong bảng bên trái"
        Me.Option3.UseVisualStyleBackColor = True
        '
        'cmbID_cn
        '
        Me.cmbID_cn.FormattingEnabled = True
        Me.cmbID_cn.Location = New System.Drawing.Point(714, 4)
        Me.cmbID_cn.Name = "cmbID_cn"
        Me.cmbID_cn.Size = New System.Drawing.Size(439, 21)
        Me.cmbID_cn.TabIndex = 22
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(598, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "CN:"
        '
        'frmTool1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1156, 550)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbID_cn)
        Me.Controls.Add(Me.Option3)
        Me.Controls.Add(Me.cmbID_lop)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblTong2)
        Me.Controls.Add(Me.lblTong1)
        Me.Controls.Add(Me.btnXoa)
        Me.Controls.Add(Me.OptionAll2)
        Me.Controls.Add(Me.btnGan)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbID_nganh)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbID_lop1)
        Me.Controls.Add(Me.btnLoc)
        Me.Controls.Add(Me.OptionAll1)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.TxtLop)
        Me.Name = "frmTool1"
        Me.Text = "frmTool1"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtLop As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents OptionAll1 As System.Windows.Forms.CheckBox
    Friend WithEvents btnLoc As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbID_lop1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbID_nganh As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnXoa As System.Windows.Forms.Button
    Friend WithEvents OptionAll2 As System.Windows.Forms.CheckBox
    Friend WithEvents btnGan As System.Windows.Forms.Button
    Friend WithEvents Chon1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ID_sv1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID_dt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblTong1 As System.Windows.Forms.Label
    Friend WithEvents lblTong2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbID_lop As System.Windows.Forms.ComboBox
    Friend WithEvents Option3 As System.Windows.Forms.CheckBox
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ID_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmbID_cn As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
