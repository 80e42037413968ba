' A Windows Forms editor for one catalogue table whose rows have an ID, a code and a name. It
' shows the rows in a grid and adds, updates and deletes them through a clsDanh_muc instance. The
' add and edit flags and the Value fields carry state between clicks. Add or Edit unlocks the text
' boxes and locks the grid, and Save validates and then writes the row. Save or Cancel reloads the
' grid and returns the form to view mode.
Imports GarviLin.BLL.clsDanh_muc
Imports GarviLin.BLL.mdlCommon
Imports GarviLin.BLL.mdlMsg

Namespace GarviLin.Catalogue
Public Class frmDMCoSoDaoTao

    ''' <summary>
    ''' add and edit choose which branch Save takes. They are set by the Add and Edit clicks and
    ''' cleared by Cancel or by a successful save.
    ''' </summary>
    Private add As Boolean = False
    Private edit As Boolean = False
    Private cls As New GarviLin.BLL.clsDanh_muc
    ''' <summary>
    ''' Stays False until every step of Load succeeds, and the SelectionChanged guard reads it.
    ''' </summary>
    Private loaded As Boolean = False

    Dim CurrentID As String = ""
    Dim Index As Integer = -1

    ''' <summary>
    ''' Holds the values of the selected row. During an edit ValueMa keeps the original code until
    ''' Save copies the text boxes in, which is how Save can tell whether the code changed.
    ''' </summary>
    Dim ValueID As Integer = 0
    Dim ValueMa As String = ""
    Dim ValueTen As String = ""

    Private Const Header As String = "Danh Mục Cơ Sở Đào Tạo"
    Private Const TableName As String = "tkbCoSoDaoTao"
    Private Const FieldID As String = "ID_co_so"
    Private Const FieldMa As String = "Ma_co_so"
    Private Const FieldTen As String = "Ten_co_so"
    Private Const HeadMa As String = "Mã cơ sở"
    Private Const HeadTen As String = "Tên cơ sở"

#Region "Hàm xử lý dữ liệu"

    Private Sub FormatDataGridView()
        Call SetUpDataGridView(DataGridViewDM)
        DataGridViewDM.AllowUserToOrderColumns = False
        DataGridViewDM.AllowUserToAddRows = False
    End Sub

    Private Sub SetValueFromUI()
        txtMa.Text = ValueMa
        txtTen.Text = ValueTen
    End Sub

    Private Sub GetValueFromUI()
        ValueMa = txtMa.Text
        ValueTen = txtTen.Text
    End Sub

    Private Function ValidForm() As Boolean
        Dim valid As Boolean = True
        Dim temp As String = ""

        Me.ErrorProvider1.Dispose()

        ' The four checks do not stop at the first failure, so several fields can be flagged at
        ' once and focus ends on the last failing one. For example, a 6-character code with an
        ' empty name flags both fields, and focus lands on txtMa because the code-length check
        ' runs after the empty-name check.
        If txtMa.Text = "" Then
            Me.ErrorProvider1.SetError(txtMa, "Bạn phải nhập mã!")
            txtMa.Focus()
            valid = False
        End If

        If txtTen.Text = "" Then
            Me.ErrorProvider1.SetError(txtTen, "Bạn phải nhập tên!")
            txtTen.Focus()
            valid = False
        End If

        ' Codes may have at most 5 characters and names at most 50.
        If txtMa.Text.Length > 5 Then
            Me.ErrorProvider1.SetError(txtMa, "Mã quá dài, chỉ được nhập " & 5 & " ký tự!")
            txtMa.Focus()
            valid = False
        End If

        If txtTen.Text.Length > 50 Then
            Me.ErrorProvider1.SetError(txtTen, "Tên quá dài, chỉ được nhập " & 50 & " ký tự!")
            txtTen.Focus()
            valid = False
        End If

        Return valid
    End Function

    ''' <summary>
    ''' True shows the view-mode buttons and hides Save and Cancel, and False does the reverse, so
    ''' the two sets never show together.
    ''' </summary>
    Private Sub VisibleCmd(ByVal status As Boolean)
        cmdAdd.Visible = status
        cmdEdit.Visible = status
        cmdDelete.Visible = status
        cmdClose.Visible = status
        cmdSave.Visible = Not (status)
        cmdCancel.Visible = Not (status)
    End Sub

    Private Sub EnableTextBox(ByVal status As Boolean)
        txtMa.Enabled = status
        txtTen.Enabled = status
    End Sub

    Private Sub ReloadDataGridView()
        ' The empty arguments load the whole table. The method then returns to view mode and
        ' writes the Value fields back into the text boxes, so after Cancel the boxes show the
        ' last selected row rather than the discarded input.
        DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, "", "", "").DefaultView
        VisibleCmd(True)
        EnableTextBox(False)
        DataGridViewDM.Enabled = True
        SetValueFromUI()
    End Sub

    Private Function CheckSelectedGridView() As Boolean
        Dim row As DataGridViewRow = DataGridViewDM.CurrentRow
        If (row IsNot Nothing) Then
            ' Cells are looked up by column name, so the bound columns must carry the field
            ' constant names. Only the code goes through ToString, and the ID and name are
            ' converted implicitly.
            ValueID = row.Cells(FieldID).Value
            ValueMa = row.Cells(FieldMa).Value.ToString
            ValueTen = row.Cells(FieldTen).Value
            Call SetValueFromUI()
            Return True
        Else
            Call Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function

    Private Function CheckExist(ByVal Ma As String) As Boolean
        ' Returns True and shows a message when the code is already in the table.
        If (cls.CheckExist_Ma(TableName, FieldMa, Ma)) Then
            Call Thongbao("""" & Ma & """" & " đã tồn tại!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub ShowCaption()
    End Sub

#End Region

#Region "Các sự kiện"

    Private Sub frmDM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' If any step here throws, the message is shown and loaded stays False, so selecting
            ' grid rows never fills the fields.
            Call SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)

            Call ShowCaption()
            Call FormatDataGridView()
            Call ReloadDataGridView()
            Call VisibleCmd(True)
            loaded = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try

    End Sub

    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Paints the whole form with a vertical gradient from gBgColor1 to gBgColor2 and disposes
        ' the brush after each paint.
        Dim aBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(aBrush, 0, 0, Me.Width, Me.Height)
        aBrush.Dispose()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            Call EnableTextBox(True)
            Call VisibleCmd(False)

            ' Disabling the grid stops a selection change from overwriting the Value fields in the
            ' middle of an add.
            DataGridViewDM.Enabled = False

            ' Only the boxes are cleared, and Save copies their values into the Value fields
            ' before inserting.
            txtMa.Text = ""
            txtTen.Text = ""

            add = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' Reloads the Value fields from the current row first and leaves edit mode off when no
            ' row is current.
            If (Not CheckSelectedGridView()) Then Exit Sub
            Call EnableTextBox(True)
            Call VisibleCmd(False)

            DataGridViewDM.Enabled = False
            edit = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If (CheckSelectedGridView()) Then
                ' The delete uses ValueID from the current row, and the grid is reloaded only when
                ' CatalogueDelete reports success.
                If (cls.CatalogueDelete(TableName, FieldID, ValueID)) Then
                    ReloadDataGridView()
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If (Not ValidForm()) Then Exit Sub

            If (add) Then
                Call GetValueFromUI()

                ' On a duplicate code the form stays in add mode, so the user can correct the code
                ' and save again.
                If (Not CheckExist(ValueMa)) Then
                    cls.CatalogueInsert(TableName, FieldMa, ValueMa, FieldTen, ValueTen)
                    ReloadDataGridView()
                    add = False
                End If

            ElseIf (edit) Then

                ' Only a changed code is checked for duplicates, because otherwise the row's own
                ' code would count as existing. For example, keeping "CS1" skips the check, while
                ' changing it to "CS2" checks "CS2".
                If (Not (ValueMa = txtMa.Text)) Then
                    If (Not (CheckExist(txtMa.Text))) Then
                        Call GetValueFromUI()
                        cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen)
                        ReloadDataGridView()
                        edit = False
                    End If
                Else
                    Call GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen)
                    ReloadDataGridView()
                    edit = False
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Reloading discards the typed values and restores the boxes from the Value fields. Both
        ' flags are then cleared, so the next Save needs a new Add or Edit.
        Call ReloadDataGridView()
        edit = False
        add = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewDM.SelectionChanged
        ' Binding the grid during Load can raise SelectionChanged. This guard stops that from
        ' filling the fields or showing the no-selection message before loading finishes.
        ' Rebinding later raises it while no row is current; that is skipped as well.
        If (loaded = False) OrElse DataGridViewDM.CurrentRow Is Nothing Then Exit Sub
        Call CheckSelectedGridView()
    End Sub

#End Region

End Class
End Namespace
