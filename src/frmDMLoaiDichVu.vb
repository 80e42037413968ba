' Maintains the svLoaiDichVu table of service types through one form: a grid lists the rows sorted
' by code then name, and text boxes show the selected row. Selecting a row copies its cells into
' the Value* fields and then into the boxes. Add or Edit unlocks the boxes, swaps the buttons and
' disables the grid until Save or Cancel. Save validates the boxes, checks the code for duplicates
' and inserts or updates through cls, with the add and edit flags deciding which. Successful
' saves, deletes and Cancel end in ReloadDataGridView, which rebinds the grid and returns the form
' to browse mode.
Imports GarviLin.UniLibrary
Imports GarviLin.UniLibrary.mdlCommon
Imports GarviLin.UniLibrary.mdlMain
Namespace GarviLin.Catalogue
Public Class frmDMLoaiDichVu

#Region "Local Variables"

    ''' <summary>
    ''' Set by Add and Edit and cleared by a successful Save or by Cancel; cmdSave_Click tests add
    ''' first, then edit, to choose between insert and update.
    ''' </summary>
    Private add As Boolean = False
    Private edit As Boolean = False
    Private loaded As Boolean = False

    Const Header As String = "Danh mục loại dịch vụ"
    Const TableName As String = "svLoaiDichVu"

    ''' <summary>
    ''' Column names of svLoaiDichVu; the same names index the grid cells in CheckSelectedGridView
    ''' and are passed to the insert and update calls.
    ''' </summary>
    Const FieldID As String = "ID_loai_dich_vu"
    Const FieldMa As String = "Ma_loai_dich_vu"
    Const FieldTen As String = "Ten_loai_dich_vu"
    Const FieldThoiHan As String = "Thoi_han_xu_ly"
    Const FieldMucPhi As String = "Muc_phi_dich_vu"
    Const FieldGhiChu As String = "Ghi_chu"

    Const HeadMa As String = "Mã dịch vụ"
    Const HeadTen As String = "Tên dịch vụ"
    Const HeadThoiHan As String = "Thời hạn xử lý"
    Const HeadMucPhi As String = "Mức phí dịch vụ"
    Const HeadGhiChu As String = "Ghi chú"

    Dim cls As New clsDanh_muc

    Dim CurrentID As String = ""
    Dim Index As Integer = -1

    ''' <summary>
    ''' Values of the record being shown or edited: filled from the grid row by
    ''' CheckSelectedGridView or from the boxes by GetValueFromUI, and written back to the boxes by
    ''' SetValueFromUI; ValueID comes only from the grid row.
    ''' </summary>
    Dim ValueID As Integer = 0
    Dim ValueMa As String = ""
    Dim ValueTen As String = ""
    Dim ValueThoiHan As Double = 0
    Dim ValueMucPhi As Double = 0
    Dim ValueGhiChu As String = ""

#End Region

#Region "Customize Methods"

    Private Sub FormatDataGridView()
        mdlCommon.SetUpDataGridView(DataGridViewDM)
        DataGridViewDM.AllowUserToOrderColumns = False
        DataGridViewDM.AllowUserToAddRows = False
    End Sub

    ''' <summary>
    ''' Copies the Value* fields into the text boxes, the opposite direction of GetValueFromUI; the
    ''' two Double fields are converted to text implicitly.
    ''' </summary>
    Private Sub SetValueFromUI()
        txtMa.Text = ValueMa
        txtTen.Text = ValueTen
        txtThoi_han.Text = ValueThoiHan
        txtMuc_phi.Text = ValueMucPhi
        txtGhi_chu.Text = ValueGhiChu
    End Sub

    ''' <summary>
    ''' The CDbl conversions throw on non-numeric text, so cmdSave_Click runs ValidForm before this
    ''' is reached.
    ''' </summary>
    Private Sub GetValueFromUI()
        ValueMa = txtMa.Text
        ValueTen = txtTen.Text
        ValueThoiHan = CDbl(txtThoi_han.Text)
        ValueMucPhi = CDbl(txtMuc_phi.Text)
        ValueGhiChu = txtGhi_chu.Text
    End Sub

    ''' <summary>
    ''' Runs every check instead of stopping at the first failure, so several boxes can show errors
    ''' at once. Each failure moves focus, so focus ends on the last failing box: an empty code and
    ''' an empty name leave focus on txtTen.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim error_string As String = ""
        ValidForm = True

        'Check Data Null
        ErrorProvider1.Dispose()
        If txtMa.Text = "" Then
            ErrorProvider1.SetError(txtMa, "Bạn phải nhập dữ liệu!")
            txtMa.Focus()
            ValidForm = False
        End If

        If txtTen.Text = "" Then
            ErrorProvider1.SetError(txtTen, "Bạn phải nhập dữ liệu!")
            txtTen.Focus()
            ValidForm = False
        End If

        'Check so luong ky tu
        If txtMa.Text.Length > 50 Then
            ErrorProvider1.SetError(txtMa, "Không được nhập quá 50 ký tự!")
            txtMa.Focus()
            ValidForm = False
        End If

        ' Limits are 50 characters for the code and 500 for the name; an empty name passes this
        ' check and is caught by the required-field test above.
        If txtTen.Text.Length > 500 Then
            ErrorProvider1.SetError(txtTen, "Không được nhập quá 500 ký tự!")
            txtTen.Focus()
            ValidForm = False
        End If

        If txtThoi_han.Text.Trim = "" Then
            ErrorProvider1.SetError(txtThoi_han, "Bạn phải nhập thời hạn xử lý")
            txtThoi_han.Focus()
            ValidForm = False
        End If

        'check data input
        If txtThoi_han.Text.Trim <> "" Then
            ' Only non-blank text is tested here, so blank input gets the single required-field
            ' message rather than two errors.
            If Not IsNumeric(txtThoi_han.Text) Then
                ErrorProvider1.SetError(txtThoi_han, "Bạn phải nhập số")
                txtThoi_han.Focus()
                ValidForm = False
            End If
        End If

        If txtMuc_phi.Text.Trim = "" Then
            ErrorProvider1.SetError(txtMuc_phi, "Bạn phải nhập mức phí")
            txtMuc_phi.Focus()
            ValidForm = False
        End If

        If txtMuc_phi.Text.Trim <> "" Then
            If Not IsNumeric(txtMuc_phi.Text) Then
                ErrorProvider1.SetError(txtMuc_phi, "Bạn phải nhập mức phí là 1 số")
                txtMuc_phi.Focus()
                ValidForm = False
            End If
        End If
    End Function

    ''' <summary>
    ''' True shows Add, Edit, Delete and Close and hides Save and Cancel for browsing; False gives
    ''' the reverse for entering data.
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
        txtMa.Enabled = status
        txtTen.Enabled = status
        txtMuc_phi.Enabled = status
        txtThoi_han.Enabled = status
        txtMuc_phi.Enabled = status
        txtGhi_chu.Enabled = status
    End Sub

    ''' <summary>
    ''' Reloads the whole table, sorts the view by code then name, and locks the boxes and enables
    ''' the grid. SetValueFromUI then shows whatever the Value* fields hold, so after a save the
    ''' boxes show the values just saved.
    ''' </summary>
    Private Sub ReloadDataGridView()
        Dim command_string As String
        command_string = "SELECT * from svLoaiDichVu"
        Dim data_view As DataView
        data_view = cls.CatalogueLoad_STR(command_string).DefaultView
        data_view.Sort = FieldMa & ", " & FieldTen
        DataGridViewDM.DataSource = data_view
        VisibleCmd(True)
        EnableTextBox(False)
        DataGridViewDM.Enabled = True
        SetValueFromUI()
    End Sub

    ''' <summary>
    ''' Returns False without touching any field when the grid has no current row, for example on an
    ''' empty table; Edit and Delete use that to do nothing.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        Dim row As DataGridViewRow = DataGridViewDM.CurrentRow
        If Not row Is Nothing Then
            ValueID = CInt(row.Cells(FieldID).Value)
            ValueMa = row.Cells(FieldMa).Value.ToString
            ValueTen = row.Cells(FieldTen).Value.ToString
            ' IIf evaluates both branches; an empty cell yields False, which CDbl turns into 0, so
            ' a blank fee or deadline shows as 0.
            ValueMucPhi = CDbl(IIf(row.Cells(FieldMucPhi).Value.ToString = "", False, row.Cells(FieldMucPhi).Value.ToString))
            ValueThoiHan = CDbl(IIf(row.Cells(FieldThoiHan).Value.ToString = "", False, row.Cells(FieldThoiHan).Value.ToString))
            ValueGhiChu = row.Cells(FieldGhiChu).Value.ToString
            SetValueFromUI()

            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' On a hit the user is told through Thongbao before True is returned, so callers only need to
    ''' skip the write.
    ''' </summary>
    Private Function CheckExist(ByVal Ma As String) As Boolean
        If cls.CheckExist_Ma(TableName, FieldMa, Ma) = True Then
            Thongbao("""" & Ma & """ đã tồn tại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        Else
            Return False
        End If
    End Function

#End Region

#Region "Forms Events"

    Private Sub ShowCaption()
    End Sub

    ''' <summary>
    ''' Order matters: buttons are set up, the grid is formatted and first loaded, and only then is
    ''' loaded set; an exception is shown as a message and leaves loaded False.
    ''' </summary>
    Private Sub frmDM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
            ShowCaption()
            FormatDataGridView()
            ReloadDataGridView()
            VisibleCmd(True)
            loaded = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim myBrush As Brush
        ' Angle 90 makes the gradient run top to bottom from gBgColor1 to gBgColor2 over the
        ' form's Width and Height; the brush is disposed after each paint.
        myBrush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(myBrush, 0, 0, Me.Width, Me.Height)
        myBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Clears the boxes but not the Value* fields, so Cancel, which reloads through SetValueFromUI,
    ''' brings back the last shown record.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            EnableTextBox(True)
            VisibleCmd(False)
            ' Disabling the grid stops the selection, and with it the Value* fields, from changing
            ' while a record is being entered.
            DataGridViewDM.Enabled = False

            txtMa.Text = ""
            txtTen.Text = ""
            txtMuc_phi.Text = ""
            txtThoi_han.Text = ""
            txtGhi_chu.Text = ""

            add = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' CheckSelectedGridView also reloads ValueID and the other fields from the current
            ' row, which Save later compares against.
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
            End If
            ' A type that any online registration refers to cannot be deleted; a Nothing result
            ' from this lookup is treated like an empty one.
            Dim st As String = "Select * from svDangKyDichVuOnline where ID_loai_dich_vu = " & ValueID.ToString
            Dim ds_dk_dv As New DataTable
            ds_dk_dv = cls.CatalogueLoad_STR(st)
            If ds_dk_dv Is Nothing Then
                If cls.CatalogueDelete(TableName, FieldID, ValueID) Then
                    ReloadDataGridView()
                End If
            Else
                If ds_dk_dv.Rows.Count = 0 Then
                    If cls.CatalogueDelete(TableName, FieldID, ValueID) Then
                        ReloadDataGridView()
                    End If
                Else
                    Thongbao("Loại đã có đăng ký online, bạn không thể xóa!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If Not ValidForm() Then
                Exit Sub
            End If
            If add Then
                ' For a new record the boxes are read first, so the duplicate check uses the typed
                ' code; if it exists, add stays True and the form remains in entry mode.
                GetValueFromUI()
                If Not CheckExist(ValueMa) Then
                    cls.CatalogueInsert(TableName, FieldMa, ValueMa, FieldTen, ValueTen, FieldThoiHan, CStr(ValueThoiHan), FieldMucPhi, CStr(ValueMucPhi), FieldGhiChu, ValueGhiChu)
                    ReloadDataGridView()
                    add = False
                End If
            ElseIf edit Then
                ' ValueMa still holds the code loaded from the row, so this comparison has to come
                ' before GetValueFromUI overwrites it; only a changed code is checked for
                ' duplicates, since an unchanged one would match the record itself.
                If ValueMa <> txtMa.Text Then
                    If Not CheckExist(txtMa.Text) Then
                        GetValueFromUI()
                        cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, FieldThoiHan, CStr(ValueThoiHan), FieldMucPhi, CStr(ValueMucPhi), FieldGhiChu, ValueGhiChu)
                        ReloadDataGridView()
                        edit = False
                    End If
                Else
                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldMa, ValueMa, FieldTen, ValueTen, FieldThoiHan, CStr(ValueThoiHan), FieldMucPhi, CStr(ValueMucPhi), FieldGhiChu, ValueGhiChu)
                    ReloadDataGridView()
                    edit = False
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    ''' <summary>
    ''' Discards the entry by reloading from the database and clearing both flags; the boxes show
    ''' the Value* fields of the last selected row.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ReloadDataGridView()
        edit = False
        add = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewDM.SelectionChanged
        ' Binding the grid during Load raises SelectionChanged. Those calls are skipped until Load
        ' has finished and set loaded.
        ' Rebinding later raises it while no row is current; that is skipped as well.
        If Not loaded OrElse DataGridViewDM.CurrentRow Is Nothing Then
            Exit Sub
        End If
        ' Keeps the Value* fields and boxes in step with the row the user selects while browsing.
        CheckSelectedGridView()
    End Sub

#End Region

End Class
End Namespace
