' Maintains the link table that pairs a specialization with a certificate type. Both parent tables
' are loaded into two combo boxes, and the link rows, joined with their names, are shown in a
' grid. Add and Edit switch the form into editing mode, and Save then inserts or updates the pair
' and reloads the grid. ValueID1 and ValueID2 carry the current pair between the grid, the combos
' and the catalogue calls. The loaded flag stops any syncing until Load has finished filling the
' combos and binding the grid.
Imports System.Windows.Forms

Namespace GarviLin.Catalogue
Public Class frmDMChungChiChuyenNganh
    '******Khai báo biến
    Dim add As Boolean = False
    Dim edit As Boolean = False
    ''' <summary>
    ''' Stays False until Load completes, so SetValueFromUI, GetValueFromUI and the SelectionChanged
    ''' handler do nothing while the form is being built.
    ''' </summary>
    Dim loaded As Boolean = False
    '******Khai báo bảng
    Const Header As String = "Danh Mục Chuyên Ngành"
    ''' <summary>
    ''' Rows are identified by the pair of ID_chuyen_nganh and ID_chung_chi, since the existence
    ''' check, delete and update all match on both fields.
    ''' </summary>
    Const TableName As String = "svLoaiChungChiChuyenNganh" 'Tên bảng
    'Khai bao khoa chinh
    Const TableParentName1 As String = "svChuyenNganh" 'Tên bảng
    Const TableParentName2 As String = "svLoaiChungChi" 'Tên bảng
    'Thiết lập các trường trong DataDataGrid
    Const FieldID1 As String = "ID_chuyen_nganh"
    Const FieldID2 As String = "ID_chung_chi"
    Const FieldTen1 As String = "Chuyen_nganh"
    Const FieldTen2 As String = "Loai_chung_chi"

    'Khai báo tên trong DataDataGrid
    Const HeadTen1 As String = "Chuyên ngành"
    Const HeadTen2 As String = "Loại chứng chỉ"

    '*****Khai báo các lớp cần dùng
    Dim cls As New clsDanh_muc
    '*****Khai báo các biến toàn cục
    Dim CurrentID As String = ""
    Dim Index As Integer = -1
    ''' <summary>
    ''' Holds the pair being worked on. CheckSelectedGridView fills it from the grid row,
    ''' GetValueFromUI fills it from the combos, and SetValueFromUI pushes it back into the combos.
    ''' </summary>
    Dim ValueID1 As Integer = 0
    Dim ValueID2 As Integer = 0
    '*****

    Private Sub FormatDataGridView()
        '***Kich thuoc
        SetUpDataGridView(DataGridViewDM)
        DataGridViewDM.AllowUserToOrderColumns = False
        DataGridViewDM.AllowUserToAddRows = False
        '***Cac cot
        'Cột mã
        Dim colID1 As New DataGridViewTextBoxColumn
        ' The ID columns are hidden but still bound, so CheckSelectedGridView and Save can read
        ' the IDs by column name through Cells(FieldID1) and Cells(FieldID2).
        With colID1
            .Name = FieldID1
            .DataPropertyName = FieldID1
            .HeaderText = FieldID1
            .Width = 10
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
            .Visible = False
        End With
        DataGridViewDM.Columns.Add(colID1)

        'Cột mã
        Dim colID2 As New DataGridViewTextBoxColumn
        With colID2
            .Name = FieldID2
            .DataPropertyName = FieldID2
            .HeaderText = FieldID2
            .Width = 10
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
            .Visible = False
        End With
        DataGridViewDM.Columns.Add(colID2)

        'Cột tên1
        Dim colTen1 As New DataGridViewTextBoxColumn
        ' The name columns bind to Chuyen_nganh and Loai_chung_chi, which come from the LEFT JOINs
        ' in ReloadDataGridView rather than from the link table itself.
        With colTen1
            .Name = FieldTen1
            .DataPropertyName = FieldTen1
            .HeaderText = HeadTen1
            .Width = 200
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(colTen1)

        'Cột tên2
        Dim colTen2 As New DataGridViewTextBoxColumn
        With colTen2
            .Name = FieldTen2
            .DataPropertyName = FieldTen2
            .HeaderText = HeadTen2
            .Width = 200
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(colTen2)
    End Sub
    Private Sub SetValueFromUI()
        If Not loaded Then Exit Sub
        ' Selects each combo entry by value, not by position, so the combos show the stored pair
        ' whatever order their items are in.
        cmbChuyen_nganh.SelectedValue = ValueID1
        cmbID_chung_chi.SelectedValue = ValueID2
    End Sub
    Private Sub GetValueFromUI()
        If Not loaded Then Exit Sub
        ' SelectedValue is converted to Integer on assignment. Save calls ValidForm first, so both
        ' combos have a selection by then.
        ValueID1 = cmbChuyen_nganh.SelectedValue
        ValueID2 = cmbID_chung_chi.SelectedValue
    End Sub
    ''' <summary>
    ''' Both combos are checked, so both errors can show at once. Focus ends on the certificate
    ''' combo when both are empty, because that check runs last. The result is True only when both
    ''' combos have a selection.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim Msg As String = ""
        ValidForm = True
        ErrorProvider1.Dispose()
        '**** Bắt lỗi nhập
        If cmbChuyen_nganh.SelectedIndex < 0 Then
            ErrorProvider1.SetError(cmbChuyen_nganh, "Bạn chọn chuyên ngành!")
            cmbChuyen_nganh.Focus()
            ValidForm = False
        End If
        If cmbID_chung_chi.SelectedIndex < 0 Then
            ErrorProvider1.SetError(cmbID_chung_chi, "Bạn chọn loại chứng chỉ!")
            cmbID_chung_chi.Focus()
            ValidForm = False
        End If
    End Function
    ''' <summary>
    ''' True gives browsing mode, with Add, Edit, Delete and Close showing. False gives editing
    ''' mode, with only Save and Cancel showing. Only one of these two sets is visible at a time.
    ''' </summary>
    Private Sub VisibleCmd(ByVal status As Boolean)
        cmdAdd.Visible = status
        cmdEdit.Visible = status
        cmdDelete.Visible = status
        cmdClose.Visible = status
        cmdSave.Visible = Not status
        cmdCancel.Visible = Not status
    End Sub
    ''' <summary>
    ''' LEFT JOIN keeps a link row even when a parent row is missing, in which case its name cell is
    ''' empty. Rows are ordered by the certificate type's Ky_hieu. Because it also re-enables the
    ''' grid and the browsing buttons, Save, Cancel and Delete use it to leave editing mode.
    ''' </summary>
    Private Sub ReloadDataGridView()
        Dim q As String = "Select cccn.*, lcc.Loai_chung_chi, cn.Chuyen_nganh From svLoaiChungChiChuyenNganh cccn LEFT JOIN svLoaiChungChi lcc ON cccn.ID_chung_chi = lcc.ID_chung_chi LEFT JOIN svChuyenNganh cn ON cccn.ID_chuyen_nganh = cn.ID_chuyen_nganh order by lcc.Ky_hieu"
        DataGridViewDM.DataSource = cls.CatalogueLoad_STR(q).DefaultView
        VisibleCmd(True)
        DataGridViewDM.Enabled = True
        ' Shows the last stored pair in the combos again after rebinding.
        SetValueFromUI()
    End Sub
    Private Function CheckSelectedGridView() As Boolean
        Dim curr As DataGridViewRow
        ' CurrentRow is Nothing when the grid has no rows.
        curr = DataGridViewDM.CurrentRow
        If Not curr Is Nothing Then
            ' Copies this row's IDs into the shared fields, so Edit and Delete act on the pair in
            ' this row.
            ValueID1 = curr.Cells(FieldID1).Value
            ValueID2 = curr.Cells(FieldID2).Value
            SetValueFromUI()
            Return True
        Else
            Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function
    ''' <summary>
    ''' The parameters share names with the fields and shadow them, so the fields are not read or
    ''' changed here.
    ''' </summary>
    Private Function CheckExist(ByVal ValueID1 As Integer, ByVal ValueID2 As Integer) As Boolean
        If cls.CheckExist(TableName, FieldID1, CStr(ValueID1), FieldID2, CStr(ValueID2)) Then
            Thongbao(" Đã đã tồn tại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub FillComboBox()
        ' Loads the parent table with empty filter arguments and copies its rows into a new table
        ' with only an Integer ID column and a String name column, which becomes the combo's
        ' source.
        Dim tb As DataTable = cls.CatalogueLoad(TableParentName1, "", "", "")
        Dim tb2 As New DataTable
        Dim row As DataRow
        Dim i As Integer
        tb2.Columns.Add(FieldID1, GetType(Integer))
        tb2.Columns.Add(FieldTen1, GetType(String))
        For i = 0 To tb.Rows.Count - 1
            row = tb2.NewRow
            row(FieldID1) = tb.Rows(i)(FieldID1)
            row(FieldTen1) = tb.Rows(i)(FieldTen1)
            tb2.Rows.Add(row)
        Next
        FillCombo(cmbChuyen_nganh, tb2)

        ' Builds the certificate-type combo the same way, from svLoaiChungChi.
        Dim tbLoaiChungChi As DataTable = cls.CatalogueLoad(TableParentName2, "", "", "")
        Dim tbComboLoaiChungChi As New DataTable
        Dim row2 As DataRow
        Dim i2 As Integer
        tbComboLoaiChungChi.Columns.Add(FieldID2, GetType(Integer))
        tbComboLoaiChungChi.Columns.Add(FieldTen2, GetType(String))
        For i2 = 0 To tbLoaiChungChi.Rows.Count - 1
            row2 = tbComboLoaiChungChi.NewRow
            row2(FieldID2) = tbLoaiChungChi.Rows(i2)(FieldID2)
            row2(FieldTen2) = tbLoaiChungChi.Rows(i2)(FieldTen2)
            tbComboLoaiChungChi.Rows.Add(row2)
        Next
        FillCombo(cmbID_chung_chi, tbComboLoaiChungChi)

    End Sub
    Private Sub ShowCaption()
        Me.Text = Header
        LabelTen1.Text = HeadTen1
        LabelTen2.Text = HeadTen2

    End Sub
    '***************************************************************************************************
    Private Sub frmDM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
            ShowCaption()
            ' The combos are filled before the grid is bound, and loaded is set last. Any
            ' SelectionChanged raised by the first binding is therefore ignored, and
            ' ReloadDataGridView's call to SetValueFromUI returns early.
            FillComboBox()
            SetUpDataGridView(DataGridViewDM)
            FormatDataGridView()
            ReloadDataGridView()
            VisibleCmd(True)

            loaded = True
        Catch ex As Exception
            ' If any step throws, the message is shown and loaded stays False, so the combos never
            ' follow the grid.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Paints a vertical gradient (90 degrees) from gBgColor1 to gBgColor2 over the whole form,
        ' and disposes the brush after each paint.
        Dim brush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush( _
                        New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            VisibleCmd(False)
            DataGridViewDM.Enabled = False
            ' Setting SelectedIndex to -1 clears both combos, so ValidForm makes the user choose a
            ' fresh pair.
            cmbChuyen_nganh.SelectedIndex = -1
            cmbID_chung_chi.SelectedIndex = -1
            add = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' Edit needs a current row, whose IDs are loaded into the fields and the combos before
            ' the grid is disabled.
            If CheckSelectedGridView() = False Then Exit Sub
            VisibleCmd(False)
            DataGridViewDM.Enabled = False
            edit = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If Not CheckSelectedGridView() Then Exit Sub
            ' Deletes by the pair, passing ID1 as a string and ID2 as an integer, with the
            ' remaining slots filled with empty strings. The grid reloads only when the call
            ' returns True.
            If cls.CatalogueDelete_Options(TableName, FieldID1, CStr(ValueID1), FieldID2, ValueID2, "", "", "", "", "", "", "", "", "", "") Then
                ReloadDataGridView()

            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If ValidForm() = False Then Exit Sub
            If add Then
                GetValueFromUI()
                ' If the pair already exists, Save exits with add still True, so the form stays in
                ' editing mode and the user can pick another pair.
                If CheckExist(ValueID1, ValueID2) Then Exit Sub
                cls.CatalogueInsert(TableName, FieldID1, CStr(ValueID1), FieldID2, ValueID2)
                ReloadDataGridView()
                add = False
            ElseIf edit Then
                GetValueFromUI()
                ' The old pair is read from the grid's current row, which cannot change because
                ' the grid stays disabled during editing. The new pair comes from the combos. For
                ' example, row (2, 5) changed to certificate 7 matches ID_chuyen_nganh 2 and
                ' ID_chung_chi 5 and writes 2 and 7.
                cls.CatalogueUpdate_Option(TableName, FieldID1, DataGridViewDM.CurrentRow.Cells(FieldID1).Value, FieldID2, DataGridViewDM.CurrentRow.Cells(FieldID2).Value, "", "", "", "", "", "", "", "", "", "", "", "", "", "", FieldID1, ValueID1, FieldID2, ValueID2, "", "", "", "", "", "", "", "", "", "", "", "", "", "")
                ReloadDataGridView()
                edit = False
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Nothing is written. The reload restores the grid and the browsing buttons, and both mode
        ' flags are then cleared.
        ReloadDataGridView()

        edit = False
        add = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewDM.SelectionChanged
        ' Skipped until Load has finished, and while no row is current (rebinding raises it then).
        If Not loaded OrElse DataGridViewDM.CurrentRow Is Nothing Then Exit Sub
        ' While browsing, keeps the shared IDs and the combos in step with the highlighted row.
        CheckSelectedGridView()
    End Sub
End Class
End Namespace
