' Lists the rows of the svKhoa table in a grid and lets the user add, edit, delete and export
' them. Selecting a grid row copies it into the Value fields and the text boxes. Add and Edit
' unlock the text boxes, hide the list commands and set the add or edit flag. Save or Cancel
' clears that flag and returns to list mode through ReloadDataGridView. The Value fields are the
' state shared between the grid, the text boxes and the clsDanh_muc calls, and a Khoa cannot be
' deleted while svLop or svChuongTrinhDaoTao rows refer to its ID.
Namespace GarviLin.Catalogue
Public Class frmDMKhoa

    Private Const Header As String = "Danh Mục Khoa"

    ''' <summary>
    ''' These names are passed to clsDanh_muc for loading, inserting, updating, deleting and the
    ''' duplicate check. The field names must also match the grid's column names, because
    ''' CheckSelectedGridView reads cells by them.
    ''' </summary>
    Private Const TableName As String = "svKhoa"
    Private Const FieldID As String = "ID_khoa"
    Private Const FieldMa As String = "Ma_khoa"
    Private Const FieldTen As String = "Ten_khoa"

    Private Const FieldTenEn As String = "Ten_khoa_en"
    Private Const HeadMa As String = "Mã khoa"
    Private Const HeadTen As String = "Tên khoa"
    Private Const HeadTenEn As String = "Tên tiếng anh"

    Private cls As New clsDanh_muc
    Private CurrentID As String = ""
    Private Index As Integer = -1

    ''' <summary>
    ''' Holds the record last copied from the grid. Edit and Delete act on ValueID, so
    ''' CheckSelectedGridView must have filled it first.
    ''' </summary>
    Private ValueID As Integer = 0
    Private ValueMa As String = ""
    Private ValueTen As String = ""
    Private ValueTenEn As String = ""

    ''' <summary>
    ''' Add sets only add and Edit sets only edit, and Save tests add before edit.
    ''' </summary>
    Private add As Boolean = False
    Private edit As Boolean = False
    Private loaded As Boolean = False

    Private Sub FormatDataGridView()

        SetUpDataGridView(DataGridViewDM)
        DataGridViewDM.AllowUserToOrderColumns = False
        DataGridViewDM.AllowUserToAddRows = False

    End Sub

    ''' <summary>
    ''' Copies the Value fields into the text boxes, the reverse of GetValueFromUI.
    ''' </summary>
    Private Sub SetValueFromUI()
        txtMa.Text = ValueMa
        txtTen.Text = ValueTen
        txtTenEn.Text = ValueTenEn
    End Sub

    Private Sub GetValueFromUI()
        ValueMa = txtMa.Text
        ValueTen = txtTen.Text
        ValueTenEn = txtTenEn.Text
    End Sub

    ''' <summary>
    ''' Every check runs, so several errors can be set at once and focus ends on the last failing
    ''' box. For example, an empty code with a 60-character name returns False with focus on txtTen.
    ''' A 6-character code fails only the length check.
    ''' </summary>
    Private Function ValidForm() As Boolean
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
        If txtMa.Text.Length > 5 Then
            ErrorProvider1.SetError(txtMa, "Mã quá dài, chỉ được nhập " & 5 & " ký tự!")
            txtMa.Focus()

            ValidForm = False
        End If
        If txtTen.Text.Length > 50 Then
            ErrorProvider1.SetError(txtTen, "Tên quá dài, chỉ được nhập " & 50 & " ký tự!")
            txtTen.Focus()

            ValidForm = False
        End If
    End Function

    ''' <summary>
    ''' True shows the list commands. False shows only Save and Cancel, for entry mode.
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

    End Sub

    ''' <summary>
    ''' Re-queries the whole table with empty filter arguments and returns to list mode. Because
    ''' SetValueFromUI runs last, cancelling an Add shows the previously selected record again
    ''' rather than blank boxes.
    ''' </summary>
    Private Sub ReloadDataGridView()
        DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, "", "", "").DefaultView
        ' The data source is a DataView, so Count is the number of rows shown.
        txtTong_so.Text = DataGridViewDM.DataSource.Count
        VisibleCmd(True)
        EnableTextBox(False)
        DataGridViewDM.Enabled = True
        SetValueFromUI()
    End Sub

    ''' <summary>
    ''' Returns False with a warning when no row is current, so callers can stop before using stale
    ''' Value fields.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        Dim row As DataGridViewRow
        row = DataGridViewDM.CurrentRow
        'Neu tim duoc o chon thi xu li
        If Not row Is Nothing Then
            ValueID = row.Cells(FieldID).Value
            ValueMa = row.Cells(FieldMa).Value
            ValueTen = row.Cells(FieldTen).Value
            ValueTenEn = row.Cells(FieldTenEn).Value
            SetValueFromUI()
            Return True
        Else
            Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Shows the duplicate message itself, so callers only need to exit when it returns True.
    ''' </summary>
    Private Function CheckExist(ByVal Ma As String) As Boolean
        If cls.CheckExist_Ma(TableName, FieldMa, Ma) Then
            Thongbao("""" & Ma & """" & " đã tồn tại!", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns True when the ID is referenced by any svLop or svChuongTrinhDaoTao row. Both queries
    ''' run even if the first one finds a match.
    ''' </summary>
    Private Function Check_delete(ByVal ID_khoa As Integer) As Boolean
        Dim check As Boolean = False
        Dim str As String = ""
        str = "Select * from svLop where ID_khoa = " & ID_khoa.ToString
        Dim cls As New clsDanh_muc
        Dim sTable As New DataTable
        sTable = cls.CatalogueLoad_STR(str)
        If sTable.Rows.Count > 0 Then
            check = True
        End If
        str = "Select * from svChuongTrinhDaoTao where ID_khoa = " & ID_khoa.ToString
        sTable = cls.CatalogueLoad_STR(str)
        If sTable.Rows.Count > 0 Then
            check = True
        End If
        Return check
    End Function

    Private Sub ShowCaption()
    End Sub

    ''' <summary>
    ''' The order matters: the grid is formatted before data is bound, and loaded is set last.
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

    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Paints a vertical gradient from gBgColor1 to gBgColor2 across the whole form on every
        ' repaint.
        Dim myBrush As New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(myBrush, 0, 0, Me.Width, Me.Height)
        myBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Clears the boxes but not the Value fields. The grid is disabled so the selection cannot
    ''' change during entry.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            EnableTextBox(True)
            VisibleCmd(False)
            DataGridViewDM.Enabled = False
            txtMa.Text = ""
            txtTen.Text = ""
            txtTenEn.Text = ""
            add = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' Reloading the Value fields from the current row makes ValueID and ValueMa describe
            ' the record being edited.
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
                ' If CatalogueDelete returns False, the grid is not reloaded.
                If Check_delete(ValueID) = False Then
                    If cls.CatalogueDelete(TableName, FieldID, ValueID) Then
                        ReloadDataGridView()
                    End If
                Else
                    Thongbao("Bạn không được phép xóa Khoa này!", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                End If

            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            'Valid form
            If Not ValidForm() Then Exit Sub
            'Add new record
            If add Then
                ' The code is copied from the boxes first, so the duplicate check tests the newly
                ' typed code.
                GetValueFromUI()
                If CheckExist(ValueMa) Then Exit Sub
                cls.CatalogueInsert(TableName, FieldMa, ValueMa, FieldTen, ValueTen, FieldTenEn, ValueTenEn)
                ReloadDataGridView()
                add = False


                'update record
            ElseIf edit Then
                ' ValueMa still holds the original code here. The duplicate check runs only when
                ' the code changed, since the record's own unchanged code would otherwise count as
                ' a duplicate. For example, keeping "CNTT" skips the check, while changing it to
                ' "KT" checks "KT" first. A rejected save leaves edit mode and ValueMa unchanged
                ' for the next attempt.
                If ValueMa <> txtMa.Text Then
                    If CheckExist(txtMa.Text) Then Exit Sub
                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, FieldTenEn, ValueTenEn)
                    ReloadDataGridView()
                    edit = False
                Else
                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, FieldTenEn, ValueTenEn)
                    ReloadDataGridView()
                    edit = False
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Discards the typed values by reloading and clears both flags, so the next Save needs a new
    ''' Add or Edit.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ReloadDataGridView()
        edit = False
        add = False
    End Sub

    Private Sub cmdExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        Try
            ' Stops with a message when the grid has no data source.
            If DataGridViewDM.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim exporter As New GarviLin.UniLibrary.ExportToExcel
            exporter.ExportFromDataGridViewToExcel(DataGridViewDM, Nothing, 1, 1, "Times New Roman", 12, "", False)
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub


    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewDM.SelectionChanged
        ' Binding the grid during Load raises SelectionChanged. Since loaded is set only at the
        ' end of a successful Load, selection handling starts only then, and never starts if Load
        ' failed.
        ' Rebinding later raises it while no row is current; that is skipped as well.
        If Not loaded OrElse DataGridViewDM.CurrentRow Is Nothing Then Exit Sub
        CheckSelectedGridView()


    End Sub

End Class
End Namespace
