' Maintains grade classifications on a 10-point scale, each tied to a parent row from svHe,
' through a form with a grid, a parent combo box and text boxes. Load fills the combo, binds the
' grid and only then sets loaded, which the selection and combo handlers check before acting.
' Selecting a row copies its cells into the Value fields and text boxes. Add or Edit switches to
' entry mode by raising a flag, and Save validates, checks for a duplicate code within the parent,
' writes through Cls and rebinds. Each rebind drops the grid's row filter, so Save, Delete and
' Cancel call the combo handler again afterwards.
Namespace GarviLin.Catalogue
Public Class frmDMXepLoaiHocTapThang10

    ' Table Structure
    Const Header As String = "Danh Mục Xếp Loại Học Tập Thang Điểm 10"

    Const TableName As String = "svXepLoaiHocTapThangDiem10"
    Const TableParentName As String = "svHe"

    Const FieldID As String = "ID_xep_loai"
    Const FieldMa As String = "Ma_xep_loai"
    Const FieldTen As String = "Xep_loai"
    Const FieldMaEn As String = "Xep_loai_en"
    Const FieldTuDiem As String = "Tu_diem"
    Const FieldDenDiem As String = "Den_diem"
    Const FieldParentID As String = "ID_he"
    Const FieldParentTen As String = "Ten_he"

    ' Table Control Header
    Const HeadMa As String = "Mã xếp loại"
    Const HeadTen As String = "Xếp loại"
    Const HeadMaEn As String = "Tên tiếng anh"
    Const HeadTuDiem As String = "Từ điểm "
    Const HeadDenDiem As String = "Đến diểm "
    Const HeadParent As String = "Tên hệ"

    ' Class Khai bao
    Dim Cls As New clsDanh_muc

    ' Bien luu gia tri dang nhap du lieu tren form (dung cho ham them, sua)
    Dim CurrentID As String = ""
    ''' <summary>
    ''' Entry-mode flags that tell Save whether to insert or update. After a failed validation or a
    ''' duplicate code the flag stays set so the user can correct the entry and save again. Only a
    ''' successful save or Cancel clears it.
    ''' </summary>
    Dim [add] As Boolean = False
    Dim edit As Boolean = False
    ''' <summary>
    ''' Stays False until Load has bound the grid, so combo and selection events raised during
    ''' loading do nothing.
    ''' </summary>
    Dim loaded As Boolean = False
    Dim Index As Integer = -1
    ''' <summary>
    ''' The Value fields hold the row last read from the grid or the entry last read from the form.
    ''' Save writes them, and each rebind pushes them back into the text boxes.
    ''' </summary>
    Dim ValueID As Integer = 0
    Dim ValueParentID As Integer = 0
    Dim ValueMa As String = ""
    Dim ValueTen As String = ""
    Dim ValueMaEn As String = ""
    Dim ValueTuDiem As String = ""
    Dim ValueDenDiem As String = ""

    Private Sub FormatDataGridView()

        SetUpDataGridView(DataGridViewDM)


        ' ----------------- Column -------------------
        DataGridViewDM.AllowUserToOrderColumns = False
        ' Rows are added only through Add and Save, so the grid's blank new-row line is turned
        ' off.
        DataGridViewDM.AllowUserToAddRows = False

        Dim Column1, Column2, Column3, Column4, Column5, Column6, Column7, Column8, Column9, Column10 As DataGridViewTextBoxColumn
        Dim Column11, Column12, Column13, Column14, Column15, Column16 As DataGridViewTextBoxColumn


    End Sub

    ''' <summary>
    ''' Copies the stored Value fields into the text boxes and leaves the parent combo as it is.
    ''' Cancel uses this to restore the last selected row's values.
    ''' </summary>
    Private Sub SetValueFromUI()
        txtTen.Text = ValueTen
        txtMa.Text = ValueMa
        txtMaEn.Text = ValueMaEn
        txtTuDiem.Text = ValueTuDiem
        txtDenDiem.Text = ValueDenDiem
    End Sub

    Private Sub GetValueFromUI()
        ' SelectedValue comes from the string-typed table built in FillComboBox, and CInt turns it
        ' into the parent ID.
        ValueParentID = CInt(cmbID_he.SelectedValue)
        ValueTen = txtTen.Text
        ValueMa = txtMa.Text
        ValueMaEn = txtMaEn.Text
        ValueTuDiem = txtTuDiem.Text
        ValueDenDiem = txtDenDiem.Text
    End Sub



    ''' <summary>
    ''' Runs every check without stopping at the first failure, so several fields can show errors at
    ''' once. Each failing check takes focus, so the last failing field ends up focused.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim Msg As String = ""
        Dim Flag As Boolean = True
        ErrorProvider1.Dispose()


        ' A value of 0 or less counts as no parent chosen.
        If cmbID_he.SelectedValue <= 0 Then
            ErrorProvider1.SetError(cmbID_he, "Bạn phải chọn hệ!")
            cmbID_he.Focus()
            Flag = False
        End If


        If txtMa.Text = "" Then
            ErrorProvider1.SetError(txtMa, "Bạn phải nhập mã!")
            txtMa.Focus()
            Flag = False
        End If

        ' Only XS, GI, KH, TBK, TB, Y and K are accepted, compared after trimming and
        ' upper-casing, so " kh " passes. An empty code also fails here, and this message replaces
        ' the empty-code one on txtMa.
        If txtMa.Text.Trim.ToUpper() = "XS" _
                Or txtMa.Text.Trim.ToUpper() = "GI" _
                Or txtMa.Text.Trim.ToUpper() = "KH" _
                Or txtMa.Text.Trim.ToUpper() = "TBK" _
                Or txtMa.Text.Trim.ToUpper() = "TB" _
                Or txtMa.Text.Trim.ToUpper() = "Y" _
                Or txtMa.Text.Trim.ToUpper() = "K" Then

        Else
            ErrorProvider1.SetError(txtMa, "Bạn phải nhập không đúng vui lòng nhập lại!")
            txtMa.Focus()
            Flag = False

        End If

        If txtTen.Text = "" Then
            ErrorProvider1.SetError(txtTen, "Bạn phải nhập tên!")
            txtTen.Focus()
            Flag = False
        End If
        If txtTuDiem.Text = "" Then
            ErrorProvider1.SetError(txtTuDiem, "Bạn phải nhập dữ liệu!")
            txtTuDiem.Focus()
            Flag = False
        End If
        If txtDenDiem.Text = "" Then
            ErrorProvider1.SetError(txtDenDiem, "Bạn phải nhập dữ liệu!")
            txtDenDiem.Focus()
            Flag = False
        End If

        If txtMa.Text.Length > 50 Then
            ErrorProvider1.SetError(txtMa, "Không được nhập quá " & 50 & " ký tự!")
            txtMa.Focus()
            Flag = False
        End If
        ' Score bounds are limited to four characters, which fits values such as 10.0 or 8.75.
        If txtTuDiem.Text.Length > 4 Then
            ErrorProvider1.SetError(txtTuDiem, "Không được nhập quá " & 4 & " ký tự!")
            txtTuDiem.Focus()
            Flag = False
        End If
        If txtDenDiem.Text.Length > 4 Then
            ErrorProvider1.SetError(txtDenDiem, "Không được nhập quá " & 4 & " ký tự!")
            txtDenDiem.Focus()
            Flag = False
        End If

        ' An empty box skips the numeric test and leaves its flag True.
        Dim vtudiem As Boolean = False
        If txtTuDiem.Text.Length > 0 AndAlso Not IsNumeric(txtTuDiem.Text) Then
            ErrorProvider1.SetError(txtTuDiem, "Phải nhập số!")
            txtTuDiem.Focus()
            Flag = False
        Else
            vtudiem = True
        End If

        Dim vdendiem As Boolean = False
        If txtDenDiem.Text.Length > 0 AndAlso Not IsNumeric(txtDenDiem.Text) Then
            ErrorProvider1.SetError(txtDenDiem, "Phải nhập số!")
            txtDenDiem.Focus()
            Flag = False
        Else
            vdendiem = True
        End If
        ' The lower bound must be strictly below the upper. For example 5 and 6.5 pass, while 7
        ' and 7, or 8 and 6, fail and mark both boxes.
        If vtudiem And vdendiem Then
            If CDbl(txtTuDiem.Text) >= CDbl(txtDenDiem.Text) Then
                ErrorProvider1.SetError(txtTuDiem, "Giá trị 1 phải nhỏ hơn giá trị 2!")
                ErrorProvider1.SetError(txtDenDiem, "Giá trị 1 phải nhỏ hơn giá trị 2!")
                txtDenDiem.Focus()
                Flag = False
            End If
        End If

        Return Flag
    End Function

    ' Bat, tat nut cmd
    Private Sub VisibleCmd(ByVal status As Boolean)
        ' True is browse mode, with Add, Edit, Delete and Close shown. False is entry mode, where
        ' only Save and Cancel are shown.
        cmdAdd.Visible = status
        cmdEdit.Visible = status
        cmdDelete.Visible = status
        cmdClose.Visible = status

        cmdSave.Visible = Not status
        cmdCancel.Visible = Not status
    End Sub

    Private Sub EnableTextBox(ByVal status As Boolean)
        txtTen.Enabled = status
        txtMa.Enabled = status
        txtMaEn.Enabled = status
        txtTuDiem.Enabled = status
        txtDenDiem.Enabled = status
    End Sub

    ''' <summary>
    ''' Binding a fresh DefaultView drops any RowFilter set by the combo handler. The method then
    ''' returns the form to browse mode and refills the text boxes from the Value fields.
    ''' </summary>
    Private Sub ReloadDataGridView()
        DataGridViewDM.DataSource = Cls.Catalogue2TableLoad(TableName, FieldParentID, TableParentName, FieldParentID, "", "", "").DefaultView
        VisibleCmd(True)
        EnableTextBox(False)
        DataGridViewDM.Enabled = True
        SetValueFromUI()
    End Sub

    ''' <summary>
    ''' Reads the current row's cells by column name into the Value fields and text boxes. It
    ''' returns False when no row is current, and Edit and Delete then do nothing.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        Dim Rowindex As DataGridViewRow

        Rowindex = DataGridViewDM.CurrentRow
        If Rowindex IsNot Nothing Then
            ValueParentID = CInt(Rowindex.Cells(FieldParentID).Value)
            ValueID = CInt(Rowindex.Cells(FieldID).Value)
            ValueMa = CStr(Rowindex.Cells(FieldMa).Value)
            ValueTen = CStr(Rowindex.Cells(FieldTen).Value)
            ' When the English name is DBNull, ValueMaEn is empty.
            If Not IsDBNull(Rowindex.Cells(FieldMaEn).Value) Then
                ValueMaEn = CStr(Rowindex.Cells(FieldMaEn).Value)
            Else
                ValueMaEn = ""
            End If
            ValueTuDiem = CStr(Rowindex.Cells(FieldTuDiem).Value)
            ValueDenDiem = CStr(Rowindex.Cells(FieldDenDiem).Value)
            SetValueFromUI()
            Return True
        Else
            Return False
        End If
    End Function

    ' Check trung lap
    Private Function CheckExist(ByVal Ma As String, ByVal ID_he As Integer) As Boolean
        ' The code is checked only among rows with the same parent, so one code may appear under
        ' different parents. When it is found, the user is told and the function returns True.
        If Cls.CheckExist_Ma_TheoHe(TableName, FieldMa, Ma, FieldParentID, CStr(ID_he)) Then
            Thongbao("""" & Ma & """" & " đã tồn tại!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub ShowCaption()

    End Sub

    ' Event
    Private Sub frmDM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' FillComboBox runs while loaded is False, so its index change is ignored. Until the
            ' combo changes, the grid shows every row unfiltered.
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
            ShowCaption()
            FillComboBox()
            FormatDataGridView()
            ReloadDataGridView()
            VisibleCmd(True)
            loaded = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Paints a vertical gradient at angle 90 over the whole form, from gBgColor1 at the top to
        ' gBgColor2 at the bottom. The brush is disposed after each paint.
        Dim oBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush _
              (New Rectangle(0, 0, Me.Width, Me.Height),
               gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(oBrush, 0, 0, Me.Width, Me.Height)
        oBrush.Dispose()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            EnableTextBox(True)
            VisibleCmd(False)
            ' The grid is disabled during entry so that a selection change cannot overwrite the
            ' Value fields or the text boxes.
            DataGridViewDM.Enabled = False


            txtMa.Text = ""
            txtTen.Text = ""
            txtMaEn.Text = ""
            txtTuDiem.Text = ""
            txtDenDiem.Text = ""

            [add] = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' This call also loads the row's ValueID and original code, and Save needs both.
            If CheckSelectedGridView() = False Then
                Exit Sub
            End If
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
                ' The grid is rebound only when CatalogueDelete reports success. The filter is
                ' reapplied either way.
                If Cls.CatalogueDelete(TableName, FieldID, ValueID) Then
                    ReloadDataGridView()
                End If
            End If
            cmbID_he_SelectedIndexChanged(Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' When validation fails, the form stays in entry mode with both flags unchanged.
            If ValidForm() = False Then Exit Sub

            ' them moi
            If [add] Then
                GetValueFromUI()
                ' On a duplicate nothing is written and add stays True.
                If Not CheckExist(ValueMa, ValueParentID) Then
                    Cls.CatalogueInsert(TableName, FieldParentID, CStr(ValueParentID), FieldMa, ValueMa, FieldTen, ValueTen, FieldMaEn, ValueMaEn, FieldTuDiem, ValueTuDiem, FieldDenDiem, ValueDenDiem)
                    ReloadDataGridView()
                    [add] = False
                End If

                ' cap nhat lai du lieu
            ElseIf edit Then
                ' cap nhat voi truong hop ma thay doi
                If Not ValueMa = txtMa.Text Then
                    ' This runs only when the code differs exactly from the row's original, so
                    ' typing kh over KH counts as a change. It checks against ValueParentID from
                    ' the selected row, because GetValueFromUI has not yet replaced that value
                    ' with the combo's.
                    If Not CheckExist(txtMa.Text, ValueParentID) Then
                        GetValueFromUI()
                        Cls.CatalogueUpdate(TableName, FieldID, CStr(ValueID), FieldParentID, CStr(ValueParentID), FieldMa, ValueMa, FieldTen, ValueTen, FieldMaEn, ValueMaEn, FieldTuDiem, ValueTuDiem, FieldDenDiem, ValueDenDiem)
                        ReloadDataGridView()
                        edit = False
                    End If
                Else
                    ' With the code unchanged there is no duplicate check, so saving a row never
                    ' collides with its own code.
                    GetValueFromUI()
                    Cls.CatalogueUpdate(TableName, FieldID, CStr(ValueID), FieldParentID, CStr(ValueParentID), FieldMa, ValueMa, FieldTen, ValueTen, FieldMaEn, ValueMaEn, FieldTuDiem, ValueTuDiem, FieldDenDiem, ValueDenDiem)
                    ReloadDataGridView()
                    edit = False
                End If
            End If
            ' Reapplies the parent filter that ReloadDataGridView discarded.
            cmbID_he_SelectedIndexChanged(Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Rebinding discards what was typed and refills the text boxes from the last selected row.
        ReloadDataGridView()
        cmbID_he_SelectedIndexChanged(Nothing, Nothing)
        edit = False
        [add] = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridViewDM.SelectionChanged
        ' Selection events raised while Load binds the grid are ignored until loading finishes.
        ' Rebinding later raises it while no row is current; that is skipped as well.
        If Not loaded OrElse DataGridViewDM.CurrentRow Is Nothing Then Exit Sub
        ' Keeps the Value fields and text boxes in step with the current row while browsing.
        CheckSelectedGridView()
    End Sub

    Private Sub FillComboBox()
        ' Only the ID and name columns of the parent table are copied, as strings, into the
        ' combo's table.
        Dim dt As DataTable = Cls.CatalogueLoad(TableParentName, "", "", "")
        Dim dtHe As New DataTable
        dtHe.Columns.Add(FieldParentID, GetType(String))
        dtHe.Columns.Add(FieldParentTen, GetType(String))

        For i As Integer = 0 To dt.Rows.Count - 1
            Dim newdr As DataRow = dtHe.NewRow
            newdr(FieldParentID) = dt.Rows.Item(i)(FieldParentID)
            newdr(FieldParentTen) = dt.Rows.Item(i)(FieldParentTen)
            dtHe.Rows.Add(newdr)
        Next
        FillCombo(cmbID_he, dtHe)
        ' Raises SelectedIndexChanged, which exits at once because loaded is still False.
        cmbID_he.SelectedIndex = 0
    End Sub

    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged
        Try
            If Not loaded Then Exit Sub

            ' The source is the DefaultView set by ReloadDataGridView, so setting its RowFilter
            ' filters the grid in place.
            Dim my_DataView As DataView = CType(DataGridViewDM.DataSource, DataView)
            my_DataView.RowFilter = "1=1"

            If my_DataView Is Nothing Then Exit Sub

            ' A parent with value 3 gives the filter ID_he = 3. Empty combo text shows all rows,
            ' and any error in this handler is swallowed.
            If Not cmbID_he.Text.ToString = "" Then
                my_DataView.RowFilter = "ID_he = " & cmbID_he.SelectedValue.ToString
            Else
                my_DataView.RowFilter = ""
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
