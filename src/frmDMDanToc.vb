' Shows the svDanToc catalogue table in a grid and lets the user add, edit and delete its rows,
' each holding an ID, a code and a name, through two text boxes. Selecting a grid row copies that
' row into ValueID, ValueMa and ValueTen and into the text boxes. Add or Edit sets a mode flag,
' unlocks the boxes, locks the grid and shows only Save and Cancel. Save validates the input,
' checks that the code is unique through clsDanh_muc, writes the row and calls ReloadDataGridView
' to return to browsing. Table and column names reach clsDanh_muc as the constants below.
Imports GarviLin.BLL
Namespace GarviLin.Catalogue
Public Class frmDMDanToc

#Region "Khai bao bien"
    ''' <summary>
    ''' Tells Save which write to run; Save clears the flag only after a successful write, so a
    ''' failed check leaves the form in that mode for correction.
    ''' </summary>
    Dim add As Boolean = False, edit As Boolean = False
    Dim loaded As Boolean = False
    'Khai bao 
    Const Header = "Danh Mục Dân Tộc"
    ''' <summary>
    ''' These names are passed to clsDanh_muc and also used as grid cell keys, so they must match
    ''' the columns CatalogueLoad returns.
    ''' </summary>
    Const TableName = "svDanToc"
    Const FieldID = "ID_dan_toc"
    Const FieldMa = "Ma_dan_toc"
    Const FieldTen = "Dan_toc"
    Const HeadMa = "Mã dân tộc"
    Const HeadTen = "Tên dân tộc"
    'Bien
    Dim cls As New clsDanh_muc
    Dim CurrentID As String = ""
    Dim Index As Integer = -1
    'Gia tri hien tai cua bien
    Dim ValueID As Integer = 0, ValueMa As String = "", ValueTen As String = ""
#End Region
    'Dinh dang luoi
    Private Sub FormatDataGridView()
        SetUpDataGridView(DataGridViewDM)
        With DataGridViewDM
            .AllowUserToOrderColumns = False
            .AllowUserToAddRows = False
        End With
    End Sub
    Private Sub SetValueFromUI()
        txtMa.Text = ValueMa
        txtTen.Text = ValueTen
    End Sub
    Private Sub GetValueFromUI()
        ValueMa = txtMa.Text
        ValueTen = txtTen.Text
    End Sub
    ''' <summary>
    ''' Runs every check without stopping early, so each bad box gets its error, and focus ends on
    ''' the last failing one. For example, an empty code and a 60-character name flag both boxes and
    ''' leave focus on txtTen.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim b As Boolean = True
        ErrorProvider1.Dispose()
        If txtMa.Text = "" Then
            ErrorProvider1.SetError(txtMa, "Bạn phải nhập mã!")
            txtMa.Focus()
            b = False
        End If
        If txtTen.Text = "" Then
            ErrorProvider1.SetError(txtTen, "Bạn phải nhập tên!")
            txtTen.Focus()
            b = False
        End If
        If txtMa.Text.Length > 5 Then
            ErrorProvider1.SetError(txtMa, "Mã quá dài, chỉ được nhập " & 5 & " ký tự!")
            txtMa.Focus()
            b = False
        End If
        If txtTen.Text.Length > 50 Then
            ErrorProvider1.SetError(txtTen, "Tên quá dài, chỉ được nhập " & 50 & " ký tự!")
            txtTen.Focus()
            b = False
        End If
        Return b
    End Function
    ''' <summary>
    ''' True shows the browsing buttons, False shows only Save and Cancel.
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
    ''' Rebinds the grid and returns to browsing mode, then refills the boxes from the stored
    ''' values, which discards any unsaved typing.
    ''' </summary>
    Private Sub ReloadDataGridView()
        DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, "", "", "").DefaultView
        VisibleCmd(True)
        EnableTextBox(False)
        DataGridViewDM.Enabled = True
        SetValueFromUI()
    End Sub
    ''' <summary>
    ''' Reads the current row by column name; with no current row it warns the user and returns
    ''' False, and the stored values keep their previous contents.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        Dim currentRow As DataGridViewRow = DataGridViewDM.CurrentRow
        If Not currentRow Is Nothing Then
            ValueID = CInt(currentRow.Cells(FieldID).Value)
            ValueMa = CStr(currentRow.Cells(FieldMa).Value)
            ValueTen = CStr(currentRow.Cells(FieldTen).Value)
            SetValueFromUI()
            Return True
        Else
            Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns True after warning the user, so callers can abort the save.
    ''' </summary>
    Private Function CheckExist(ByVal Ma As String) As Boolean
        If cls.CheckExist_Ma(TableName, FieldMa, Ma) = True Then
            Thongbao("Mã này đã tồn tại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub ShowCaption()
    End Sub
#Region "Su kien"
    ''' <summary>
    ''' loaded is set last, so selection changes raised while binding do not copy rows before the
    ''' form is ready.
    ''' </summary>
    Private Sub frmDM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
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
        Dim b As Brush
        ' An angle of 90 degrees runs the gradient from gBgColor1 at the top to gBgColor2 at the
        ' bottom; the brush is disposed after each paint.
        b = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            EnableTextBox(True)
            VisibleCmd(False)
            ' The grid is locked so a selection change cannot overwrite the values being entered.
            DataGridViewDM.Enabled = False

            txtMa.Text = ""
            txtTen.Text = ""
            add = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' Loads the selected row first, so ValueMa holds the original code that Save compares
            ' against.
            If CheckSelectedGridView() = False Then Return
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
                ' Deletes by ID and reloads only when the delete reports success.
                If cls.CatalogueDelete(TableName, FieldID, ValueID) = True Then
                    ReloadDataGridView()
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If ValidForm() = False Then Return
            If add = True Then
                GetValueFromUI()
                If CheckExist(ValueMa) = True Then Return
                cls.CatalogueInsert(TableName, FieldMa, ValueMa, FieldTen, ValueTen)
                ReloadDataGridView()
                add = False
            ElseIf edit = True Then
                ' Only a changed code is checked for uniqueness, so a row cannot clash with
                ' itself. For example, if a row with code K1 is saved with only its name changed,
                ' the check is skipped; if its code is changed to K2, K2 is checked.
                If ValueMa <> txtMa.Text Then
                    If CheckExist(txtMa.Text) = True Then Exit Sub
                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen)
                    ReloadDataGridView()
                    edit = False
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
        ' Clears both flags after the reload so the next Save needs a fresh Add or Edit.
        ReloadDataGridView()
        edit = False
        add = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewDM.SelectionChanged
        ' Binding the grid during load raises SelectionChanged before the form is ready; this
        ' guard ignores those events until frmDM_Load finishes.
        ' Rebinding later raises it while no row is current; that is skipped as well.
        If loaded = False OrElse DataGridViewDM.CurrentRow Is Nothing Then Exit Sub
        ' Keeps the stored values and text boxes in step with the selected row.
        CheckSelectedGridView()
    End Sub
#End Region


End Class
End Namespace
