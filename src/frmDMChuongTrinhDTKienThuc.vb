' Maintains a catalogue table of knowledge categories through a grid and an edit panel holding a
' name, an English name and a specialist-subject checkbox. The form switches between two modes. In
' browse mode the grid and the Add, Edit, Delete and Close buttons are active. In entry mode only
' the inputs, Save and Cancel are active, and ReloadDataGridView always returns the form to browse
' mode. CheckSelectedGridView caches the current row in the Value fields and SetValueFromUI pushes
' them back into the controls, while the add and edit flags tell Save whether to insert or update.
Imports System.Windows.Forms
Imports GarviLin.UniLibrary.MathLibrary
Imports GarviLin.UniLibrary.EnglishLibrary
Imports GarviLin.UniLibrary.DateLibrary

Namespace GarviLin.Catalogue
Public Class frmDMChuongTrinhDTKienThuc

#Region "Khai bao bien"
    ''' <summary>
    ''' add and edit are set by the Add and Edit buttons and read by Save; loaded stays False until
    ''' Load finishes and gates the grid selection handler.
    ''' </summary>
    Dim add As Boolean = False
    Dim edit As Boolean = False
    Dim loaded As Boolean = False

    'Bang vs cot
    Private Const Header As String = "Danh Mục CTĐT Kiến thức"
    Private Const TableName As String = "svChuongTrinhDaoTaoKienThuc"
    Private Const FieldID As String = "ID_kien_thuc"
    Private Const FieldTen As String = "Ten_kien_thuc"
    Private Const HeadTen As String = "Tên kiến thức"
    Private Const FieldChuyenNganh As String = "Mon_chuyen_nganh"
    Private Const HeadChuyenNganh As String = "Môn chuyên ngành"
    Private cls As New clsDanh_muc

    'save value current
    Dim CurrentID As String = "", Index As Integer = -1
    ''' <summary>
    ''' Cached copy of the current grid row, filled by CheckSelectedGridView; ValueID identifies the
    ''' row that Save updates and Delete removes.
    ''' </summary>
    Dim ValueID As Integer = 0
    Dim ValueTen As String = ""
    Dim ValueTen_en As String = ""
    Dim ValueMonChuyenNganh As Boolean = False
#End Region

#Region "Căn chỉnh lại dataGridView"
    Private Sub FormatDataGridView()
        SetUpDataGridView(DataGridViewDM)
        DataGridViewDM.AllowUserToOrderColumns = False
        DataGridViewDM.AllowUserToAddRows = False
    End Sub
#End Region

#Region "Xu lý giá trị & dữ liệu"
    ''' <summary>
    ''' Despite its name, this copies the cached Value fields into the controls, the opposite
    ''' direction of GetValueFromUI.
    ''' </summary>
    Private Sub SetValueFromUI()
        txtTen.Text = ValueTen
        txtTen_en.Text = ValueTen_en
        chkMonChuyenNganh.Checked = ValueMonChuyenNganh
    End Sub

    ''' <summary>
    ''' Reads only the name and checkbox; the English name is not cached here, so Save passes
    ''' txtTen_en.Text directly.
    ''' </summary>
    Private Sub GetValueFromUI()
        ValueTen = txtTen.Text
        ValueMonChuyenNganh = chkMonChuyenNganh.Checked
    End Sub

    ''' <summary>
    ''' Both checks run on txtTen, and either one sets an error icon and returns False: an empty
    ''' name fails the first, and a 51-character name fails the second while a 50-character one
    ''' passes.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim msg As String = ""
        Dim status As Boolean = True

        ErrorProvider1.Dispose()

        If txtTen.Text = "" Then
            ErrorProvider1.SetError(txtTen, "Bạn phải nhập tên!")
            txtTen.Focus()
            status = False
        End If

        If txtTen.Text.Length > 50 Then
            ErrorProvider1.SetError(txtTen, "Tên quá dài, chỉ được nhập " & 50 & " ký tự!")
            txtTen.Focus()
            status = False
        End If
        Return status
    End Function
#End Region

