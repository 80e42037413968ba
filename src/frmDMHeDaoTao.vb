' Maintains the svHe table through a grid and a set of text boxes, with add, edit and delete.
' Choosing a row copies its cells into the Value fields and then into the boxes. Add or Edit sets
' a mode flag, unlocks the boxes and swaps the toolbar buttons. Save validates the boxes, reads
' them back into the Value fields, checks that the code is unique, then writes through cls and
' rebinds the grid. A new row also gets htUsersAccessHe rows for the current user and the ADMIN
' account, and a delete is refused while svLop or svChuongTrinhDaoTao rows still use its ID_he.
Imports GarviLin.UniLibrary
Imports GarviLin.Machine
Namespace GarviLin.Catalogue
Public Class frmDMHeDaoTao
    ''' <summary>
    ''' add and edit pick the branch that cmdSave_Click takes. cmdAdd_Click or cmdEdit_Click sets
    ''' one of them, and Cancel or a completed save clears it.
    ''' </summary>
    Private add As Boolean = False
    Private edit As Boolean = False
    ''' <summary>
    ''' Set only at the end of a Load that threw nothing. If Load fails, it stays False and grid
    ''' selection never fills the boxes.
    ''' </summary>
    Private loaded As Boolean = False
    ''' <summary>
    ''' Quy_che of the row last copied from the grid, kept so that Save can compare the old value
    ''' with the typed one.
    ''' </summary>
    Private mQuy_che As String = ""
#Region " Members "
    Private Const Header As String = "Danh Mục Hệ Đào Tạo"
    Private Const TableName As String = "svHe"
    ''' <summary>
    ''' The Field constants are svHe column names, used both as grid cell keys and as arguments to
    ''' the cls insert, update and delete calls.
    ''' </summary>
    Private Const FieldID As String = "ID_he"
    Private Const FieldMa As String = "Ma_he"
    Private Const FieldTen As String = "Ten_he"
    Private Const FieldTenEn As String = "Ten_he_en"
    Private Const FieldQuyChe As String = "Quy_che"
    Private Const FieldTenBacDaoTao As String = "Ten_bac_dao_tao"
    Private Const FieldTenBacDaoTaoEn As String = "Ten_bac_dao_tao_en"
    Private Const FieldTenHinhThucDaoTao As String = "Hinh_thuc_dao_tao"
    Private Const FieldTenHinhThucDaoTaoEn As String = "Hinh_thuc_dao_tao_en"
    Private Const HeadMa As String = "Mã hệ"
    Private Const HeadTen As String = "Tên hệ"
    Private Const HeadTenEn As String = "Tên hệ tiếng anh"
    Private Const HeadQuyChe As String = "Quy chế"
    Private Const HeadTenBacDaoTao As String = "Bậc đào tạo"
    Private Const HeadTenBacDaoTaoEn As String = "Bậc đào tạo tiếng anh"
    Private Const HeadTenHinhThucDaoTao As String = "Hình thức đào tạo"
    Private Const HeadTenHinhThucDaoTaoEn As String = "Hình thức đào tạo tiếng anh"
    Private cls As New clsDanh_muc
    Private CurrentID As String = ""
    Private Index As Integer = -1
    ''' <summary>
    ''' ID_he of the selected row, the key for update and delete. Only CheckSelectedGridView sets
    ''' it, so Add leaves the last selected ID in place.
    ''' </summary>
    Private ValueID As Integer = 0
    Private ValueMa As String = ""
    Private ValueTen As String = ""
    Private ValueTenEn As String = ""
    Private ValueQuyChe As String = "0"
    Private ValueTenBacDaoTao As String = ""
    Private ValueTenBacDaoTaoEn As String = ""
    Private ValueTenHinhThucDaoTao As String = ""
    Private ValueTenHinhThucDaoTaoEn As String = "0"
#End Region
    ''' <summary>
    ''' InitializeComponent has to run before SetQuyenTruyCap so that the four buttons exist. Load
    ''' calls SetQuyenTruyCap again.
    ''' </summary>
    Public Sub New(ByVal _gFunctionID As Integer, ByVal _gobjUser As GarviLin.Entity.Entity.Users)
        gFunctionID = _gFunctionID
        gobjUser = _gobjUser
        InitializeComponent()
        SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
    End Sub

    ''' <summary>
    ''' Leaves gFunctionID and gobjUser as they are. Load still applies SetQuyenTruyCap.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
