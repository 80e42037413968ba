' Maintains the records of table tkbTang, each with an integer ID, a code of up to 5 characters
' and a name of up to 50, through a grid and two text boxes. The form has a browse mode, with Add,
' Edit, Delete and Close shown and the grid usable, and an entry mode, with only Save and Cancel
' shown and the text boxes enabled. The add and edit flags record which entry mode is active.
' ReloadDataGridView is the single way back to browse mode. ValueID, ValueMa and ValueTen carry
' the selected or saved record between the grid, the text boxes and the clsDanh_muc calls.
Option Strict On
Namespace GarviLin.Catalogue
Public Class frmDMTang
    ''' <summary>
    ''' Only one of add and edit is set at a time. Both are False while browsing. cmdSave_Click
    ''' reads them to choose between insert and update.
    ''' </summary>
    Dim [add] As Boolean = False
    Dim edit As Boolean = False
    Dim loaded As Boolean = False

    Const Header As String = "Danh Mục Tầng"
    Const TableName As String = "tkbTang"
    Const FieldID As String = "ID_tang"
    Const FieldMa As String = "Ma_tang"
    Const FieldTen As String = "Ten_tang"

    Const HeadMa As String = "Mã tầng"
    Const HeadTen As String = "Tên tầng"

    Dim cls As New clsDanh_muc
    Dim CurrentID As String = ""
    Dim Index As Integer = -1

    ''' <summary>
    ''' ValueMa keeps the code as it was read from the grid. cmdSave_Click compares it with the text
    ''' box to tell whether an edit changed the code.
    ''' </summary>
    Dim ValueID As Integer = 0
    Dim ValueMa As String = ""
    Dim ValueTen As String = ""

    Private Sub FormatDataGridView()
        SetUpDataGridView(DataGridViewDM)
        DataGridViewDM.AllowUserToOrderColumns = False
        DataGridViewDM.AllowUserToAddRows = False
    End Sub

    ''' <summary>
    ''' Copies the stored values into the text boxes, which is the opposite direction to
    ''' GetValueFromUI.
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
    ''' Every check runs, so the focus ends on the last failing box. For example, a 6-character code
    ''' with an empty name focuses txtTen first, then txtMa at the length check.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim Result As Boolean = True

        ErrorProvider1.Dispose()
        If txtMa.Text = "" Then
            ErrorProvider1.SetError(txtMa, "Bạn phải nhập mã!")
            txtMa.Focus()
            Result = False
        End If
        If txtTen.Text = "" Then
            ErrorProvider1.SetError(txtTen, "Bạn phải nhập tên!")
            txtTen.Focus()
            Result = False
        End If
        If txtMa.Text.Length > 5 Then
            ErrorProvider1.SetError(txtMa, "Mã quá dài, chỉ được nhập " & 5 & " ký tự!")
            txtMa.Focus()
            Result = False
        End If
        If txtTen.Text.Length > 50 Then
            ErrorProvider1.SetError(txtTen, "Tên quá dài, chỉ được nhập " & 50 & " ký tự!")
            txtTen.Focus()
            Result = False
        End If
        Return Result
    End Function

    ''' <summary>
    ''' True gives browse mode and False gives entry mode. The two button groups are always shown
    ''' opposite to each other.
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
    End Sub

    ''' <summary>
    ''' Rebinds the grid and returns to browse mode. It then shows the stored values in the text
    ''' boxes, which after a save are the values just written and after a cancel are the last
    ''' selected row's values.
    ''' </summary>
    Private Sub ReloadDataGridView()
        DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, "", "", "").DefaultView
        VisibleCmd(True)
        EnableTextBox(False)
        DataGridViewDM.Enabled = True

        SetValueFromUI()
    End Sub

    ''' <summary>
    ''' Returns False with a message when no row is current. The ID cell is converted with CType, so
    ''' a non-numeric value throws.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        Dim dr As DataGridViewRow = DataGridViewDM.CurrentRow
        If Not dr Is Nothing Then
            ValueID = CType(dr.Cells(FieldID).Value, Integer)
            ValueMa = dr.Cells(FieldMa).Value.ToString
            ValueTen = dr.Cells(FieldTen).Value.ToString
            SetValueFromUI()
            Return True
        Else
            Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo")
            Return False
        End If
    End Function

    Private Function CheckExist(ByVal Ma As String) As Boolean
        If cls.CheckExist_Ma(TableName, FieldMa, Ma) Then
            Thongbao("""" & Ma & """ đã tồn tại!", MsgBoxStyle.Information, "Thông báo")
            Return True
        Else
            Return False
        End If
    End Function


    Private Sub ShowCaption()
    End Sub

    Private Sub frmDM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
            ShowCaption()
            FormatDataGridView()
            ReloadDataGridView()
            VisibleCmd(True)
            ' This is set last, so grid selection events raised by the steps above are ignored by
            ' DataGridViewDM_SelectionChanged.
            loaded = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' The gradient runs at 90 degrees across the whole form, from gBgColor1 to gBgColor2. The
        ' brush is disposed after each paint.
        Dim myBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        Dim formGraphics As Graphics = e.Graphics
        formGraphics.FillRectangle(myBrush, 0, 0, Me.Width, Me.Height)
        myBrush.Dispose()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            EnableTextBox(True)
            VisibleCmd(False)
            DataGridViewDM.Enabled = False
            txtMa.Text = ""
            txtTen.Text = ""
            [add] = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' Loads the current row into the Value fields and text boxes before editing starts, so
            ' ValueID names the row that Save will update.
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
            If CheckSelectedGridView() = True Then
                ' The grid is reloaded only when the delete reports success. Otherwise it keeps
                ' its current state.
                Dim del As Boolean = cls.CatalogueDelete(TableName, FieldID, ValueID)
                If del Then
                    ReloadDataGridView()
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If ValidForm() = False Then Exit Sub
            If [add] Then
                GetValueFromUI()
                ' If the code already exists, Save exits while still in add mode, so the user can
                ' correct the entry and save again.
                If CheckExist(ValueMa) Then
                    Exit Sub
                Else
                    cls.CatalogueInsert(TableName, FieldMa, ValueMa, FieldTen, ValueTen)
                    ReloadDataGridView()
                    [add] = False
                End If
            ElseIf edit Then
                ' Uniqueness is checked only when the code changed. Otherwise the record's own
                ' unchanged code would be reported as a duplicate.
                If ValueMa <> txtMa.Text Then
                    ' The text box is checked here before GetValueFromUI runs, so ValueMa still
                    ' holds the old code if the save is abandoned.
                    If CheckExist(txtMa.Text) Then
                        Exit Sub
                    Else
                        GetValueFromUI()
                        cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen)
                        ReloadDataGridView()
                        edit = False
                    End If
                Else
                    GetValueFromUI()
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
        ' Reloading discards the entry and restores the text boxes from the stored values. Both
        ' flags are then cleared so the next Save starts fresh.
        ReloadDataGridView()
        edit = False
        [add] = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewDM.SelectionChanged
        ' SelectionChanged also fires while Load binds the grid. Until loading ends, this guard
        ' keeps the handler from reading rows or showing the no-selection message.
        ' Rebinding later raises it while no row is current; that is skipped as well.
        If Not loaded OrElse DataGridViewDM.CurrentRow Is Nothing Then Exit Sub
        CheckSelectedGridView()
    End Sub

End Class
End Namespace
