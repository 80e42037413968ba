' Maintains the certificate-type catalogue table svLoaiChungChi: a grid lists its rows with their
' group name, and text boxes and a combo edit one row at a time. Load reads the unit-in-use
' parameter, fills the group combo, builds the grid columns and binds the data, and the level
' field and column are shown only for unit "DHTDTTBN". Add and Edit put the form into an editing
' mode tracked by the add and edit flags, and Save or Cancel return it to browse mode through
' ReloadDataGridView. Values pass from the current grid row into the form fields
' (CheckSelectedGridView), from the fields into the controls (SetValueFromUI), and from the
' controls back into the fields (GetValueFromUI) before an insert or update.
Option Explicit On
Imports GarviLin.BLL.Business
Imports GarviLin.Machine

Namespace GarviLin.Catalogue
Public Class frmDMLoaiChungChi

    '_Khai bao bien he thong
    Dim add As Boolean = False
    ''' <summary>
    ''' The add and edit flags tell cmdSave_Click which operation to run. VisibleCmd(False) hides
    ''' both the Add and Edit buttons, so only one flag gets set per editing session, and it is
    ''' cleared after a successful save or on Cancel.
    ''' </summary>
    Dim edit As Boolean = False

    '---------END---------

    '_Khai báo bảng
    Private Const Header As String = "Danh mục loại chứng chỉ"
    Private Const TableName As String = "svLoaiChungChi"

    '_Khai báo trường của bảng
    Private Const FieldID As String = "ID_chung_chi"
    Private Const FieldMa As String = "Ky_hieu"
    Private Const FieldTen As String = "Loai_chung_chi"
    ''' <summary>
    ''' This column is only added to the grid when strDon_Vi_Su_Dung is "DHTDTTBN", so any code that
    ''' reads the grid cell by this name must check that same condition first.
    ''' </summary>
    Private Const FieldCapDo As String = "Cap_do_chung_chi"

    '_Khai báo tiêu đề cột
    Private Const HeadMa As String = "Ký hiệu"
    Private Const HeadTen As String = "Tên chứng chỉ"

    '_Khai báo đối tượng lớp
    Private cls As New clsDanh_muc

    '_Khai báo tham số chung
    Private CurrentID As String = ""
    Private Index As Integer = -1

    '_Khai báo biến toàn cục
    Dim ValueID As Integer = 0
    Dim ValueMa As String = ""
    Dim ValueTen As String = ""
    Dim ID_nhom_chung_chi As Integer = 0
    Dim Cap_do_chung_chi As Integer = 0
    Dim loaded As Boolean = False
    ''' <summary>
    ''' Filled from htThamSoHeThong in frmDM_Load before FormatDataGridView runs. If no parameter
    ''' row is found it stays "", and the level column is then not created.
    ''' </summary>
    Dim strDon_Vi_Su_Dung As String = ""


    'Purpose        : 1. Format DataGridView
    '                 2. Khai bao cac cot mong muon
    '                 3. Goi SetUpDataGridView
    '================
    Private Sub FormatDataGridView()
        ' Columns are bound through DataPropertyName to the column names returned by
        ' ReloadDataGridView's query, so those names have to match the SELECT list.
        SetUpDataGridView(DataGridViewDM)

        '-------------------------------------------------------------------
        '_Chỉ ra đây là chỉ đoc
        '   - Không thêm bớt dòng
        '   - Không sắp sếp cột nếu có
        '   - chỉ đọc
        '-------------------------------------------------------------------
        DataGridViewDM.AllowUserToOrderColumns = False
        DataGridViewDM.AllowUserToAddRows = False

        '-------------------------------------------------------------------
        '_Khai báo các cột muốn hiển thị
        '-------------------------------------------------------------------
        '===ID===
        Dim Col As New System.Windows.Forms.DataGridViewTextBoxColumn
        With Col
            .Name = FieldID
            .DataPropertyName = FieldID
            .HeaderText = "id"
            .Width = 10
            .DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
            ' The ID column is hidden, but it still has to exist because CheckSelectedGridView
            ' reads the key of the current row from it by name.
            .Visible = False
        End With
        DataGridViewDM.Columns.Add(Col)

        '===Ma===
        Dim Col1 As New System.Windows.Forms.DataGridViewTextBoxColumn
        With Col1
            .Name = FieldMa
            .DataPropertyName = FieldMa
            .HeaderText = HeadMa
            .Width = 100
            .DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(Col1)

        '===Ten===
        Dim Col2 As New System.Windows.Forms.DataGridViewTextBoxColumn
        With Col2
            .Name = FieldTen
            .DataPropertyName = FieldTen
            .HeaderText = HeadTen
            .Width = 400
            .DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(Col2)

        Dim Col3 As New System.Windows.Forms.DataGridViewTextBoxColumn
        With Col3
            ' This is a hidden copy of the foreign key. It lets CheckSelectedGridView restore the
            ' combo selection, while the visible Nhom_chung_chi column shows the joined group
            ' name.
            .Name = "ID_nhom_chung_chi"
            .DataPropertyName = "ID_nhom_chung_chi"
            .HeaderText = "ID_nhom_chung_chi"
            .Width = 100
            .ReadOnly = True
            .Visible = False
        End With
        DataGridViewDM.Columns.Add(Col3)
        Dim Col4 As New System.Windows.Forms.DataGridViewTextBoxColumn
        With Col4
            .Name = "Nhom_chung_chi"
            .DataPropertyName = "Nhom_chung_chi"
            .HeaderText = "Nhóm chứng chỉ"
            .Width = 100
            .ReadOnly = True
        End With
        DataGridViewDM.Columns.Add(Col4)
        If strDon_Vi_Su_Dung = "DHTDTTBN" Then
            Dim Col5 As New System.Windows.Forms.DataGridViewTextBoxColumn
            With Col5
                .Name = FieldCapDo
                .DataPropertyName = FieldCapDo
                .HeaderText = "Cấp độ"
                .Width = 100
                .ReadOnly = True
            End With
            DataGridViewDM.Columns.Add(Col5)
        End If
    End Sub


    ''' <summary>
    ''' Copies the stored field values into the controls. ReloadDataGridView calls it, so after a
    ''' save or cancel the controls again show the last values that were read or saved.
    ''' </summary>
    Private Sub SetValueFromUI()
        txtMa.Text = ValueMa
        txtTen.Text = ValueTen
        cmbID_nhom_chung_chi.SelectedValue = ID_nhom_chung_chi
        txtCap_do_chung_chi.Text = Cap_do_chung_chi
    End Sub

    Private Sub GetValueFromUI()
        ValueMa = txtMa.Text
        ValueTen = txtTen.Text
        ' This will throw if no group is selected, so cmdSave_Click must run ValidForm, which
        ' rejects SelectedIndex < 0, before calling this method.
        ID_nhom_chung_chi = cmbID_nhom_chung_chi.SelectedValue
        ' An empty level is stored as 0. Other text is converted to Integer; ValidForm has checked
        ' that it is a number.
        Cap_do_chung_chi = IIf(txtCap_do_chung_chi.Text.Trim = "", 0, txtCap_do_chung_chi.Text.Trim)
    End Sub

    '================
    Private Function ValidForm() As Boolean
        Dim result As Boolean = True
        Dim ErrorMessage As String = ""
        ' Every check below runs even after an earlier one fails, so all errors are flagged at
        ' once. Focus ends on the last control that failed. For example, an empty name together
        ' with a 6-character code leaves focus on txtMa.
        result = True

        '------------------------------------------------------------
        ' Chi chen bang phuong thuc nay khi moi bat dau khai bao Form
        ' sau do go bo code nay
        '------------------------------------------------------------

        ErrorProvider1.Dispose()

        '===khong duoc de trong===
        '------------------------------------------------------------
        ' Ta thuong khai bao bang truong co them dau * cua Label
        '-----------------------------------------------------------
        If cmbID_nhom_chung_chi.SelectedIndex < 0 Then
            ErrorProvider1.SetError(cmbID_nhom_chung_chi, "Bạn phải nhập dữ liệu!")
            cmbID_nhom_chung_chi.Focus()
            result = False
        End If
        If txtTen.Text = "" Then
            ErrorProvider1.SetError(txtTen, "Bạn phải nhập dữ liệu!")
            txtTen.Focus()
            result = False
        End If

        '===gioi han do dai===
        'neu noi dung nhap qua do dai thi bao loi
        If txtMa.Text.Length > 5 Then
            ErrorProvider1.SetError(txtMa, "Không được nhập quá " & 5 & " ký tự!")
            txtMa.Focus()
            result = False
        End If

        If txtTen.Text.Length > 50 Then
            ErrorProvider1.SetError(txtTen, "Không được nhập quá " & 50 & " ký tự!")
            txtTen.Focus()
            result = False
        End If
        ' An empty level is allowed, and GetValueFromUI later stores it as 0. Text such as "3"
        ' passes; "abc" is rejected.
        If txtCap_do_chung_chi.Text.Trim <> "" AndAlso Not IsNumeric(txtCap_do_chung_chi.Text.Trim) Then
            ErrorProvider1.SetError(txtCap_do_chung_chi, "Phải nhập số!")
            txtCap_do_chung_chi.Focus()
            result = False
        End If

        Return result
    End Function

    ''' <summary>
    ''' The form switches between two button sets: True shows the browse buttons (Add, Edit, Delete,
    ''' Close), and False shows only Save and Cancel.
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

    Private Sub ReloadDataGridView()
        ' The LEFT JOIN keeps certificate types that have no group, with a blank group name. Rows
        ' are ordered by the code Ky_hieu.
        Dim Sql As String = "Select lcc.*, nhom.Nhom_chung_chi From svLoaiChungChi lcc LEFT JOIN svNhomChungChi nhom ON lcc.ID_nhom_chung_chi = nhom.ID_nhom_chung_chi order by lcc.Ky_hieu"
        ' Rebinding the data source raises SelectionChanged. Once loaded is True, that handler
        ' refreshes the fields from the new current row before SetValueFromUI below runs.
        DataGridViewDM.DataSource = cls.CatalogueLoad_STR(Sql).DefaultView
        VisibleCmd(True)
        EnableTextBox(False)
        DataGridViewDM.Enabled = True
        SetValueFromUI()
    End Sub

    ''' <summary>
    ''' Returns False and shows a message when no row is current. Otherwise it loads the row's key,
    ''' code, name, group and (for "DHTDTTBN" only) level into the fields, then shows them in the
    ''' controls.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        Dim CurRow As DataGridViewRow = DataGridViewDM.CurrentRow
        If Not CurRow Is Nothing Then
            ValueID = CurRow.Cells(FieldID).Value
            ValueMa = CurRow.Cells(FieldMa).Value
            ValueTen = CurRow.Cells(FieldTen).Value
            ID_nhom_chung_chi = CurRow.Cells("ID_nhom_chung_chi").Value
            If strDon_Vi_Su_Dung = "DHTDTTBN" Then
                ' An empty level cell becomes 0, the same rule GetValueFromUI applies to the text
                ' box. For other units Cap_do_chung_chi keeps its previous value.
                Cap_do_chung_chi = IIf(CurRow.Cells(FieldCapDo).Value.ToString = "", 0, CurRow.Cells(FieldCapDo).Value)
            End If
            SetValueFromUI()
            Return True
        Else
            GarviLin.Catalogue.mdlMsg.Thongbao("Bạn chưa chọn bản ghi nào !", , "Thông báo")
            Return False
        End If
    End Function

    Private Function CheckExist(ByVal Ma As String) As Boolean
        ' Checks the code against the Ky_hieu column of the whole table. If it is taken, the
        ' message is shown here and True is returned so the caller can abort the save.
        If cls.CheckExist_Ma(TableName, FieldMa, Ma) Then
            GarviLin.Catalogue.mdlMsg.Thongbao("""" & Ma & """ đã tồn tại!", MsgBoxStyle.Information, "Thông báo")
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub ShowCaption()
        Me.Text = Header
        LabelMa.Text = HeadMa
        LabelTen.Text = HeadTen
    End Sub

    Private Sub frmDM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim objDM As New GarviLin.BLL.Business.DanhMuc_BLL
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)

            Dim DonViSuDung As DataTable
            ' Only the first returned row's Gia_tri is used. Both branches store it, and the
            ' branches differ only in whether the level label and text box are shown.
            DonViSuDung = objDM.LoadDanhMuc("Select Gia_tri from htThamSoHeThong where ID_tham_so = 'Don_vi_su_dung' and ID_ph = '3'")
            If Not DonViSuDung Is Nothing AndAlso DonViSuDung.Rows.Count > 0 Then
                If DonViSuDung.Rows(0).Item("Gia_tri").ToString = "DHTDTTBN" Then
                    strDon_Vi_Su_Dung = DonViSuDung.Rows(0).Item("Gia_tri").ToString
                    lblCapdo.Visible = True
                    txtCap_do_chung_chi.Visible = True
                Else
                    strDon_Vi_Su_Dung = DonViSuDung.Rows(0).Item("Gia_tri").ToString
                    lblCapdo.Visible = False
                    txtCap_do_chung_chi.Visible = False
                End If
            End If

            ' Nhóm chứng chỉ
            Dim sqlhe As String = "Select ID_nhom_chung_chi, Nhom_chung_chi from svNhomChungChi"
            Dim dtCh As DataTable = UDB.SelectTable(sqlhe)
            FillCombo(cmbID_nhom_chung_chi, dtCh)

            ' The order matters: strDon_Vi_Su_Dung must be set before FormatDataGridView, because
            ' that method decides from it whether to add the level column.
            ShowCaption()
            ' Danh table
            FormatDataGridView()
            ReloadDataGridView()

            VisibleCmd(True)

            ' Set last, so selection changes raised while the grid is being bound during Load do
            ' not call CheckSelectedGridView.
            loaded = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim br As Brush
        ' The gradient covers the whole form from gBgColor1 to gBgColor2 at a 90-degree angle. A
        ' new brush is made and disposed on every paint.
        br = New System.Drawing.Drawing2D.LinearGradientBrush(New System.Drawing.Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            EnableTextBox(True)
            VisibleCmd(False)
            DataGridViewDM.Enabled = False
            txtMa.Text = ""
            txtTen.Text = ""
            ' Clearing the selection forces the user to pick a group again, because ValidForm
            ' rejects SelectedIndex < 0.
            cmbID_nhom_chung_chi.SelectedIndex = -1
            add = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' Refreshes the fields from the current row first, so ValueID and ValueMa hold the row
            ' being edited. cmdSave_Click compares the new code against ValueMa.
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
            If CheckSelectedGridView() = False Then Exit Sub
            Dim dtExist As DataTable
            Dim obj As New clsDanh_muc
            Dim sql As String = ""
            ' A certificate type that still has rows in svLoaiChungChiDanhSachMon cannot be
            ' deleted. The key is taken from the current row by CheckSelectedGridView.
            sql = "Select * from svLoaiChungChiDanhSachMon where ID_chung_chi = " & ValueID.ToString
            dtExist = New DataTable
            dtExist = obj.CatalogueLoad_STR(sql)
            If dtExist.Rows.Count > 0 Then
                mdlMsg.Thongbao("Loại chứng chỉ đã được sử dụng bạn không thể xóa !", MsgBoxStyle.Information, "Thông báo")
                Exit Sub
            End If
            ' The grid is reloaded only when CatalogueDelete returns True.
            If cls.CatalogueDelete(TableName, FieldID, ValueID) Then ReloadDataGridView()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If Not ValidForm() Then Exit Sub
            If add Then
                GetValueFromUI()
                ' GetValueFromUI must run before this call, because CheckExist reads ValueMa. If
                ' the code is taken, the add flag stays set and the form remains in edit mode so
                ' the user can correct it.
                If Not CheckExist(ValueMa) Then
                    cls.CatalogueInsert(TableName, FieldMa, ValueMa, FieldTen, ValueTen, "ID_nhom_chung_chi", ID_nhom_chung_chi, FieldCapDo, Cap_do_chung_chi)
                    ReloadDataGridView()
                    add = False
                End If
            ElseIf edit Then
                ' ValueMa still holds the code read from the grid, because GetValueFromUI has not
                ' run yet in this branch. A duplicate check is needed only when the code has
                ' changed; an unchanged code would match its own row.
                If ValueMa <> txtMa.Text Then
                    'Neu ma moi thi moi tiep tuc
                    If Not CheckExist(txtMa.Text) Then
                        GetValueFromUI()
                        cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, "ID_nhom_chung_chi", ID_nhom_chung_chi, FieldCapDo, Cap_do_chung_chi)
                        ReloadDataGridView()
                        edit = False
                    End If
                Else
                    'Neu ma khong doi, cho phep cap nhat ten
                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, "ID_nhom_chung_chi", ID_nhom_chung_chi, FieldCapDo, Cap_do_chung_chi)
                    ReloadDataGridView()
                    edit = False
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Reloading drops any unsaved edits. Through SelectionChanged and SetValueFromUI, the
        ' controls again show the current row.
        ReloadDataGridView()
        edit = False
        add = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewDM.SelectionChanged
        ' CheckSelectedGridView only runs once Load has finished, because binding the grid during
        ' setup already raises SelectionChanged.
        ' Rebinding later raises it while no row is current; that is skipped as well.
        If loaded AndAlso DataGridViewDM.CurrentRow IsNot Nothing Then
            CheckSelectedGridView()
        End If
    End Sub

    Private Sub cmdGanChuyenNganh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGanChuyenNganh.Click
        Try
            Dim frm As New frmDMChungChiChuyenNganh
            ' Opened modally, and this grid is not reloaded afterwards.
            frm.ShowDialog()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
End Class
End Namespace
