' Provides an editor for the allowance-type catalogue table hrLoaiPhuCap, which holds a code, a
' name, a coefficient and three yes/no flags. A grid is bound to rows loaded through clsDanh_muc,
' and the Value* fields act as a buffer between that grid, the input controls and the insert,
' update and delete calls. Selecting a row copies its cells into the buffer and then into the
' controls. Add and Edit switch the form into input mode, and Save validates the controls, reads
' them back into the buffer, writes to the table and reloads. FormatDataGridView must run before
' any binding, because rows are read by the column names it creates.
Imports GarviLin.Catalogue.mdlCommon
Imports GarviLin.Catalogue.mdlMsg

Namespace GarviLin.Catalogue
Public Class frmDMLoaiPhuCap

    ''' <summary>
    ''' Mark which input mode Save should handle. Add sets add and Edit sets edit. A successful save
    ''' or Cancel clears them; a rejected duplicate code leaves the flag set so the user can correct
    ''' the code and save again.
    ''' </summary>
    Dim add As Boolean = False
    Dim edit As Boolean = False
    ''' <summary>
    ''' Set only after every load step succeeds. If loading throws, it stays False and
    ''' SelectionChanged never reads rows.
    ''' </summary>
    Dim loaded As Boolean = False 'Xác định Form load xong chưa!?
    ''' <summary>
    ''' Each Field* name is used three ways: as the grid column Name, as its DataPropertyName, and
    ''' as the database field name passed to clsDanh_muc. A single change here therefore affects
    ''' binding, cell lookup and the data calls together.
    ''' </summary>
    Const Header = "Danh mục loại phụ cấp"
    Const TableName = "hrLoaiPhuCap"
    Const FieldID = "ID_loai_phu_cap"
    Const FieldMa = "Ma_phu_cap"
    Const FieldTen = "Ten_phu_cap"
    Const FieldHeSo = "He_so_phu_cap"
    Const FieldChucVu = "Chuc_vu"
    Const FieldUuDai = "Uu_dai"
    Const FieldTrachNhiem = "Trach_nhiem"
    ''' <summary>
    ''' Label captions applied by ShowCaption. The *Grid constants are column header texts.
    ''' </summary>
    Const HeadMa = "Mã loại phụ cấp:"
    Const HeadTen = "Tên loại phụ cấp:"
    Const HeadHeSo = "Hệ số phụ cấp:"
    Const HeadMaGrid = "Mã loại phụ cấp"
    Const HeadTenGrid = "Tên loại phụ cấp"
    Const HeadHeSoGrid = "Hệ số phụ cấp"
    Const HeadChucVuGrid = "Phụ cấp chức vụ"
    Const HeadUuDaiGrid = "Phụ cấp ưu đãi"
    Const HeadTrachNhiemGrid = "Phụ cấp trách nhiệm"

    ''' <summary>
    ''' Data-access object used for loading, the duplicate-code check, insert, update and
    ''' delete-with-relationship.
    ''' </summary>
    Dim cls As New clsDanh_muc
    Dim CurrentID As String = ""
    Dim Index As Integer = -1
    ''' <summary>
    ''' The buffer is filled from the current grid row by CheckSelectedGridView or from the controls
    ''' by GetValueFromUI, and it is shown by SetValueFromUI. ValueID only ever comes from a grid
    ''' row and is what update and delete use as the key.
    ''' </summary>
    Dim ValueID As String = "", ValueMa As String = "", ValueTen As String = ""
    Dim ValueHeSo As Double = 0
    Dim ValueChucVu, ValueUuDai, ValueTrachNhiem As Boolean

