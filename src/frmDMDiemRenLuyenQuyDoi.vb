' Maintains a small rating conversion table in which each row links a rating label to a score
' range and two bonus values, one on a 10-point scale and one on a 4-point scale. A grid lists the
' rows, and selecting a row copies its cells into the shared Value fields and from there into the
' text boxes. Add and Edit unlock the boxes and lock the grid. Save validates the input and writes
' through the catalogue helper, and a reload then returns the form to browsing. The add and edit
' flags tell Save which write to make, and the grid lock keeps ValueID on the row being edited.
Namespace GarviLin.Catalogue
Public Class frmDMDiemRenLuyenQuyDoi
#Region " Member Variables "
    ''' <summary>
    ''' add and edit choose the branch Save takes; loaded stays False until the load handler
    ''' finishes.
    ''' </summary>
    Private add, edit, loaded As Boolean
    Const Header As String = "Danh Mục Điểm Quy Đổi"
    Const TableName As String = "svDiemRenluyenQuyDoi"
    ''' <summary>
    ''' Column names passed to the clsDanh_muc calls: FieldID is the key used by update and delete,
    ''' and FieldMa is the column checked for duplicate codes.
    ''' </summary>
    Const FieldID As String = "ID_xep_loai" : Const FieldMa As String = "Xep_loai"
    Const FieldTen As String = "Tu_Diem" : Const FieldOther As String = "Den_diem" : Const FieldOther1 As String = "Diem_cong10" : Const FieldOther2 As String = "Diem_cong4"
    Const HeadMa As String = "Xếp loại" : Const HeadTen As String = "Từ điểm " : Const HeadOther As String = "Đến điểm "
    Const HeadOther1 As String = "Điểm cộng thang 10 " : Const HeadOther2 As String = "Điểm cộng thang 4 "
    Dim cls As New clsDanh_muc
    Dim CurrentID As String = "", Index As Integer = -1
    ''' <summary>
    ''' The Value fields act as the buffer between the grid row, the text boxes and the database
    ''' calls; ValueID keeps the key of the last row read from the grid.
    ''' </summary>
    Dim ValueID As Integer = 0, ValueMa As String = "", ValueTen As String = "", ValueOther As String = "", ValueOther1 As String = "", ValueOther2 As String = ""
#End Region

#Region " Grid View "
    Private Sub FormatDataGridView()
        SetUpDataGridView(DataGridViewDM)
        DataGridViewDM.AllowUserToOrderColumns = False
        DataGridViewDM.AllowUserToAddRows = False
    End Sub
#End Region

