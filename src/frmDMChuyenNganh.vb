' Edits one catalogue table on a single form, using a grid and input controls; each record has a
' code, a name, an English name and a parent ID chosen from a second table. Load fills the parent
' combo, binds the grid, then sets loaded, which gates every sync between the Value fields and the
' controls. Selecting a row copies it into the Value fields and controls. Add or Edit disables the
' grid and swaps the command buttons until Save or Cancel, and the shared add and edit flags
' decide whether Save inserts or updates. Data access goes through clsDanh_muc, and each
' successful write reloads the whole grid.
Imports GarviLin.UniLibrary
Namespace GarviLin.Catalogue
Public Class frmDMChuyenNganh
    Private Const Header As String = "Danh Mục Chuyên Ngành"
    Private Const TableName As String = "svChuyenNganh"
    Private Const TableParentName As String = "svNganh"
    ''' <summary>
    ''' Column names used both to read grid cells and to build insert, update and delete calls, so
    ''' they must match the bound table's columns exactly.
    ''' </summary>
    Private Const FieldID As String = "Id_chuyen_nganh"
    Private Const FieldMa As String = "Ma_chuyen_nganh"
    Private Const FieldTen As String = "Chuyen_nganh"
    Private Const FieldTenEn As String = "Chuyen_nganh_en"
    Private Const FieldParentID As String = "ID_nganh"
    Private Const HeadMa As String = "Mã chuyên ngành"
    Private Const HeadTen As String = "Tên chuyên ngành"
    Private Const HeadTenEn As String = "Tên tiếng anh"
    Private Const HeadParent As String = "Ngành đào tạo"
    ''' <summary>
    ''' Save reads these flags to choose insert or update. Only one is set at a time because Add and
    ''' Edit are hidden once either is pressed, and Cancel clears both.
    ''' </summary>
    Private add As Boolean = False
    Private edit As Boolean = False
    ''' <summary>
    ''' Stays False until Load finishes, so SetValueFromUI and GetValueFromUI do nothing while the
    ''' form is still being built.
    ''' </summary>
    Private loaded As Boolean = False
    Private cls As New clsDanh_muc
    Private CurrentID As String = ""
    Private Index As Integer = -1
    ''' <summary>
    ''' The last selected row, or the values just read from the controls. Edit and Delete act on
    ''' ValueID, and Save compares ValueMa with the text box to detect a code change.
    ''' </summary>
    Private ValueID As Integer = 0
    Private ValueMa As String = ""
    Private ValueTen As String = ""
    Private ValueTenEn As String = ""
    Private ValueParentID As Integer = 0
    Private frmParrent As New frmDMNganhDaoTao