#Region "Function/Sub"
    ''' <summary>
    ''' FormatDataGridView: Định dạng DataGridView
    ''' DataPropertyName: Tên dữ liệu sẽ load lên datagridview
    ''' HeaderText: Tên cột gridview
    ''' Width: Chiều rộng cột (px)
    ''' Alignment.MiddleCenter: canh giữa, giữa
    ''' Alignment.MiddleLeft: canh giữa, trái
    ''' Alignment.MiddleRight: canh giữa, phải
    ''' Alignment.TopCenter: canh trên, giữa
    ''' Alignment.TopLeft: canh trên, trái
    ''' Alignment.TopRight: canh trên, phải
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FormatDataGridView()
        ' Columns are added by hand, and each DataPropertyName matches a field of the loaded table
        ' so that binding fills them. The ID column is hidden but still bound, so
        ' CheckSelectedGridView can read ValueID from it.
        Dim TextCol As DataGridViewColumn
        mdlCommon.SetUpDataGridView(DataGridViewDM)
        DataGridViewDM.AllowUserToOrderColumns = False
        ' With no placeholder new row, CurrentRow is always a real data row when it is not
        ' Nothing.
        DataGridViewDM.AllowUserToAddRows = False
        '########### ĐỊNH DẠNG GRIDVIEW #############
        TextCol = New DataGridViewTextBoxColumn
        With TextCol
            .Name = FieldID
            .DataPropertyName = FieldID
            .HeaderText = "id"
            .Width = 10
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
            .Visible = False
        End With
        DataGridViewDM.Columns.Add(TextCol)
        '------------------------------------------
        TextCol = New DataGridViewTextBoxColumn
        With TextCol
            .Name = FieldMa
            .DataPropertyName = FieldMa
            .HeaderText = HeadMaGrid
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(TextCol)
        '------------------------------------------
        TextCol = New DataGridViewTextBoxColumn
        With TextCol
            .Name = FieldTen
            .DataPropertyName = FieldTen
            .HeaderText = HeadTenGrid
            .Width = 300
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(TextCol)
        '------------------------------------------
        TextCol = New DataGridViewTextBoxColumn
        With TextCol
            .Name = FieldHeSo
            .DataPropertyName = FieldHeSo
            .HeaderText = HeadHeSoGrid
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(TextCol)
        '------------------------------------------
        Dim CheckCol As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn()
        With CheckCol
            .Name = FieldChucVu
            .DataPropertyName = FieldChucVu
            .HeaderText = "Chức vụ"
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(CheckCol)
        '------------------------------------------
        CheckCol = New DataGridViewCheckBoxColumn()
        With CheckCol
            .Name = FieldUuDai
            .DataPropertyName = FieldUuDai
            .HeaderText = "Ưu đãi"
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(CheckCol)
        '------------------------------------------
        CheckCol = New DataGridViewCheckBoxColumn()
        With CheckCol
            .Name = FieldTrachNhiem
            .DataPropertyName = FieldTrachNhiem
            .HeaderText = "Trách nhiệm"
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(CheckCol)
    End Sub

    ''' <summary>
    ''' Writes the buffer into the controls: the code goes to txtLuongCoBan, the name to txtTuNgay
    ''' and the coefficient to txtDenNgay. For example, a ValueHeSo of 0 shows an empty box rather
    ''' than "0".
    ''' </summary>
    Private Sub SetValueFromUI()
        txtLuongCoBan.Text = ValueMa
        txtTuNgay.Text = ValueTen
        'Nếu giá trị lấy lên là ""= 0 thì sẽ lỗi, vì 0=""--->True!!!
        If ValueHeSo > 0 Then txtDenNgay.Text = ValueHeSo Else txtDenNgay.Text = ""
        chkChuc_vu.Checked = ValueChucVu
        chkUu_dai.Checked = ValueUuDai
        chkTrach_nhiem.Checked = ValueTrachNhiem
    End Sub

    ''' <summary>
    ''' The reverse of SetValueFromUI: it reads the controls into the buffer, which Save then passes
    ''' to the insert or update call.
    ''' </summary>
    Private Sub GetValueFromUI()
        ValueMa = txtLuongCoBan.Text
        ValueTen = txtTuNgay.Text
        ' CDbl throws on non-numeric text, so ValidForm must run before this. An empty, zero or
        ' negative coefficient is saved as 0.
        If txtDenNgay.Text.Trim <> "" AndAlso CDbl(txtDenNgay.Text.Trim) > 0 Then ValueHeSo = txtDenNgay.Text.Trim Else ValueHeSo = 0
        ValueChucVu = chkChuc_vu.Checked
        ValueUuDai = chkUu_dai.Checked
        ValueTrachNhiem = chkTrach_nhiem.Checked
    End Sub

    ''' <summary>
    ''' All three checks run rather than stopping at the first failure, so every failing control
    ''' gets its error mark and the result is False if any fails. The code and the name must be
    ''' non-empty, compared exactly, so a lone space passes. The coefficient may be blank but must
    ''' otherwise be numeric after trimming.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim strError As String = ""
        ValidForm = True
        '------Kiểm tra dữ liệu nhập------
        ErrorProvider1.Dispose()
        If txtLuongCoBan.Text = "" Then
            ErrorProvider1.SetError(txtLuongCoBan, "Bạn phải nhập dữ liệu!")
            txtLuongCoBan.Focus()
            ValidForm = False
        End If
        If txtTuNgay.Text = "" Then
            ErrorProvider1.SetError(txtTuNgay, "Bạn phải nhập dữ liệu!")
            txtTuNgay.Focus()
            ValidForm = False
        End If
        If txtDenNgay.Text <> "" AndAlso Not IsNumeric(txtDenNgay.Text.Trim) Then
            ErrorProvider1.SetError(txtDenNgay, "Bạn phải hệ số là kiểu số!")
            txtTuNgay.Focus()
            ValidForm = False
        End If
    End Function

    ''' <summary>
    ''' True gives browse mode (Add, Edit, Delete and Close are shown), and False gives input mode
    ''' (only Save and Cancel are shown).
    ''' </summary>
    Private Sub VisibleCmd(ByVal status As Boolean)
        cmdAdd.Visible = status
        cmdEdit.Visible = status
        cmdDelete.Visible = status
        cmdClose.Visible = status

        cmdSave.Visible = Not status
        cmdCancel.Visible = Not status
    End Sub

    ''' <summary>
    ''' Toggles the code and name boxes.
    ''' </summary>
    Private Sub EnableTextBox(ByVal status As Boolean)
        txtLuongCoBan.Enabled = status
        txtTuNgay.Enabled = status
    End Sub

    ''' <summary>
    ''' Rebinds the grid to the DefaultView of a freshly loaded table, passing empty filter
    ''' arguments, and then returns the form to browse mode. During the first load, loaded is still
    ''' False, so the controls show the buffer's initial empty values.
    ''' </summary>
    Private Sub ReloadDataGridView()
        'Load dữ liệu từ table lên DataGridView
        DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, "", "", "").DefaultView
        ''Set lại trạng thái của các controls
        VisibleCmd(True)
        EnableTextBox(False)
        DataGridViewDM.Enabled = True

        'Lấy giá trị hiện tại của bản ghi từ DataGridView
        SetValueFromUI()
    End Sub

    ''' <summary>
    ''' Copies the current row's cells, looked up by column name, into the buffer and shows them.
    ''' Edit and Delete depend on this for ValueID, and Save uses the original ValueMa it sets here.
    ''' With no current row, it shows a message and returns False.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        Dim row As DataGridViewRow = DataGridViewDM.CurrentRow
        If Not row Is Nothing Then
            ValueID = row.Cells(FieldID).Value
            ValueMa = row.Cells(FieldMa).Value
            ValueTen = row.Cells(FieldTen).Value
            ValueHeSo = row.Cells(FieldHeSo).Value
            ValueChucVu = row.Cells(FieldChucVu).Value
            ValueHeSo = row.Cells(FieldHeSo).Value
            ValueUuDai = row.Cells(FieldUuDai).Value
            ValueTrachNhiem = row.Cells(FieldTrachNhiem).Value
            SetValueFromUI()
            Return True
        Else
            Call Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns True when the code is already present in the table and tells the user so. Callers
    ''' treat True as a reason to block the write.
    ''' </summary>
    Private Function CheckExist(ByVal Ma As String) As Boolean
        If cls.CheckExist_Ma(TableName, FieldMa, Ma) Then
            Call Thongbao("""" & Ma & """ đã tồn tại!", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub ShowCaption()
        Me.Text = Header
        LabelLuongCoBan.Text = HeadMa
        LabelTuNgay.Text = HeadTen
        LabelDenNgay.Text = HeadHeSo
    End Sub
#End Region

#Region "Form Events"
    ''' <summary>
    ''' Order matters: permissions, then captions, then columns, then binding, and only then loaded.
    ''' Any exception is shown as a message.
    ''' </summary>
    Private Sub frmDM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Check và set quyền
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
            'Hiển thị Caption
            ShowCaption()
            'Định dạng DatagridView
            FormatDataGridView()
            'Lấy dữ liệu lên DataGridView
            ReloadDataGridView()
            VisibleCmd(True)
            loaded = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the form with a vertical gradient (90 degrees) from gBgColor1 to gBgColor2 on every
    ''' paint. The brush is disposed each time.
    ''' </summary>
    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim LinearBrush As System.Drawing.Brush = _
        New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(LinearBrush, 0, 0, Me.Width, Me.Height)
        LinearBrush.Dispose()
    End Sub
#End Region

#Region "Control Events"
    ''' <summary>
    ''' Clears the code, name and flag controls and disables the grid, so no selection change can
    ''' overwrite the buffer while typing. Exceptions here are swallowed.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            EnableTextBox(True)
            VisibleCmd(False)
            DataGridViewDM.Enabled = False
            'Reset Value textbox to blank
            txtLuongCoBan.Text = ""
            txtTuNgay.Text = ""
            chkChuc_vu.Checked = False
            chkUu_dai.Checked = False
            chkTrach_nhiem.Checked = False
            add = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Nothing changes unless a row is selected. The selection loads ValueID and the original
    ''' ValueMa that Save compares against.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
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
                ' The related table name "hrPhuCap" is passed to the delete call, and the grid is
                ' reloaded only when that call returns True.
                If cls.CatalogueDelete_CheckRelationship(TableName, FieldID, ValueID, "hrPhuCap", "") Then ReloadDataGridView()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Nothing is read into the buffer until validation passes, so GetValueFromUI never
            ' sees non-numeric coefficient text.
            If ValidForm() = False Then Exit Sub

            If add Then
                GetValueFromUI()
                If Not CheckExist(ValueMa) Then
                    cls.CatalogueInsert(TableName, FieldMa, ValueMa, FieldTen, ValueTen, FieldHeSo, ValueHeSo, FieldChucVu, ValueChucVu, FieldUuDai, ValueUuDai, FieldTrachNhiem, ValueTrachNhiem)
                    ReloadDataGridView()
                    add = False
                End If
            ElseIf edit Then
                ' ValueMa still holds the row's original code here, because GetValueFromUI has not
                ' run yet. For example, if code "PC01" is left unchanged, the update runs with no
                ' existence check. If it is changed to "PC02" and "PC02" already exists, the user
                ' sees the message and stays in edit mode.
                If ValueMa <> txtLuongCoBan.Text Then
                    If Not CheckExist(txtLuongCoBan.Text) Then
                        'Get value from UI
                        GetValueFromUI()
                        'Call Update Command
                        cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, FieldHeSo, ValueHeSo, FieldChucVu, ValueChucVu, FieldUuDai, ValueUuDai, FieldTrachNhiem, ValueTrachNhiem)
                        ReloadDataGridView()
                        edit = False
                    End If
                Else
                    'Get value from UI
                    GetValueFromUI()
                    'Call Update Command
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, FieldHeSo, ValueHeSo, FieldChucVu, ValueChucVu, FieldUuDai, ValueUuDai, FieldTrachNhiem, ValueTrachNhiem)
                    ReloadDataGridView()
                    edit = False
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Reloading discards typed input and returns to browse mode before both flags are cleared.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ReloadDataGridView()
        edit = False
        add = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
#End Region

#Region "DataGridView Events"
    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewDM.SelectionChanged
        ' Before the form has loaded, the columns and Value fields are not ready.
        ' Rebinding later raises it while no row is current; that is skipped as well.
        If Not loaded OrElse DataGridViewDM.CurrentRow Is Nothing Then Exit Sub
        ' Keeps the buffer and controls in step with the row the user lands on. In input mode the
        ' grid is disabled, so typed values are not replaced.
        CheckSelectedGridView()
    End Sub
#End Region

End Class
End Namespace
