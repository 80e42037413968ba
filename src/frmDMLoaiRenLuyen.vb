' Maintains the svLoaiRenLuyen catalogue table: a grid lists every row, and text boxes plus four
' check boxes show and edit one record. A grid row is read by CheckSelectedGridView into the
' Value* fields, which SetValueFromUI copies into the controls. On save, GetValueFromUI copies the
' controls back into those fields, which are passed to cls for insert or update, and
' ReloadDataGridView then rebinds the grid and returns to browse mode. The add and edit flags
' choose the save path, while VisibleCmd and EnableTextBox switch between browse mode and entry
' mode. The loaded flag is set last in Load and gates the copy routines and the grid handler.
Imports GarviLin.Catalogue

Namespace GarviLin.Catalogue
Public Class frmDMLoaiRenLuyen

#Region "Private and Public Variables"


    ''' <summary>
    ''' Set by cmdAdd or cmdEdit and cleared by a successful save or by Cancel; cmdSave tests add
    ''' before edit.
    ''' </summary>
    Dim [add], edit As Boolean
    Dim loaded As Boolean = False

    ''' <summary>
    ''' Every insert writes this fixed value into the ID_cap_rl column, whatever row was selected.
    ''' </summary>
    Dim ID_cap_rl As Integer = 7

    Const Header As String = "Danh Mục Loại Rèn Luyện"
    Const TableName As String = "svLoaiRenLuyen"

    Const FieldID_Cap_rl As String = "ID_cap_rl"
    Const FieldID As String = "ID_loai_rl"
    Const FieldMa As String = "Ky_hieu"
    Const FieldTen As String = "Ten_loai"
    Const FieldOther As String = "Diem"
    Const FieldOther1 As String = "Tinh_diem"
    Const FieldOther2 As String = "Hoc_tap"
    Const FieldOther3 As String = "Diem_tru"
    Const FieldOther4 As String = "Hien_thi"

    Const HeadMa As String = "Ký hiệu"
    Const HeadTen As String = "Tên loại RL"
    Const HeadOther As String = "Điểm tối đa"
    Const HeadCap As String = "Cấp rèn luyện"
    Const HeadOther1 As String = "Tính tổng điểm"
    Const HeadOther2 As String = "Điểm học tập"
    Const HeadOther3 As String = "Điểm trừ"
    Const HeadOther4 As String = "Hiển thị"


    Dim cls As New clsDanh_muc
    ''' <summary>
    ''' The Value* fields hold the current record; ValueID is the key used by update and delete, and
    ''' ValueOther1 to ValueOther4 are stored as 0/1 flags.
    ''' </summary>
    Dim CurrentID As String = ""
    Dim Index As Integer = -1
    Dim ValueID_Cap_rl As Integer = 0
    Dim ValueID As Integer = 0
    Dim ValueMa As String = ""
    Dim ValueTen As String = ""
    Dim ValueOther As String = ""
    Dim ValueOther1 As Integer = 0
    Dim ValueOther2 As Integer = 0
    Dim ValueOther3 As Integer = 0
    Dim ValueOther4 As Integer = 0

#End Region

#Region "Timer Events"

    Private Sub txtKhoa_hoc_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOther.KeyPress
        ' HandleNumberKey is called with "-" as its second argument, and its result goes to
        ' e.Handled, so a True return drops the typed character.
        e.Handled = HandleNumberKey(e.KeyChar, "-")
    End Sub

#End Region

#Region "Private Routine"

    Private Sub FormatDataGridView()

        SetUpDataGridView(DataGridViewDM)
        ' With no placeholder row, every grid row is a stored row, so CurrentRow.Index can be used
        ' as an index into the bound view.
        DataGridViewDM.AllowUserToOrderColumns = False
        DataGridViewDM.AllowUserToAddRows = False

    End Sub

    Private Sub SetValueFromUI()
        ' Load calls ReloadDataGridView before loaded is set, so this skips writing the empty
        ' defaults into the controls.
        If loaded = False Then Exit Sub

        Me.txtMa.Text = ValueMa
        Me.txtTen.Text = ValueTen
        Me.txtOther.Text = ValueOther
        ' Any nonzero stored value checks the box: 1 gives checked, 0 gives unchecked.
        Me.chkTinhDiem.Checked = ValueOther1 <> 0
        Me.chkHocTap.Checked = ValueOther2 <> 0
        Me.chkDiemTru.Checked = ValueOther3 <> 0
        Me.chkHienThi.Checked = ValueOther4 <> 0

    End Sub

    Private Sub GetValueFromUI()
        If loaded = False Then Exit Sub

        ValueMa = Me.txtMa.Text
        ValueTen = Me.txtTen.Text
        ValueOther = Me.txtOther.Text

        ' The level ID comes from the fixed field, never from the controls.
        ValueID_Cap_rl = ID_cap_rl
        ' IIf returns Object; assigning it to the Integer field converts it to 1 or 0.
        ValueOther1 = IIf(Me.chkTinhDiem.Checked = True, 1, 0)
        ValueOther2 = IIf(Me.chkHocTap.Checked = True, 1, 0)
        ValueOther3 = IIf(Me.chkDiemTru.Checked = True, 1, 0)
        ValueOther4 = IIf(Me.chkHienThi.Checked = True, 1, 0)

    End Sub

    Private Function ValidForm() As Boolean
        Dim msg As String = ""
        ' Each failed check sets an error and moves focus, so focus ends on the last failing
        ' control: a 6-character code with an empty name leaves focus on txtMa.
        ValidForm = True

        ' Clear lỗi errorprovider nếu có
        ErrorProvider1.Dispose()

        If Me.txtMa.Text = "" Then
            ErrorProvider1.SetError(Me.txtMa, "Bạn phải nhập mã!")
            Me.txtMa.Focus()
            ValidForm = False
        End If
        If Me.txtTen.Text = "" Then
            ErrorProvider1.SetError(Me.txtTen, "Bạn phải nhập tên!")
            Me.txtTen.Focus()
            ValidForm = False
        End If

        ' Kiểm tra xem độ dài các trường đã vượt quá độ dài trường trong CSDL hay chưa
        If txtMa.Text.Length > 5 _
        Then ErrorProvider1.SetError(Me.txtMa, "Mã quá dài, chỉ được nhập " & 5 & " ký tự!") : Me.txtMa.Focus() : ValidForm = False
        If txtTen.Text.Length > 200 _
        Then ErrorProvider1.SetError(Me.txtTen, "Tên quá dài, chỉ được nhập " & 200 & " ký tự!") : Me.txtTen.Focus() : ValidForm = False

        ' An empty score is allowed; "12.5" passes IsNumeric, "abc" fails.
        If txtOther.Text.Length > 0 AndAlso Not IsNumeric(txtOther.Text) Then ErrorProvider1.SetError(Me.txtOther, "Phải nhập số!") : Me.txtOther.Focus() : ValidForm = False

    End Function

    Private Sub VisibleCmd(ByVal status As Boolean)
        ' True shows the browse buttons and False shows Save and Cancel; the two groups are never
        ' visible together.
        Me.cmdAdd.Visible = status
        Me.cmdEdit.Visible = status
        Me.cmdDelete.Visible = status
        Me.cmdClose.Visible = status
        Me.cmdSave.Visible = Not status
        Me.cmdCancel.Visible = Not status
    End Sub

    Private Sub EnableTextBox(ByVal status As Boolean)
        Me.txtMa.Enabled = status
        Me.txtTen.Enabled = status
        Me.txtOther.Enabled = status
        Me.chkTinhDiem.Enabled = status
        Me.chkHocTap.Enabled = status
        Me.chkDiemTru.Enabled = status
        Me.chkHienThi.Enabled = status

    End Sub

    Private Sub ReloadDataGridView()
        ' Three empty arguments load the whole table; the DefaultView set here is what
        ' CheckSelectedGridView casts back to a DataView.
        DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, "", "", "").DefaultView
        VisibleCmd(True)
        EnableTextBox(False)
        DataGridViewDM.Enabled = True
        ' The Value* fields still hold the last selected or saved record, so the controls are
        ' refilled with it after every reload.
        SetValueFromUI()
    End Sub

    Private Function CheckSelectedGridView() As Boolean
        Try
            ' Depends on the DataSource being the DataView that ReloadDataGridView sets.
            Dim dv As DataView = DataGridViewDM.DataSource
            If dv.Count = 0 Then Return False
            Dim i As Integer = 0
            ' The grid is bound to dv, so the current row's index is its position in the view.
            i = DataGridViewDM.CurrentRow.Index

            ValueID_Cap_rl = ID_cap_rl
            ' Each cell is converted to the field's type on assignment; any exception is swallowed
            ' by the Catch, and the function returns its default False.
            ValueID = dv.Item(i).Item(FieldID)
            ValueMa = dv.Item(i).Item(FieldMa)
            ValueTen = dv.Item(i).Item(FieldTen)
            ValueOther = dv.Item(i).Item(FieldOther)

            ValueOther1 = dv.Item(i).Item(FieldOther1)
            ValueOther2 = dv.Item(i).Item(FieldOther2)
            ValueOther3 = dv.Item(i).Item(FieldOther3)
            ValueOther4 = dv.Item(i).Item(FieldOther4)

            SetValueFromUI()
            Return True

        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' The duplicate message is shown here, so callers only need to stop on True.
    ''' </summary>
    Private Function CheckExist(ByVal Ma As String) As Boolean
        '---------------------------------------------------------------------------
        ' Mục đích: Hàm này dùng để kiểm tra xem 
        ' -1. Nếu đã tồn tại ID trong cơ sở dữ liệu rồi thì sẽ hiện thông báo và trả về giá trị True.
        ' -2. Nếu chưa tồn tại ID trong cơ sở dữ liệu thì trả về giá trị False.
        '---------------------------------------------------------------------------
        If cls.CheckExist_Ma(TableName, FieldMa, Ma) = True Then
            ' Thông báo mã đã tồn tại
            Thongbao("""" & Ma & """ đã tồn tại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        Else : Return False
        End If
    End Function

    Private Function Check_delete(ByVal ID_loai_rl As Integer) As Boolean


        Dim StrSQL As String = ""
        Dim result As Boolean = False

        ' Any score row in svDiemRenLuyen that refers to this ID blocks deletion.
        StrSQL = "Select * from svDiemRenLuyen where ID_loai_rl = " + ID_loai_rl.ToString

        Dim CatalogueBS As New clsDanh_muc
        Dim myTable As New DataTable

        myTable = CatalogueBS.CatalogueLoad_STR(StrSQL)
        If myTable.Rows.Count > 0 Then
            result = True
        End If

        Return result
    End Function

    Private Sub ShowCaption()
    End Sub

#End Region

#Region "Timer Events"
    ''' <summary>
    ''' Permissions, grid setup and the first reload run before loaded is set, so grid events raised
    ''' while binding skip CheckSelectedGridView.
    ''' </summary>
    Private Sub frmDM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' frmDM được phép truy cập - Task0I6
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
            ' Hiển thị thanh tiêu đề
            ShowCaption()

            ' Định dạng datagridview
            FormatDataGridView()

            ' Hiển thị thống kê lên datagridview
            ReloadDataGridView()

            'set trạng thái ẩn hiện và màu sắc cho các nút
            VisibleCmd(True)

            loaded = True

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Khai bao ben vẽ hình trong này 
        Dim brush As Drawing.Brush
        ' A vertical gradient from gBgColor1 to gBgColor2 over the whole form, repainted on every
        ' Paint event.
        brush = New Drawing2D.LinearGradientBrush(New Drawing.Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        ' A new brush is created on each paint, so it is disposed here.
        brush.Dispose()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            EnableTextBox(True)
            VisibleCmd(False)
            DataGridViewDM.Enabled = False

            ' Only the controls are cleared; the Value* fields keep the previous record, which
            ' Cancel puts back through ReloadDataGridView.
            Me.txtMa.Text = ""
            Me.txtTen.Text = ""
            Me.txtOther.Text = ""

            Me.chkTinhDiem.Checked = False
            Me.chkHocTap.Checked = False
            Me.chkDiemTru.Checked = False
            Me.chkHienThi.Checked = False

            add = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' Reloads the Value* fields from the current row so ValueID and ValueMa refer to the
            ' record being edited; with no row, nothing changes.
            If CheckSelectedGridView() = False Then Exit Sub
            EnableTextBox(True)
            VisibleCmd(False)
            DataGridViewDM.Enabled = False
            edit = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            Dim status As Boolean
            If CheckSelectedGridView() = False Then Exit Sub
            ' Deletion is refused once scores exist for this ID.
            status = Check_delete(ValueID)
            If status = False Then
                If cls.CatalogueDelete(TableName, FieldID, ValueID) = True Then
                    ReloadDataGridView()
                End If
            Else
                Thongbao("Bạn không được phép xóa Loại rèn luyện này vì đã nhập điểm rồi!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If Not ValidForm() Then Exit Sub
            If add = True Then
                GetValueFromUI()
                ' On a duplicate code add stays True, so the form remains in entry mode and no
                ' success message is shown.
                If CheckExist(ValueMa) = False Then
                    cls.CatalogueInsert(TableName, FieldID_Cap_rl, ValueID_Cap_rl, FieldMa, ValueMa, FieldTen, ValueTen, FieldOther, ValueOther, _
                                        FieldOther1, ValueOther1, FieldOther2, ValueOther2, FieldOther3, ValueOther3, FieldOther4, ValueOther4)
                    ReloadDataGridView()
                    add = False
                End If

            ElseIf edit = True Then
                ' ValueMa still holds the code read at selection, because GetValueFromUI has not
                ' run yet. Renaming "A1" to "A2" checks "A2"; keeping "A1" skips the check so the
                ' record does not clash with itself.
                If ValueMa <> txtMa.Text Then
                    If CheckExist(txtMa.Text) = False Then
                        GetValueFromUI()
                        cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, FieldOther, _
                                            ValueOther, FieldOther1, ValueOther1, FieldOther2, ValueOther2, FieldOther3, ValueOther3, FieldOther4, ValueOther4)
                        ReloadDataGridView()
                        edit = False
                    End If
                Else
                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, FieldOther, _
                                        ValueOther, FieldOther1, ValueOther1, FieldOther2, ValueOther2, FieldOther3, ValueOther3, FieldOther4, ValueOther4)
                    ReloadDataGridView()
                    edit = False
                End If
            End If
            ' The message appears only after both flags are cleared, so a rejected duplicate code
            ' shows only the duplicate message.
            If add = False AndAlso edit = False Then Thongbao("Bạn đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub


    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Reloading discards unsaved input and restores browse mode before the flags are cleared.
        ReloadDataGridView()
        edit = False
        add = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Wired to CurrentCellChanged, so it also runs when the current cell moves within a row.
    ''' </summary>
    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewDM.CurrentCellChanged
        ' Skipped until Load has finished, and while no row is current (rebinding raises it then).
        If loaded = False OrElse DataGridViewDM.CurrentRow Is Nothing Then Exit Sub

        ' Keeps the Value* fields and controls in step with the current row while browsing; the
        ' grid is disabled in entry mode.
        CheckSelectedGridView()
    End Sub

#End Region

End Class
End Namespace
