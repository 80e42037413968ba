' Maintains one database catalogue table of student titles, each row holding a title text and a
' bonus-point value, through a grid and two text boxes. Load binds the grid through clsDanh_muc
' and opens in view mode. Add or Edit switches to entry mode: it hides the view buttons, shows
' Save and Cancel, enables the text boxes and disables the grid. The add and edit flags record
' which entry mode is active, and a successful Save or a Cancel rebinds the grid and returns to
' view mode. ValueID, ValueMa and ValueTen carry the selected row between the grid, the text boxes
' and the database calls.
Namespace GarviLin.Catalogue
Public Class frmDMChucDanhSV
#Region "Khai báo biến và các hằng số"
    ''' <summary>
    ''' These flags choose which branch Save runs. They are set only by Add and Edit, and cleared
    ''' only by Cancel or by a successful Save.
    ''' </summary>
    Dim add As Boolean = False
    Dim edit As Boolean = False
    ''' <summary>
    ''' Stays False until Load finishes without an exception, so SelectionChanged ignores the first
    ''' binding.
    ''' </summary>
    Dim loaded As Boolean = False

    Const Header As String = "Danh Mục Chức Danh Sinh Viên"
    Const TableName As String = "svChucdanh"
    ''' <summary>
    ''' FieldID is the key used by update and delete, FieldMa is the text checked for duplicates,
    ''' and FieldTen is stored as a number through Val.
    ''' </summary>
    Const FieldID As String = "ID_chuc_danh"
    Const FieldMa As String = "Chuc_danh"
    Const FieldTen As String = "Diem_thuong"
    Const HeadMa As String = "Tên chức danh"
    Const HeadTen As String = "Điểm thưởng"
    Dim cls As New clsDanh_muc
    Dim CurrentID As String = ""
    Dim Index As Integer = -1

    ''' <summary>
    ''' Cache of the current row. During an edit, ValueMa still holds the name as selected, which
    ''' lets Save tell whether the name was changed.
    ''' </summary>
    Dim ValueID As Integer = 0
    Dim ValueMa As String = ""
    Dim ValueTen As String = "0"
#End Region

#Region "Định dạng dữ liệu trên lưới"
    Private Sub FormatDataGridView()
        SetUpDataGridView(DataGridViewDM)
        DataGridViewDM.AllowUserToOrderColumns = False
        DataGridViewDM.AllowUserToAddRows = False
    End Sub
#End Region

#Region "Các thủ tục & hàm tiện ích"

    ''' <summary>
    ''' Despite the name, this copies the cached values into the text boxes; GetValueFromUI goes the
    ''' other way.
    ''' </summary>
    Private Sub SetValueFromUI()
        txtMa.Text = ValueMa
        txtTen.Text = ValueTen
    End Sub

    Private Sub GetValueFromUI()
        ValueMa = txtMa.Text
        ValueTen = txtTen.Text
    End Sub

    Private Function ValidForm() As Boolean
        Dim msg As String = ""
        ' Both checks run, and the function returns whatever ValidForm holds at the end, so any
        ' failed check gives False.
        ValidForm = True
        ErrorProvider1.Dispose()

        If txtMa.Text = "" Then
            ErrorProvider1.SetError(txtMa, "Bạn phải nhập mã!")
            txtMa.Focus()
            ValidForm = False
        End If

        If txtMa.Text.Length > 50 Then
            ErrorProvider1.SetError(txtMa, "Mã quá dài, chỉ được nhập " & 50 & " ký tự!")
            txtMa.Focus()
            ValidForm = False
        End If
    End Function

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
    End Sub

    Private Sub ReloadDataGridView()
        ' Rebinds from the database and returns to view mode. The text boxes then show the cached
        ' values, which the SelectionChanged raised by rebinding may replace with the new current
        ' row.
        DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, "", "", "").DefaultView
        VisibleCmd(True)
        EnableTextBox(False)
        DataGridViewDM.Enabled = True
        SetValueFromUI()
    End Sub

    Private Function CheckSelectedGridView() As Boolean
        Dim arow As DataGridViewRow = DataGridViewDM.CurrentRow
        If arow Is Nothing = False Then
            ValueID = CInt(arow.Cells(FieldID).Value)
            ValueMa = CStr(arow.Cells(FieldMa).Value)
            ValueTen = CStr(arow.Cells(FieldTen).Value)
            SetValueFromUI()
            Return True
        Else
            Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function

    Private Function CheckExist(ByVal Ma As String) As Boolean
        ' Warns and returns True when Ma is already in FieldMa; otherwise the function falls
        ' through, and VB returns False.
        If cls.CheckExist_Ma(TableName, FieldMa, Ma) Then
            Thongbao("""" & Ma & """ đã tồn tại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        End If
    End Function

    Private Sub ShowCaption()
    End Sub

#End Region

#Region "Load & các thủ tục khác trên form"
    Private Sub frmDM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
            ShowCaption()
            FormatDataGridView()
            ReloadDataGridView()
            VisibleCmd(True)
            ' Set last, so an exception earlier in Load leaves grid-to-textbox syncing off.
            loaded = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Paints a vertical gradient (90 degrees) from gBgColor1 at the top to gBgColor2 at the
        ' bottom over the whole form; the brush is disposed after each paint.
        Dim brush As Brush = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            EnableTextBox(True)
            VisibleCmd(False)
            DataGridViewDM.Enabled = False
            ' Clearing the boxes leaves the cache holding the previously selected row.
            txtMa.Text = ""
            txtTen.Text = ""
            add = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' Fills the cache from the current row, so ValueID names the row that Save will
            ' update.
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
                ' The grid reloads only when CatalogueDelete reports success.
                If cls.CatalogueDelete(TableName, FieldID, ValueID) Then ReloadDataGridView()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If Not ValidForm() Then Exit Sub
            If add Then
                GetValueFromUI()
                If Not CheckExist(ValueMa) Then
                    ' Val reads the leading number of the bonus text: "12abc" gives 12, and ""
                    ' gives 0.
                    cls.CatalogueInsert(TableName, FieldMa, ValueMa, FieldTen, Val(ValueTen))
                    ReloadDataGridView()
                    ' When the name already exists, add stays set and the form remains in entry
                    ' mode so the entry can be corrected.
                    add = False
                End If
            ElseIf edit Then
                ' Only a changed name is checked for duplicates, so saving a row under its own
                ' name does not report a clash with itself.
                If ValueMa <> txtMa.Text Then
                    If Not CheckExist(txtMa.Text) Then
                        GetValueFromUI()
                        cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, Val(ValueTen))
                        ReloadDataGridView()
                        edit = False
                    End If
                Else
                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, Val(ValueTen))
                    ReloadDataGridView()
                    edit = False
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Returns to view mode and refills the text boxes from the cache, then clears both mode
        ' flags.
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
        CheckSelectedGridView()
    End Sub
    Private Sub DataGridViewDM_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewDM.CellContentClick

    End Sub
#End Region
End Class
End Namespace
