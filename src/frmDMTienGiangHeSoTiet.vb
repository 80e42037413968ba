' A catalogue form for records that pair a school year with a from/to lesson range and a
' coefficient, shown in a grid bound to the table through cls. Selecting a grid row copies its
' cells into the Value fields and then into the input controls. Add and Edit switch the form into
' an entry mode and set the add or edit flag. Save validates the controls, checks the year and
' range for duplicates, and inserts or updates through cls. After a successful save, and on
' Cancel, ReloadDataGridView rebinds the grid and returns the form to browse mode.
Imports GarviLin.Entity.Catalogue

Namespace GarviLin.Catalogue
Public Class frmDMTienGiangHeSoTiet
    ''' <summary>
    ''' Mode flags read by cmdSave_Click to choose between insert and update. Add and Edit set them.
    ''' They are cleared only after a successful save or by Cancel, so a rejected save leaves the
    ''' form in its entry mode.
    ''' </summary>
    Dim add As Boolean = False, _
    edit As Boolean = False
    ''' <summary>
    ''' Set only after every step of Load succeeds. If Load throws, it stays False, and grid
    ''' selection then never fills the controls.
    ''' </summary>
    Private loaded As Boolean = False

    Const Header As String = "Danh Mục Hệ Số Tiền Giảng Theo Tiết"
    Const TableName As String = "tkbTienGiangHeSoTiet"

    ''' <summary>
    ''' These strings serve as both the table's column names and the grid column Names, so the
    ''' row.Cells(...) lookups in CheckSelectedGridView rely on the two matching.
    ''' </summary>
    Const FieldID As String = "ID_hs"
    Const FieldNamHoc As String = "Nam_hoc"
    Const FieldTu As String = "Tu_tiet"
    Const FieldDen As String = "Den_tiet"
    Const FieldHeSo As String = "He_so_tiet"


    Const HeadNamHoc As String = "Năm học"
    Const HeadTu As String = "Từ tiết"
    Const HeadDen As String = "Đến tiết"
    Const HeadHeSo As String = "Hệ số"

    Dim cls As New clsDanh_muc
    Dim CurrentID As String = ""
    Dim Index As Integer = -1

    'Value
    Dim ValueID As Integer = 0
    ''' <summary>
    ''' These fields hold the working record. They are filled from the current grid row or from the
    ''' controls. ValueID comes only from the grid row and is the key that Delete and Update use.
    ''' </summary>
    Dim ValueNamHoc As String = ""
    Dim ValueTu As Integer = 0
    Dim ValueDen As Integer = 0
    Dim ValueHeSo As Double = 0

    ''' <summary>
    ''' Each column's DataPropertyName ties it to a table column when ReloadDataGridView sets
    ''' DataSource. The id column is hidden but must stay, because CheckSelectedGridView reads
    ''' ValueID from it.
    ''' </summary>
    Private Sub FormatDataGridView()
        mdlCommon.SetUpDataGridView(DataGridViewDM)
        DataGridViewDM.AllowUserToOrderColumns = False
        DataGridViewDM.AllowUserToAddRows = False

        Dim colID As New DataGridViewTextBoxColumn
        With colID
            .Name = FieldID
            .DataPropertyName = FieldID
            .HeaderText = "id"
            .Width = 10
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
            .Visible = False
        End With
        DataGridViewDM.Columns.Add(colID)

        Dim colNamHoc As New DataGridViewTextBoxColumn
        With colNamHoc
            .Name = FieldNamHoc
            .DataPropertyName = FieldNamHoc
            .HeaderText = HeadNamHoc
            .Width = 300
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(colNamHoc)
        Dim colTu As New DataGridViewTextBoxColumn
        With colTu
            .Name = FieldTu
            .DataPropertyName = FieldTu
            .HeaderText = HeadTu
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(colTu)
        Dim colDen As New DataGridViewTextBoxColumn
        With colDen
            .Name = FieldDen
            .DataPropertyName = FieldDen
            .HeaderText = HeadDen
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(colDen)

        Dim colHeSo As New DataGridViewTextBoxColumn
        With colHeSo
            .Name = FieldHeSo
            .DataPropertyName = FieldHeSo
            .HeaderText = HeadHeSo
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(colHeSo)

    End Sub

    ''' <summary>
    ''' Copies the Value fields into the controls. The numeric fields are converted to text
    ''' implicitly.
    ''' </summary>
    Private Sub SetValueFromUI()
        cmbNam_hoc.Text = ValueNamHoc
        txtHeSo.Text = ValueHeSo
        txtTu.Text = ValueTu
        txtDen.Text = ValueDen
    End Sub

    ''' <summary>
    ''' Reads the controls back into the Value fields. CType throws on non-numeric text, so
    ''' ValidForm must pass before this is called.
    ''' </summary>
    Private Sub GetValueFromUI()
        ValueNamHoc = cmbNam_hoc.Text
        ValueHeSo = CType(txtHeSo.Text, Double)
        ValueTu = CType(txtTu.Text, Integer)
        ValueDen = CType(txtDen.Text, Integer)
    End Sub

    ''' <summary>
    ''' Runs every check without stopping at the first failure, so several controls can show errors
    ''' at once. Focus ends on the last control that failed.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim msg As String = ""
        ValidForm = True

        ErrorProvider1.Dispose()
        If cmbNam_hoc.Text = "" Then
            ErrorProvider1.SetError(cmbNam_hoc, "Bạn phải nhập dữ liệu!")
            cmbNam_hoc.Focus()
            ValidForm = False
        End If
        If txtTu.Text = "" Then
            ErrorProvider1.SetError(txtTu, "Bạn phải nhập dữ liệu!")
            txtTu.Focus()
            ValidForm = False
        End If

        If txtDen.Text = "" Then
            ErrorProvider1.SetError(txtDen, "Bạn phải nhập dữ liệu!")
            txtDen.Focus()
            ValidForm = False
        End If
        If txtHeSo.Text = "" Then
            ErrorProvider1.SetError(txtHeSo, "Bạn phải nhập dữ liệu!")
            txtHeSo.Focus()
            ValidForm = False
        End If

        ' Each bound may be at most three characters long. For example, "1000" is rejected and
        ' "999" is accepted.
        If txtTu.Text.Length > 3 Then
            ErrorProvider1.SetError(txtTu, "Không được nhập quá " & 3 & " ký tự!")
            txtTu.Focus()
            ValidForm = False
        End If

        If txtDen.Text.Length > 3 Then
            ErrorProvider1.SetError(txtDen, "Không được nhập quá " & 3 & " ký tự!")
            txtDen.Focus()
            ValidForm = False
        End If

        If txtHeSo.Text.Length > 0 Then
            If Not IsNumeric(txtHeSo.Text) Then
                ErrorProvider1.SetError(txtHeSo, "Phải nhập số!")
                txtHeSo.Focus()
                ValidForm = False
            End If
        End If

        ' tuItem and denItem are False only when the box holds non-numeric text. They gate the
        ' range comparison below.
        Dim tuItem As Boolean = False
        If txtTu.Text.Length > 0 AndAlso Not IsNumeric(txtTu.Text) Then
            ErrorProvider1.SetError(txtTu, "Phải nhập số!")
            txtTu.Focus()
            ValidForm = False
        Else : tuItem = True
        End If

        Dim denItem As Boolean = False
        If txtDen.Text.Length > 0 AndAlso Not IsNumeric(txtDen.Text) Then
            ErrorProvider1.SetError(txtDen, "Phải nhập số!")
            txtDen.Focus()
            ValidForm = False
        Else : denItem = True
        End If

        ' The range must be strictly increasing, compared as Double. From 5 to 5 fails; from 1 to
        ' 10 passes.
        If tuItem And denItem Then
            If CType(txtTu.Text, Double) >= CType(txtDen.Text, Double) Then
                ErrorProvider1.SetError(txtTu, "Giá trị 1 phải nhỏ hơn giá trị 2!")
                ErrorProvider1.SetError(txtDen, "Giá trị 1 phải nhỏ hơn giá trị 2!")
                txtDen.Focus()
                ValidForm = False
            End If
        End If

    End Function

    ''' <summary>
    ''' True shows the browse buttons and hides Save/Cancel. False does the reverse for entry mode.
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
        cmbNam_hoc.Enabled = status
        txtHeSo.Enabled = status
        txtTu.Enabled = status
        txtDen.Enabled = status
    End Sub

    ''' <summary>
    ''' Rebinds to a freshly loaded table and returns to browse mode. It then repaints the controls
    ''' from the Value fields. Rebinding can raise SelectionChanged, which after Load refreshes
    ''' those fields from the new current row.
    ''' </summary>
    Private Sub ReloadDataGridView()
        DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, "", "", "").DefaultView

        VisibleCmd(True)
        EnableTextBox(False)
        DataGridViewDM.Enabled = True

        SetValueFromUI()
    End Sub

    ''' <summary>
    ''' Copies the current row into the Value fields and the controls. The numeric cells pass
    ''' through ToString and are converted implicitly to Double or Integer. If no row is current, it
    ''' shows a message and returns False.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        Dim row As DataGridViewRow = DataGridViewDM.CurrentRow
        If Not row Is Nothing Then

            ValueID = CType(row.Cells(FieldID).Value, Integer)
            ValueNamHoc = row.Cells(FieldNamHoc).Value.ToString
            ValueHeSo = row.Cells(FieldHeSo).Value.ToString
            ValueTu = row.Cells(FieldTu).Value.ToString
            ValueDen = row.Cells(FieldDen).Value.ToString
            SetValueFromUI()

            Return True
        Else
            Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function

    ''' <summary>
    ''' The parameters shadow the fields of the same names. A duplicate means the same year, from
    ''' and to values. The message is shown here, so callers only test the result.
    ''' </summary>
    Private Function CheckExist(ByVal ValueNamHoc As String, ByVal ValueTu As Integer, ByVal ValueDen As Integer) As Boolean
        If cls.CheckExist_TiengGiangHeSoTiet(TableName, FieldNamHoc, ValueNamHoc, FieldTu, ValueTu, FieldDen, ValueDen) Then
            Thongbao("Dữ liệu bị trùng!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub ShowCaption()
        Me.Text = Header
        LabelNamHoc.Text = HeadNamHoc
        LabelHeSo.Text = HeadHeSo
        LabelTu.Text = HeadTu
        LabelDen.Text = HeadDen

    End Sub

    ''' <summary>
    ''' The grid columns must be defined before ReloadDataGridView binds data, because binding fills
    ''' them through DataPropertyName.
    ''' </summary>
    Private Sub frmDM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            ShowCaption()
            FillComboNamhoc(cmbNam_hoc)

            FormatDataGridView()
            ReloadDataGridView()
            VisibleCmd(True)

            loaded = True

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Fills the whole form with a vertical gradient at 90 degrees from gBgColor1 to gBgColor2. A
    ''' new brush is created and disposed on each paint.
    ''' </summary>
    Private Sub frmDM_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim _objBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush( _
            New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(_objBrush, 0, 0, Me.Width, Me.Height)
        _objBrush.Dispose()
    End Sub

    ''' <summary>
    ''' The number boxes are cleared, but the year combo keeps its current text. Disabling the grid
    ''' stops a selection change from overwriting the Value fields during entry.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            EnableTextBox(True)
            VisibleCmd(False)
            DataGridViewDM.Enabled = False

            txtHeSo.Text = ""
            txtTu.Text = ""
            txtDen.Text = ""
            add = True
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Only the coefficient box stays enabled. Year, from and to are locked, so Save normally sees
    ''' an unchanged key and takes the plain-update branch.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            If Not CheckSelectedGridView() Then Exit Sub
            EnableTextBox(True)
            VisibleCmd(False)
            cmbNam_hoc.Enabled = False
            txtTu.Enabled = False
            txtDen.Enabled = False
            DataGridViewDM.Enabled = False

            edit = True
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Deletes by the ValueID of the current row, without a confirmation prompt. The grid reloads
    ''' only when CatalogueDelete returns True.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If CheckSelectedGridView() Then
                If cls.CatalogueDelete(TableName, FieldID, ValueID) Then
                    ReloadDataGridView()
                End If
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' The add path reads the controls before the duplicate check, so the check uses the values
    ''' just typed.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try

            If Not ValidForm() Then Exit Sub


            If add Then
                GetValueFromUI()
                If Not CheckExist(ValueNamHoc, ValueTu, ValueDen) Then
                    cls.CatalogueInsert(TableName, FieldNamHoc, ValueNamHoc, FieldHeSo, ValueHeSo, FieldTu, ValueTu, FieldDen, ValueDen)
                    ReloadDataGridView()
                    add = False
                End If
            ElseIf edit Then
                ' Compares the stored key fields with the controls to find out whether year, from
                ' or to changed.
                If ValueNamHoc <> cmbNam_hoc.Text Or ValueTu.ToString <> txtTu.Text Or ValueDen.ToString <> txtDen.Text Then
                    'Check
                    If Not CheckExist(ValueNamHoc, ValueTu, ValueDen) Then
                        GetValueFromUI()
                        cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldNamHoc, ValueNamHoc, FieldHeSo, ValueHeSo, FieldTu, ValueTu, FieldDen, ValueDen)
                        ReloadDataGridView()
                        edit = False
                    End If
                Else
                    ' When the key is unchanged, the update skips the duplicate check, because the
                    ' record keeps its own key. For example, changing the coefficient from 1.2 to
                    ' 1.5 for the same year and range 1–10 lands here.
                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldNamHoc, ValueNamHoc, FieldHeSo, ValueHeSo, FieldTu, ValueTu, FieldDen, ValueDen)
                    ReloadDataGridView()
                    edit = False

                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Reloading discards whatever was typed. The controls are refilled from the Value fields of
    ''' the last selected row.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ReloadDataGridView()
        edit = False
        add = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keeps the Value fields and controls in step with the current row while browsing. The grid is
    ''' disabled during entry, so this cannot overwrite values mid-edit.
    ''' </summary>
    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewDM.SelectionChanged
        ' Skipped until Load has finished, and while no row is current (rebinding raises it then).
        If Not loaded OrElse DataGridViewDM.CurrentRow Is Nothing Then Exit Sub
        CheckSelectedGridView()

    End Sub
End Class
End Namespace
