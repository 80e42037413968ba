' A Windows form for maintaining the svXa catalogue table through clsDanh_muc, listing its rows in
' DataGridViewDM sorted by Ten_xa and filtered by the ID_huyen chosen in cmbID_huyen. Load fills
' the three combos first, then binds the grid, and only then sets loaded. Until that point, the
' value-copy helpers and the combo handlers do nothing. The add and edit flags switch the form
' between browse mode and entry mode, and cmdSave_Click reads them to choose between insert and
' update. The Value* fields carry one record in both directions: from the grid row to the
' controls, and from the controls to the catalogue calls.
Imports GarviLin.UniLibrary
Imports System.Drawing.Drawing2D

Namespace GarviLin.Catalogue
Public Class frmDMXa
    'constant
    Private Const Header As String = "Danh Mục Xã"
    Private Const TableName As String = "svXa"
    Private Const TableParentName As String = "svTinh"
    ''' <summary>
    ''' FieldID and FieldMa name the same column, so the code the user types is also the record key,
    ''' and an update can rewrite that key.
    ''' </summary>
    Private Const FieldID As String = "ID_xa"
    Private Const FieldMa As String = "ID_xa"
    Private Const FieldTen As String = "Ten_xa"
    Private Const FieldTenEn As String = "Ten_xa_en"
    Private Const FieldParentID As String = "ID_huyen"
    Private Const HeadMa As String = "Ký hiệu huyện"
    Private Const HeadTen As String = "Tên huyện huyện"
    Private Const HeadTenEn As String = "Tên tiếng anh"
    Private Const HeadParent As String = "Tên Tỉnh"
    'variable
    Private add As Boolean = False
    Private edit As Boolean = False
    ''' <summary>
    ''' Set only at the end of Load, so the combo filling and grid binding done during Load do not
    ''' start reloads or copy empty controls into the Value* fields.
    ''' </summary>
    Private loaded As Boolean = False
    Private cls As New clsDanh_muc
    Private CurrentID As String = ""
    Private Index As Integer = -1
    ''' <summary>
    ''' Holds the key of the row taken from the grid. During an edit it keeps the original key even
    ''' after ValueMa takes the new code, so CatalogueUpdate can still locate the row.
    ''' </summary>
    Private ValueID As String = ""
    Private ValueMa As String = ""
    Private ValueTen As String = ""
    Private ValueTenEn As String = ""
    Private ValueParentID As String = ""
    ''' <summary>
    ''' One instance is kept for the life of this form and shown modally each time cmbParentsID is
    ''' double-clicked.
    ''' </summary>
    Private frmParrent As New frmDMTinh
    'function
    Private Sub FormatDataGridView()
        SetUpDataGridView(DataGridViewDM)
        DataGridViewDM.AllowUserToOrderColumns = False
        DataGridViewDM.AllowUserToAddRows = False
    End Sub

    ''' <summary>
    ''' Copies the Value* fields into the controls. This runs from the grid to the UI, the opposite
    ''' direction to GetValueFromUI.
    ''' </summary>
    Private Sub SetValueFromUI()
        If Not loaded Then Exit Sub
        txtMa.Text = ValueMa
        txtTen.Text = ValueTen
        txtTenEn.Text = ValueTenEn
        cmbParentsID.SelectedValue = ValueParentID
    End Sub

    ''' <summary>
    ''' Copies the controls into the Value* fields just before a write. The combo's SelectedValue
    ''' becomes the parent ID.
    ''' </summary>
    Private Sub GetValueFromUI()
        If Not loaded Then Exit Sub
        ValueMa = txtMa.Text
        ValueTen = txtTen.Text
        ValueTenEn = txtTenEn.Text
        ValueParentID = cmbParentsID.SelectedValue
    End Sub

    ''' <summary>
    ''' Runs every check instead of stopping at the first failure, so all errors are marked together
    ''' and focus ends on the last failing control. For example, an empty txtMa with a 31-character
    ''' txtTen marks both, leaves focus on txtTen and returns False. Limits: code 1–5 characters,
    ''' name 1–30, English name 0–30, and the parent combo must show text.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim msg As String = ""
        Dim ret As Boolean = True
        ErrorProvider1.Dispose()
        If txtMa.Text = "" Then
            ErrorProvider1.SetError(txtMa, "Bạn phải nhập dữ liệu!")
            txtMa.Focus()
            ret = False
        End If
        If txtTen.Text = "" Then
            ErrorProvider1.SetError(txtTen, "Bạn phải nhập dữ liệu!")
            txtTen.Focus()
            ret = False
        End If
        If txtMa.Text.Length > 5 Then
            ErrorProvider1.SetError(txtMa, "Không được nhập quá " & 5 & " ký tự!")
            txtMa.Focus()
            ret = False
        End If
        If txtTen.Text.Length > 30 Then
            ErrorProvider1.SetError(txtTen, "Không được nhập quá " & 30 & " ký tự!")
            txtTen.Focus()
            ret = False
        End If
        If txtTenEn.Text.Length > 30 Then
            ErrorProvider1.SetError(txtTenEn, "Không được nhập quá " & 30 & " ký tự!")
            txtTenEn.Focus()
            ret = False
        End If
        If cmbParentsID.Text = "" Then
            ErrorProvider1.SetError(cmbParentsID, "Bạn phải chọn dữ liệu!")
            cmbParentsID.Focus()
            ret = False
        End If
        Return ret
    End Function

    ''' <summary>
    ''' True gives browse mode with Add/Edit/Delete/Close. False gives entry mode with only
    ''' Save/Cancel, so no second action can start while data is being entered.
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
        cmbParentsID.Enabled = status
    End Sub

    ''' <summary>
    ''' Rebinds the grid to a fresh load sorted by Ten_xa, then returns to browse mode with locked
    ''' inputs and an enabled grid. The final SetValueFromUI puts the current Value* fields back
    ''' into the controls.
    ''' </summary>
    Private Sub ReloadDataGridView()

        FormatDataGridView()
        ' When a district is selected, only its rows are loaded; an empty value loads the whole
        ' table.
        If cmbID_huyen.SelectedValue <> "" Then
            DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, FieldParentID, cmbID_huyen.SelectedValue, FieldTen).DefaultView
        Else
            DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, "", "", FieldTen).DefaultView
        End If
        VisibleCmd(True)
        EnableTextBox(False)
        DataGridViewDM.Enabled = True
        SetValueFromUI()
    End Sub

    ''' <summary>
    ''' Shared by Edit, Delete and SelectionChanged. It copies the current row into the Value*
    ''' fields and the controls, or shows a notice and returns False when no row is current.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        Dim row As DataGridViewRow
        row = DataGridViewDM.CurrentRow
        If Not row Is Nothing Then
            ' ValueID and ValueMa both come from the key column. ValueMa may later be overwritten
            ' from txtMa, while ValueID keeps the stored key.
            ValueID = row.Cells("ID_xa").Value
            ValueMa = row.Cells("ID_xa").Value.ToString
            ValueTen = row.Cells(FieldTen).Value.ToString
            ValueTenEn = row.Cells(FieldTenEn).Value.ToString
            ValueParentID = row.Cells(FieldParentID).Value
            SetValueFromUI()
            Return True
        Else
            Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns True when the code is already in svXa and shows the notice itself, so callers only
    ''' have to exit.
    ''' </summary>
    Private Function CheckExist(ByVal Ma As String) As Boolean
        If cls.CheckExist_Ma(TableName, FieldID, Ma) Then
            Thongbao("""" & Ma & """" & " đã tồn tại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The local cls hides the form's field here. Provinces go to cmbID_tinh, and all districts go
    ''' to both cmbParentsID and cmbID_huyen, each from its own DataTable.
    ''' </summary>
    Private Sub FillComboBox()
        ' ComboBox cmbID_tinh
        Dim cls As New clsDanh_muc
        Dim dtID_tinh As DataTable = cls.LoadDanhMuc("SELECT ID_tinh, Ten_tinh FROM svTinh ORDER BY Ten_tinh")
        Dim dtID_huyen As DataTable = cls.LoadDanhMuc("SELECT ID_huyen, Ten_huyen FROM svHuyen ORDER BY Ten_huyen")
        Dim dtParentsID As DataTable = cls.LoadDanhMuc("SELECT ID_huyen, Ten_huyen FROM svHuyen ORDER BY Ten_huyen")
        FillCombo(cmbID_tinh, dtID_tinh)
        FillCombo(cmbParentsID, dtID_huyen)
        FillCombo(cmbID_huyen, dtParentsID)
    End Sub

    Private Sub ShowCaption()
    End Sub

    Private Sub frmDMXa_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            Call HandleCombo_Delkey(Me)
        End If
    End Sub
    'event code
    Private Sub frmDM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combos must be filled before ReloadDataGridView, because the reload reads
        ' cmbID_huyen's selected value.
        Try
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
            ShowCaption()
            FillComboBox() 'Nap combo truoc
            ReloadDataGridView()
            VisibleCmd(True)
            loaded = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        ' A 90-degree angle paints a vertical gradient from gBgColor1 to gBgColor2 across the
        ' whole form. The brush is disposed after every paint.
        Dim aBrush As Brush = New LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(aBrush, 0, 0, Me.Width, Me.Height)
        aBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Clears the text boxes but leaves the parent combo as it was, so a new record starts under
    ''' the parent already shown.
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

    ''' <summary>
    ''' Loads the selected row before unlocking the inputs; with no row selected, the form stays in
    ''' browse mode.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            If Not CheckSelectedGridView() Then Exit Sub
            EnableTextBox(True)
            VisibleCmd(False)
            DataGridViewDM.Enabled = False
            [add] = False
            edit = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If Not CheckSelectedGridView() Then Exit Sub
            ' The grid is reloaded only when CatalogueDelete returns True.
            If cls.CatalogueDelete(TableName, FieldID, ValueID) Then ReloadDataGridView()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    ''' <summary>
    ''' Refills cmbID_huyen with the districts of the chosen province. Single quotes in the value
    ''' are doubled so that it stays inside the SQL string literal.
    ''' </summary>
    Private Sub cmbID_tinh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_tinh.SelectedIndexChanged


        'Load ma tinh
        If Not loaded Then Exit Sub
        If Not cmbID_tinh.SelectedValue Is Nothing Then
            If Not cmbID_tinh.SelectedValue.ToString = "" Then
                Dim cls As New clsDanh_muc
                Dim dtParentsID As DataTable = cls.LoadDanhMuc("SELECT ID_huyen, Ten_huyen FROM svHuyen WHERE ID_tinh='" & cmbID_tinh.SelectedValue.ToString.Replace("'", "''") & "' ORDER BY Ten_huyen")
                FillCombo(cmbID_huyen, dtParentsID)
            End If
        End If
    End Sub

    Private Sub cmbID_huyen_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_huyen.SelectedIndexChanged
        If Not loaded Then Exit Sub
        If Not cmbID_huyen.SelectedValue Is Nothing Then
            ' Choosing a non-empty district reloads the grid for that district.
            If Not cmbID_huyen.SelectedValue.ToString = "" Then ReloadDataGridView()
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try

            If Not ValidForm() Then Exit Sub
            ' In add mode, GetValueFromUI runs before CheckExist, so the duplicate check tests the
            ' code just typed.
            If [add] Then
                GetValueFromUI()

                If Not CheckExist(ValueMa) Then
                    cls.CatalogueInsert(TableName, FieldID, ValueMa, FieldTen, ValueTen, FieldTenEn, ValueTenEn, FieldParentID, ValueParentID)
                    ReloadDataGridView()
                    [add] = False
                Else
                    Exit Sub
                End If

            ElseIf edit Then
                ' ValueMa still holds the code loaded from the row, so this detects a changed
                ' code. Only then is a duplicate check needed, because an unchanged code would
                ' match its own row. For example, if row 00123 is retyped as 00124,
                ' CheckExist("00124") runs; if it is free, the row with key 00123 is updated to
                ' 00124.
                If ValueMa <> txtMa.Text Then
                    If Not CheckExist(txtMa.Text) Then
                        GetValueFromUI()
                        cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldID, ValueMa, FieldTen, ValueTen, FieldTenEn, ValueTenEn, FieldParentID, ValueParentID)
                        ReloadDataGridView()
                        edit = False
                    Else
                        ' A duplicate leaves the form in entry mode with the flags unchanged, so
                        ' the user can correct the code and save again.
                        Exit Sub
                    End If
                Else
                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldID, ValueMa, FieldTen, ValueTen, FieldTenEn, ValueTenEn, FieldParentID, ValueParentID)
                    ReloadDataGridView()
                    edit = False
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Leaves entry mode, and SetValueFromUI restores the controls from the Value* fields,
        ' which were last filled from the grid row.
        ReloadDataGridView()
        edit = False
        [add] = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmbParentsID_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmbParentsID.MouseDoubleClick
        If Not loaded Then Exit Sub
        ' ShowDialog blocks until the parent form closes; the combos are then refilled so that any
        ' new parents appear.
        frmParrent.ShowDialog()
        FillComboBox()
    End Sub

    Private Sub cmbParentsID_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbParentsID.SelectedIndexChanged
        If Not loaded Then Exit Sub
        ' In add mode, choosing a parent copies its ID into txtMa as the starting code, which the
        ' user can still change.
        If [add] Then
            txtMa.Text = cmbParentsID.SelectedValue
        End If
    End Sub

    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridViewDM.SelectionChanged
        ' Skipped until Load has finished, and while no row is current (rebinding raises it then).
        If Not loaded OrElse DataGridViewDM.CurrentRow Is Nothing Then Exit Sub
        CheckSelectedGridView()
    End Sub
End Class
End Namespace
