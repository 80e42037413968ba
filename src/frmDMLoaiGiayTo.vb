' Maintains the svLoaiGiayTo catalogue table in a Windows Forms screen: rows are loaded with their
' svHe and htPhong names into a grid, filtered by the ID_he chosen in cmbID_he, and can be added,
' edited or deleted. The form switches between browse mode (grid enabled, Add/Edit/Delete/Close
' shown, inputs disabled) and edit mode (grid disabled, Save/Cancel shown) through VisibleCmd and
' EnableTextBox. The Value fields are the shared state: CheckSelectedGridView fills them from the
' current row, SetValueFromUI pushes them into the controls, and GetValueFromUI reads the controls
' back before Save. The add and edit flags tell Save which operation to run, and loaded stops
' selection events from reading rows before Load has finished.
Imports GarviLin.UniLibrary
Imports System.Data.SqlClient
Imports GarviLin.BLL

Namespace GarviLin.Catalogue
''' <summary>
''' Class for Category  Loại Giấy Tờ
''' </summary>
''' <remarks></remarks>
Public Class frmDMLoaiGiayTo
    'Perform execute statement
    Private add, edit, loaded As Boolean
    Const Header As String = "Danh Mục Loại Giấy Tờ"
    ''' <summary>
    ''' These names must match the database columns, because the grid cells are read by them in
    ''' CheckSelectedGridView and they are passed as column names to the cls insert, update, delete
    ''' and exists calls.
    ''' </summary>
    Const TableName As String = "svLoaiGiayTo"
    Const FieldID As String = "ID_giay_to"
    Const FieldMa As String = "Ma_giay_To"
    Const FieldTen As String = "Ten_giay_to"
    Const FieldGhiChu As String = "Ghi_chu"
    Const FieldBatBuoc As String = "Bat_buoc"
    Const FieldMacDinh As String = "Mac_dinh"
    Const FieldSTT As String = "STT"
    Const FieldNhom As String = "Nhom"
    Const FieldHe As String = "ID_he"
    Const FieldTenHe As String = "Ten_he"
    Const FieldID_phong As String = "ID_phong"
    'Const
    Const HeadMa As String = "Ký hiệu"
    Const HeadTen As String = "Tên giấy tờ"
    Const HeadGhi_chu As String = "Ghi chú"
    Const HeadSTT As String = "STT"
    Const HeadNhom As String = "Nhóm"
    Const HeadHe As String = "Hệ"
    Const HeadTenHe As String = "Tên hệ"
    'ValueMember
    Dim cls As New clsDanh_muc
    Dim CurrentID As String = ""
    Dim Index As Integer = -1
    ''' <summary>
    ''' ValueID keeps the ID of the last row read from the grid, and Save updates and Delete removes
    ''' that record.
    ''' </summary>
    Dim ValueID As Integer = 0
    Dim ValueMa As String = ""
    Dim ValueTen As String = ""
    Dim ValueBatBuoc, ValueMacDinh As Boolean
    Dim ValueGhiChu As String = ""
    Dim ValueSTT, ValueNhom, ValueHe As Integer
    Dim ValueTenHe As String = ""
    Dim ValueID_phong As Integer = 0
#Region "Custom Functions"
    ''' <summary>
    ''' Format data grid view
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FormatDataGridView()
        SetUpDataGridView(DataGridViewDM)
        Me.DataGridViewDM.AllowUserToOrderColumns = False
        Me.DataGridViewDM.AllowUserToAddRows = False
    End Sub
    ''' <summary>
    ''' Set Value From UI
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetValueFromUI()
        ' Despite its name, this copies the stored Value fields into the controls. It does not
        ' touch cmbID_he or chkTuyen_sinh, so the filter combo keeps its current choice.
        Me.txtMa.Text = ValueMa
        Me.txtTen.Text = ValueTen
        Me.txtSTT.Text = ValueSTT
        Me.txtGhi_chu.Text = ValueGhiChu
        Me.chkBat_buoc.Checked = ValueBatBuoc
        Me.chkChon.Checked = ValueMacDinh
        Me.txtNhom.Text = ValueNhom
        ' A stored 0 selects the empty entry that FillComboBox adds to this combo.
        Me.cmbID_phong_ban.SelectedValue = ValueID_phong
    End Sub
    ''' <summary>
    ''' Get Value From UI
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetValueFromUI()
        ' Runs only after ValidForm has passed, so the numeric conversions below get numeric text.
        ValueMa = Me.txtMa.Text
        ValueTen = Me.txtTen.Text
        ValueBatBuoc = Me.chkBat_buoc.Checked
        ValueMacDinh = Me.chkChon.Checked
        ValueGhiChu = Me.txtGhi_chu.Text
        ' An empty order is stored as 0, as CheckSelectedGridView reads it; ValidForm has checked
        ' that other text is a number.
        ValueSTT = IIf(Me.txtSTT.Text = "", 0, Me.txtSTT.Text)
        ValueNhom = Me.txtNhom.Text
        ' A new or edited row takes its ID_he from the filter combo. EnableTextBox never disables
        ' that combo, so it works both as the grid filter and as an input.
        ValueHe = Me.cmbID_he.SelectedValue
        ValueID_phong = Me.cmbID_phong_ban.SelectedValue
    End Sub
    ''' <summary>
    ''' Valid form
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ValidForm() As Boolean
        Dim Str As String = ""
        Dim flag As Boolean = True
        Me.ErrorProvider1.Dispose()
        ' Every check runs without returning early, so all failing fields are marked in one pass.
        ' Focus ends on the last failing control in this order.
        If Me.txtMa.Text = "" Then
            Me.ErrorProvider1.SetError(Me.txtMa, "Bạn phải nhập dữ liệu!")
            Me.txtMa.Focus()
            flag = False
        End If
        If Me.txtTen.Text = "" Then
            Me.ErrorProvider1.SetError(Me.txtTen, "Bạn phải nhập dữ liệu!")
            Me.txtTen.Focus()
            flag = False
        End If

        ' The limits are 5 characters for the code and 100 for the name. For example, a
        ' 6-character code such as "ABCDEF" is rejected.
        If Me.txtMa.Text.Length > 5 Then
            Me.ErrorProvider1.SetError(Me.txtMa, "Không được nhập quá " & 5 & " ký tự!")
            Me.txtMa.Focus()
            flag = False
        End If
        If Me.txtTen.Text.Length > 100 Then
            Me.ErrorProvider1.SetError(Me.txtTen, "Không được nhập quá " & 100 & " ký tự!")
            Me.txtTen.Focus()
            flag = False
        End If

        ' Nhom is required, because empty text fails IsNumeric. STT below may be left blank.
        If Not IsNumeric(Me.txtNhom.Text) Then
            Me.ErrorProvider1.SetError(Me.txtNhom, "Bạn phải nhập số")
            Me.txtNhom.Focus()
            flag = False
        End If
        If Me.txtSTT.Text <> "" AndAlso Not IsNumeric(Me.txtSTT.Text) Then
            Me.ErrorProvider1.SetError(Me.txtSTT, "Bạn phải nhập số")
            Me.txtSTT.Focus()
            flag = False
        End If
        If Me.cmbID_he.SelectedValue Is Nothing Then
            Me.ErrorProvider1.SetError(Me.cmbID_he, "Bạn phải hệ")
            Me.cmbID_he.Focus()
            flag = False
        End If
        If flag Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Visible Command
    ''' </summary>
    ''' <param name="status"></param>
    ''' <remarks></remarks>
    Private Sub VisibleCmd(ByVal status As Boolean)
        ' True shows the browse buttons. False hides them and shows only Save and Cancel.
        Me.cmdAdd.Visible = status
        Me.cmdEdit.Visible = status
        Me.cmdDelete.Visible = status
        Me.cmdClose.Visible = status
        Me.cmdSave.Visible = Not status
        Me.cmdCancel.Visible = Not status
    End Sub
    ''' <summary>
    ''' Enable Text Box
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EnableTextBox(ByVal status As Boolean)
        ' cmbID_he is left out here, so it stays usable in both modes.
        Me.txtMa.Enabled = status
        Me.txtTen.Enabled = status
        Me.txtGhi_chu.Enabled = status
        Me.chkBat_buoc.Enabled = status
        Me.chkChon.Enabled = status
        Me.chkTuyen_sinh.Enabled = status
        Me.txtSTT.Enabled = status
        Me.txtNhom.Enabled = status
        Me.cmbID_phong_ban.Enabled = status
    End Sub
    ''' <summary>
    ''' Reload Data Grid View
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReloadDataGridView()
        ' The LEFT JOINs keep document types whose ID_he or ID_phong has no match, with their
        ' names shown as null.
        Dim StrSql As String = "SELECT a.*, b.Ten_he, p.Phong FROM svLoaiGiayTo a LEFT JOIN svHe b ON a.ID_he = b.ID_he LEFT JOIN htPhong p ON a.ID_phong = p.ID_phong"
        Dim View As DataView = cls.CatalogueLoad_STR(StrSql).DefaultView
        View.Sort = "Ten_he ASC,STT ASC"
        Me.DataGridViewDM.DataSource = View
        VisibleCmd(True)
        EnableTextBox(False)
        Me.DataGridViewDM.Enabled = True
        ' Rebinding returns the form to browse mode showing the held Value fields. After a save
        ' these are the saved values; after a cancel they are the row read before editing.
        SetValueFromUI()
        ' A new DataView has no RowFilter, so the cmbID_he filter must be applied again.
        cmbID_he_SelectedIndexChanged(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Check Selected Grid View
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckSelectedGridView() As Boolean
        ' Returns False when the grid has no current row, which makes Edit and Delete do nothing.
        Dim dr As DataGridViewRow = Me.DataGridViewDM.CurrentRow
        If dr IsNot Nothing Then
            ValueID = dr.Cells(FieldID).Value
            ValueMa = dr.Cells(FieldMa).Value.ToString
            ValueTen = dr.Cells(FieldTen).Value.ToString
            ' A null cell gives "" and becomes False. Otherwise the text "True" or "False" is
            ' converted to Boolean on assignment.
            ValueBatBuoc = IIf(dr.Cells(FieldBatBuoc).Value.ToString = "", False, dr.Cells(FieldBatBuoc).Value.ToString)
            ValueMacDinh = IIf(dr.Cells(FieldMacDinh).Value.ToString = "", False, dr.Cells(FieldMacDinh).Value.ToString)
            ValueGhiChu = dr.Cells(FieldGhiChu).Value.ToString
            ValueSTT = IIf(dr.Cells("STT").Value.ToString = "", 0, dr.Cells("STT").Value.ToString)
            ValueNhom = IIf(dr.Cells(FieldNhom).Value.ToString = "", 0, dr.Cells(FieldNhom).Value.ToString)
            ValueHe = IIf(dr.Cells(FieldHe).Value.ToString = "", 0, dr.Cells(FieldHe).Value.ToString)
            ' A null ID_phong becomes 0, which matches the empty combo entry.
            ValueID_phong = IIf(dr.Cells(FieldID_phong).Value.ToString = "", 0, dr.Cells(FieldID_phong).Value)
            ' A null Tuyen_sinh leaves the checkbox as it was for the previous row.
            If dr.Cells("Tuyen_sinh").Value.ToString <> "" Then Me.chkTuyen_sinh.Checked = dr.Cells("Tuyen_sinh").Value
            SetValueFromUI()
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Check exist data in the database
    ''' </summary>
    ''' <param name="Ma"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckExist(ByVal Ma As String) As Boolean
        ' Shows the message itself and returns True when Ma already appears in the Ma_giay_To
        ' column of svLoaiGiayTo.
        If cls.CheckExist_Ma(TableName, FieldMa, Ma) Then
            Thongbao("""" & Ma & """ đã tồn tại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Show Text Header
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShowCaption()

    End Sub
#End Region
    ''' <summary>
    ''' FillComboBox must run before ReloadDataGridView, because the reload filters by
    ''' cmbID_he.SelectedValue. loaded is set last so that SelectionChanged ignores the binding done
    ''' here.
    ''' </summary>
    Private Sub frmDM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetQuyenTruyCap(Me.cmdSave, Me.cmdAdd, Me.cmdEdit, Me.cmdDelete)
            Me.FillComboBox()
            Me.ShowCaption()
            Me.FormatDataGridView()
            Me.ReloadDataGridView()
            VisibleCmd(True)
            loaded = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' cmbID_he gets no empty entry, and index 0 selects the first name by Ten_he, so the grid
    ''' opens already filtered. Any SelectedIndexChanged raised at this point finds no grid
    ''' DataSource and exits.
    ''' </summary>
    Private Sub FillComboBox()
        Dim dtHe As DataTable = cls.CatalogueLoad_STR("select ID_he,Ten_he from svHe order by Ten_he")
        Dim R1 As DataRow = dtHe.NewRow
        dtHe.DefaultView.Sort = FieldTenHe
        FillCombo(Me.cmbID_he, dtHe.DefaultView)
        Me.cmbID_he.SelectedIndex = 0

        Dim dtPhong As DataTable = cls.CatalogueLoad_STR("select ID_phong,Phong from htPhong order by Phong")
        Dim R2 As DataRow = dtPhong.NewRow
        ' The added row gives ID_phong 0 an empty caption. Sorting by Phong puts the empty text
        ' first.
        R2(FieldID_phong) = 0
        R2("Phong") = ""
        dtPhong.Rows.Add(R2)
        dtPhong.DefaultView.Sort = "Phong"
        FillCombo(Me.cmbID_phong_ban, dtPhong.DefaultView)

    End Sub
    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Paints a vertical gradient over the whole form. The brush is disposed after each paint.
        Dim GradientBrush As Brush = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(GradientBrush, 0, 0, Me.Width, Me.Height)
        GradientBrush.Dispose()
    End Sub
    ''' <summary>
    ''' Only the code, name, note and the two checkboxes are cleared. STT, Nhom, ID_phong and
    ''' Tuyen_sinh keep the values of the row shown before, and ID_he comes from the filter combo.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            EnableTextBox(True)
            VisibleCmd(False)
            Me.DataGridViewDM.Enabled = False
            Me.txtMa.Text = ""
            Me.txtTen.Text = ""
            Me.txtGhi_chu.Text = ""
            Me.chkBat_buoc.Checked = False
            Me.chkChon.Checked = False
            add = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmdEdit_Click(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' The current row is read first so that ValueMa holds the original code for the
            ' duplicate check in Save, and ValueID names the record to update.
            If Not CheckSelectedGridView() Then Exit Sub
            EnableTextBox(True)
            VisibleCmd(False)
            Me.DataGridViewDM.Enabled = False
            edit = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If CheckSelectedGridView() Then
                Dim Ssql As String
                Dim dt As New DataTable
                ' The row is deleted only when this query returns Nothing or no rows from
                ' svGiayToNop for this ID. Otherwise a message is shown and nothing is removed.
                Ssql = "Select * from svGiayToNop where ID_giay_to = " & ValueID.ToString
                dt = cls.CatalogueLoad_STR(Ssql)
                If dt Is Nothing Then
                    If cls.CatalogueDelete(TableName, FieldID, ValueID) Then
                        ReloadDataGridView()
                    End If
                ElseIf dt.Rows.Count = 0 Then
                    If cls.CatalogueDelete(TableName, FieldID, ValueID) Then
                        ReloadDataGridView()
                    End If
                Else
                    Thongbao("Loại giấy tờ này đã có sinh viên nộp, không được phép xóa!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
            ' Runs even when nothing was deleted, so the filter is applied again to the current
            ' view.
            cmbID_he_SelectedIndexChanged(Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If Not ValidForm() Then Exit Sub
            If add Then
                GetValueFromUI()
                ' When the code already exists, the message is shown, add stays True, and the form
                ' stays in edit mode so the user can change the code.
                If Not CheckExist(ValueMa) Then
                    cls.CatalogueInsert(TableName, FieldMa, ValueMa, FieldTen, ValueTen, _
                                        FieldBatBuoc, ValueBatBuoc, FieldMacDinh, ValueMacDinh, _
                                        FieldGhiChu, ValueGhiChu, FieldSTT, ValueSTT, _
                                        FieldNhom, ValueNhom, FieldHe, ValueHe, _
                                        FieldID_phong, ValueID_phong, "Tuyen_sinh", chkTuyen_sinh.Checked)
                    ReloadDataGridView()
                    add = False
                End If
            ElseIf edit Then
                ' ValueMa still holds the original code here. The duplicate check runs only when
                ' the code changes, so an unchanged code never matches its own record. For
                ' example, keeping "A1" skips the check, while changing it to "B2" checks "B2".
                If ValueMa <> txtMa.Text Then
                    If CheckExist(txtMa.Text) Then
                        Exit Sub
                    End If
                    ' GetValueFromUI must come after the comparison and check, because it
                    ' overwrites ValueMa with the new text.
                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, _
                                         FieldTen, ValueTen, FieldBatBuoc, ValueBatBuoc, _
                                        FieldMacDinh, ValueMacDinh, FieldGhiChu, ValueGhiChu, _
                                        FieldSTT, ValueSTT, FieldNhom, ValueNhom, FieldHe, ValueHe, _
                                        FieldID_phong, ValueID_phong, "Tuyen_sinh", chkTuyen_sinh.Checked)
                    ReloadDataGridView()
                    edit = False
                Else
                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, _
                                         FieldTen, ValueTen, FieldBatBuoc, ValueBatBuoc, _
                                        FieldMacDinh, ValueMacDinh, FieldGhiChu, ValueGhiChu, _
                                        FieldSTT, ValueSTT, FieldNhom, ValueNhom, FieldHe, ValueHe, _
                                        FieldID_phong, ValueID_phong, "Tuyen_sinh", chkTuyen_sinh.Checked)
                    ReloadDataGridView()
                    edit = False
                End If
                edit = False
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Reloading restores browse mode and pushes the held Value fields back into the controls,
        ' which discards anything typed. The flags are cleared afterwards so the next Save starts
        ' fresh.
        ReloadDataGridView()
        edit = False
        add = False
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles DataGridViewDM.SelectionChanged
        ' SelectionChanged fires while the grid is first bound during Load. Rows are read only
        ' after setup has finished.
        ' Rebinding later raises it while no row is current; that is skipped as well.
        If Not loaded OrElse DataGridViewDM.CurrentRow Is Nothing Then Exit Sub
        ' Fills the Value fields and controls from the newly current row.
        CheckSelectedGridView()
    End Sub
    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged
        Try
            ' The grid source is always the DataView set in ReloadDataGridView. Before the first
            ' reload it is Nothing and the handler exits.
            Dim View As DataView = DataGridViewDM.DataSource
            If View Is Nothing Then Exit Sub

            ' A positive ID_he limits the grid to that value, and any other value clears the
            ' filter.
            If Me.cmbID_he.SelectedValue > 0 Then
                View.RowFilter = "ID_he=" & Me.cmbID_he.SelectedValue
            Else
                View.RowFilter = ""
            End If
            Me.DataGridViewDM.DataSource = View
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub txtNhom_TextChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles txtNhom.TextChanged

    End Sub
End Class
End Namespace
