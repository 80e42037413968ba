' Maintains the base salary table in a grid with an edit panel beside it: a text box for the
' amount, two checkable date pickers and an active checkbox. The Value fields carry one record
' between the grid, the controls and the calls on cls. CheckSelectedGridView fills them from the
' current row, SetValueFromUI shows them, and GetValueFromUI reads them back before a save. Add
' and Edit switch the form into entry mode and raise a flag that cmdSave uses to choose between an
' insert and an update. The amount itself acts as the record key.
Imports GarviLin.BLLDanh_muc

Namespace GarviLin.Catalogue
Public Class frmLuongCoBan
    '#Region "khai báo biến"
    Dim add As Boolean = False
    Dim edit As Boolean = False
    ''' <summary>
    ''' Set only at the end of Load, so SelectionChanged ignores events raised before the grid is
    ''' ready.
    ''' </summary>
    Dim loaded As Boolean = False

    Const Header As String = "Danh mục lương cơ bản"

    ''' <summary>
    ''' Each Field constant is both a grid column Name and its DataPropertyName, so it must match a
    ''' column the load returns; CheckSelectedGridView also reads cells by these names.
    ''' </summary>
    Const TableName As String = "hrLuongCoBan"
    Const FieldLuongCoBan As String = "Luong_co_ban"
    Const FieldTuNgay As String = "Tu_ngay"
    Const FieldDenNgay As String = "Den_ngay"
    Const FieldHieuLuc As String = "Active"

    ''' <summary>
    ''' These headings serve both the grid headers and the labels set in ShowCaption.
    ''' </summary>
    Const HeadLuongCoBan As String = "Lương cơ bản: "
    Const HeadTuNgay As String = "Từ ngày: "
    Const HeadDenNgay As String = "Đến ngày: "
    Const HeadHieuLuc As String = "Hiệu lực: "

    ''' <summary>
    ''' Every load, insert, update, delete and duplicate check goes through cls.
    ''' </summary>
    Private cls As New clsDanh_muc
    Dim CurrentID As String = ""
    Dim Index As Integer = -1

    ''' <summary>
    ''' The date fields stay at Nothing until a row with a date is read, which SetValueFromUI then
    ''' shows as today.
    ''' </summary>
    Dim ValueLuongCoBan As Long = 0
    Dim ValueTuNgay As Date
    Dim ValueDenNgay As Date
    Dim ValueHieuLuc As Boolean = False

    '#End Region

    '#Region "Các hàm trùng tên"
    Private Sub FormatDataGridView()
        SetUpDataGridView(DataGridViewDM)
        DataGridViewDM.AllowUserToOrderColumns = False
        ' With row adding off, the grid has no blank new row, so the current row always comes from
        ' the table.
        DataGridViewDM.AllowUserToAddRows = False

        '#Region "Khai bao cac cot"

        ' Luong_co_ban
        Dim col1 As New DataGridViewTextBoxColumn()
        With col1
            .Name = FieldLuongCoBan
            .DataPropertyName = FieldLuongCoBan
            .HeaderText = HeadLuongCoBan
            .Width = 150
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
            .Visible = True
            ' Digits are grouped by thousands, so 1490000 shows as 1,490,000 with a comma
            ' separator; a zero amount shows as an empty cell because every placeholder is
            ' optional.
            .DefaultCellStyle.Format = "###,###"
        End With
        DataGridViewDM.Columns.Add(col1)
        '#End Region
        ' Tu_ngay
        Dim col2 As New DataGridViewTextBoxColumn()
        With col2
            .Name = FieldTuNgay
            .DataPropertyName = FieldTuNgay
            .HeaderText = HeadTuNgay
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(col2)

        ' Den_ngay
        Dim col3 As New DataGridViewTextBoxColumn()
        With col3
            .Name = FieldDenNgay
            .DataPropertyName = FieldDenNgay
            .HeaderText = HeadDenNgay
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(col3)

        ' Hieu luc
        Dim col5 As New DataGridViewCheckBoxColumn()
        With col5
            .Name = FieldHieuLuc
            .DataPropertyName = FieldHieuLuc
            .HeaderText = HeadHieuLuc
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(col5)

    End Sub
    Private Sub SetValueFromUI()
        ' Converts through the current culture. A date not read yet shows as today.
        txtLuongCoBan.Text = ValueLuongCoBan
        dtpTu_ngay.Value = If(ValueTuNgay = Nothing, Today, ValueTuNgay)
        dtpDen_ngay.Value = If(ValueDenNgay = Nothing, Today, ValueDenNgay)
        chkHieuLuc.Checked = ValueHieuLuc
    End Sub

    Private Sub GetValueFromUI()
        ' VB converts the text to Long here, so non-numeric text throws; this runs only inside
        ' cmdSave's Try, which shows the message.
        ValueLuongCoBan = txtLuongCoBan.Text
        ValueTuNgay = dtpTu_ngay.Value
        ValueDenNgay = dtpDen_ngay.Value
        ValueHieuLuc = chkHieuLuc.Checked
    End Sub
    Private Function ValidForm() As Boolean

        Dim strSql As String = ""
        ' Both checks always run, so both errors can show at once; when both fail, focus ends on
        ' the start-date picker.
        ValidForm = True

        ErrorProvider1.Dispose()

        If txtLuongCoBan.Text = "" Then
            ErrorProvider1.SetError(txtLuongCoBan, "Bạn phải nhập dữ liệu!")
            txtLuongCoBan.Focus()
            ValidForm = False

        End If
        ' Checked reflects the picker's own checkbox, so an unticked picker means no start date;
        ' the end date may stay empty.
        If dtpTu_ngay.Checked = False Then
            ErrorProvider1.SetError(dtpTu_ngay, "Bạn phải nhập dữ liệu từ ngày!")
            dtpTu_ngay.Focus()
            ValidForm = False

        End If


    End Function

    ''' <summary>
    ''' True gives browse mode; False leaves only Save and Cancel visible while a record is being
    ''' entered.
    ''' </summary>
    Private Sub VisibleCmd(ByVal status As Boolean)
        cmdAdd.Visible = status
        cmdEdit.Visible = status
        cmdDelete.Visible = status
        cmdClose.Visible = status
        cmdSave.Visible = Not status
        cmdCancel.Visible = Not status
    End Sub

    Private Sub EnableTextBox(ByVal status As Boolean)
        txtLuongCoBan.Enabled = status
        dtpTu_ngay.Enabled = status
        dtpDen_ngay.Enabled = status
        chkHieuLuc.Enabled = status
    End Sub

    Private Sub ReloadDataGridView()
        ' Empty filters reload the whole table; the controls then show whatever record the Value
        ' fields last held.
        DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, "", "", "").DefaultView
        VisibleCmd(True)
        EnableTextBox(False)
        DataGridViewDM.Enabled = True
        SetValueFromUI()
    End Sub

    Private Function CheckSelectedGridView() As Boolean
        ' Lay ban ghi duoc chon
        Dim rSelectedRow As DataGridViewRow = DataGridViewDM.CurrentRow
        If Not rSelectedRow Is Nothing Then
            ' Truong hop click vao hang trong truoc khi load leftjoin
            If rSelectedRow.Cells(FieldLuongCoBan).Value.ToString <> "" Then
                ValueLuongCoBan = rSelectedRow.Cells(FieldLuongCoBan).Value
            Else
                ValueLuongCoBan = 0
            End If

            If rSelectedRow.Cells(FieldTuNgay).Value.ToString <> "" Then
                ValueTuNgay = rSelectedRow.Cells(FieldTuNgay).Value
            End If
            If rSelectedRow.Cells(FieldDenNgay).Value.ToString <> "" Then
                ValueDenNgay = rSelectedRow.Cells(FieldDenNgay).Value
            End If
            ' The Active cell is assigned directly and must hold a value convertible to Boolean.
            ValueHieuLuc = rSelectedRow.Cells(FieldHieuLuc).Value

            SetValueFromUI()
            ' Each picker is ticked only where the row has that date, so Save sends what it holds.
            dtpTu_ngay.Checked = rSelectedRow.Cells(FieldTuNgay).Value.ToString <> ""
            dtpDen_ngay.Checked = rSelectedRow.Cells(FieldDenNgay).Value.ToString <> ""
            Return True
        Else
            Thongbao("Bạn chưa chọn bản ghi nào !", vbOKOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function

    Private Function CheckExist(ByVal Ma As String) As Boolean
        ' Duplicates are looked up on the amount column, because the amount serves as the key.
        If cls.CheckExist_Ma(TableName, FieldLuongCoBan, Ma) Then
            Thongbao("""" & Ma & """ đã tồn tại!", vbOKOnly + vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub ShowCaption()
        Me.Text = Header
        LabelLuongCoBan.Text = HeadLuongCoBan
        LabelTuNgay.Text = HeadTuNgay
        LabelDenNgay.Text = HeadDenNgay
        lblHieuLuc.Text = HeadHieuLuc
    End Sub
    '#End Region

    '#Region "Các hàm của Form. Không trùng tên"
    Private Sub frmDM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)

            ShowCaption()

            ' Columns must exist before the grid is bound, or automatic columns would take their
            ' place.
            FormatDataGridView()
            ReloadDataGridView()
            VisibleCmd(True)

            loaded = True

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' A 90 degree angle gives a top-to-bottom gradient over the whole form; the brush is
        ' disposed on every paint.
        Dim diagGradientBrush As Drawing.Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(diagGradientBrush, 0, 0, Me.Width, Me.Height)
        diagGradientBrush.Dispose()
    End Sub
    '#End Region

    '#Region "Các hàm tự tạo"
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            ' The controls keep the last record shown, so a new entry starts from those values.
            EnableTextBox(True)
            VisibleCmd(False)

            DataGridViewDM.Enabled = False
            add = True

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' Without a current row, the form stays in browse mode.
            If Not CheckSelectedGridView() Then
                Exit Sub
            End If

            EnableTextBox(True)
            VisibleCmd(False)

            DataGridViewDM.Enabled = False
            edit = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If Not CheckSelectedGridView() Then
                Exit Sub
            Else
                ' The delete is keyed by the amount just read from the current row; the grid
                ' reloads only when the delete returns True.
                If cls.CatalogueDelete(TableName, FieldLuongCoBan, ValueLuongCoBan) Then
                    ReloadDataGridView()
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim tuNgay
        Dim denNgay
        Try

            If Not ValidForm() Then
                Exit Sub
            End If

            GetValueFromUI()
            If dtpTu_ngay.Checked Then
                ' The date goes out as month/day/year text, e.g. the 5th of March becomes 3/5/
                ' followed by the year; an unticked picker leaves the variable Nothing.
                tuNgay = ValueTuNgay.Month & "/" & ValueTuNgay.Day & "/" & ValueTuNgay.Year
            End If
            If dtpDen_ngay.Checked Then
                denNgay = ValueDenNgay.Month & "/" & ValueDenNgay.Day & "/" & ValueDenNgay.Year
            End If
            If add Then
                ' A duplicate amount ends the save while the form stays in entry mode, so the user
                ' can correct it.
                If CheckExist(ValueLuongCoBan) Then
                    Exit Sub
                End If

                ' The insert sends the amount, start and end dates and active flag.
                cls.CatalogueInsert(TableName, FieldLuongCoBan, ValueLuongCoBan, FieldTuNgay, tuNgay, FieldDenNgay, denNgay, FieldHieuLuc, ValueHieuLuc)

                ReloadDataGridView()
                add = False
            ElseIf edit Then
                ' A changed amount is a key change. For example, a row holding 1000000 edited to
                ' 1200000 checks 1200000 for duplicates, then updates the row found by 1000000 and
                ' sets the new amount.
                If CLng(DataGridViewDM.CurrentRow.Cells(FieldLuongCoBan).Value) <> ValueLuongCoBan Then
                    If CheckExist(txtLuongCoBan.Text) Then
                        Exit Sub
                    End If
                    cls.CatalogueUpdate(TableName, FieldLuongCoBan, DataGridViewDM.CurrentRow.Cells(FieldLuongCoBan).Value, FieldLuongCoBan, ValueLuongCoBan, FieldTuNgay, tuNgay, FieldDenNgay, denNgay, FieldHieuLuc, ValueHieuLuc)
                    ReloadDataGridView()
                    edit = False
                Else
                    ' With the amount unchanged, it is both the key and the unchanged value, so
                    ' only the dates and the flag are rewritten.
                    cls.CatalogueUpdate(TableName, FieldLuongCoBan, ValueLuongCoBan, FieldTuNgay, tuNgay, FieldDenNgay, denNgay, FieldHieuLuc, ValueHieuLuc)
                    ReloadDataGridView()
                    edit = False
                End If

            End If
        Catch ex As Exception
            Thongbao(ex.Message, vbOKOnly + vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Rebinding discards unsaved input and returns the form to browse mode.
        ReloadDataGridView()
        edit = False
        add = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewDM.SelectionChanged

        ' SelectionChanged also fires while the data source is first bound in Load, so selection
        ' handling waits until loaded is set.
        ' Rebinding later raises it while no row is current; that is skipped as well.
        If Not loaded OrElse DataGridViewDM.CurrentRow Is Nothing Then Exit Sub

        ' Each new selection copies its row into the controls, so they always mirror the current
        ' row.
        CheckSelectedGridView()
    End Sub
    '#End Region

End Class
End Namespace
