' Maintains the tkbTienGiangHeSoGiangDay catalogue, whose rows hold a coefficient for a Nam_hoc, a
' He and a Tu–Den range, through a grid plus an edit panel on one form. Load fills the combos,
' builds the grid columns and binds the grid to a join with svHe, and only then sets loaded, so
' that selection changes start copying the current row into the Value fields and controls. Add and
' Edit switch to editing mode and set the add or edit flag. Save validates, reads the controls
' back into the Value fields, checks for duplicates through clsDanh_muc, then inserts or updates
' and reloads. Cancel, Delete and every successful save return to browse mode through
' ReloadDataGridView.
Imports GarviLin.BLL
Namespace GarviLin.Catalogue
Public Class frmDMTienGiangHeSoGiangDay
    ''' <summary>
    ''' Mode flags read by cmdSave_Click to choose between insert and update; they are set by Add or
    ''' Edit and cleared by a successful save or by Cancel.
    ''' </summary>
    Dim add As Boolean = False
    Dim edit As Boolean = False
    ''' <summary>
    ''' Stays False until frmDM_Load has finished, so SelectionChanged raised while the grid is
    ''' being bound is ignored.
    ''' </summary>
    Dim loaded As Boolean = False
    Private Const Header As String = "Danh Mục Hệ Số Tiền Giảng Theo Giảng Dậy"

    ''' <summary>
    ''' Target table for the insert, update, delete and duplicate checks; the same name is written
    ''' out literally in the SELECT in ReloadDataGridView.
    ''' </summary>
    Private Const TableName As String = "tkbTienGiangHeSoGiangDay"
    Private Const TableParentName As String = "svHe"

    ''' <summary>
    ''' These names serve both as grid column names and as database column names, so
    ''' CheckSelectedGridView can read a cell by the same constant that is passed to clsDanh_muc.
    ''' </summary>
    Private Const FieldID As String = "ID_hs"
    Private Const FieldNamHoc As String = "Nam_hoc"
    Private Const FieldHe As String = "ID_he"
    Private Const FieldTu As String = "Tu_sv"
    Private Const FieldDen As String = "Den_sv"
    Private Const FieldHeSo As String = "He_so_sv"

    Private Const HeadNamHoc As String = "Năm học"
    Private Const HeadHe As String = "Hệ đào tạo"
    Private Const HeadTu As String = "Từ tiết"
    Private Const HeadDen As String = "Đến tiết"
    Private Const HeadHeSo As String = "Hệ số"

    ''' <summary>
    ''' Every database read and write on this form goes through this single clsDanh_muc instance.
    ''' </summary>
    Private cls As New clsDanh_muc()

    Private CurrentID As String = ""
    Private Index As Integer = -1

    ''' <summary>
    ''' Working copy of one record: filled from the current grid row by CheckSelectedGridView or
    ''' from the controls by GetValueFromUI, and pushed into the controls by SetValueFromUI.
    ''' </summary>
    Private ValueID As Integer = 0
    Private ValueNamHoc As String = ""
    Private ValueHe As Integer = 0
    Private ValueTu As Integer = 0
    Private ValueDen As Integer = 0
    Private ValueHeSo As Double = 0

    Private Sub FormatDataGridView()
        'Set format for datagrid
        SetUpDataGridView(DataGridViewDM)
        'Không cho phép sắp xếp
        DataGridViewDM.AllowUserToOrderColumns = False
        'không cho phép thêm dòng
        DataGridViewDM.AllowUserToAddRows = False

        ' The columns are created by hand with a DataPropertyName, so binding in
        ' ReloadDataGridView fills them by column name. The ID and ID_he columns stay hidden but
        ' must exist, because CheckSelectedGridView reads them by name.
        Dim dgc As New DataGridViewTextBoxColumn
        With dgc
            .Name = FieldID
            .DataPropertyName = FieldID
            .HeaderText = "id"
            .Width = 10
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
            .Visible = False
        End With
        DataGridViewDM.Columns.Add(dgc)

        Dim dgc1 As New DataGridViewTextBoxColumn
        With dgc1
            .Name = FieldNamHoc
            .DataPropertyName = FieldNamHoc
            .HeaderText = HeadNamHoc
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(dgc1)

        Dim dgc01 As New DataGridViewTextBoxColumn
        With dgc01
            .Name = "Ten_he"
            .DataPropertyName = "Ten_he"
            .HeaderText = HeadHe
            .Width = 250
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(dgc01)

        Dim dgc2 As New DataGridViewTextBoxColumn
        With dgc2
            .Name = FieldTu
            .DataPropertyName = FieldTu
            .HeaderText = HeadTu
            .Width = 50
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(dgc2)

        Dim dgc3 As New DataGridViewTextBoxColumn
        With dgc3
            .Name = FieldDen
            .DataPropertyName = FieldDen
            .HeaderText = HeadDen
            .Width = 50
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(dgc3)

        Dim dgc4 As New DataGridViewTextBoxColumn
        With dgc4
            .Name = FieldHeSo
            .DataPropertyName = FieldHeSo
            .HeaderText = HeadHeSo
            .Width = 50
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(dgc4)

        Dim dgc5 As New DataGridViewTextBoxColumn
        With dgc5
            .Name = FieldHe
            .DataPropertyName = FieldHe
            .HeaderText = HeadHe
            .Width = 200
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
            .Visible = False
        End With
        DataGridViewDM.Columns.Add(dgc5)
    End Sub
    ''' <summary>
    ''' Copies the Value fields into the controls, with numbers turned into text implicitly. CmbHe
    ''' is selected by ID, so FillComboBox must run before this.
    ''' </summary>
    Private Sub SetValueFromUI()
        cmbNam_hoc.Text = ValueNamHoc
        CmbHe.SelectedValue = ValueHe
        txtHeSo.Text = ValueHeSo
        txtTu.Text = ValueTu
        txtDen.Text = ValueDen
    End Sub
    ''' <summary>
    ''' Reverse of SetValueFromUI. CInt and CDbl throw on empty or non-numeric text, so ValidForm
    ''' must pass first.
    ''' </summary>
    Private Sub GetValueFromUI()
        ValueNamHoc = cmbNam_hoc.Text
        ValueHe = CInt(CmbHe.SelectedValue)
        ValueHeSo = CDbl(txtHeSo.Text)
        ValueTu = CInt(txtTu.Text)
        ValueDen = CInt(txtDen.Text)
    End Sub
    ''' <summary>
    ''' Runs every check instead of stopping at the first failure, so each bad control gets its own
    ''' error icon; focus ends on the last control that failed.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim bOK As Boolean
        Dim msg As String = ""
        bOK = True
        'Kiểm tra người dùng đã nhập thông tin đầy đủ hay chưa? 
        ErrorProvider1.Dispose()

        If cmbNam_hoc.Text = "" Then
            ErrorProvider1.SetError(cmbNam_hoc, "Bạn phải nhập dữ liệu!")
            cmbNam_hoc.Focus()
            bOK = False
        End If
        If CmbHe.Text = "" Then
            ErrorProvider1.SetError(CmbHe, "Bạn phải nhập dữ liệu!")
            CmbHe.Focus()
            bOK = False
        End If
        If txtTu.Text = "" Then
            ErrorProvider1.SetError(txtTu, "Bạn phải nhập dữ liệu!")
            txtTu.Focus()
            bOK = False
        End If
        If txtDen.Text = "" Then
            ErrorProvider1.SetError(txtDen, "Bạn phải nhập dữ liệu!")
            txtDen.Focus()
            bOK = False
        End If
        If txtHeSo.Text = "" Then
            ErrorProvider1.SetError(txtHeSo, "Bạn phải nhập dữ liệu!")
            txtHeSo.Focus()
            bOK = False
        End If
        ' Caps Tu and Den at three characters, so "999" passes and "1000" is rejected.
        If txtTu.Text.Length > 3 Then
            ErrorProvider1.SetError(txtTu, "Không được nhập quá " & 3 & " ký tự!")
            txtTu.Focus()
            bOK = False
        End If
        If txtDen.Text.Length > 3 Then
            ErrorProvider1.SetError(txtDen, "Không được nhập quá " & 3 & " ký tự!")
            txtDen.Focus()
            bOK = False
        End If
        'Kiểm tra dữ liệu người dùng nhập vào có hợp lệ không?
        If txtHeSo.Text.Length > 0 Then
            If IsNumeric(txtHeSo.Text) = False Then
                ErrorProvider1.SetError(txtHeSo, "Phải nhập số!")
                txtHeSo.Focus()
                bOK = False
            End If
        End If
        Dim tuOK, denOK As Boolean
        tuOK = False
        denOK = False
        If txtTu.Text.Length > 0 AndAlso IsNumeric(txtTu.Text) = False Then
            ErrorProvider1.SetError(txtTu, "Phải nhập số!")
            txtTu.Focus()
            bOK = False
        Else
            tuOK = True
        End If
        If txtDen.Text.Length > 0 AndAlso IsNumeric(txtDen.Text) = False Then
            ErrorProvider1.SetError(txtDen, "Phải nhập số!")
            txtDen.Focus()
            bOK = False
        Else
            denOK = True
        End If
        ' Enforces a strictly increasing range: Tu 5 with Den 10 passes, while Tu 10 with Den 10
        ' fails and marks both boxes.
        If tuOK And denOK Then
            If CDbl(txtTu.Text) >= CDbl(txtDen.Text) Then
                ErrorProvider1.SetError(txtTu, "Giá trị 1 phải nhỏ hơn giá trị 2!")
                ErrorProvider1.SetError(txtDen, "Giá trị 1 phải nhỏ hơn giá trị 2!")
                txtDen.Focus()
                bOK = False
            End If
        End If

        Return bOK
    End Function
    ''' <summary>
    ''' True shows the browse buttons (Add, Edit, Delete, Close); False shows only Save and Cancel.
    ''' Exactly one of the two groups is visible at any time.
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
        CmbHe.Enabled = status
        txtHeSo.Enabled = status
        txtTu.Enabled = status
        txtDen.Enabled = status
    End Sub

    ''' <summary>
    ''' Rebinds the grid and puts the form back into browse mode with the inputs locked. The inner
    ''' join leaves out any row whose id_he has no match in svHe.
    ''' </summary>
    Private Sub ReloadDataGridView()
        Dim sql As String = "SELECT a.*,b.Ten_he FROM tkbTienGiangHeSoGiangDay a INNER JOIN svHe b ON a.id_he=b.id_he"
        DataGridViewDM.DataSource = cls.CatalogueLoadSQL(sql).DefaultView
        VisibleCmd(True)
        EnableTextBox(False)
        DataGridViewDM.Enabled = True

        ' Redisplays whatever the Value fields hold, which after a save is the record just
        ' written, and after Cancel is the last selected row.
        SetValueFromUI()
    End Sub

    ''' <summary>
    ''' Loads the current grid row into the Value fields and the controls. It returns False, after
    ''' telling the user, when no row is current.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        Dim row As DataGridViewRow = DataGridViewDM.CurrentRow
        If Not row Is Nothing Then
            ValueID = CInt(row.Cells(FieldID).Value)
            ValueNamHoc = row.Cells(FieldNamHoc).Value.ToString
            ' Prefixing "0" turns an empty cell into 0 instead of raising an error, and "7"
            ' becomes "07", which is still 7.
            ValueHe = CInt("0" & row.Cells(FieldHe).Value.ToString)
            ValueHeSo = CDbl(row.Cells(FieldHeSo).Value.ToString)
            ValueTu = CInt(row.Cells(FieldTu).Value.ToString)
            ValueDen = CInt(row.Cells(FieldDen).Value.ToString)

            SetValueFromUI()
            Return True
        Else
            Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns True and shows the duplicate message when the data layer reports a matching row.
    ''' Nam_hoc, Tu and Den come from the parameters, but He is taken from the ValueHe field.
    ''' </summary>
    Private Function CheckExist(ByVal ValueNamHoc As String, ByVal ValueTu As Integer, ByVal ValueDen As Integer) As Boolean
        If cls.CheckExist_TiengGiangHeSoGiangDay(TableName, FieldNamHoc, ValueNamHoc, FieldHe, ValueHe, FieldTu, ValueTu, FieldDen, ValueDen) = True Then
            Thongbao("Dữ liệu bị trùng!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Projects svHe into a two-column ID/Ten table for FillCombo. The IDs are what
    ''' CmbHe.SelectedValue later yields in GetValueFromUI and accepts in SetValueFromUI.
    ''' </summary>
    Private Sub FillComboBox()
        Dim Table As DataTable = cls.CatalogueLoad(TableParentName, "", "", "")
        Dim NewTable As New DataTable
        NewTable.Columns.Add("ID", GetType(Integer))
        NewTable.Columns.Add("Ten", GetType(String))

        For i As Integer = 0 To Table.Rows.Count - 1
            Dim NewRow As DataRow
            NewRow = NewTable.NewRow

            NewRow("ID") = Table.Rows(i).Item(FieldHe)
            NewRow("Ten") = Table.Rows(i).Item("Ten_he")
            NewTable.Rows.Add(NewRow)
        Next i

        FillCombo(CmbHe, NewTable)

        FillComboNamhoc(cmbNam_hoc)
    End Sub
    Private Sub ShowCaption()
        Me.Text = Header
        LabelNamHoc.Text = HeadNamHoc
        LabelHe.Text = HeadHe
        LabelHeSo.Text = HeadHeSo
        LabelTu.Text = HeadTu
        LabelDen.Text = HeadDen
    End Sub
    ''' <summary>
    ''' Order matters here: the combos are filled before ReloadDataGridView sets
    ''' CmbHe.SelectedValue, and the columns are built before binding. loaded is set last so that
    ''' selection events raised during binding are skipped.
    ''' </summary>
    Private Sub frmDM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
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
        ' Paints a vertical gradient, at an angle of 90 degrees, from gBgColor1 to gBgColor2 over
        ' the whole form; the brush is disposed after each paint.
        Dim myBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), _
        gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(myBrush, 0, 0, Me.Width, Me.Height)
        myBrush.Dispose()
    End Sub
    ''' <summary>
    ''' Enters insert mode. The number boxes are cleared, but the two combos keep their last values
    ''' as defaults. Disabling the grid stops a selection change from overwriting the inputs.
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
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' Refreshes the Value fields from the current row, so ValueID points at the record to
            ' be updated.
            If Not CheckSelectedGridView() Then Exit Sub

            EnableTextBox(True)

            VisibleCmd(False)

            ' In edit mode only txtHeSo stays enabled; Nam_hoc, He, Tu and Den are locked.
            cmbNam_hoc.Enabled = False
            CmbHe.Enabled = False
            txtTu.Enabled = False
            txtDen.Enabled = False
            DataGridViewDM.Enabled = False
            edit = True
        Catch ex As Exception
        End Try
    End Sub


    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If CheckSelectedGridView() = False Then Exit Sub
            ' Deletes by the ID of the current row and reloads only when CatalogueDelete reports
            ' success.
            If cls.CatalogueDelete(TableName, FieldID, ValueID) = True Then
                ReloadDataGridView()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Validation must come first. GetValueFromUI converts with CInt and CDbl, which throw
            ' on empty or non-numeric text, and any exception here is shown in a message, leaving Save and
            ' Cancel showing.
            If ValidForm() = False Then Exit Sub
            If add = True Then
                ' Reads the controls before the duplicate check, so the check and the insert use
                ' the values just entered. On a duplicate the add flag stays set and the form
                ' stays in editing mode.
                GetValueFromUI()

                If CheckExist(ValueNamHoc, ValueTu, ValueDen) = False Then
                    cls.CatalogueInsert(TableName, FieldNamHoc, ValueNamHoc, FieldHe, ValueHe, FieldHeSo, ValueHeSo, FieldTu, ValueTu, FieldDen, ValueDen)
                    ReloadDataGridView()
                    add = False
                End If

            ElseIf edit = True Then
                ' Compares the stored values with the text in the locked controls; for example,
                ' ValueTu 5 and txtTu "5" count as unchanged. When nothing differs, the update
                ' runs without a duplicate check.
                If ValueNamHoc <> cmbNam_hoc.Text Or ValueTu.ToString <> txtTu.Text Or ValueDen.ToString <> txtDen.Text Then
                    If CheckExist(ValueNamHoc, ValueTu, ValueDen) = False Then
                        GetValueFromUI()
                        cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldNamHoc, ValueNamHoc, FieldHe, ValueHe, FieldHeSo, ValueHeSo, FieldTu, ValueTu, FieldDen, ValueDen)
                        ReloadDataGridView()
                        edit = False
                    End If
                Else
                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldNamHoc, ValueNamHoc, FieldHe, ValueHe, FieldHeSo, ValueHeSo, FieldTu, ValueTu, FieldDen, ValueDen)
                    ReloadDataGridView()
                    edit = False
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    ''' <summary>
    ''' Discards the edit. Reloading restores browse mode and refills the controls from the Value
    ''' fields, and both mode flags are cleared.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ReloadDataGridView()
        edit = False
        add = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewDM.SelectionChanged
        ' Setting DataSource during Load raises SelectionChanged. Skipping it until Load completes
        ' avoids reading rows, or showing the no-selection message, before the form is ready.
        ' Rebinding later raises it while no row is current; that is skipped as well.
        If Not loaded OrElse DataGridViewDM.CurrentRow Is Nothing Then Exit Sub
        ' Keeps the Value fields and controls in step with the highlighted row, so Edit and Delete
        ' act on the row the user sees.
        CheckSelectedGridView()
    End Sub
End Class
End Namespace
