' A Windows Forms editor for grading bands, each tied to a training system. It loads the whole
' table into a grid, filters the grid's view by the system picked in a second combo box, and lets
' the user add, edit or delete one row at a time. Values flow from the grid's current row into the
' Value fields and then into the input controls. On save they flow back from the controls into
' those fields and on to the cls calls. The add and edit flags tell Save which path to take, and
' ReloadDataGridView returns the form to browse mode after every change or cancel.
Imports System.Drawing.Drawing2D
Imports System.Data
Imports GarviLin.ReportBuider

Namespace GarviLin.Catalogue
Public Class frmDMXepLoaiHocTap
    ''' <summary>
    ''' Set by cmdAdd or cmdEdit and cleared only after a successful save or a cancel, so a rejected
    ''' save keeps the form in the same mode for correction.
    ''' </summary>
    Dim add As Boolean = False
    Dim edit As Boolean = False
    ''' <summary>
    ''' Stays False until Load has filled both combos and set up the grid; the filter and selection
    ''' handlers do nothing before then.
    ''' </summary>
    Dim loaded As Boolean = False
    Const Header As String = "Danh mục Xếp loại Học tập thang điểm 4"
    Const TableName As String = "svXepLoaiHocTap"
    ''' <summary>
    ''' These column names are used both to read grid cells in CheckSelectedGridView and as field
    ''' arguments to the cls insert, update and delete calls, so the grid columns must carry the
    ''' same names.
    ''' </summary>
    Const FieldID As String = "ID_xep_loai"
    Const FieldMa As String = "Xep_loai"
    Const FieldMaEn As String = "Xep_loai_en"
    Const FieldTuDiem As String = "Tu_diem"
    Const FieldDenDiem As String = "Den_diem"
    Const HeadMa As String = "Xếp loại"
    Const HeadMaEn As String = "Tên tiếng anh"
    Const HeadTuDiem As String = "Từ điểm "
    Const HeadDenDiem As String = "Đến diểm "

    Dim cls As New clsDanh_muc
    Dim CurrentID As String = ""
    Dim Index As Integer = -1

    ''' <summary>
    ''' Holds one record between the grid, the input controls and the save calls.
    ''' CheckSelectedGridView fills all of it from the current row; GetValueFromUI refreshes
    ''' everything except ValueID and ValueHe. Scores are kept and passed on as text.
    ''' </summary>
    Dim ValueID As Integer = 0
    Dim ValueHe As Integer = 0
    Dim ValueMa As String = ""
    Dim ValueMaEn As String = ""
    Dim ValueTuDiem As String = ""
    Dim ValueDenDiem As String = ""


    ''' <summary>
    ''' Turning off the new-row line keeps CurrentRow on a real data row, whose cells
    ''' CheckSelectedGridView reads directly.
    ''' </summary>
    Private Sub FormatDataGridView()
        SetUpDataGridView(Me.DataGridViewDM)
        With Me.DataGridViewDM
            .AllowUserToOrderColumns = False
            .AllowUserToAddRows = False
            With Me.ID_xep_loai
            End With
            With Me.Xep_loai
            End With
            With Xep_loai_en

            End With
            With Me.Tu_diem

            End With
            With Me.Den_diem

            End With
        End With
    End Sub

    ''' <summary>
    ''' Writes the buffered values into the controls. The system combo is selected by value, so
    ''' ValueHe must match an ID_he in its list.
    ''' </summary>
    Private Sub SetValueFromUI()
        Me.cmbID_he.SelectedValue = ValueHe
        Me.txtTen_xep_loai.Text = ValueMa
        Me.txtMaEn.Text = ValueMaEn
        Me.txtTuDiem.Text = ValueTuDiem
        Me.txtDenDiem.Text = ValueDenDiem
    End Sub

    ''' <summary>
    ''' The system is not buffered here; the save calls pass cmbID_he.SelectedValue directly.
    ''' </summary>
    Private Sub GetValueFromUI()
        ValueMa = Me.txtTen_xep_loai.Text
        ValueMaEn = Me.txtMaEn.Text
        ValueTuDiem = Me.txtTuDiem.Text
        ValueDenDiem = Me.txtDenDiem.Text
    End Sub

    ''' <summary>
    ''' Checks every rule instead of stopping at the first failure. Each failure sets an error on
    ''' its control and moves focus there. A later SetError on the same control replaces the earlier
    ''' message.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim result As Boolean
        Dim msg As String = ""
        result = True
        ErrorProvider1.Dispose()
        If cmbID_he.SelectedValue = 0 Then
            ErrorProvider1.SetError(cmbID_he, "Bạn phải nhập dữ liệu hệ đào tạo!")
            cmbID_he.Focus()
            result = False
        End If
        If Me.txtTen_xep_loai.Text = "" Then
            Me.ErrorProvider1.SetError(Me.txtTen_xep_loai, "Bạn phải nhập dữ liệu!")
            Me.txtTen_xep_loai.Focus()
            result = False
        End If
        If txtTuDiem.Text = "" Then
            ErrorProvider1.SetError(txtTuDiem, "Bạn phải nhập dữ liệu!")
            txtTuDiem.Focus()
            result = False
        End If
        If txtDenDiem.Text = "" Then
            ErrorProvider1.SetError(txtDenDiem, "Bạn phải nhập dữ liệu!")
            txtDenDiem.Focus()
            result = False
        End If

        If Me.txtTen_xep_loai.Text.Length > 50 Then
            Me.ErrorProvider1.SetError(Me.txtTen_xep_loai, "Không được nhập quá " & 50 & " ký tự!")
            Me.txtTen_xep_loai.Focus()
            result = False
        End If
        ' Four characters allows a value such as 3.25 but rejects 3.255.
        If txtTuDiem.Text.Length > 4 Then
            ErrorProvider1.SetError(txtTuDiem, "Không được nhập quá " & 4 & " ký tự!")
            txtTuDiem.Focus()
            result = False
        End If
        If txtDenDiem.Text.Length > 4 Then
            ErrorProvider1.SetError(txtDenDiem, "Không được nhập quá " & 4 & " ký tự!")
            txtDenDiem.Focus()
            result = False
        End If

        ' c and d record that the box does not hold non-numeric text. Only when both hold are the
        ' two bounds compared as Double.
        Dim c As Boolean = False
        If Me.txtTuDiem.Text.Length > 0 AndAlso Not IsNumeric(Me.txtTuDiem.Text) Then
            ErrorProvider1.SetError(Me.txtTuDiem, "Phải nhập số!")
            txtTuDiem.Focus()
            result = False
        Else
            c = True
        End If
        Dim d As Boolean = False
        If Me.txtDenDiem.Text.Length > 0 AndAlso Not IsNumeric(Me.txtDenDiem.Text) Then
            ErrorProvider1.SetError(Me.txtDenDiem, "Phải nhập số!")
            txtDenDiem.Focus()
            result = False
        Else
            d = True
        End If
        If c And d Then
            ' The lower bound must be strictly below the upper bound: 2.5 and 3.2 pass, while 3.2
            ' and 3.2 fail.
            If CDbl(txtTuDiem.Text) >= CDbl(txtDenDiem.Text) Then
                ErrorProvider1.SetError(txtTuDiem, "Giá trị 1 phải nhỏ hơn giá trị 2!")
                ErrorProvider1.SetError(txtDenDiem, "Giá trị 1 phải nhỏ hơn giá trị 2!")
                txtDenDiem.Focus()
                result = False
            End If
        End If
        Return result

    End Function

    ''' <summary>
    ''' True gives browse mode, with Edit and Close shown and Save and Cancel hidden; False gives
    ''' the reverse for add or edit mode. Add and Delete are not touched.
    ''' </summary>
    Private Sub VisibleCmd(ByVal status As Boolean)
        Me.cmdEdit.Visible = status
        Me.cmdClose.Visible = status
        Me.cmdSave.Visible = Not status
        Me.cmdCancel.Visible = Not status
    End Sub

    Private Sub EnableTextBox(ByVal status As Boolean)
        Me.txtTen_xep_loai.Enabled = status
        Me.cmbID_he.Enabled = status
        Me.txtMaEn.Enabled = status
        Me.txtTuDiem.Enabled = status
        Me.txtDenDiem.Enabled = status
    End Sub

    ''' <summary>
    ''' Fetches the whole table again and binds its DefaultView. It then calls the filter handler
    ''' directly to reapply the system filter; that call depends on loaded being True and on
    ''' DataSource being a DataView. Afterwards the controls show whatever record is in the buffer.
    ''' </summary>
    Private Sub ReloadDataGridView()
        Me.DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, "", "", "").DefaultView
        cmbID_he_loc_SelectedIndexChanged(Nothing, Nothing)
        VisibleCmd(True)
        EnableTextBox(False)
        Me.DataGridViewDM.Enabled = True
        SetValueFromUI()
    End Sub

    ''' <summary>
    ''' Copies the current row into the buffer and the controls. Only the English name is checked
    ''' for DBNull. A False result with its message is what stops cmdEdit and cmdDelete.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        Dim row As DataGridViewRow
        row = Me.DataGridViewDM.CurrentRow
        If Not row Is Nothing Then
            ValueID = row.Cells(FieldID).Value
            ValueHe = row.Cells("ID_he").Value
            ValueMa = row.Cells(FieldMa).Value
            If Not IsDBNull(row.Cells(FieldMaEn).Value) Then ValueMaEn = row.Cells(FieldMaEn).Value Else ValueMaEn = ""
            ValueTuDiem = row.Cells(FieldTuDiem).Value
            ValueDenDiem = row.Cells(FieldDenDiem).Value
            SetValueFromUI()
            Return True
        Else
            Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Looks the name up within the system chosen in cmbID_he and shows the message itself, so
    ''' callers only have to skip the save.
    ''' </summary>
    Private Function CheckExist(ByVal Ma As String) As Boolean
        If cls.CheckExist_Ma_TheoHe(TableName, FieldMa, Ma, "ID_he", cmbID_he.SelectedValue) Then
            Thongbao("""" & Ma & """ đã tồn tại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub ShowCaption()
    End Sub

    ''' <summary>
    ''' Both combos are filled while loaded is still False, so the filter handler they trigger does
    ''' nothing. loaded is set just before ReloadDataGridView so that the first load applies the
    ''' filter.
    ''' </summary>
    Private Sub frmDM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim cls As New clsDanh_muc
            Dim dt As DataTable = cls.LoadDanhMuc("SELECT ID_he, Ten_he FROM svHe")
            ' The filter combo gets its own copy so the two combos do not share one data source,
            ' which would tie their selections together.
            Dim dt3 As DataTable = dt.Copy
            FillCombo(Me.cmbID_he, dt)
            FillCombo(Me.cmbID_he_loc, dt3)
            Me.cmbID_he_loc.SelectedIndex = 0
            Me.cmbID_he_loc.SelectedIndex = 0

            ShowCaption()
            FormatDataGridView()
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
            loaded = True
            Me.ReloadDataGridView()
            Me.VisibleCmd(True)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim DrawArea As Graphics = e.Graphics
        ' A 90-degree angle runs the gradient from top to bottom across the whole form.
        Dim blueBrush As Brush = New LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        DrawArea.FillRectangle(blueBrush, 0, 0, Me.Width, Me.Height)

    End Sub

    ''' <summary>
    ''' Clears every input and leaves no system selected, so ValidForm demands a choice before
    ''' saving.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            Me.EnableTextBox(True)
            Me.VisibleCmd(False)
            Me.DataGridViewDM.Enabled = False
            Me.cmbID_he.SelectedIndex = -1
            txtTen_xep_loai.Text = ""
            txtMaEn.Text = ""
            txtTuDiem.Text = ""
            txtDenDiem.Text = ""
            add = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' CheckSelectedGridView captures the row's current name and system here, and cmdSave's change
    ''' check compares against them.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            Dim result As Boolean = CheckSelectedGridView()
            If result = False Then Exit Sub
            Me.EnableTextBox(True)
            Me.VisibleCmd(False)
            Me.DataGridViewDM.Enabled = False
            edit = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Deletes by the ValueID just read from the current row, and reloads only when cls reports
    ''' success.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            Dim result As Boolean = CheckSelectedGridView()
            If result Then
                Dim t As Boolean
                t = cls.CatalogueDelete(TableName, FieldID, ValueID)
                If t Then
                    Me.ReloadDataGridView()
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim result As Boolean = Me.ValidForm()
            If result = False Then Exit Sub
            '---Thực hiện khi đang thêm mới----
            If add Then
                GetValueFromUI()
                ' When the name already exists in the chosen system, the form stays in add mode.
                ' The Exit Sub below keeps the edit branch from running in either case.
                If Not CheckExist(ValueMa) Then
                    cls.CatalogueInsert(TableName, FieldMa, ValueMa, FieldMaEn, ValueMaEn, FieldTuDiem, ValueTuDiem, FieldDenDiem, ValueDenDiem, "ID_he", cmbID_he.SelectedValue)
                    Me.ReloadDataGridView()
                    add = False
                End If
                Exit Sub
            End If
            If edit Then
                ' ValueMa still holds the name read from the selected row, because GetValueFromUI
                ' has not run yet, and ValueHe its system. The duplicate check therefore runs only
                ' when the name or the system has changed. Keeping both would otherwise match the
                ' record itself. GetValueFromUI must stay after this comparison.
                If ValueMa <> txtTen_xep_loai.Text Or ValueHe <> Me.cmbID_he.SelectedValue Then
                    If Not CheckExist(txtTen_xep_loai.Text) Then
                        GetValueFromUI()
                        cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldMaEn, ValueMaEn, FieldTuDiem, ValueTuDiem, FieldDenDiem, ValueDenDiem, "ID_he", Me.cmbID_he.SelectedValue)
                        Me.ReloadDataGridView()
                        edit = False
                    End If
                Else
                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldMaEn, ValueMaEn, FieldTuDiem, ValueTuDiem, FieldDenDiem, ValueDenDiem, "ID_he", Me.cmbID_he.SelectedValue)
                    Me.ReloadDataGridView()
                    edit = False
                End If

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Reloading discards unsaved input: the controls are refilled from the buffer, which still
    ''' holds the last row read, and the form returns to browse mode.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.ReloadDataGridView()
        edit = False
        add = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewDM.SelectionChanged
        ' SelectionChanged fires while the grid is being bound during load. Reading rows before
        ' then is skipped.
        ' Rebinding later raises it while no row is current; that is skipped as well.
        If Not loaded OrElse DataGridViewDM.CurrentRow Is Nothing Then Exit Sub
        CheckSelectedGridView()


    End Sub
    ''' <summary>
    ''' With system 3 selected, the view's RowFilter becomes "ID_he=3". With no selection it becomes
    ''' "ID_he=0", which shows only rows whose ID_he is 0.
    ''' </summary>
    Private Sub cmbID_he_loc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_he_loc.SelectedIndexChanged
        If loaded Then
            Dim view As DataView
            view = Me.DataGridViewDM.DataSource
            If Me.cmbID_he_loc.SelectedValue Is Nothing = False Then
                view.RowFilter = "ID_he=" & Me.cmbID_he_loc.SelectedValue.ToString
            Else
                view.RowFilter = "ID_he=" & 0
            End If
        End If
    End Sub
End Class
End Namespace
