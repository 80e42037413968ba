Imports GarviLin.BLL
Imports GarviLin.UniLibrary
Imports System.Windows.Forms.DataGridViewCellStyle

Namespace GarviLin.Catalogue
Public Class frmDMHinhThucThi
    Dim add As Boolean = False
    Dim edit As Boolean = False
    ''' <summary>
    ''' This stays False until Load finishes, so SelectionChanged fired while the grid is first
    ''' bound does not read rows or show the no-selection message.
    ''' </summary>
    Dim loaded As Boolean = False
    Private Const Header As String = "Danh Mục Hình thức thi"
    Private Const TableName As String = "svHinhThucThi"

    Private Const FieldID As String = "ID_hinh_thuc_thi"
    Private Const FieldMa As String = "Ma_hinh_thuc_thi"
    Private Const FieldTen As String = "Ten_hinh_thuc_thi"
    Private Const FieldGhiChu As String = "Ghi_chu"
    Private Const FieldKhongKiemTraTrung As String = "Khong_kiem_tra_trung_lich"

    Private Const HeadMa As String = "Mã hình thức"
    Private Const HeadTen As String = "Tên hình thức"
    Private Const HeadTenEn As String = "Ghi chú"

    'Khai bao lop
    Private cls As New clsDanh_muc
    Private CurrentID As String = ""
    Private Index As Integer = -1

    'Khai bao bien
    Private ValueID As Integer = 0
    Private ValueMa As String = ""
    Private ValueTen As String = ""
    Private ValueGhiChu As String = ""

    ''' <summary>
    ''' Copies the cached values into the boxes; the check box is set separately by callers.
    ''' </summary>
    Private Sub SetValueFromUI()
        txtMa.Text = ValueMa
        txtTen.Text = ValueTen
        txtGhi_chu.Text = ValueGhiChu
    End Sub
    Private Sub GetValueFromUI()
        ValueMa = txtMa.Text
        ValueTen = txtTen.Text
        ValueGhiChu = txtGhi_chu.Text
    End Sub
    ''' <summary>
    ''' Every check runs; it does not stop at the first failure. Focus ends on the last failing box.
    ''' Only exactly empty text fails, so spaces pass. Limits are 20 characters for the code and 200
    ''' for the name, e.g. a 21-character code is rejected.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim sError As String = ""
        ValidForm = True
        ErrorProvider1.Dispose()
        If txtMa.Text = "" Then
            ErrorProvider1.SetError(txtMa, "Bạn phải nhập mã!")
            txtMa.Focus()
            ValidForm = False
        End If

        If txtTen.Text = "" Then
            ErrorProvider1.SetError(txtTen, "Bạn phải nhập tên!")
            txtTen.Focus()
            ValidForm = False
        End If

        If txtMa.Text.Length > 20 Then
            ErrorProvider1.SetError(txtMa, "Mã quá dài, chỉ được nhập " & 20 & " ký tự!")
            txtMa.Focus()
            ValidForm = False
        End If
        If txtTen.Text.Length > 200 Then
            ErrorProvider1.SetError(txtTen, "Tên quá dài, chỉ được nhập " & 200 & " ký tự!")
            txtTen.Focus()
            ValidForm = False
        End If
    End Function
    ''' <summary>
    ''' True gives browse mode (add, edit, delete, close); False gives edit mode (save, cancel). The
    ''' two sets are never shown together.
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
        txtGhi_chu.Enabled = status
    End Sub
    ''' <summary>
    ''' Rebinding can raise SelectionChanged, which refreshes the cached values; the final
    ''' SetValueFromUI then shows them.
    ''' </summary>
    Private Sub ReloadDataGridView()
        DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, "", "", "").DefaultView
        ' DataView.Count is the row count, converted to text for the label.
        txtTong_so.Text = DataGridViewDM.DataSource.Count
        VisibleCmd(True)
        EnableTextBox(False)
        DataGridViewDM.Enabled = True
        'Hiển thị ra ô nhập liệu bản ghi đã chọn trên lưới

        SetValueFromUI()
    End Sub

    ''' <summary>
    ''' Loads the current row into the cached values and the input boxes. Only the note goes through
    ''' ToString, so a null note becomes ""; code, name and the flag are used as they come.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        Dim dr As DataGridViewRow = DataGridViewDM.CurrentRow
        If Not dr Is Nothing Then
            ValueID = dr.Cells(FieldID).Value
            ValueMa = dr.Cells(FieldMa).Value
            ValueTen = dr.Cells(FieldTen).Value
            ValueGhiChu = dr.Cells(FieldGhiChu).Value.ToString

            chkKhong_kiem_tra_trung.Checked = CBool(dr.Cells(FieldKhongKiemTraTrung).Value)
            SetValueFromUI()
            Return True
        Else
            ' This also runs from SelectionChanged, so the message is not tied to a button click.
            mdlMsg.Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function

    '*************************************************************
    ' Phương thức kiểm tra xem mã này đã tồn tại hay chưa
    ' Tham số đầu vào: mã
    ' Tham số đầu ra: True nếu mã đã tồn tại
    '*************************************************************
    Private Function CheckExist(ByVal Ma As String) As Boolean

        If cls.CheckExist_Ma(TableName, FieldMa, Ma) = False Then
            Return False
        Else
            mdlMsg.Thongbao("""" & Ma & """" & " " & "đã tồn tại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        End If
    End Function
    ''' <summary>
    ''' Returns True when any svToChucThi row uses this ID, which blocks deletion. The ID is an
    ''' Integer, so the appended text is always a plain number.
    ''' </summary>
    Private Function Check_delete(ByVal ID_hinh_thuc_thi As Integer) As Boolean
        Dim sSQL As String = ""
        Dim bResult As Boolean = False
        sSQL = "Select * from svToChucThi where ID_hinh_thuc_thi = " & ID_hinh_thuc_thi.ToString
        Dim dtb As DataTable
        Dim clsHSTT As New clsDanh_muc
        dtb = New DataTable
        dtb = clsHSTT.CatalogueLoad_STR(sSQL)
        If dtb.Rows.Count > 0 Then
            bResult = True
        End If
        Return bResult
    End Function

    Private Sub ShowCaption()
    End Sub

    '*************************************************************
    ' Sự kiện xảy ra khi Form load
    '*************************************************************
    Private Sub frmDM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Exceptions are shown to the user; loaded then stays False and grid selection no longer
        ' fills the boxes.
        Try
            mdlCommon.SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
            'Hiển thị tiêu đề
            ShowCaption()
            'Set up grid view properties
            SetUpDataGridView(DataGridViewDM)

            'Properties
            DataGridViewDM.AllowUserToOrderColumns = False
            DataGridViewDM.AllowUserToAddRows = False

            ReloadDataGridView()
            VisibleCmd(True)
            ' Set last, after the first bind, for the reason given on the field.
            loaded = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    '*************************************************************
    ' Sự kiện Paint cho Form
    '*************************************************************
    Private Sub frmDM_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Tạo đối tượng Graphic
        Dim gb As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(gb, 0, 0, Me.Width, Me.Height)
        gb.Dispose()
    End Sub

    '*************************************************************
    ' Sự kiện xảy ra khi kích vào button thêm mới
    '*************************************************************
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            'Cho phép sửa dữ liệu trong các ô nhập liệu
            EnableTextBox(True)
            'Hiển thị ra nút save, cancel
            VisibleCmd(False)
            'Disable lưới
            DataGridViewDM.Enabled = False
            'Xoá trắng trong các ô nhập liệu
            txtMa.Text = ""
            txtTen.Text = ""
            txtGhi_chu.Text = ""
            ' Clearing the check box keeps a new record from inheriting the previous row's flag.
            chkKhong_kiem_tra_trung.Checked = False
            add = True
        Catch ex As Exception
        End Try
    End Sub

    '*************************************************************
    ' Sự kiện xảy ra khi kích vào button sửa thông tin
    '*************************************************************
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' This refreshes ValueID and ValueMa from the current row; Save relies on both for the
            ' update key and for the changed-code test.
            If CheckSelectedGridView() = False Then Exit Sub
            EnableTextBox(True)
            'Hiển thị ra nút save, cancel
            VisibleCmd(False)
            'Disable lưới
            DataGridViewDM.Enabled = False
            edit = True

        Catch ex As Exception
        End Try
    End Sub

    '*************************************************************
    ' Sự kiện xảy ra khi kích vào button xóa
    '*************************************************************
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If CheckSelectedGridView() Then
                ' A format already used by an exam session is never deleted.
                If Not Check_delete(ValueID) Then
                    ' Thực hiện xoá
                    If (cls.CatalogueDelete(TableName, FieldID, ValueID)) Then
                        ReloadDataGridView()
                    End If
                Else
                    mdlMsg.Thongbao("Bạn không được phép xóa Khoa này!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    '*************************************************************
    ' Sự kiện xảy ra khi kích vào nút ghi
    '*************************************************************
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Any exception is shown to the user, and the form then stays in edit mode with its flag still
        ' set.
        Try
            If Not ValidForm() Then Exit Sub
            If add = True Then

                'Update to database
                GetValueFromUI()
                ' On a duplicate, add stays True and the form stays in edit mode, so the user can
                ' correct the code and save again.
                If CheckExist(ValueMa) = False Then
                    ' CStr of the check box gives "True" or "False", e.g. CStr(True) = "True".
                    cls.CatalogueInsert(TableName, FieldMa, ValueMa, FieldTen, ValueTen, FieldGhiChu, ValueGhiChu, _
                    FieldKhongKiemTraTrung, CStr(chkKhong_kiem_tra_trung.Checked))
                    ReloadDataGridView()
                    'Disable cac o nhap
                    add = False
                    Exit Sub
                Else
                    Exit Sub

                End If

            ElseIf edit = True Then
                'Update to database
                If ValueMa <> txtMa.Text Then
                    If CheckExist(txtMa.Text) = False Then
                        ' This must stay after the comparison above; called earlier, ValueMa would
                        ' already equal txtMa.Text.
                        GetValueFromUI()
                        cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, _
                        FieldGhiChu, ValueGhiChu, FieldKhongKiemTraTrung, CStr(chkKhong_kiem_tra_trung.Checked))
                        ReloadDataGridView()
                        edit = False
                        Exit Sub
                    Else : Exit Sub
                    End If

                Else
                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, FieldGhiChu, _
                    ValueGhiChu, FieldKhongKiemTraTrung, CStr(chkKhong_kiem_tra_trung.Checked))
                    ReloadDataGridView()
                    edit = False
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    '*************************************************************
    ' Sự kiện xảy ra khi kích vào nút hủy
    '*************************************************************
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Reloading discards anything typed and returns to browse mode before the flags are
        ' cleared.
        ReloadDataGridView()
        edit = False
        add = False
    End Sub

    '*************************************************************
    ' Sự kiện xảy ra khi kích vào nút xuất ra excel
    '*************************************************************
    Private Sub cmdExport_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            If DataGridViewDM.DataSource Is Nothing Then
                mdlMsg.Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            'Export to Excel file
            Dim exporter As New ExportToExcel
            exporter.ExportFromDataGridViewToExcel(DataGridViewDM, Nothing, 1, 1, "Times New Roman", 12, "", False)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    '*************************************************************
    ' Sự kiện xảy ra khi kích đóng form
    '*************************************************************
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    '**********************************************************
    ' Sự kiến thay đổi sự lựa chọn trên lưới
    '**********************************************************
    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewDM.SelectionChanged
        ' Skipped until Load has finished, and while no row is current (rebinding raises it then).
        If Not loaded OrElse DataGridViewDM.CurrentRow Is Nothing Then Exit Sub
        CheckSelectedGridView()
    End Sub


End Class
End Namespace
