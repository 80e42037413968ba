' Maintains a catalogue of graduation rankings on a ten-point scale, where each row holds a code,
' a name, an English name, a from-score and a to-score under one training system. Load fills two
' combos from the same system table, binds the grid to the whole table and narrows it with a
' RowFilter driven by the filter combo. Selecting a row copies its cells into the Value fields and
' then into the editors. Add and Edit set a mode flag, unlock the editors and hide the list
' buttons, and Save or Cancel ends that mode through ReloadDataGridView.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Business
Imports System.Drawing.Drawing2D
Namespace GarviLin.Catalogue
Public Class frmDMXepHangTotNghiepThangDiem10
    ''' <summary>
    ''' add and edit tell Save which path to take. loaded stays False until Load has filled the
    ''' combos, which keeps the selection and filter handlers idle before then.
    ''' </summary>
    Dim add As Boolean = False, edit As Boolean = False, loaded As Boolean = False
    Private Const Header As String = "Xếp hạng tốt nghiệp thang điểm 10"
    Private Const TableName As String = "svXepHangTotNghiepThangDiem10"
    Private Const FieldID As String = "ID_xep_hang"
    Private Const FieldMa As String = "Ma_xep_hang"
    Private Const FieldTen As String = "Xep_hang"
    Private Const FieldTenEn As String = "Xep_hang_en"
    Private Const FieldTuDiem_10 As String = "Tu_diem"
    Private Const FieldDenDiem_10 As String = "Den_diem"
    Private Const HeadMa As String = "Mã xếp hạng"
    Private Const HeadTen As String = "Xếp hạng"
    Private Const HeadTenEn As String = "Tên tiếng anh"
    Private Const HeadTuDiem_10 As String = "Từ điểm "
    Private Const HeadDenDiem_10 As String = "Đến diểm "
    Dim cls As New clsDanh_muc
    Dim CurrentID As String = ""
    Dim Index As Integer = -1
    ''' <summary>
    ''' Shared buffer between grid row, editors and database calls. CheckSelectedGridView fills it
    ''' from the row, SetValueFromUI pushes it to the editors and GetValueFromUI pulls it back.
    ''' ValueID is the key used by update and delete.
    ''' </summary>
    Dim ValueID As Integer = 0, ValueHe As Integer = 0, ValueMa As String = "", ValueTen As String = "", ValueTenEn As String = "", ValueTuDiem_10 As String = "", ValueDenDiem_10 As String = ""
    Private Sub FormatDataGridView()
        SetUpDataGridView(DataGridViewDM)
        DataGridViewDM.AllowUserToOrderColumns = False
        DataGridViewDM.AllowUserToAddRows = False
        With DataGridViewDM
            Dim Col_ID As DataGridViewTextBoxColumn
            Dim Col_Ma As DataGridViewTextBoxColumn
            Dim Col_Ten As DataGridViewTextBoxColumn
            Dim Col_TenEn As DataGridViewTextBoxColumn
            Dim Col_TuDiem_10 As DataGridViewTextBoxColumn
            Dim Col_DenDiem_10 As DataGridViewTextBoxColumn
        End With
    End Sub

    ''' <summary>
    ''' Copies the Value fields into the editors, the reverse direction of GetValueFromUI.
    ''' </summary>
    Private Sub SetValueFromUI()
        cmbID_he.SelectedValue = ValueHe
        txtMa.Text = ValueMa
        txtTen.Text = ValueTen
        txtTenEn.Text = ValueTenEn
        txtTuDiem_10.Text = ValueTuDiem_10
        txtDenDiem_10.Text = ValueDenDiem_10
    End Sub

    ''' <summary>
    ''' Save calls this only after ValidForm has passed, so the texts read here have already been
    ''' checked.
    ''' </summary>
    Private Sub GetValueFromUI()
        ValueHe = cmbID_he.SelectedValue
        ValueMa = txtMa.Text
        ValueTen = txtTen.Text
        ValueTenEn = txtTenEn.Text
        ValueTuDiem_10 = txtTuDiem_10.Text
        ValueDenDiem_10 = txtDenDiem_10.Text
    End Sub

    ''' <summary>
    ''' Runs every rule in turn rather than stopping at the first failure, so several controls can
    ''' be flagged at once, and focus ends on the last failing one. Returns True only when no rule
    ''' failed.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim RefMessage As String = ""
        ValidForm = True
        ErrorProvider1.Dispose()
        ' The code must be non-empty and, once trimmed and upper-cased, one of the seven listed
        ' codes. For example " tb " passes as TB.
        If txtMa.Text = "" Then
            ErrorProvider1.SetError(txtMa, "Bạn phải nhập dữ mã!")
            txtMa.Focus()
            ValidForm = False
        ElseIf (txtMa.Text.Trim.ToUpper <> "XS") And (txtMa.Text.Trim.ToUpper <> "GI") And (txtMa.Text.Trim.ToUpper <> "K") And (txtMa.Text.Trim.ToUpper <> "TB") And (txtMa.Text.Trim.ToUpper <> "TBK") And (txtMa.Text.Trim.ToUpper <> "Y") And (txtMa.Text.Trim.ToUpper <> "KEM") Then
            ErrorProvider1.SetError(txtMa, "Mã xếp hạng bị sai!")
            txtMa.Focus()
            ValidForm = False

        End If
        ' An object comparison in VB treats Nothing as 0, so a combo cleared by Add also fails
        ' here.
        If cmbID_he.SelectedValue = 0 Then
            ErrorProvider1.SetError(cmbID_he, "Bạn phải nhập dữ liệu hệ đào tạo !")
            cmbID_he.Focus()
            ValidForm = False
        End If
        If txtTen.Text = "" Then
            ErrorProvider1.SetError(txtTen, "Bạn phải nhập dữ liệu tên xếp loại!")
            txtTen.Focus()
            ValidForm = False
        End If
 
        If txtTuDiem_10.Text = "" Then
            ErrorProvider1.SetError(txtTuDiem_10, "Bạn phải nhập dữ liệu từ điểm!")
            txtTuDiem_10.Focus()
            ValidForm = False
        End If
        If txtDenDiem_10.Text = "" Then
            ErrorProvider1.SetError(txtDenDiem_10, "Bạn phải nhập dữ liệu đến điểm!")
            txtDenDiem_10.Focus()
            ValidForm = False
        End If
        ' The name is the only text with a length cap. A 51-character name fails, and 50 passes.
        If txtTen.Text.Length > 50 Then
            ErrorProvider1.SetError(txtTen, "Không được nhập quá " & 50 & " ký tự!")
            txtTen.Focus()
            ValidForm = False
        End If

    End Function

    ''' <summary>
    ''' True gives the browsing layout and False the editing layout. The two button groups are never
    ''' visible at the same time.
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
    ''' Switches all six editors together. They are enabled only between Add or Edit and the next
    ''' reload.
    ''' </summary>
    Private Sub EnableTextBox(ByVal status As Boolean)
        cmbID_he.Enabled = status
        txtMa.Enabled = status
        txtTenEn.Enabled = status
        txtTuDiem_10.Enabled = status
        txtDenDiem_10.Enabled = status
        txtTen.Enabled = status
    End Sub

    ''' <summary>
    ''' Common exit from every mode: it re-queries the whole table, reapplies the system filter,
    ''' restores the browsing layout and shows the current Value fields.
    ''' </summary>
    Private Sub ReloadDataGridView()
        DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, "", "", "").DefaultView
        ' A freshly bound DefaultView carries no RowFilter, so the filter must be applied again
        ' after every rebinding.
        cmbID_he_loc_SelectedIndexChanged(Nothing, Nothing)
        VisibleCmd(True)
        EnableTextBox(False)
        DataGridViewDM.Enabled = True
        ' After Cancel this restores the values of the last selected row, discarding anything that
        ' was typed.
        SetValueFromUI()
    End Sub

    ''' <summary>
    ''' Returns False with a message when no row is current, which lets Edit and Delete stop early.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        Dim currentRow As DataGridViewRow = DataGridViewDM.CurrentRow
        If Not currentRow Is Nothing Then
            ValueID = CType(currentRow.Cells(FieldID).Value, Integer)
            ValueHe = CType(currentRow.Cells("ID_he").Value, Integer)
            ValueMa = CType(currentRow.Cells(FieldMa).Value, String)
            ValueTen = CType(currentRow.Cells(FieldTen).Value, String)
            ' The English name is the one column checked for DBNull. A null value becomes an empty
            ' string.
            If Not IsDBNull(currentRow.Cells(FieldTenEn).Value) Then ValueTenEn = CType(currentRow.Cells(FieldTenEn).Value, String) Else ValueTenEn = ""
            ValueTuDiem_10 = CType(currentRow.Cells(FieldTuDiem_10).Value, String)
            ValueDenDiem_10 = CType(currentRow.Cells(FieldDenDiem_10).Value, String)
            SetValueFromUI()
            Return True
        Else
            Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function

    ''' <summary>
    ''' The check looks at the code within the training system chosen in cmbID_he, so the same
    ''' code may stand once under each system.
    ''' </summary>
    Private Function CheckExist(ByVal Ma As String) As Boolean
        ' Shows its own message when the code is taken, so callers only need to stop.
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
    ''' Order matters. The combos are filled while loaded is still False, so their index changes do
    ''' not touch the unbound grid. loaded is then set before ReloadDataGridView, so the first
    ''' system filter is applied.
    ''' </summary>
    Private Sub frmDM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Dim clsDM As New clsDanh_muc
            'Combo He
            Dim dtbHe As DataTable = clsDM.LoadDanhMuc("SELECT ID_he, Ten_he FROM svHe")
            ' The filter combo gets a separate copy, so it is not bound to the same table as the
            ' editing combo.
            Dim dtbHeLoc As DataTable = dtbHe.Copy
            FillCombo(cmbID_he, dtbHe)
            FillCombo(cmbID_he_loc, dtbHeLoc)
            cmbID_he_loc.SelectedIndex = 0
            cmbID_he_loc.SelectedIndex = 0
            ShowCaption()
            FormatDataGridView()
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
            loaded = True
            ReloadDataGridView()
            VisibleCmd(True)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Vertical gradient over the whole form, from gBgColor1 to gBgColor2. The brush is
        ' disposed after each paint.
        Dim bgBrush As Brush = New LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(bgBrush, 0, 0, Me.Width, Me.Height)
        bgBrush.Dispose()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            EnableTextBox(True)
            VisibleCmd(False)
            DataGridViewDM.Enabled = False
            ' Index -1 clears the system, so ValidForm makes the user choose one.
            cmbID_he.SelectedIndex = -1
            txtMa.Text = ""
            txtTen.Text = ""
            txtTenEn.Text = ""
            txtTuDiem_10.Text = ""
            txtDenDiem_10.Text = ""
            ' Save reads this flag to insert rather than update.
            add = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' Loads the current row first, so ValueID, ValueMa and ValueHe hold the stored values
            ' that Save compares against.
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
            If CheckSelectedGridView() Then
                Dim xepHang As New DanhMuc_BLL
                ' Deletion goes ahead only when no svDanhSachTotNghiep row uses the selected band.
                Dim dtXepHang As DataTable = xepHang.DanhMuc_Load("select distinct ID_xep_loai from svDanhSachTotNghiep where ID_xep_loai = " & ValueID)
                ' No confirmation is asked. The row is removed as soon as the usage check finds no
                ' row.
                If dtXepHang.Rows.Count <= 0 Then
                    If cls.CatalogueDelete(TableName, FieldID, ValueID) Then
                        ReloadDataGridView()
                    End If
                Else
                    Thongbao("Danh mục đã sử dụng, bạn không thể xóa !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                End If

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' If the code is already taken, the mode flag stays set and the editors stay open, so the user
    ''' can correct the code and save again.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If Not ValidForm() Then Exit Sub
            If add Then
                GetValueFromUI()
                If Not CheckExist(ValueMa) Then
                    ' The system id is passed straight from the combo rather than from ValueHe.
                    cls.CatalogueInsert(TableName, FieldMa, ValueMa, FieldTen, ValueTen, FieldTenEn, ValueTenEn, FieldTuDiem_10, ValueTuDiem_10, FieldDenDiem_10, ValueDenDiem_10, "ID_he", cmbID_he.SelectedValue)
                    ReloadDataGridView()
                    add = False
                End If
            ElseIf edit Then
                ' The uniqueness check runs only when the code or the system changed.
                ' GetValueFromUI must come after this comparison, because it overwrites ValueMa and
                ' ValueHe.
                If ValueMa <> txtMa.Text Or ValueHe <> cmbID_he.SelectedValue Then
                    ' Checks the typed text, because ValueMa still holds the original code at this
                    ' point.
                    If Not CheckExist(txtMa.Text) Then
                        GetValueFromUI()
                        cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, FieldTenEn, ValueTenEn, FieldTuDiem_10, ValueTuDiem_10, FieldDenDiem_10, ValueDenDiem_10, "ID_he", cmbID_he.SelectedValue)
                        ReloadDataGridView()
                        edit = False
                    End If
                Else
                    ' Neither the code nor the system changed, so the row is updated without a
                    ' uniqueness check.
                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, FieldTenEn, ValueTenEn, FieldTuDiem_10, ValueTuDiem_10, FieldDenDiem_10, ValueDenDiem_10, "ID_he", cmbID_he.SelectedValue)
                    ReloadDataGridView()
                    edit = False
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Reloading discards the typed values. Both mode flags are then cleared, whichever mode was
    ''' active.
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
        ' Skipped until Load has finished, and while no row is current (rebinding raises it then).
        If Not loaded OrElse DataGridViewDM.CurrentRow Is Nothing Then Exit Sub
        ' Keeps the Value fields and editors in step with the highlighted row while browsing. The
        ' grid is disabled during editing, so typed values are not overwritten.
        CheckSelectedGridView()
    End Sub

    ''' <summary>
    ''' Also called directly, with Nothing arguments, from ReloadDataGridView. For example, a
    ''' selected id of 3 gives the filter ID_he=3.
    ''' </summary>
    Private Sub cmbID_he_loc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_he_loc.SelectedIndexChanged
        If loaded Then
            Dim myDataView As DataView = CType(DataGridViewDM.DataSource, DataView)
            If Not (cmbID_he_loc.SelectedValue Is Nothing) Then
                myDataView.RowFilter = "ID_he=" & cmbID_he_loc.SelectedValue.ToString
            Else
                ' With no system selected, the filter matches only rows whose system id is 0.
                myDataView.RowFilter = "ID_he=0"
            End If
        End If
    End Sub
End Class
End Namespace