#Region " GUI "
    ''' <summary>
    ''' Despite the name, this copies the Value fields into the text boxes, so whatever the buffer
    ''' holds is what the user sees.
    ''' </summary>
    Private Sub SetValueFromUI()
        txtMa.Text = ValueMa
        txtTen.Text = ValueTen
        txtOther.Text = ValueOther
        txtOther1.Text = ValueOther1
        txtOther2.Text = ValueOther2
    End Sub

    ''' <summary>
    ''' Copies the text boxes into the Value fields; Save calls it just before writing, so the
    ''' buffer holds the typed values only from that point.
    ''' </summary>
    Private Sub GetValueFromUI()
        ValueMa = txtMa.Text
        ValueTen = txtTen.Text
        ValueOther = txtOther.Text
        ValueOther1 = txtOther1.Text
        ValueOther2 = txtOther2.Text
    End Sub

    ''' <summary>
    ''' Every check runs instead of stopping at the first failure, so each bad box gets its own
    ''' error mark, and focus ends on the last box flagged.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim InvalidMaLen As String = "", blnCheck1, blnCheck2 As Boolean
        Dim ma As Boolean = True
        ErrorProvider1.Dispose()
        If txtMa.Text = "" Then
            ErrorProvider1.SetError(txtMa, "Bạn phải nhập dữ liệu!")
            txtMa.Focus()
            ma = False
        End If

        If txtTen.Text = "" Then
            ErrorProvider1.SetError(txtTen, "Bạn phải nhập dữ liệu!")
            txtTen.Focus()
            ma = False
        End If

        If txtOther.Text = "" Then
            ErrorProvider1.SetError(txtOther, "Bạn phải nhập dữ liệu!")
            txtOther.Focus()
            ma = False
        End If

        If txtOther1.Text = "" Then
            ErrorProvider1.SetError(txtOther1, "Bạn phải nhập dữ liệu!")
            txtOther1.Focus()
            ma = False
        End If

        If txtOther2.Text = "" Then
            ErrorProvider1.SetError(txtOther2, "Bạn phải nhập dữ liệu!")
            txtOther2.Focus()
            ma = False
        End If

        If txtMa.Text.Length > 50 Then
            ErrorProvider1.SetError(txtMa, "Không được nhập quá " & 50 & " ký tự!")
            txtMa.Focus()
            ma = False
        End If

        blnCheck1 = False
        ' The length guard keeps an empty box from also being reported as non-numeric, since the
        ' empty check above has already flagged it.
        If txtTen.Text.Length > 0 AndAlso Not IsNumeric(txtTen.Text) Then
            ErrorProvider1.SetError(txtTen, "Phải nhập số!")
            txtTen.Focus()
            ma = False
        Else
            blnCheck1 = True
        End If

        blnCheck2 = False
        If txtOther.Text.Length > 0 AndAlso Not IsNumeric(txtOther.Text) Then
            ErrorProvider1.SetError(txtOther, "Phải nhập số!")
            txtOther.Focus()
            ma = False
        Else
            blnCheck2 = True
        End If
        If (txtOther1.Text.Length > 0) Then
            If Not IsNumeric(txtOther1.Text) Then
                ErrorProvider1.SetError(txtOther1, "Phải nhập số!")
                txtOther1.Focus()
                ma = False
            End If
        End If
        If (txtOther2.Text.Length > 0) Then
            If Not IsNumeric(txtOther2.Text) Then
                ErrorProvider1.SetError(txtOther2, "Phải nhập số!")
                txtOther2.Focus()
                ma = False
            End If
        End If

        ' blnCheck1 and blnCheck2 are also True for empty boxes, so the lengths are tested again
        ' before converting. The lower bound must be strictly below the upper bound: 80 and 90
        ' passes, while 90 and 80 or 80 and 80 fail and mark both boxes.
        If blnCheck1 AndAlso blnCheck2 AndAlso txtTen.Text.Length > 0 AndAlso txtOther.Text.Length > 0 Then
            If CDbl(txtTen.Text) >= CDbl(txtOther.Text) Then
                ErrorProvider1.SetError(txtTen, "Giá trị 1 phải nhỏ hơn giá trị 2!")
                ErrorProvider1.SetError(txtOther, "Giá trị 1 phải nhỏ hơn giá trị 2!")
                txtOther.Focus()
                ma = False
            End If
        End If

        ValidForm = ma
    End Function

    ''' <summary>
    ''' True shows the browsing buttons (Add, Edit, Close), and False shows only Save and Cancel for
    ''' data entry.
    ''' </summary>
    Private Sub VisibleCmd(ByVal status As Boolean)
        cmdAdd.Visible = status
        cmdEdit.Visible = status
        cmdClose.Visible = status
        cmdSave.Visible = Not status
        cmdCancel.Visible = Not status
    End Sub

    Private Sub EnableTextBox(ByVal status As Boolean)
        txtMa.Enabled = status
        txtTen.Enabled = status
        txtOther.Enabled = status
        txtOther1.Enabled = status
        txtOther2.Enabled = status
    End Sub

    Private Sub ReloadDataGridView()
        ' Rebinds the grid to a fresh load with empty filter arguments, then returns to browsing
        ' and writes the buffer back to the boxes. After Cancel, the boxes therefore show the last
        ' selected or saved values instead of what was typed.
        DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, "", "", "").DefaultView
        VisibleCmd(True)
        EnableTextBox(False)
        DataGridViewDM.Enabled = True
        SetValueFromUI()
    End Sub

    Private Function CheckSelectedGridView() As Boolean
        ' CurrentRow is Nothing when the grid has no rows or no current cell, which leads to the
        ' message below.
        Dim rowView As DataGridViewRow = DataGridViewDM.CurrentRow
        If Not rowView Is Nothing Then
            'get value id
            ValueID = CInt(rowView.Cells(FieldID).Value)
            ValueMa = CStr(rowView.Cells(FieldMa).Value)
            ValueTen = CStr(rowView.Cells(FieldTen).Value)
            ValueOther = CStr(rowView.Cells(FieldOther).Value)
            ValueOther1 = CStr(rowView.Cells(FieldOther1).Value)
            ValueOther2 = CStr(rowView.Cells(FieldOther2).Value)
            SetValueFromUI()
            Return True
        End If
        Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        Return False
    End Function

    ''' <summary>
    ''' Returns True and tells the user when the code already exists in FieldMa; callers skip the
    ''' write in that case.
    ''' </summary>
    Private Function CheckExist(ByVal Ma As String) As Boolean
        If cls.CheckExist_Ma(TableName, FieldMa, Ma) Then
            Thongbao("""" & Ma & """ đã tồn tại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub ShowCaption()

    End Sub

#End Region

#Region " Event "
    Private Sub frmDM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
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

    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim br As System.Drawing.Brush
        ' An angle of 90 runs the gradient from top to bottom across the whole form, and the brush
        ' is disposed after each paint.
        br = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Width, Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(br, 0, 0, Width, Height)
        br.Dispose()
    End Sub


    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            EnableTextBox(True)
            VisibleCmd(False)
            ' Disabling the grid stops selection changes from overwriting ValueID and the other
            ' buffer fields while the user is typing.
            DataGridViewDM.Enabled = False

            txtMa.Text = ""
            txtTen.Text = ""
            txtOther.Text = ""
            txtOther1.Text = ""
            txtOther2.Text = ""
            add = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' Editing needs a selected row, whose values are loaded into the buffer and the boxes
            ' before they are unlocked.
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
                ' The grid is reloaded only when the delete helper reports success.
                If cls.CatalogueDelete(TableName, FieldID, ValueID) Then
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
            ' The buffer is filled first, so the duplicate check uses the typed code. If the code
            ' exists, the add flag stays set and the form stays in entry mode so the user can
            ' change it.
            If add Then
                GetValueFromUI()
                If Not CheckExist(ValueMa) Then
                    cls.CatalogueInsert(TableName, FieldMa, ValueMa, FieldTen, ValueTen, FieldOther, ValueOther, FieldOther1, ValueOther1, FieldOther2, ValueOther2)
                    ReloadDataGridView()
                    add = False
                End If
            ElseIf edit Then
                ' GetValueFromUI has not run yet, so ValueMa still holds the selected row's
                ' original code. Uniqueness is checked only when the code changed, so saving a row
                ' with its own code does not count as a duplicate.
                If ValueMa <> txtMa.Text Then
                    If Not CheckExist(txtMa.Text) Then
                        GetValueFromUI()
                        cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, FieldOther, ValueOther, FieldOther1, ValueOther1, FieldOther2, ValueOther2)
                        ReloadDataGridView()
                        edit = False
                    End If
                Else
                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, FieldOther, ValueOther, FieldOther1, ValueOther1, FieldOther2, ValueOther2)
                    ReloadDataGridView()
                    edit = False
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Reloading restores the boxes from the buffer, and clearing both flags leaves Save with
        ' no branch to take.
        ReloadDataGridView()
        edit = False
        add = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#End Region

    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewDM.SelectionChanged
        ' Binding in the load handler raises SelectionChanged before the form is ready. This guard
        ' stops those early events from reading rows or showing the no-selection message.
        ' Rebinding later raises it while no row is current; that is skipped as well.
        If Not loaded OrElse DataGridViewDM.CurrentRow Is Nothing Then Exit Sub
        ' Loads the newly current row into the buffer and the boxes, which is how browsing keeps
        ' them in step with the grid.
        CheckSelectedGridView()
    End Sub
End Class
End Namespace
