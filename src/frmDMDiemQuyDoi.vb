' Maintains a grade-conversion catalogue table: each record pairs a classification and letter
' grade with a numeric grade, a score range, an accumulation flag, a term and school-year span and
' a training-system ID. On load the form fills the term, year and system combos, binds the whole
' table to the grid through a DataView and filters it by the system chosen in cmbID_he_loc.
' Selecting a row copies its cells into the Value fields and then into the detail controls. The
' add and edit buttons unlock the detail controls and set the add or edit flag, and cmdSave
' validates, writes through clsDanh_muc, then rebinds. The form moves between a browse mode and an
' edit mode, and cancel or save always returns it to browse mode.
Imports GarviLin.Catalogue
Imports GarviLin.DataAccessLayer
Namespace GarviLin.Catalogue
Public Class frmDMDiemQuyDoi
    ''' <summary>
    ''' The add and edit flags tell cmdSave_Click whether to insert or update; the add and edit
    ''' buttons set them, and save and cancel clear them. loaded stays False until the combos and
    ''' grid are bound, so selection events raised during setup are ignored.
    ''' </summary>
    Dim add As Boolean = False
    Dim edit As Boolean = False
    Dim loaded As Boolean = False
    Private Const Header As String = "Danh Mục Điểm Quy Đổi"
    Private Const TableName As String = "svDiemQuyDoi"
    Private Const FieldID As String = "ID_xep_loai"
    Private Const FieldMa As String = "Xep_loai"
    Private Const FieldTen As String = "Diem_chu"
    Private Const FieldOther As String = "Diem_so"
    Private Const FieldOther1 As String = "Tu_diem"
    Private Const FieldOther2 As String = "Den_diem"

    Private Const FieldOther3 As String = "Tich_luy"

    Private Const HeadMa As String = "Xếp loại"
    Private Const HeadTen As String = "Điểm chữ "
    Private Const HeadOther As String = "Điểm số"
    Private Const HeadOther1 As String = "Từ điểm "
    Private Const HeadOther2 As String = "Đến diểm "
    Private Const HeadOther3 As String = "Tích lũy"
    Private gHoc_ky As Integer = 0
    Private gNam_hoc As String = ""
    Private cls As clsDanh_muc = New clsDanh_muc
    Private CurrentID As String = ""
    Private Index As Integer = -1

    ''' <summary>
    ''' These fields buffer the current record. CheckSelectedGridView fills them from a grid row,
    ''' SetValueFromUI shows them in the controls and GetValueFromUI reads the controls back into
    ''' them before a write.
    ''' </summary>
    Private ValueID As Integer = 0
    Private ValueMa As String = ""
    Private ValueTen As String = ""
    Private ValueOther As String = ""
    Private ValueOther1 As String = ""
    Private ValueOther2 As String = ""
    ''' <summary>
    ''' Starts as "0" so that the CInt in SetValueFromUI succeeds before any row has been read.
    ''' </summary>
    Private ValueOther3 As String = "0"
    Private Hoc_ky_tu As Integer
    Private Hoc_ky_den As Integer
    Private ID_he As Integer
    Private Nam_hoc_tu As String
    Private Nam_hoc_den As String
#Region "Subs and Functions"


    ''' <summary>
    ''' Fills a term combo with three entries, each with value i and text "0" &amp; i, for example
    ''' value 2 shown as "02". If gHoc_ky is zero, it chooses a default from the current month.
    ''' </summary>
    Public Sub Add_Hocky(ByVal ComboBoxName As ComboBox)

        Dim i As Integer
        Dim ar As New ArrayList
        'Hiển thị học kỳ theo năm học


        Dim namhoc As Integer = 3

        Try
            ' The data source is cleared before Items.Clear, because WinForms does not allow the
            ' item list to change while a data source is bound.
            ComboBoxName.DataSource = Nothing
            ComboBoxName.Items.Clear()
            For i = 1 To namhoc
                ar.Add(New cboData(i, "0" & i))
            Next
            With ComboBoxName
                .DataSource = ar
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                If gHoc_ky > 0 Then
                    .SelectedValue = gHoc_ky
                Else
                    If Today.Month >= 1 And Today.Month <= 8 Then .SelectedValue = 1 Else .SelectedValue = 2
                    If Today.Month >= 9 Or Today.Month <= 1 Then .SelectedValue = 1 Else .SelectedValue = 2
                End If
            End With
        Catch ex As Exception
            ' Hands any failure to the caller; frmDM_Load catches it and shows the message.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Lists 31 school years from twenty years back to ten years ahead. Each entry has the start
    ''' year as its value and "start-start+1" as its text. Save stores this text, and SetValueFromUI
    ''' selects an entry by matching it.
    ''' </summary>
    Public Sub Add_Namhoc(ByVal ComboBoxName As ComboBox)
        Dim year As Integer = Today.Year
        Dim i As Integer
        Dim ar As New ArrayList
        Try
            If ComboBoxName.DataSource IsNot Nothing Then ComboBoxName.Items.Clear()
            For i = year - 20 To year + 10
                ar.Add(New cboData(i, CStr(i) & "-" & CStr(i + 1)))
            Next
            With ComboBoxName
                .DataSource = ar
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                If gNam_hoc <> "" Then
                    .SelectedValue = gNam_hoc
                Else
                    ' A school year starts in September. In March the entry whose value is the
                    ' previous year is selected, so the combo reads previous year-current year; in
                    ' October the current year's entry is selected.
                    If Today.Month >= 9 Then .SelectedValue = year Else .SelectedValue = year - 1
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub FormatDataGridView()
        DataGridViewDM.AllowUserToOrderColumns = False
        DataGridViewDM.AllowUserToAddRows = False
    End Sub



    ''' <summary>
    ''' Writes the buffered Value fields into the detail controls. The year combos are matched by
    ''' their text, and the term and system combos by their value. A non-zero ValueOther3 ticks the
    ''' checkbox.
    ''' </summary>
    Private Sub SetValueFromUI()
        txtMa.Text = ValueMa
        txtTen.Text = ValueTen
        txtOther.Text = ValueOther
        txtOther1.Text = ValueOther1
        txtOther2.Text = ValueOther2
        chkOther3.Checked = CInt(ValueOther3)
        cmbHoc_ky_tu.SelectedValue = Hoc_ky_tu
        cmbHoc_ky_den.SelectedValue = Hoc_ky_den
        cmbNam_hoc_tu.Text = Nam_hoc_tu
        cmbNam_hoc_den.Text = Nam_hoc_den
        cmbID_he.SelectedValue = ID_he
    End Sub

    ''' <summary>
    ''' Takes the main fields back from the controls. The term, year and system combos are not read
    ''' here; cmdSave reads them directly.
    ''' </summary>
    Private Sub GetValueFromUI()
        ValueMa = txtMa.Text
        ValueTen = txtTen.Text
        ValueOther = txtOther.Text
        ValueOther1 = txtOther1.Text
        ValueOther2 = txtOther2.Text
        ' In VB, CInt(True) is -1, so Math.Abs turns a ticked box into "1" and an unticked box
        ' into "0".
        ValueOther3 = Math.Abs(CInt(chkOther3.Checked)).ToString
    End Sub

    ''' <summary>
    ''' Runs every check with no early exit. Each failure sets an error icon and moves focus, so
    ''' focus ends on the last field that failed, and the result is False if any check failed.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim message As String = ""
        Dim status As Boolean = True
        ErrorProvider1.Dispose()

        'check du lieu trong
        If txtMa.Text = "" Then
            ErrorProvider1.SetError(txtMa, "Bạn phải nhập dữ liệu!")
            txtMa.Focus()
            status = False
        End If

        If txtTen.Text = "" Then
            ErrorProvider1.SetError(txtTen, "Bạn phải nhập dữ liệu!")
            txtTen.Focus()
            status = False
        End If

        If txtOther.Text = "" Then
            ErrorProvider1.SetError(txtOther, "Bạn phải nhập dữ liệu!")
            txtOther.Focus()
            status = False
        End If

        If txtOther1.Text = "" Then
            ErrorProvider1.SetError(txtOther1, "Bạn phải nhập dữ liệu!")
            txtOther1.Focus()
            status = False
        End If


        If txtOther2.Text = "" Then
            ErrorProvider1.SetError(txtOther2, "Bạn phải nhập dữ liệu!")

            txtOther2.Focus()
            status = False
        End If

        'kiem tra chieu dai
        If txtMa.Text.Length > 50 Then
            ErrorProvider1.SetError(txtMa, "Không được nhập quá " & 50 & " ký tự!")
            txtMa.Focus()
            status = False
        End If

        ' The letter grade may hold at most two characters, such as "B+".
        If txtTen.Text.Length > 2 Then
            ErrorProvider1.SetError(txtTen, "Không được nhập quá " & 2 & " ký tự!")
            txtTen.Focus()
            status = False
        End If
        'kiem tra la so

        If txtOther.Text.Length > 0 Then
            If Not IsNumeric(txtOther.Text) Then
                ErrorProvider1.SetError(txtOther, "Phải nhập số!")
                txtOther.Focus()
                status = False
            End If
        End If
        Dim flag1 As Boolean = False
        Dim flag2 As Boolean = False
        ' An empty score-range box counts as passing here, because the required-field check above
        ' has already flagged it.
        If txtOther1.Text.Length > 0 AndAlso Not IsNumeric(txtOther1.Text) Then
            ErrorProvider1.SetError(txtOther1, "Phải nhập số!")
            txtOther1.Focus()
            status = False
        Else
            flag1 = True
        End If

        If txtOther2.Text.Length > 0 AndAlso Not IsNumeric(txtOther2.Text) Then
            ErrorProvider1.SetError(txtOther2, "Phải nhập số!")
            txtOther2.Focus()
            status = False
        Else
            flag2 = True
        End If

        ' Range check: the lower bound must be strictly below the upper one. For example 8.5 to
        ' 8.5 fails, and 8.0 to 8.5 passes.
        If flag1 And flag2 Then
            If CDbl(txtOther1.Text) >= CDbl(txtOther2.Text) Then
                ErrorProvider1.SetError(txtOther1, "Giá trị 1 phải nhỏ hơn giá trị 2!")
                ErrorProvider1.SetError(txtOther2, "Giá trị 1 phải nhỏ hơn giá trị 2!")
                txtOther2.Focus()
                status = False
            End If
        End If


        Return status
    End Function

    ''' <summary>
    ''' True shows the browse buttons (add, edit, delete, close); False shows only save and cancel
    ''' for edit mode.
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
    ''' txtMa is left alone here; cmdAdd_Click enables it separately.
    ''' </summary>
    Private Sub EnableTextBox(ByVal status As Boolean)
        txtTen.Enabled = status
        txtOther.Enabled = status
        txtOther1.Enabled = status
        txtOther2.Enabled = status
        chkOther3.Enabled = status
        cmbID_he.Enabled = status

        cmbHoc_ky_tu.Enabled = status
        cmbHoc_ky_den.Enabled = status
        cmbNam_hoc_tu.Enabled = status
        cmbNam_hoc_den.Enabled = status
    End Sub

    ''' <summary>
    ''' Loads the full table with no filter and binds a fresh DataView. The system filter is then
    ''' re-applied to the new view, the form returns to browse mode and the buffered record is shown
    ''' again.
    ''' </summary>
    Private Sub ReloadDataGridView()
        Dim ds As DataTable = cls.CatalogueLoad(TableName, "", "", "")
        DataGridViewDM.DataSource = ds.DefaultView
        cmbID_he_loc_SelectedIndexChanged(Nothing, Nothing)
        VisibleCmd(True)
        EnableTextBox(False)
        DataGridViewDM.Enabled = True
        SetValueFromUI()
    End Sub

    ''' <summary>
    ''' Copies the current grid row into the Value fields and the controls and returns True. If no
    ''' row is current it shows a notice and returns False, which stops edit and delete. The table
    ''' must contain Tu_hoc_ky, Den_hoc_ky, Tu_nam_hoc, Den_nam_hoc and ID_he1 columns, or these
    ''' reads throw.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        Dim row As DataGridViewRow = DataGridViewDM.CurrentRow
        If row IsNot Nothing Then
            ValueID = row.Cells(FieldID).Value
            ValueMa = row.Cells(FieldMa).Value
            ValueTen = row.Cells(FieldTen).Value
            ValueOther = row.Cells(FieldOther).Value
            ValueOther1 = row.Cells(FieldOther1).Value
            ValueOther2 = row.Cells(FieldOther2).Value
            ' The accumulation value is normalised through Double, so a stored 1 becomes "1" and
            ' can be read by CInt in SetValueFromUI.
            ValueOther3 = CDbl(row.Cells(FieldOther3).Value).ToString

            Hoc_ky_tu = CInt(row.Cells("Tu_hoc_ky").Value)
            Hoc_ky_den = CInt(row.Cells("Den_hoc_ky").Value)
            Nam_hoc_tu = CStr(row.Cells("Tu_nam_hoc").Value)
            Nam_hoc_den = CStr(row.Cells("Den_nam_hoc").Value)
            ID_he = CInt(row.Cells("ID_he1").Value)
            SetValueFromUI()
            Return True
        Else
            Thongbao("Bạn chưa chọn bản ghi nào !", vbOKOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function

    Private Function CheckExist(ByVal Ma As String) As Boolean

        Return False
    End Function
    Private Sub ShowCaption()
    End Sub

#End Region

#Region "Handles form and toolbar"

    ''' <summary>
    ''' The order matters: the combos are filled before loaded is set, so the filter handler ignores
    ''' the index change at cmbID_he_loc.SelectedIndex = 0. ReloadDataGridView then applies the
    ''' filter once the grid has a DataView.
    ''' </summary>
    Private Sub frmDM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
            ShowCaption()
            SetUpDataGridView(DataGridViewDM)
            Add_Hocky(cmbHoc_ky_tu)
            Add_Hocky(cmbHoc_ky_den)
            Add_Namhoc(cmbNam_hoc_tu)
            Add_Namhoc(cmbNam_hoc_den)
            ' This local clsDanh_muc hides the form-level cls for the rest of this method.
            Dim cls As New clsDanh_muc
            Dim dt As DataTable = cls.LoadDanhMuc("SELECT ID_he, Ten_he FROM svHe")
            ' Each combo gets its own copy of the table, because two combos bound to the same
            ' table in one BindingContext share a position and would move together.
            Dim dt1 = dt.Copy
            FillCombo(cmbID_he, dt)
            FillCombo(cmbID_he_loc, dt1)
            cmbID_he_loc.SelectedIndex = 0
            loaded = True
            ReloadDataGridView()
            VisibleCmd(True)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Paints a vertical gradient from gBgColor1 at the top to gBgColor2 at the bottom, and
        ' disposes the brush after each paint.
        Dim brush As Brush = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub

    ''' <summary>
    ''' Clears the detail controls and fills in defaults for a new record. The system defaults to
    ''' the current filter, the term runs from 1 to 2, and the years run from this year to five
    ''' years ahead, which is within the combo's ten-year range.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            'reset value on instances
            EnableTextBox(True)
            VisibleCmd(False)
            DataGridViewDM.Enabled = False
            cmbID_he.SelectedIndex = -1
            'reset value from UI

            txtMa.Text = ""
            txtMa.Enabled = True
            txtTen.Text = ""
            txtOther.Text = 0
            txtOther1.Text = ""
            txtOther2.Text = ""
            chkOther3.Checked = False
            'Nhập dữ liệu mặc định cho các trường
            cmbID_he.SelectedValue = cmbID_he_loc.SelectedValue
            cmbHoc_ky_tu.SelectedValue = 1
            cmbHoc_ky_den.SelectedValue = 2
            cmbNam_hoc_tu.SelectedValue = Today.Year
            cmbNam_hoc_den.SelectedValue = Today.Year + 5
            add = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try

            ' Edit first loads the selected row into the buffer; ValueID and ValueMa keep the
            ' original ID and code for cmdSave.
            If Not CheckSelectedGridView() Then Exit Sub
            EnableTextBox(True)
            VisibleCmd(False)
            DataGridViewDM.Enabled = False
            edit = True
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Deletes by the ID read from the current row, then rebinds the grid so the deleted record
    ''' disappears.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If CheckSelectedGridView() Then
                If cls.CatalogueDelete(TableName, FieldID, ValueID) Then
                    ReloadDataGridView()
                    cmbID_he_loc_SelectedIndexChanged(Nothing, Nothing)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    ''' <summary>
    ''' Both add and edit make two writes. The first sets the code, grade, score and accumulation
    ''' columns. If the term combo is visible, a second write sets the term, year and system
    ''' columns.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If Not ValidForm() Then Exit Sub
            If add Then
                'get value from UI
                GetValueFromUI()
                'check ma already exist & insert value into catalogue
                If Not CheckExist(ValueMa) Then
                    cls.CatalogueInsert(TableName, FieldMa, ValueMa, FieldTen, ValueTen, FieldOther, ValueOther, FieldOther1, ValueOther1, FieldOther2, ValueOther2, FieldOther3, ValueOther3)
                    If cmbHoc_ky_den.Visible Then
                        Dim maxID As Integer
                        maxID = cls.CataloguegetMaxID(TableName, FieldID)
                        ' The second write goes to the row with the largest ID, taken as the new
                        ' record. Terms are stored as SelectedIndex + 1, which matches the values
                        ' 1 to 3 from Add_Hocky, and years are stored as the combo text.
                        cls.CatalogueUpdate(TableName, FieldID, maxID, "Tu_hoc_ky", cmbHoc_ky_tu.SelectedIndex + 1, "Tu_nam_hoc", cmbNam_hoc_tu.Text, "Den_hoc_ky", cmbHoc_ky_den.SelectedIndex + 1, "Den_nam_hoc", cmbNam_hoc_den.Text, "ID_he", cmbID_he.SelectedValue)
                    End If
                    add = False
                End If
            ElseIf edit Then
                ' When the code has changed it is first passed to CheckExist; otherwise the update
                ' goes straight ahead. Both branches then run the same two updates keyed by
                ' ValueID.
                If ValueMa <> txtMa.Text Then
                    If Not CheckExist(txtMa.Text) Then
                        'get value from UI
                        GetValueFromUI()
                        'update data from catalogue
                        cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, FieldOther, ValueOther, FieldOther1, ValueOther1, FieldOther2, ValueOther2, FieldOther3, ValueOther3)
                        If cmbHoc_ky_den.Visible = True Then cls.CatalogueUpdate(TableName, FieldID, ValueID, "Tu_hoc_ky", cmbHoc_ky_tu.SelectedIndex + 1, "Tu_nam_hoc", cmbNam_hoc_tu.Text, "Den_hoc_ky", cmbHoc_ky_den.SelectedIndex + 1, "Den_nam_hoc", cmbNam_hoc_den.Text, "ID_he", cmbID_he.SelectedValue)
                        edit = False
                    End If
                Else
                    'get value from UI
                    GetValueFromUI()
                    'update data from catalogue
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, FieldOther, ValueOther, FieldOther1, ValueOther1, FieldOther2, ValueOther2, FieldOther3, ValueOther3)
                    If cmbHoc_ky_den.Visible = True Then cls.CatalogueUpdate(TableName, FieldID, ValueID, "Tu_hoc_ky", cmbHoc_ky_tu.SelectedIndex + 1, "Tu_nam_hoc", cmbNam_hoc_tu.Text, "Den_hoc_ky", cmbHoc_ky_den.SelectedIndex + 1, "Den_nam_hoc", cmbNam_hoc_den.Text, "ID_he", cmbID_he.SelectedValue)
                    edit = False
                End If
            End If
            ' Whichever branch ran, the grid is then reloaded, leaving edit mode.
            Thongbao("Đã cập nhật thành công !", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
            'reload datagridview from cls
            ReloadDataGridView()
            cmbID_he_loc_SelectedIndexChanged(Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Cancel discards the edits by rebinding the grid and showing the buffered values again, then
    ''' clears both flags.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        'reload datagridview the UI

        ReloadDataGridView()
        cmbID_he_loc_SelectedIndexChanged(Nothing, Nothing)
        edit = False
        add = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub

#End Region
    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridViewDM.SelectionChanged
        ' This skips selection events raised while the grid is bound during load.
        ' Rebinding later raises it while no row is current; that is skipped as well.
        If Not loaded OrElse DataGridViewDM.CurrentRow Is Nothing Then Exit Sub
        ' Each selection change loads that row, so the detail controls follow the grid.
        CheckSelectedGridView()
    End Sub

    ''' <summary>
    ''' Filters the grid's DataView to one system, for example "ID_he=3". With no selection it
    ''' filters on ID_he=0 and shows only rows with that value. The grid's DataSource must be the
    ''' DataView set by ReloadDataGridView.
    ''' </summary>
    Private Sub cmbID_he_loc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_he_loc.SelectedIndexChanged
        If loaded = True Then
            Dim view As DataView = DataGridViewDM.DataSource
            If cmbID_he_loc.SelectedValue IsNot Nothing Then
                view.RowFilter = "ID_he=" & cmbID_he_loc.SelectedValue.ToString
            Else
                view.RowFilter = "ID_he=0"
            End If
        End If
    End Sub


End Class
End Namespace