#Region "Private Sub and Functions"
    Private Sub FormatDataGridView()

        SetUpDataGridView(DataGridViewDM)
        DataGridViewDM.AllowUserToOrderColumns = False
        DataGridViewDM.AllowUserToAddRows = False
    End Sub
    ''' <summary>
    ''' Copies the Value fields into the controls, which is the reverse of what the name suggests.
    ''' Setting SelectedValue picks the combo entry whose ID matches ValueParentID.
    ''' </summary>
    Private Sub SetValueFromUI()
        If Not loaded Then Return
        txtMa.Text = ValueMa
        txtTen.Text = ValueTen
        txtTenEn.Text = ValueTenEn
        cmbParentsID.SelectedValue = ValueParentID
    End Sub
    Private Sub GetValueFromUI()
        If Not loaded Then Return
        ValueMa = txtMa.Text
        ValueTen = txtTen.Text
        ValueTenEn = txtTenEn.Text
        ' CInt fails if no parent is selected, but Save calls ValidForm first, and that rejects an
        ' empty combo.
        ValueParentID = CInt(cmbParentsID.SelectedValue)
    End Sub

    ''' <summary>
    ''' Every check runs, so all failing controls get an error mark. Focus ends on the last failing
    ''' control in check order, so the combo takes focus over the text boxes.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim ErrorString As String = ""
        Dim Valid As Boolean = True
        ErrorProvider1.Dispose()
        If txtMa.Text = "" Then
            ErrorProvider1.SetError(txtMa, "Bạn phải nhập mã!")
            txtMa.Focus()
            Valid = False
        End If

        If txtTen.Text = "" Then
            ErrorProvider1.SetError(txtTen, "Bạn phải nhập tên!")
            txtTen.Focus()
            Valid = False
        End If

        If txtMa.Text.Length > 50 Then
            ErrorProvider1.SetError(txtMa, "Mã quá dài, chỉ được nhập " & 50 & " ký tự!")
            txtMa.Focus()
            Valid = False
        End If

        If cmbParentsID.Text = "" Then
            ErrorProvider1.SetError(cmbParentsID, "Bạn phải nhập ngành!")
            cmbParentsID.Focus()
            Valid = False
        End If

        Return Valid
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
        txtTenEn.Enabled = status
        cmbParentsID.Enabled = status
    End Sub

    ''' <summary>
    ''' Rebinds the grid to a fresh load of the table, shows the row count from the DataView, and
    ''' returns the form to view mode with buttons reset and inputs disabled.
    ''' </summary>
    Private Sub ReloadDataGridView()
        DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, "", "", "").DefaultView
        txtTong_so.Text = DataGridViewDM.DataSource.Count
        VisibleCmd(True)
        EnableTextBox(False)
        DataGridViewDM.Enabled = True
        SetValueFromUI()
    End Sub

    Private Function CheckSelectedGridView() As Boolean
        With DataGridViewDM
            ' CurrentRow is Nothing when the grid is empty, which sends the user to the message
            ' branch.
            Dim r As DataGridViewRow = .CurrentRow
            If Not r Is Nothing Then
                ValueID = CInt(r.Cells(FieldID).Value)
                ' ToString on a DBNull cell gives an empty string, so blank text columns load as
                ' empty text. The CInt reads above and below have no such fallback.
                ValueMa = r.Cells(FieldMa).Value.ToString
                ValueTen = r.Cells(FieldTen).Value.ToString
                ValueTenEn = r.Cells(FieldTenEn).Value.ToString
                ValueParentID = CInt(r.Cells(FieldParentID).Value)
                SetValueFromUI()
                Return True
            Else
                Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            End If
        End With
    End Function

    Private Function CheckExist(ByVal Ma As String) As Boolean
        If cls.CheckExist_Ma(TableName, FieldMa, Ma) = True Then
            Thongbao("""" & Ma & """ đã tồn tại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns True if any row in svLop or svChuongTrinhDaoTao still points at this ID. Delete is
    ''' refused in that case, so dependent records are never orphaned.
    ''' </summary>
    Private Function Check_delete(ByVal IDChuyenNganh As Integer) As Boolean
        Dim strSQL As String = ""
        Dim Check As Boolean = False
        strSQL = "Select * from svLop where ID_chuyen_nganh = " + IDChuyenNganh.ToString
        Dim val As New clsDanh_muc

        Dim dt As New DataTable
        dt = val.CatalogueLoad_STR(strSQL)
        If dt.Rows.Count > 0 Then
            Check = True
        End If
        strSQL = "Select * from svChuongTrinhDaoTao where ID_chuyen_nganh = " + IDChuyenNganh.ToString
        dt = val.CatalogueLoad_STR(strSQL)
        If dt.Rows.Count > 0 Then
            Check = True
        End If
        Return Check
    End Function

    ''' <summary>
    ''' Builds a two-column ID/Ten table from the parent table's first three columns. For example, a
    ''' parent row (4, "A1", "X") becomes ID 4 with the text "(A1) X".
    ''' </summary>
    Private Sub FillComboBox()
        Dim dtTemp As DataTable = cls.CatalogueLoad(TableParentName, "", "", "")

        Dim dt As New DataTable
        dt.Columns.Add("ID", GetType(Integer))
        dt.Columns.Add("Ten", GetType(String))
        For i As Integer = 0 To dtTemp.Rows.Count - 1
            Dim r As DataRow = dt.NewRow
            r!ID = dtTemp.Rows(i)(0)
            r!Ten = "(" & dtTemp.Rows(i)(1) & ") " & dtTemp.Rows(i)(2)
            dt.Rows.Add(r)
        Next

        FillCombo(cmbParentsID, dt)
    End Sub
#End Region

#Region "Handles"
    Private Sub ShowCaption()
    End Sub
    Private Sub frmDM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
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
    Private Sub frmDM_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' A 90-degree angle runs the gradient vertically across the whole client area, from
        ' gBgColor1 at the top to gBgColor2 at the bottom.
        Dim gradientBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New System.Drawing.Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(gradientBrush, 0, 0, Me.Width, Me.Height)
        gradientBrush.Dispose()
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            ' The combo keeps its current selection, so a new record defaults to the parent of the
            ' last viewed row.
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

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try

            ' This call also refreshes the Value fields from the current row, so ValueID and
            ' ValueMa are current before editing starts.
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
                ' A row is deleted only if no dependent records exist. If CatalogueDelete returns
                ' False, the grid is left unreloaded.
                If Check_delete(ValueID) = False Then
                    If cls.CatalogueDelete(TableName, FieldID, ValueID) = True Then
                        ReloadDataGridView()
                    Else
                        Exit Sub
                    End If
                Else
                    Thongbao("Bạn không được phép xóa ngành này!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If ValidForm() = False Then Exit Sub
            If add Then
                'Them moi
                GetValueFromUI()
                If CheckExist(ValueMa) = True Then Exit Sub

                cls.CatalogueInsert(TableName, FieldMa, ValueMa, FieldTen, ValueTen, FieldTenEn, ValueTenEn, FieldParentID, ValueParentID)
                ReloadDataGridView()
                add = False
            ElseIf edit Then
                'Chinh sua
                If ValueMa <> txtMa.Text Then
                    If CheckExist(txtMa.Text) = True Then Exit Sub
                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, FieldTenEn, ValueTenEn, FieldParentID, ValueParentID)
                    ReloadDataGridView()
                    edit = False
                Else
                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, FieldTenEn, ValueTenEn, FieldParentID, ValueParentID)
                    ReloadDataGridView()
                    edit = False
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Reloading restores view mode and puts the last selected row's values back into the
        ' controls, discarding any typed changes.
        ReloadDataGridView()
        edit = False
        add = False
    End Sub
    Private Sub cmdExport_Click(sender As Object, e As EventArgs) Handles cmdExport.Click
        Try
            If DataGridViewDM.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim Exp As New ExportToExcel
            ' Exports the grid's current contents through the ExportToExcel helper, using Times
            ' New Roman at size 12.
            Exp.ExportFromDataGridViewToExcel(DataGridViewDM, Nothing, 1, 1, "Times New Roman", 12, "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmbParentsID_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmbParentsID.MouseDoubleClick
        If Not loaded Then Return
        ' Opens the parent-catalogue form modally. The same instance is reused on every
        ' double-click. The combo is then refilled so parents added there become selectable at
        ' once.
        frmParrent.ShowDialog()
        FillComboBox()
    End Sub

    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewDM.SelectionChanged
        ' Skipped until Load has finished, and while no row is current (rebinding raises it then).
        If Not loaded OrElse DataGridViewDM.CurrentRow Is Nothing Then Return
        ' Keeps the Value fields and controls in step with the highlighted row, which Edit, Delete
        ' and Cancel all rely on.
        CheckSelectedGridView()
    End Sub
#End Region

End Class
End Namespace
