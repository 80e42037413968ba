' Maintains the graduation ranking catalogue table: a grid lists its rows filtered by training
' system, and a set of input controls shows, edits or creates one record. Selecting a grid row
' copies its cells into the Value fields and then into the controls. Saving copies the controls
' back into those fields and passes them as column and value pairs to the clsDanh_muc catalogue
' methods. The add and edit flags choose the insert or update path in the save handler, and
' ReloadDataGridView returns the form to browse mode after each save, delete or cancel. The loaded
' flag keeps the grid and filter handlers idle until the load handler has bound both combos and
' the grid.
Imports System.Windows.Forms.Form
Imports System.Drawing.Drawing2D
Imports GarviLin.Entity
Imports GarviLin.BLL.Business
Imports Newtonsoft.Json
Imports System.Data.SqlClient

Namespace GarviLin.Catalogue
Public Class frmDMXepHangTotNghiep
    ''' <summary>
    ''' The add and edit click handlers each set one of these flags, and cmdSave_Click checks them
    ''' to choose insert or update. While either is set the Add and Edit buttons are hidden, and
    ''' cmdCancel_Click clears both.
    ''' </summary>
    Dim add As Boolean = False              'Biến trạng thái thêm mới bản ghi
    Dim edit As Boolean = False             'Biến trạng thái sửa bản ghi
    ''' <summary>
    ''' Set near the end of the load handler, just before the first reload; until then the selection
    ''' and filter handlers return without touching the grid.
    ''' </summary>
    Dim loaded As Boolean = False           'Biến trạng thái đã nạp thông tin vào fờ mờ hay chưa?

    Private Const Header As String = "Xếp Hạng Tốt Nghiệp"                          'Tên đề mục
    Private Const TableName As String = "svXepHangTotNghiep"                            'Tên bảng dữ liệu
    Private Const FieldID As String = "ID_xep_hang"                            'Tên trường khóa
    Private Const FieldKyHieu As String = "Ma_xep_hang"                      'Tên trường ký hiệu
    Private Const FieldMa As String = "Xep_hang"              'Tên trường mã
    Private Const FieldMaEn As String = "Xep_hang_en"             'Tên trường diễn giải
    Private Const FieldTuDiem As String = "Tu_diem"
    Private Const FieldDenDiem As String = "Den_diem"
    Private Const FieldTuDiem_10 As String = "Tu_diem_thang10"
    Private Const FieldDenDiem_10 As String = "Den_diem_thang10"
    'Tiêu đề của lưới
    Private Const HeadKyHieu As String = "Mã xếp hạng"
    Private Const HeadMa As String = "Xếp hạng"
    Private Const HeadMaEn As String = "Tên tiếng anh"
    Private Const HeadTuDiem As String = "Từ điểm "
    Private Const HeadDenDiem As String = "Đến diểm "
    Private Const HeadTuDiem_10 As String = "Từ điểm thang 10"
    Private Const HeadDenDiem_10 As String = "Đến diểm thang 10 "
    ''' <summary>
    ''' One shared instance serves load, insert, update, delete and the duplicate check.
    ''' </summary>
    Private cls As clsDanh_muc = New clsDanh_muc
    Private CurrentID As String = ""                'Giá trị khóa tại vị trí hiện thời
    Private Index As Integer = -1                   'Giá trị chỉ mục tại vị trí hiện thời (vị trí dòng hiện thời)
    ''' <summary>
    ''' Key of the record last read from the grid; update and delete use it as the ID_xep_hang
    ''' value.
    ''' </summary>
    Private ValueID As Integer = 0
    Private ValueKyHieu As String = ""
    ''' <summary>
    ''' Training system of the cached record, as an integer ID_he taken from the grid row or from
    ''' cmbID_he.
    ''' </summary>
    Private ValueHe As Integer = 0
    Private ValueMa As String = ""
    Private ValueMaEn As String = ""
    Private ValueTuDiem As String = ""
    Private ValueDenDiem As String = ""
    Private ValueTuDiem_10 As String = ""
    Private ValueDenDiem_10 As String = ""

    ''' <summary>
    ''' Applies the shared grid setup, then turns off column reordering and the blank new-row line,
    ''' because records are added only through the input controls.
    ''' </summary>
    Private Sub FormatDataGridView()
        SetUpDataGridView(DataGridViewDM)

        'Khóa thứ tự cột lại
        DataGridViewDM.AllowUserToOrderColumns = False
        DataGridViewDM.AllowUserToAddRows = False

    End Sub

    ''' <summary>
    ''' Writes the cached Value fields into the controls; cancel and reload rely on this to show the
    ''' last selected record again.
    ''' </summary>
    Private Sub SetValueFromUI()
        cmbID_he.SelectedValue = ValueHe
        txtKyHieu.Text = ValueKyHieu
        txtTen_xep_loai.Text = ValueMa
        txtMaEn.Text = ValueMaEn
        txtTuDiem.Text = (ValueTuDiem)
        txtDenDiem.Text = (ValueDenDiem)
        txtTuDiem_10.Text = (ValueTuDiem_10)
        txtDenDiem_10.Text = (ValueDenDiem_10)

    End Sub

    ''' <summary>
    ''' Reads the controls back into the Value fields, and must run before insert or update because
    ''' those calls pass the Value fields.
    ''' </summary>
    Private Sub GetValueFromUI()

        ValueHe = cmbID_he.SelectedValue
        ValueKyHieu = txtKyHieu.Text
        ValueMa = txtTen_xep_loai.Text
        ValueMaEn = txtMaEn.Text
        ValueTuDiem = txtTuDiem.Text
        ValueDenDiem = txtDenDiem.Text
        ValueTuDiem_10 = (txtTuDiem_10.Text)
        ValueDenDiem_10 = (txtDenDiem_10.Text)
    End Sub

    ''' <summary>
    ''' Runs every check instead of stopping at the first, so each invalid control gets its own
    ''' error icon, and focus ends on the last failing control in check order. Only the first score
    ''' pair is checked for length, numeric form and order; the second pair is only required to be
    ''' non-empty.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim s As String = ""
        ValidForm = True
        ErrorProvider1.Dispose()

        If cmbID_he.SelectedValue = 0 Then
            ErrorProvider1.SetError(cmbID_he, "Bạn phải nhập dữ liệu hệ đào tạo !")
            cmbID_he.Focus()
            ValidForm = False
        End If

        If txtKyHieu.Text = "" Then
            ErrorProvider1.SetError(txtKyHieu, "Bạn phải nhập dữ liệu ký hiệu!")
            txtKyHieu.Focus()
            ValidForm = False
        End If

        If txtTen_xep_loai.Text = "" Then
            ErrorProvider1.SetError(txtTen_xep_loai, "Bạn phải nhập dữ liệu mã!")
            txtTen_xep_loai.Focus()
            ValidForm = False
        End If

        If txtTuDiem.Text = "" Then
            ErrorProvider1.SetError(txtTuDiem, "Bạn phải nhập dữ liệu từ điểm 4!")
            txtTuDiem.Focus()
            ValidForm = False
        End If

        If txtDenDiem.Text = "" Then
            ErrorProvider1.SetError(txtDenDiem, "Bạn phải nhập dữ liệu đến điểm 4!")
            txtDenDiem.Focus()
            ValidForm = False
        End If

        If txtTuDiem_10.Text = "" Then
            ErrorProvider1.SetError(txtTuDiem_10, "Bạn phải nhập dữ liệu từ điểm 10!")
            txtTuDiem_10.Focus()
            ValidForm = False
        End If

        If txtDenDiem_10.Text = "" Then
            ErrorProvider1.SetError(txtDenDiem_10, "Bạn phải nhập dữ liệu đến điểm 10!")
            txtDenDiem_10.Focus()
            ValidForm = False
        End If
        'Kiểm tra độ dài
        If txtTen_xep_loai.Text.Length > 50 Then
            ErrorProvider1.SetError(txtTen_xep_loai, "Không được nhập quá " & 20 & " ký tự!")
            txtTen_xep_loai.Focus()
            ValidForm = False
        End If


        If txtTuDiem.Text.Length > 5 Then
            ErrorProvider1.SetError(txtTuDiem, "Không được nhập quá " & 5 & " ký tự !")
            txtTuDiem.Focus()
            ValidForm = False
        End If

        If txtDenDiem.Text.Length > 5 Then
            ErrorProvider1.SetError(txtDenDiem, "Không được nhập quá " & 5 & " ký tự!")
            txtDenDiem.Focus()
            ValidForm = False
        End If

        ' Each flag becomes True when its text is numeric or empty, and the order check below runs
        ' only when both are True.
        Dim CheckTuDiem As Boolean = False
        If txtTuDiem.Text.Length > 0 AndAlso Not (IsNumeric(txtTuDiem.Text)) Then
            ErrorProvider1.SetError(txtTuDiem, "Phải nhập số!")
            txtTuDiem.Focus()
            ValidForm = False
        Else
            CheckTuDiem = True
        End If
        Dim CheckDenDiem As Boolean = False
        If txtDenDiem.Text.Length > 0 AndAlso Not (IsNumeric(txtDenDiem.Text)) Then
            ErrorProvider1.SetError(txtDenDiem, "Phải nhập số!")
            txtDenDiem.Focus()
            ValidForm = False
        Else
            CheckDenDiem = True
        End If
        If CheckTuDiem And CheckDenDiem Then
            ' The lower bound must be strictly smaller. For example, 3.2 to 2.5 fails, 2.5 to 2.5
            ' also fails, and 2.5 to 3.2 passes.
            If (CDbl(txtTuDiem.Text) >= CDbl(txtDenDiem.Text)) Then
                ErrorProvider1.SetError(txtTuDiem, "Giá trị 1 phải nhỏ hơn giá trị 2!")
                ErrorProvider1.SetError(txtDenDiem, "Giá trị 1 phải nhỏ hơn giá trị 2!")
                txtDenDiem.Focus()
                ValidForm = False
            End If
        End If
    End Function

    ''' <summary>
    ''' True shows the browse buttons and hides Save and Cancel; False does the opposite for entry
    ''' mode.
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
        cmbID_he.Enabled = status
        txtKyHieu.Enabled = status
        txtTen_xep_loai.Enabled = status
        txtMaEn.Enabled = status
        txtTuDiem.Enabled = status
        txtDenDiem.Enabled = status
        txtTuDiem_10.Enabled = status
        txtDenDiem_10.Enabled = status
    End Sub

    ''' <summary>
    ''' Fetches a fresh copy of the whole table and binds its DefaultView. It then calls the filter
    ''' handler directly, because a new view starts without a RowFilter. Finally it returns to
    ''' browse mode and refills the controls from the cached Value fields.
    ''' </summary>
    Private Sub ReloadDataGridView()
        DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, "", "", "").DefaultView
        cmbID_he_loc_SelectedIndexChanged(Nothing, Nothing)
        VisibleCmd(True)
        EnableTextBox(False)
        DataGridViewDM.Enabled = True
        SetValueFromUI()
    End Sub

    ''' <summary>
    ''' Reads the current grid row into the Value fields and shows them. It returns False with a
    ''' message when no row is current, which stops edit and delete.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        Dim CurrRow As DataGridViewRow
        CurrRow = DataGridViewDM.CurrentRow()
        If CurrRow IsNot Nothing Then
            ' ID_he is read by its literal column name; it is the record's training system and
            ' becomes the combo's selected value.
            ValueHe = CType(CurrRow.Cells("ID_he").Value, Integer)
            ValueID = CType(CurrRow.Cells(FieldID).Value, Integer)
            ValueKyHieu = CurrRow.Cells(FieldKyHieu).Value.ToString
            ValueMa = CurrRow.Cells(FieldMa).Value
            ' The English name may be DBNull in the table, so it is converted only when a value is
            ' present; otherwise it is empty.
            If (Not IsDBNull(CurrRow.Cells(FieldMaEn).Value)) Then
                ValueMaEn = CType(CurrRow.Cells(FieldMaEn).Value, String)
            Else
                ValueMaEn = ""
            End If
            ' Only the English name is checked for DBNull; these score columns are converted as
            ' they stand.
            ValueTuDiem = CType(CurrRow.Cells(FieldTuDiem).Value, String)
            ValueDenDiem = CType(CurrRow.Cells(FieldDenDiem).Value, String)
            ValueTuDiem_10 = CType(CurrRow.Cells(FieldTuDiem_10).Value, String)
            ValueDenDiem_10 = CType(CurrRow.Cells(FieldDenDiem_10).Value, String)

            SetValueFromUI()

            Return True
        Else
            Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Asks the catalogue class whether the name already exists for the system chosen in cmbID_he,
    ''' and tells the user when it does.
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

    Private Sub frmDM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim svhe As New clsDanh_muc
            Dim dtID_he As DataTable = svhe.LoadDanhMuc("SELECT ID_he, Ten_he FROM svHe")
            ' Each combo gets its own table, so the edit combo and the filter combo are not bound
            ' to one data source.
            Dim dtID_hecopy As DataTable = dtID_he.Copy

            Call FillCombo(cmbID_he, dtID_he)
            Call FillCombo(cmbID_he_loc, dtID_hecopy)
            ' loaded is still False here, so the filter handler raised by this change does
            ' nothing. The filter is applied later by ReloadDataGridView.
            cmbID_he_loc.SelectedIndex = 0 'để trigger sự kiện SelectedIndexChanged
            cmbID_he_loc.SelectedIndex = 0
            'Thông tin
            ShowCaption()
            'Format DataGridView
            FormatDataGridView()

            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
            ' Must be set before ReloadDataGridView so that its call to the filter handler
            ' actually sets the RowFilter.
            loaded = True
            ReloadDataGridView()
            VisibleCmd(True)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Paints a vertical gradient from gBgColor1 to gBgColor2 over the whole form, and the
        ' brush is disposed after each paint.
        Dim brush As Brush = New LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), mdlCommon.gBgColor1, mdlCommon.gBgColor2, 90.0F)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub

    ''' <summary>
    ''' Clears the controls and enters entry mode. The grid is disabled so that a selection change
    ''' cannot overwrite the new values. The Value fields keep the last selected record, which
    ''' Cancel then restores.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            EnableTextBox(True)
            VisibleCmd(False)
            DataGridViewDM.Enabled = False
            'Xóa dữ liệu trên form!
            cmbID_he.SelectedIndex = -1
            txtKyHieu.Text = ""
            txtTen_xep_loai.Text = ""
            txtMaEn.Text = ""
            txtTuDiem.Text = ""
            txtDenDiem.Text = ""
            txtTuDiem_10.Text = ""
            txtDenDiem_10.Text = ""
            add = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' Loads the current row into the Value fields first. ValueMa and ValueHe then hold the
            ' record's original name and system for the duplicate check in save.
            If Not CheckSelectedGridView() Then Exit Sub
            EnableTextBox(True)
            VisibleCmd(False)
            DataGridViewDM.Enabled = False
            edit = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If Not CheckSelectedGridView() Then Exit Sub
            Dim oDanhMuc As New DanhMuc_BLL
            ' A ranking whose key appears as ID_xep_loai in svDanhSachTotNghiep is not deleted.
            ' ValueID comes from the row just read.
            Dim dt As DataTable = oDanhMuc.DanhMuc_Load("select distinct ID_xep_loai from svDanhSachTotNghiep where ID_xep_loai = " & ValueID)
            If dt.Rows.Count > 0 Then
                Thongbao("Danh mục đã sử dụng, bạn không thể xóa !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                ' The grid is reloaded only when the delete reports success.
                If cls.CatalogueDelete(TableName, FieldID, ValueID) Then
                    ReloadDataGridView()
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Validation runs before either path. On failure the form stays in entry mode with the
            ' error icons shown.
            If Not ValidForm() Then Exit Sub
            If add Then
                GetValueFromUI()
                ' On a duplicate the method returns with add still True, so the user can correct
                ' the name and save again.
                If CheckExist(ValueMa) Then Exit Sub
                ' Arguments are column name and value pairs, and ID_he is taken straight from the
                ' combo.
                cls.CatalogueInsert(TableName, FieldKyHieu, ValueKyHieu, FieldMa, ValueMa, FieldMaEn, ValueMaEn, FieldTuDiem, ValueTuDiem, FieldTuDiem_10, ValueTuDiem_10, FieldDenDiem, ValueDenDiem, FieldDenDiem_10, ValueDenDiem_10, "ID_he", cmbID_he.SelectedValue)
                ReloadDataGridView()
                ' Cleared only after the insert and reload succeed; an exception leaves the form
                ' in add mode with the message shown.
                add = False
            ElseIf edit Then
                ' The duplicate check runs only when the name or the system changed, so saving a
                ' record under its own name does not match itself. It must come before
                ' GetValueFromUI, because ValueMa and ValueHe still hold the old values used here.
                If Not ValueMa = txtTen_xep_loai.Text Or ValueHe <> cmbID_he.SelectedValue Then
                    If CheckExist(txtTen_xep_loai.Text) Then Exit Sub
                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldKyHieu, ValueKyHieu, FieldMa, ValueMa, FieldMaEn, ValueMaEn, FieldTuDiem, ValueTuDiem, FieldTuDiem_10, ValueTuDiem_10, FieldDenDiem, ValueDenDiem, FieldDenDiem_10, ValueDenDiem_10, "ID_he", cmbID_he.SelectedValue)
                    ReloadDataGridView()
                    'Bỏ trạng thái sửa bản ghi
                    edit = False
                Else
                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldKyHieu, ValueKyHieu, FieldMa, ValueMa, FieldMaEn, ValueMaEn, FieldTuDiem, ValueTuDiem, FieldTuDiem_10, ValueTuDiem_10, FieldDenDiem, ValueDenDiem, FieldDenDiem_10, ValueDenDiem_10, "ID_he", cmbID_he.SelectedValue)
                    ReloadDataGridView()
                    'Bỏ trạng thái sửa bản ghi
                    edit = False
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Reloading discards the typed values and refills the controls from the Value fields,
        ' which hold the last selected record.
        ReloadDataGridView()
        edit = False
        add = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewDM.SelectionChanged
        ' The grid raises SelectionChanged while it is being bound during load; reading rows
        ' before then is skipped.
        ' Rebinding later raises it while no row is current; that is skipped as well.
        If loaded = False OrElse DataGridViewDM.CurrentRow Is Nothing Then Exit Sub
        ' Keeps the input controls in step with the selected row while browsing.
        CheckSelectedGridView()
    End Sub

    ''' <summary>
    ''' Filters the bound view by training system. For example, a selected value of 3 gives the
    ''' filter ID_he=3. With nothing selected the filter is ID_he=0, which shows only rows whose
    ''' ID_he is 0.
    ''' </summary>
    Private Sub cmbID_he_loc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_he_loc.SelectedIndexChanged
        If loaded Then
            ' ReloadDataGridView binds a DataView, so this cast holds once loaded is True.
            Dim myDataView As DataView = CType(DataGridViewDM.DataSource(), DataView)
            If cmbID_he_loc.SelectedValue IsNot Nothing Then
                myDataView.RowFilter = "ID_he=" & cmbID_he_loc.SelectedValue.ToString
            Else
                myDataView.RowFilter = "ID_he=0"
            End If

        End If
    End Sub

End Class
End Namespace