#Region "Enable button"
    ''' <summary>
    ''' True gives browse mode with Add, Edit, Delete and Close; False shows only Save and Cancel,
    ''' so an entry must be saved or cancelled before anything else.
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
        txtTen.Enabled = status
        txtTen_en.Enabled = status
        chkMonChuyenNganh.Enabled = status
    End Sub
#End Region

#Region "Xu ly trên lưới dữ liệu"
    ''' <summary>
    ''' Rebinds the grid from the table, locks the inputs in browse mode and refreshes the controls
    ''' from the cached values, so after Cancel they show the last selected row again instead of
    ''' what was typed.
    ''' </summary>
    Private Sub ReloadDataGridView()
        DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, "", "", "").DefaultView

        VisibleCmd(True)
        EnableTextBox(False)
        DataGridViewDM.Enabled = True

        SetValueFromUI()
    End Sub

    ''' <summary>
    ''' Returns False with a message when no row is current, which Edit and Delete use to stop
    ''' early; otherwise it caches and displays the row.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        Dim rowSelect As DataGridViewRow

        rowSelect = DataGridViewDM.CurrentRow

        If (rowSelect IsNot Nothing) Then
            ValueID = rowSelect.Cells(FieldID).Value
            ValueTen = rowSelect.Cells("Ten_kien_thuc").Value.ToString
            ValueTen_en = rowSelect.Cells("Ten_kien_thuc_en").Value.ToString

            ' An empty cell, including a database null whose text is empty, becomes False; any
            ' other text such as "True" is converted to Boolean on assignment.
            ValueMonChuyenNganh = IIf(rowSelect.Cells(FieldChuyenNganh).Value.ToString = "", False, rowSelect.Cells(FieldChuyenNganh).Value.ToString)

            SetValueFromUI()
            Return True
        Else
            Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function
#End Region

#Region "Check Exist"
    ''' <summary>
    ''' Returns True and warns the user when the name already occurs in the name column, which makes
    ''' Save skip the insert or update.
    ''' </summary>
    Private Function CheckExist(ByVal Ten As String) As Boolean
        If cls.CheckExist_Ma(TableName, FieldTen, Ten) Then
            Thongbao("""" & Ten & """ đã tồn tại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        Else
            Return False
        End If
    End Function
#End Region

#Region "Các hàm khác"
    Private Sub ShowCaption()
    End Sub
#End Region

#Region "Các hàm sự kiện"
    '---------------------------------------
    '   Tên hàm: Form load
    '---------------------------------------
    '   Tính năng: Hiển thị các thông tin ban đầu cho form
    '---------------------------------------
    '   Gom: Hiển thị thông tin, hiển thị lưới
    '---------------------------------------
    Private Sub frmDM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' loaded is set only after every step succeeds, so if any step throws, the selection
        ' handler keeps ignoring grid events.
        Try
            Call SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)

            ShowCaption()
            FormatDataGridView()
            ReloadDataGridView()

            VisibleCmd(True)

            loaded = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Fills the whole form with a vertical gradient at 90 degrees, and the brush is disposed
        ' after each paint.
        Dim b As Brush = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Width, Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(b, 0, 0, Width, Height)
        b.Dispose()
    End Sub

    '-------------------------------------------
    '   Tên hàm: cmdAdd
    '-------------------------------------------
    '   Tính năng: Thêm mới
    '-------------------------------------------
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try

            ' Clears the inputs but not the cached Value fields, so ValueID still holds the
            ' previously selected row; Save relies on the add flag to choose an insert.
            EnableTextBox(True)
            VisibleCmd(False)
            DataGridViewDM.Enabled = False

            txtTen.Text = ""
            txtTen_en.Text = ""
            chkMonChuyenNganh.Checked = False
            add = True
        Catch ex As Exception
        End Try
    End Sub

    '-------------------------------------------
    '   Tên hàm: cmdEdit
    '-------------------------------------------
    '   Tính năng: Sửa thông tin
    '-------------------------------------------
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' The current row is loaded first, and with none selected the form stays in browse
            ' mode.
            If Not CheckSelectedGridView() Then Exit Sub
            EnableTextBox(True)
            VisibleCmd(False)
            DataGridViewDM.Enabled = False
            edit = True
        Catch ex As Exception
        End Try
    End Sub

    '-------------------------------------------
    '   Tên hàm: cmdDelete
    '-------------------------------------------
    '   Tính năng: Xóa 
    '-------------------------------------------
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            ' CheckSelectedGridView refreshes ValueID from the current row before the delete; the
            ' grid reloads only when CatalogueDelete reports success.
            If CheckSelectedGridView() Then
                If cls.CatalogueDelete(TableName, FieldID, ValueID) Then
                    Call ReloadDataGridView()
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    '-------------------------------------------
    '   Tên hàm: cmdSave
    '-------------------------------------------
    '   Tính năng: Lưu thông tin
    '-------------------------------------------
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' When validation or the duplicate check fails, the flags and entry mode are left as
            ' they are, so the user can correct the input and save again.
            If Not ValidForm() Then Exit Sub
            If add Then
                GetValueFromUI()
                If Not CheckExist(ValueTen) Then
                    cls.CatalogueInsert(TableName, FieldTen, ValueTen, "Ten_kien_thuc_en", txtTen_en.Text, FieldChuyenNganh, ValueMonChuyenNganh)
                    Call ReloadDataGridView()
                    add = False
                End If

            ElseIf edit Then
                ' ValueTen still holds the name loaded from the row, so comparing it with the
                ' textbox shows whether the record was renamed; the duplicate check runs only
                ' then, letting a record be saved under its own name.
                If ValueTen <> txtTen.Text Then
                    If Not CheckExist(txtTen.Text) Then
                        GetValueFromUI()
                        cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldTen, ValueTen, "Ten_kien_thuc_en", txtTen_en.Text, FieldChuyenNganh, ValueMonChuyenNganh)
                        Call ReloadDataGridView()
                        edit = False
                    End If
                Else
                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldTen, ValueTen, "Ten_kien_thuc_en", txtTen_en.Text, FieldChuyenNganh, ValueMonChuyenNganh)
                    Call ReloadDataGridView()
                    edit = False
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    '-------------------------------------------
    '   Tên hàm: cmdCancel
    '-------------------------------------------
    '   Tính năng: Hủy bỏ
    '-------------------------------------------
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Reloading discards the typed input and restores browse mode, and both flags are cleared
        ' so a later Save cannot act on a stale operation.
        Call ReloadDataGridView()
        edit = False
        add = False
    End Sub

    '-------------------------------------------
    '   Tên hàm: cmdClose
    '-------------------------------------------
    '   Tính năng: Đóng form
    '-------------------------------------------
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewDM.SelectionChanged
        ' The grid raises SelectionChanged while it is first bound during load. Until loaded is
        ' set, those events must not copy row values or show the no-selection message.
        ' Rebinding later raises it while no row is current; that is skipped as well.
        If Not loaded OrElse DataGridViewDM.CurrentRow Is Nothing Then Exit Sub
        CheckSelectedGridView()
    End Sub
#End Region


End Class
End Namespace
