' Shows every record of the svNganh table in a grid and lets the user add, edit, delete and export
' them. Selecting a row copies its values into the Value fields and the text boxes. Add and Edit
' switch the form into editing mode and set a flag; Save reads that flag to choose insert or
' update, and the reload that follows returns the form to browsing. Delete is refused while any
' svChuyenNganh row still references the selected ID.
Namespace GarviLin.Catalogue
Public Class frmDMNganhDaoTao

#Region "Members"
    ''' <summary>
    ''' Mode flags set by Add and Edit and read by Save to choose insert or update; a successful
    ''' save clears the flag it used, and Cancel clears both.
    ''' </summary>
    Private [add] As Boolean = False
    Private edit As Boolean = False
    ''' <summary>
    ''' Set only at the end of Load, so the SelectionChanged handler does nothing until the first
    ''' binding is done.
    ''' </summary>
    Private loaded As Boolean = False
    Private Const Header As String = "Danh Mục Ngành Đào Tạo"
    Private Const TableName As String = "svNganh"
    Private Const FieldID As String = "ID_nganh"
    Private Const FieldMa As String = "Ma_nganh"
    Private Const FieldTen As String = "Ten_nganh"
    Private Const FieldTenEn As String = "Ten_nganh_en"

    Private Const HeadMa As String = "Mã ngành"
    Private Const HeadTen As String = "Tên ngành"
    Private Const HeadTenEn As String = "Tên tiếng anh"