#Region " Các thủ tục riêng trong Form "
    Private Sub FormatDataGridView()
        SetUpDataGridView(DataGridViewDM)
        DataGridViewDM.AllowUserToOrderColumns = False
        DataGridViewDM.AllowUserToAddRows = False

    End Sub
    ''' <summary>
    ''' Despite its name, this pushes the Value fields into the text boxes. It is the UI-ward half
    ''' of the pair.
    ''' </summary>
    Private Sub SetValueFromUI()
        txtMa.Text = ValueMa
        txtTen.Text = ValueTen
        txtTenEn.Text = ValueTenEn
        txtQuyChe.Text = ValueQuyChe
        txtBac_dao_tao.Text = ValueTenBacDaoTao
        txtBac_dao_tao_en.Text = ValueTenBacDaoTaoEn
        txtHinh_thuc_dao_tao.Text = ValueTenHinhThucDaoTao
        txtHinh_thuc_dao_tao_en.Text = ValueTenHinhThucDaoTaoEn
    End Sub
    ''' <summary>
    ''' Reads the typed text back into the Value fields. Save calls it before insert or update so
    ''' that cls gets the edited values.
    ''' </summary>
    Private Sub GetValueFromUI()
        ValueMa = txtMa.Text
        ValueTen = txtTen.Text
        ValueTenEn = txtTenEn.Text
        ValueQuyChe = txtQuyChe.Text
        ValueTenBacDaoTao = txtBac_dao_tao.Text
        ValueTenBacDaoTaoEn = txtBac_dao_tao_en.Text
        ValueTenHinhThucDaoTao = txtHinh_thuc_dao_tao.Text
        ValueTenHinhThucDaoTaoEn = txtHinh_thuc_dao_tao_en.Text
    End Sub
    ''' <summary>
    ''' Every check runs, so several boxes can be flagged at once, and focus ends on the last
    ''' failing box. An empty code plus a 60-character name flags both boxes and leaves focus on
    ''' txtTen. For Quy_che, "0", "-3" and "abc" fail, while "43" passes.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim f As Boolean = True
        Dim mh As String = ""
        ErrorProvider1.Dispose()
        If txtMa.Text = "" Then
            ErrorProvider1.SetError(txtMa, "Bạn phải nhập mã!")
            txtMa.Focus()
            f = False
        End If
        If txtTen.Text = "" Then
            ErrorProvider1.SetError(txtTen, "Bạn phải nhập tên!")
            txtTen.Focus()
            f = False
        End If
        If txtMa.Text.Length > 5 Then
            ErrorProvider1.SetError(txtMa, "Mã quá dài, chỉ được nhập " & 5 & " ký tự!")
            txtMa.Focus()
            f = False
        End If
        If txtTen.Text.Length > 50 Then
            ErrorProvider1.SetError(txtTen, "Tên quá dài, chỉ được nhập " & 50 & " ký tự!")
            txtTen.Focus()
            f = False
        End If
        If txtQuyChe.Text = "" Then
            ErrorProvider1.SetError(txtQuyChe, "Bạn phải nhập quy chế!")
            txtQuyChe.Focus()
            f = False
        ElseIf Not IsNumeric(txtQuyChe.Text) Then
            ErrorProvider1.SetError(txtQuyChe, "Bạn phải nhập quy chế là số!")
            txtQuyChe.Focus()
            f = False
        ElseIf CDbl(txtQuyChe.Text) <= 0 Then
            ErrorProvider1.SetError(txtQuyChe, "Bạn phải nhập quy chế là > 0!")
            txtQuyChe.Focus()
            f = False
        End If
        Return f
    End Function
    ''' <summary>
    ''' True gives browse mode (Add, Edit, Delete, Close). False gives editing mode, where only Save
    ''' and Cancel show.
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
        txtTenEn.Enabled = status
        txtQuyChe.Enabled = status
        txtBac_dao_tao.Enabled = status
        txtBac_dao_tao_en.Enabled = status
        txtHinh_thuc_dao_tao.Enabled = status
        txtHinh_thuc_dao_tao_en.Enabled = status
    End Sub
    ''' <summary>
    ''' Rebinds the grid, returns to browse mode and runs SetValueFromUI last. The boxes then show
    ''' whatever the Value fields hold after the rebind.
    ''' </summary>
    Private Sub ReloadDataGridView()
        DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, "", "", "").DefaultView
        VisibleCmd(True)
        EnableTextBox(False)
        DataGridViewDM.Enabled = True
        SetValueFromUI()
    End Sub
    ''' <summary>
    ''' Edit and Delete both depend on this to load the current row. A DBNull in Ten_he_en becomes
    ''' "" and one in Quy_che becomes 0. The four bac and hinh thuc cells go through ToString, while
    ''' ID, code and name are assigned directly. It also records mQuy_che for the check in Save.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        Dim row As DataGridViewRow = DataGridViewDM.CurrentRow
        If Not row Is Nothing Then
            ValueID = row.Cells(FieldID).Value
            ValueMa = row.Cells(FieldMa).Value
            ValueTen = row.Cells(FieldTen).Value
            ValueTenEn = IIf(IsDBNull(row.Cells(FieldTenEn).Value), "", row.Cells(FieldTenEn).Value)
            ValueQuyChe = IIf(IsDBNull(row.Cells(FieldQuyChe).Value), 0, row.Cells(FieldQuyChe).Value)
            ValueTenBacDaoTao = row.Cells(FieldTenBacDaoTao).Value.ToString
            ValueTenBacDaoTaoEn = row.Cells(FieldTenBacDaoTaoEn).Value.ToString
            ValueTenHinhThucDaoTao = row.Cells(FieldTenHinhThucDaoTao).Value.ToString
            ValueTenHinhThucDaoTaoEn = row.Cells(FieldTenHinhThucDaoTaoEn).Value.ToString
            mQuy_che = ValueQuyChe
            SetValueFromUI()
            Return True
        Else
            Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns True and shows the message when the code is already in svHe. The edit path calls it
    ''' only when the code changed, so a row keeping its own code is not reported.
    ''' </summary>
    Private Function CheckExist(ByVal Ma As String) As Boolean
        If cls.CheckExist_Ma(TableName, FieldMa, Ma) Then
            Thongbao("""" & Ma & """" & " đã tồn tại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Both queries always run, and either one finding a row makes the result True. For example, an
    ''' ID_he with no svLop rows but one svChuongTrinhDaoTao row returns True, and the delete is
    ''' refused.
    ''' </summary>
    Private Function Check_delete(ByVal ID_he As Integer) As Boolean

        Dim sql As String = ""
        Dim status As Boolean = False

        sql = "Select * from svLop where ID_he = " + ID_he.ToString

        Dim cls As New clsDanh_muc
        Dim tb As New DataTable
        tb = cls.CatalogueLoad_STR(sql)
        If (tb.Rows.Count > 0) Then status = True

        sql = "Select * from svChuongTrinhDaoTao where ID_he = " + ID_he.ToString
        tb = cls.CatalogueLoad_STR(sql)
        If (tb.Rows.Count > 0) Then status = True

        Return status


    End Function
    Private Sub ShowCaption()
    End Sub
