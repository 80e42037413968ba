' Shows and edits the province catalogue (svTinh), one code and name per row, in a grid with an
' add/edit panel beside it. The form moves between a view mode, where the grid and
' Add/Edit/Delete/Close work, and an edit mode, where only the text boxes, Save and Cancel do. The
' add and edit flags record which edit mode is open. ReloadDataGridView is the single way back to
' view mode. Selecting a grid row copies its values into the Value fields and the boxes. All
' database work goes through clsDanh_muc with svTinh as the table.
Namespace GarviLin.Catalogue
Public Class frmDMTinh

#Region " Khai báo hằng số "
    ''' <summary>
    ''' At most one of add and edit is True, and only between Add/Edit and Save or Cancel; Save
    ''' reads them to choose between an insert and an update.
    ''' </summary>
    Dim [add] As Boolean = False
    Dim edit As Boolean = False
    Dim loaded As Boolean = False

    Dim cls As New clsDanh_muc

    ' Các giá trị lưu trên form
    Dim ValueID As String = ""
    ''' <summary>
    ''' ValueMa holds the code of the selected row until Save reads the boxes, so the edit branch
    ''' can tell whether the code was changed.
    ''' </summary>
    Dim ValueMa As String = ""
    Dim ValueTen As String = ""

    Private Const TableName As String = "svTinh"
    ''' <summary>
    ''' The code column is also the key, as in svHuyen: updates find the row by ValueID and write
    ''' ValueMa back into it, so changing a code renames the key itself.
    ''' </summary>
    Private Const FieldID As String = "ID_tinh"
    Private Const FieldTen As String = "Ten_tinh"
#End Region
#Region "Các hàm dùng chung"

    Private Sub FormatDataGridView()
        SetUpDataGridView(DataGridViewDM)
        DataGridViewDM.AllowUserToOrderColumns = False
        DataGridViewDM.AllowUserToAddRows = False
    End Sub

    ''' <summary>
    ''' Fills the boxes from the stored values; GetValueFromUI is its reverse.
    ''' </summary>
    Private Sub SetValueFromUI()
        txtMa.Text = ValueMa
        txtTen.Text = ValueTen
    End Sub

    Private Sub GetValueFromUI()
        ValueMa = txtMa.Text
        ValueTen = txtTen.Text
    End Sub

    ''' <summary>
    ''' Every check runs, so all bad fields get an error icon. The code is limited to 5
    ''' characters and the name to 30, as for districts.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim valid As Boolean = True
        ErrorProvider1.Dispose()
        ' Each failing check moves the focus, so the last one wins: with both boxes empty the
        ' focus ends on txtTen.
        If txtMa.Text = "" Then
            ErrorProvider1.SetError(txtMa, "Bạn phải nhập dữ liệu!")
            txtMa.Focus()
            valid = False
        End If
        If txtTen.Text = "" Then
            ErrorProvider1.SetError(txtTen, "Bạn phải nhập dữ liệu!")
            txtTen.Focus()
            valid = False
        End If
        If txtMa.Text.Length > 5 Then
            ErrorProvider1.SetError(txtMa, "Không được nhập quá " & 5 & " ký tự!")
            txtMa.Focus()
            valid = False
        End If
        If txtTen.Text.Length > 30 Then
            ErrorProvider1.SetError(txtTen, "Không được nhập quá " & 30 & " ký tự!")
            txtTen.Focus()
            valid = False
        End If
        Return valid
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
        ' The where field is "", so clsDanh_muc adds no WHERE and every province is loaded,
        ' ordered by name.
        DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, "", "", FieldTen).DefaultView
        VisibleCmd(True)
        EnableTextBox(False)
        DataGridViewDM.Enabled = True
        SetValueFromUI()
    End Sub

    Private Function CheckSelectedGridView() As Boolean
        Dim row As DataGridViewRow = DataGridViewDM.CurrentRow
        If Not row Is Nothing Then
            ValueID = row.Cells(FieldID).Value.ToString
            ' The code column is the key, so the selected row's code serves as both its key and
            ' its shown code.
            ValueMa = ValueID
            ValueTen = row.Cells(FieldTen).Value.ToString
            SetValueFromUI()
            Return True
        Else
            Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function

    Private Function CheckExist(ByVal Ma As String) As Boolean
        If cls.CheckExist_Ma(TableName, FieldID, Ma) Then
            Thongbao("""" & Ma & """ đã tồn tại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        End If
        Return False
    End Function
#End Region

#Region "Cac su kien"
    Private Sub frmDM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Rights set Enabled while VisibleCmd sets Visible, so the two never overwrite each
            ' other.
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
            FormatDataGridView()
            ReloadDataGridView()
            loaded = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' At 90 degrees the gradient runs from gBgColor1 at the top to gBgColor2 at the bottom.
        Dim lgBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(lgBrush, 0, 0, Me.Width, Me.Height)
        lgBrush.Dispose()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        EnableTextBox(True)
        VisibleCmd(False)
        DataGridViewDM.Enabled = False
        txtMa.Text = ""
        txtTen.Text = ""
        add = True
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If Not CheckSelectedGridView() Then Exit Sub
        EnableTextBox(True)
        VisibleCmd(False)
        DataGridViewDM.Enabled = False
        edit = True
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' CatalogueDelete is True only when a row went, so the grid is reloaded only then; if the
        ' database refuses, clsDanh_muc shows its message and returns False.
        If CheckSelectedGridView() AndAlso cls.CatalogueDelete(TableName, FieldID, ValueID) Then ReloadDataGridView()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If Not ValidForm() Then Exit Sub
        If add Then
            GetValueFromUI()
            ' On a duplicate code the form stays in add mode so the code can be corrected.
            If CheckExist(ValueMa) Then Exit Sub
            cls.CatalogueInsert(TableName, FieldID, ValueMa, FieldTen, ValueTen)
            ReloadDataGridView()
            add = False
        ElseIf edit Then
            ' The duplicate check runs only when the code changed.
            If ValueMa <> txtMa.Text AndAlso CheckExist(txtMa.Text) Then Exit Sub
            ' This must come after the check above, which compares the old code in ValueMa with
            ' the box before it is overwritten.
            GetValueFromUI()
            ' Renaming HN to HNI sends UPDATE svTinh SET ID_tinh = @p0, Ten_tinh = @p1 WHERE
            ' ID_tinh = @p2 with HNI, the name, HN.
            cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldID, ValueMa, FieldTen, ValueTen)
            ReloadDataGridView()
            edit = False
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Reloading drops the typed text and goes back to view mode before both flags are cleared.
        ReloadDataGridView()
        edit = False
        add = False
    End Sub

    ''' <summary>
    ''' The districts and communes screens keep one instance and show it again, so closing only
    ''' hides the dialog.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewDM.SelectionChanged
        ' Skipped until Load has finished, and while no row is current (rebinding raises it then).
        If Not loaded OrElse DataGridViewDM.CurrentRow Is Nothing Then Exit Sub
        CheckSelectedGridView()
    End Sub
#End Region

End Class
End Namespace