#End Region
    Private cls As New clsDanh_muc
    Private CurrentID As String = ""
    Private Index As Integer = -1
    ''' <summary>
    ''' Hold the selected row's values, filled by CheckSelectedGridView; GetValueFromUI later
    ''' overwrites the text values with what was typed. Save relies on ValueMa still holding the
    ''' stored code until then.
    ''' </summary>
    Private ValueID As Integer = 0
    Private ValueMa As String = ""
    Private ValueTen As String = ""
    Private ValueTenEn As String = ""

#Region "Functions and Subs"
    Private Sub FormatDataGridView1()
        DataGridViewDM.AllowUserToOrderColumns = False
        DataGridViewDM.AllowUserToAddRows = False
    End Sub
    ''' <summary>
    ''' Writes the stored fields into the boxes; GetValueFromUI below copies in the opposite
    ''' direction.
    ''' </summary>
    Private Sub SetValueFromUI()
        txtMa.Text = ValueMa
        txtTen.Text = ValueTen
        txtTenEn.Text = ValueTenEn
    End Sub
    Private Sub GetValueFromUI()
        ValueMa = txtMa.Text
        ValueTen = txtTen.Text
        ValueTenEn = txtTenEn.Text
    End Sub
    ''' <summary>
    ''' All three checks always run, so each failing box gets its own error mark, and the last
    ''' failing check takes focus. For example, an empty code and an empty name mark both boxes and
    ''' leave focus on txtTen, because an empty code cannot also fail the length check.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim msgError As String = ""
        Dim isValid As Boolean = True
        ErrorProvider1.Dispose()
        If txtMa.Text = "" Then
            ErrorProvider1.SetError(txtMa, "Bạn phải nhập mã!")
            txtMa.Focus()
            isValid = False
        End If
        If txtTen.Text = "" Then
            ErrorProvider1.SetError(txtTen, "Bạn phải nhập tên!")
            txtTen.Focus()
            isValid = False
        End If
        If txtMa.Text.Length > 50 Then
            ErrorProvider1.SetError(txtMa, "Mã quá dài, chỉ được nhập " & 50 & " ký tự!")
            txtMa.Focus()
            isValid = False
        End If
        Return isValid
    End Function
    ''' <summary>
    ''' True is browsing mode with the normal commands; False is editing mode, where only Save and
    ''' Cancel are visible.
    ''' </summary>
    Private Sub VisibleCmd(ByVal status As Boolean)
        cmdAdd.Visible = status
        cmdEdit.Visible = status
        cmdDelete.Visible = status
        cmdClose.Visible = status
        cmdExport.Visible = status
        cmdSave.Visible = Not status
        cmdCancel.Visible = Not status
    End Sub
    Private Sub EnableTextBox(ByVal status As Boolean)
        txtMa.Enabled = status
        txtTen.Enabled = status
        txtTenEn.Enabled = status
        chkSu_pham.Enabled = status

    End Sub
    ''' <summary>
    ''' Rebinds the whole table, passing empty strings for the other arguments, and shows the row
    ''' count from the DefaultView. It then returns to browsing mode and refills the boxes from the
    ''' stored fields, so text typed before a Cancel is replaced.
    ''' </summary>
    Private Sub ReloadDataGridView()
        DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, "", "", "").DefaultView
        txtTong_so.Text = DataGridViewDM.DataSource.Count
        VisibleCmd(True)
        EnableTextBox(False)
        DataGridViewDM.Enabled = True
        SetValueFromUI()
    End Sub
    ''' <summary>
    ''' Shared by Edit, Delete and SelectionChanged. With no current row it shows a message and
    ''' returns False. Otherwise it loads the row's cells into the fields and the boxes and returns
    ''' True.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        Dim SelectedRow As DataGridViewRow = DataGridViewDM.CurrentRow
        If Not SelectedRow Is Nothing Then
            ValueID = SelectedRow.Cells(FieldID).Value
            ValueMa = SelectedRow.Cells(FieldMa).Value.ToString()
            ValueTen = SelectedRow.Cells(FieldTen).Value.ToString()
            ValueTenEn = SelectedRow.Cells(FieldTenEn).Value.ToString()
            chkSu_pham.Checked = SelectedRow.Cells("Su_pham").Value.ToString()
            SetValueFromUI()
            Return True
        Else
            Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns True, after telling the user, when the code is already present in the Ma_nganh
    ''' column of svNganh.
    ''' </summary>
    Private Function CheckExist(ByVal Ma As String) As Boolean
        If cls.CheckExist_Ma(TableName, FieldMa, Ma) = True Then
            Thongbao("""" & Ma & """ đã tồn tại!", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            Return True
        Else
            Return False
        End If
    End Function
    
#End Region

#Region "Check delete"
    ''' <summary>
    ''' Returns True when at least one svChuyenNganh row has this ID_nganh; Delete uses this to
    ''' block removal.
    ''' </summary>
    Private Function Check_delete(ByVal ID_nganh As Integer) As Boolean

        Dim str As String = ""
        Dim check As Boolean = False
        str = "Select * from svChuyenNganh where ID_nganh = " & ID_nganh.ToString()
        Dim chuyennganh As New clsDanh_muc
        Dim dt As New DataTable
        dt = chuyennganh.CatalogueLoad_STR(str)
       
        If dt.Rows.Count > 0 Then
            check = True
        End If

        Return check
    End Function
    Private Sub ShowCaption()
    End Sub
#End Region

#Region "Form"
    ''' <summary>
    ''' Access rights and grid setup come before the first binding, and loaded is set only after it.
    ''' Any exception is shown to the user instead of stopping the form.
    ''' </summary>
    Private Sub frmDM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
            ShowCaption()
            SetUpDataGridView(Me.DataGridViewDM)

            ' The extra checkbox and its grid column appear only when gDon_vi_su_dung contains
            ' "DHSP".
            If gDon_vi_su_dung.Contains("DHSP") Then
                chkSu_pham.Visible = True
                DataGridViewDM.Columns("Su_pham").Visible = True
            End If
            ReloadDataGridView()
            VisibleCmd(True)
            loaded = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Fills the whole form with a vertical gradient (90 degrees) from gBgColor1 to gBgColor2.
        ' A new brush is created and disposed on every paint.
        Dim brush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub

#End Region

#Region "Events"

    ''' <summary>
    ''' Clears only the boxes; ValueID and the other fields keep the last selected row's values.
    ''' Exceptions here are swallowed without a message.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            EnableTextBox(True)
            VisibleCmd(False)
            DataGridViewDM.Enabled = False

            txtMa.Text = ""
            txtTen.Text = ""
            txtTenEn.Text = ""
            
            [add] = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' Loads the selected row first, so ValueMa holds the stored code that Save compares
            ' against; nothing happens when no row is selected.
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
            ' Deletes only when a row is selected and nothing references it, and reloads the grid
            ' only when CatalogueDelete returns True.
            If CheckSelectedGridView() Then
                If Not Check_delete(ValueID) Then
                    If cls.CatalogueDelete(TableName, FieldID, ValueID) Then
                        ReloadDataGridView()
                    End If
                Else
                    Thongbao("Bạn không được phép xóa ngành này!", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If Not ValidForm() Then Exit Sub
            If [add] = True Then
                ' The typed values are copied before the existence check, so the code that is
                ' checked is the one being inserted. On a duplicate the sub exits while still in
                ' editing mode, so the user can correct it.
                GetValueFromUI()
                If CheckExist(ValueMa) = True Then
                    Exit Sub
                Else
                    cls.CatalogueInsert(TableName, FieldMa, ValueMa, FieldTen, ValueTen, FieldTenEn, ValueTenEn, "Su_pham", chkSu_pham.Checked)
                    ReloadDataGridView()
                    [add] = False
                End If
            ElseIf edit = True Then
                ' The existence check runs only when the code was changed, because an unchanged
                ' code would match its own row. For example, stored "A1" and typed "A1" updates
                ' directly; typed "B2" where B2 already exists shows the message and stays in
                ' editing mode.
                If ValueMa <> txtMa.Text Then
                    If CheckExist(txtMa.Text) = True Then
                        Exit Sub
                    Else
                        GetValueFromUI()
                        cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, FieldTenEn, ValueTenEn, "Su_pham", chkSu_pham.Checked)
                        ReloadDataGridView()
                        edit = False
                    End If
                Else
                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, FieldTenEn, ValueTenEn, "Su_pham", chkSu_pham.Checked)
                    ReloadDataGridView()
                    edit = False
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Discards the edit by reloading, which restores browsing mode and the stored values, then
        ' clears both mode flags.
        ReloadDataGridView()
        edit = False
        [add] = False
    End Sub

    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        Try
            ' Export is skipped with a message when nothing has been bound to the grid. Otherwise
            ' the grid is passed to UniLibrary's exporter in Times New Roman, size 12.
            If DataGridViewDM.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim objToExcel As New UniLibrary.ExportToExcel
            objToExcel.ExportFromDataGridViewToExcel(Me.DataGridViewDM, Nothing, 1, 1, "Times New Roman", 12, "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub

    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewDM.SelectionChanged
        ' Selection changes raised while the form is still loading are ignored. After loading,
        ' each change copies the current row into the fields and the edit boxes.
        ' Rebinding later raises it while no row is current; that is skipped as well.
        If loaded AndAlso DataGridViewDM.CurrentRow IsNot Nothing Then
            CheckSelectedGridView()
        End If
    End Sub

#End Region

End Class
End Namespace