#End Region
#Region " Các thủ tục MS Windows Forms "
    ''' <summary>
    ''' The grid is formatted before it is bound, and loaded is set last so that selection events
    ''' raised during binding are ignored. Any exception is shown through Thongbao.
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
    ''' <summary>
    ''' Paints a vertical gradient (angle 90) from gBgColor1 to gBgColor2 over the whole form and
    ''' disposes the brush on each paint.
    ''' </summary>
    Private Sub frmDM_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim br As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub
#End Region
#Region " Các thủ tục điều khiển Toolbar "
    ''' <summary>
    ''' Clears only the boxes. The Value fields keep the last selected row until Save reads the
    ''' boxes.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            EnableTextBox(True)
            VisibleCmd(False)
            DataGridViewDM.Enabled = False
            txtMa.Text = ""
            txtTen.Text = ""
            txtTenEn.Text = ""
            txtQuyChe.Text = ""
            txtBac_dao_tao.Text = ""
            txtBac_dao_tao_en.Text = ""
            txtHinh_thuc_dao_tao.Text = ""
            txtHinh_thuc_dao_tao_en.Text = ""
            add = True
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' CheckSelectedGridView runs first, so ValueMa holds the stored code that Save later compares
    ''' against the typed one.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            If Not CheckSelectedGridView() Then Return
            EnableTextBox(True)
            VisibleCmd(False)
            DataGridViewDM.Enabled = False
            edit = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The grid reloads only when CatalogueDelete returns True. A referenced ID_he gets the refusal
    ''' message instead.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If CheckSelectedGridView() Then
                If Not Check_delete(ValueID) Then
                    If cls.CatalogueDelete(TableName, FieldID, ValueID) Then
                        ReloadDataGridView()
                    End If
                Else
                    Thongbao("Bạn không được phép xóa hệ này!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Validation failure returns before any mode branch, leaving the form in editing mode.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try

            If Not ValidForm() Then

                Return

            End If
            If add = True Then

                GetValueFromUI()
                ' A duplicate code skips everything below, so add stays True and the boxes stay
                ' open for correction.
                If Not CheckExist(ValueMa) Then

                    Dim hid As Integer = 0
                    cls.CatalogueInsert(TableName, FieldMa, ValueMa, FieldTen, ValueTen, FieldTenEn, ValueTenEn, FieldQuyChe, ValueQuyChe, _
                                         FieldTenBacDaoTao, ValueTenBacDaoTao, FieldTenBacDaoTaoEn, ValueTenBacDaoTaoEn, _
                                         FieldTenHinhThucDaoTao, ValueTenHinhThucDaoTao, FieldTenHinhThucDaoTaoEn, ValueTenHinhThucDaoTaoEn)
                    ' Finds the new row's ID_he by its code, trimmed and with quotes doubled. If
                    ' nothing matches, hid stays 0.
                    Dim tbh As DataTable = cls.CatalogueLoad_STR("select ID_he from svhe where ma_he=N'" & ValueMa.Trim.Replace("'", "''") & "'")
                    If tbh.Rows.Count > 0 Then
                        hid = tbh.Rows(0).Item(0)
                    End If

                    Dim tb As DataTable
                    Dim tbTD As DataTable
                    ' Looks for an existing all-zero access row for this ID_he and the current
                    ' user, and fetches the ADMIN account row.
                    tb = cls.CatalogueLoad_STR("select * from htUsersAccessHe where ID_khoa=0 and Khoa_hoc=0 and ID_nganh=0 and ID_chuyen_nganh=0 and ID_he=" & hid & " And UserID=" & mdlCommon.gobjUser.UserID)
                    tbTD = cls.CatalogueLoad_STR("select * from htUsers where UserName=N'ADMIN'")

                    ' The ADMIN grant is nested here, so it is checked only when the current user
                    ' lacked the row. If the current user already had it, ADMIN is not touched.
                    If tb.Rows.Count <= 0 Then

                        Dim sql As String = "insert into htUsersAccessHe(UserID,ID_he,ID_khoa,Khoa_hoc,ID_nganh,ID_chuyen_nganh,ID_lop) "
                        sql += " Values(" & mdlCommon.gobjUser.UserID & "," & hid & ",0,0,0,0,'')"

                        ' With a UserID of 0 or below, no row is inserted for the current user,
                        ' but the ADMIN step below still runs.
                        If (mdlCommon.gobjUser.UserID > 0) Then
                            cls.CatalogueExcute(sql)
                        End If

                        ' ADMIN gets its own row only if that account exists and has no such row
                        ' for this ID_he yet.
                        If tbTD.Rows.Count > 0 Then

                            tb = cls.CatalogueLoad_STR("select * from htUsersAccessHe where ID_khoa=0 and Khoa_hoc=0 and ID_nganh=0 and ID_chuyen_nganh=0 and ID_he=" & hid & " And UserID=" & tbTD.Rows(0).Item("UserID"))
                            If tb.Rows.Count <= 0 Then
                                Dim sqlTD As String = "insert into htUsersAccessHe(UserID,ID_he,ID_khoa,Khoa_hoc,ID_nganh,ID_chuyen_nganh,ID_lop) "
                                sqlTD += " Values(" & tbTD.Rows(0).Item("UserID") & "," & hid & ",0,0,0,0,'')"
                                cls.CatalogueExcute(sqlTD)
                            End If

                        End If
                    End If

                    ' Reached only when the code was new. This returns the form to browse mode and
                    ' ends add mode.
                    ReloadDataGridView()
                    add = False

                End If

            ElseIf edit = True Then

                ' ValueMa still holds the code loaded at edit time, because GetValueFromUI has not
                ' run yet. If "CQ" stays "CQ", the row updates directly. If it becomes a code that
                ' already exists, the message shows and no update runs.
                If ValueMa <> txtMa.Text Then

                    If Not CheckExist(txtMa.Text) Then

                        GetValueFromUI()
                        cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, FieldTenEn, ValueTenEn, FieldQuyChe, ValueQuyChe, _
                                            FieldTenBacDaoTao, ValueTenBacDaoTao, FieldTenBacDaoTaoEn, ValueTenBacDaoTaoEn, _
                                            FieldTenHinhThucDaoTao, ValueTenHinhThucDaoTao, FieldTenHinhThucDaoTaoEn, ValueTenHinhThucDaoTaoEn)
                        ' Cleared only after the update, so the regulation check below, which
                        ' requires edit to be False, sees that a save took place.
                        edit = False

                    End If

                Else

                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, FieldTenEn, ValueTenEn, FieldQuyChe, ValueQuyChe, _
                                            FieldTenBacDaoTao, ValueTenBacDaoTao, FieldTenBacDaoTaoEn, ValueTenBacDaoTaoEn, _
                                            FieldTenHinhThucDaoTao, ValueTenHinhThucDaoTao, FieldTenHinhThucDaoTaoEn, ValueTenHinhThucDaoTaoEn)

                    ' Same as above for the unchanged-code path.
                    edit = False

                End If
                '---Quy chế 43 -> Quy chế 81
                If mQuy_che = "43" And txtQuyChe.Text = "81" And Not edit Then
                    ' Runs only when a saved edit moves a programme from regulation 43 to 81. For each
                    ' parameter code that has rows under both regulations, the 81 row takes the
                    ' value, user name and active flag of the 43 row. 81 rows with no matching 43
                    ' row are left as they are, and no rows are inserted.
                    Dim strSql As String = "Update	svThamSoQuyChe  " & _
                                            "Set	Gia_tri=qc43.Gia_tri, UserName=qc43.UserName, Active=qc43.Active " & _
                                            "from	svThamSoQuyChe inner join svThamSoQuyChe qc43 on qc43.Ma_tham_so=svThamSoQuyChe.Ma_tham_so AND qc43.Quy_che=43 " & _
                                            "where	svThamSoQuyChe.Quy_che=81"
                    ' mQuy_che and txtQuyChe.Text are compared as strings, so only exactly "43"
                    ' and "81" match. This statement runs through UDB rather than cls.
                    UDB.Execute(strSql)
                End If
                ' Runs in the edit path even when the duplicate check blocked the update. It
                ' returns to browse mode and the boxes show the unchanged Value fields.
                ReloadDataGridView()

            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Typed text is discarded because the reload pushes the Value fields back into the boxes. Both
    ''' mode flags are cleared afterwards.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ReloadDataGridView()
        edit = False
        add = False
    End Sub

    ''' <summary>
    ''' Closes the form from browse mode, the only mode where this button is visible.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
#End Region
#Region " Các thủ tục khác "

    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewDM.SelectionChanged
        ' SelectionChanged fires while the grid is first bound during Load. Without this guard, an
        ' empty grid would show the no-selection message.
        ' Rebinding later raises it while no row is current; that is skipped as well.
        If Not loaded OrElse DataGridViewDM.CurrentRow Is Nothing Then Return
        ' Keeps the Value fields and mQuy_che in step with the row the user is on, so Edit, Delete
        ' and the regulation check in Save act on it.
        CheckSelectedGridView()
    End Sub
#End Region

End Class
End Namespace
