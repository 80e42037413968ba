' Keeps the table svThanhPhanMonTheoHe, which pairs a score component from svThanhPhanMon with a
' training system from svHe and stores STT, Ty_le, Ty_le_nhom, Nhom_thanh_phan and Chon_mac_dinh
' for each pair. Load fills three lookup combos and binds the joined rows to the grid. Selecting a
' grid row copies its values into the edit controls and the m-prefixed fields. Add or Edit sets a
' flag and swaps the button set, and Save reads the controls back, then inserts or updates through
' clsDanh_muc and reloads. Bulk buttons create each missing pair or delete each pair without
' scores, and cmbID_he1 filters the grid's view.
Imports GarviLin.Machine
Imports GarviLin.Entity
Imports GarviLin.BLL
Imports GarviLin.UniLibrary
Namespace GarviLin.Catalogue
Public Class frmDMThanhPhanMonTheoHe
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The add and edit flags tell cmdSave_Click whether to insert or update. The Add or Edit click
    ''' sets one, and Save or Cancel clears it. Save tests add first.
    ''' </summary>
    Dim add As Boolean = False
    Dim edit As Boolean = False
    Dim Loader As Boolean = False
    ''' <summary>
    ''' The m-prefixed fields are the working copy of one row. CheckSelectedGridView, the grid's
    ''' SelectionChanged handler (IDs only) and GetValueFromUI fill them, and SetValueFromUI pushes
    ''' them back to the controls.
    ''' </summary>
    Dim mID_thanh_phan As Integer = 0
    Dim mTen_thanh_phan As String = ""
    Dim mID_he As Integer = 0
    Dim mSTT As Integer = 0
    Dim mTen_he As String = ""
    Dim mTy_le As Integer = 0
    Dim mTy_le_nhom As Integer = 0
    Dim mNhom_thanh_phan As Integer = 0
    Dim mChon_mac_dinh As Integer = 0
    ''' <summary>
    ''' Every insert, update, delete and existence check, and the grid reload, go through this one
    ''' clsDanh_muc instance.
    ''' </summary>
    Dim cls As New clsDanh_muc
    Private Sub FormatDataView()
        Try
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Despite its name, this copies the fields into the controls. A Chon_mac_dinh of 0 clears the
    ''' check box, and any other value checks it.
    ''' </summary>
    Private Sub SetValueFromUI()
        Me.cmbID_he.SelectedValue = mID_he
        Me.cmbThanhPhanMon.SelectedValue = mID_thanh_phan
        Me.txtSo_TT.Text = mSTT
        Me.txtTy_le.Text = mTy_le
        Me.txtTy_le_nhom.Text = mTy_le_nhom
        Me.txtNhom_thanh_phan.Text = mNhom_thanh_phan
        If mChon_mac_dinh = 0 Then
            Me.chkChon_mac_dinh.Checked = False
        Else
            Me.chkChon_mac_dinh.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Reads the controls back into the fields. The text boxes are converted implicitly to Integer,
    ''' so ValidForm must have accepted them first. The check box becomes 1 or 0.
    ''' </summary>
    Private Sub GetValueFromUI()
        mID_he = Me.cmbID_he.SelectedValue
        mID_thanh_phan = Me.cmbThanhPhanMon.SelectedValue
        mSTT = Me.txtSo_TT.Text
        ' IsNumeric lets decimal text through, and the implicit Integer conversion rounds it, so
        ' "12.6" is stored as 13.
        mTy_le = Me.txtTy_le.Text
        mTy_le_nhom = Me.txtTy_le_nhom.Text
        mNhom_thanh_phan = Me.txtNhom_thanh_phan.Text
        If Me.chkChon_mac_dinh.Checked = True Then
            mChon_mac_dinh = 1
        Else
            mChon_mac_dinh = 0
        End If
    End Sub
    ''' <summary>
    ''' True gives browse mode, with Edit, Add, Delete and Close shown and Save and Cancel hidden.
    ''' False is the reverse and is used while an add or edit is pending.
    ''' </summary>
    Private Sub VisibleCmd(ByVal status As Boolean)
        Me.cmdEdit.Visible = status
        Me.cmdAdd.Visible = status
        Me.cmddelete.Visible = status
        Me.cmdClose.Visible = status
        Me.cmdSave.Visible = Not (status)
        Me.cmdCancel.Visible = Not (status)
    End Sub
    Private Sub EnableTextBox(ByVal status As Boolean)
        Me.txtSo_TT.Enabled = status
        Me.txtTy_le.Enabled = status
        Me.txtTy_le_nhom.Enabled = status
        Me.txtNhom_thanh_phan.Enabled = status
        Me.cmbID_he.Enabled = status
        Me.cmbID_he.Enabled = status
        Me.chkChon_mac_dinh.Enabled = status
    End Sub
    ''' <summary>
    ''' Runs the same join as Load again and rebinds the grid to the new view. It then returns to
    ''' browse mode and pushes the current fields back into the controls.
    ''' </summary>
    Private Sub ReloadDataGridView()
        ' The LEFT JOINs keep pair rows whose component or system is gone, with null names. Rows
        ' sort by system name and then by STT.
        Dim sqlStr As String = "Select a.*, b.Ten_thanh_phan, b.Thuc_hanh, he.Ten_he, b.Chuyen_can, b.Ky_hieu from svThanhPhanMonTheoHe a LEFT JOIN svThanhPhanMon b ON a.ID_thanh_phan = b.ID_thanh_phan LEFT JOIN svHe he ON he.ID_he = a.ID_he order by Ten_he, a.STT"
        Me.grdThanhPhanMon.DataSource = cls.CatalogueLoad_STR(sqlStr).DefaultView
        VisibleCmd(True)
        EnableTextBox(True)
        Me.grdThanhPhanMon.Enabled = True
        SetValueFromUI()
    End Sub
    ''' <summary>
    ''' Loads the current grid row into the fields and the controls. It returns False and changes
    ''' nothing when that row's ID_thanh_phan is DBNull. The grid row index is used as the DataView
    ''' index, so both must stay in the same order.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean  ' Kiem tra xem có chọn dòng nào trong GridView chưa?

        Dim dv As DataView = grdThanhPhanMon.DataSource
        If Not IsDBNull(dv.Item(grdThanhPhanMon.CurrentRow.Index).Item("ID_thanh_phan")) Then
            mSTT = dv.Item(grdThanhPhanMon.CurrentRow.Index).Item("STT")
            mTy_le = dv.Item(grdThanhPhanMon.CurrentRow.Index).Item("Ty_le")
            mTy_le_nhom = dv.Item(grdThanhPhanMon.CurrentRow.Index).Item("Ty_le_nhom")
            mNhom_thanh_phan = dv.Item(grdThanhPhanMon.CurrentRow.Index).Item("Nhom_thanh_phan")
            mID_he = dv.Item(grdThanhPhanMon.CurrentRow.Index).Item("ID_he")
            mTen_he = dv.Item(grdThanhPhanMon.CurrentRow.Index).Item("Ten_he")
            mChon_mac_dinh = dv.Item(grdThanhPhanMon.CurrentRow.Index).Item("Chon_mac_dinh")
            mID_thanh_phan = dv.Item(grdThanhPhanMon.CurrentRow.Index).Item("ID_thanh_phan")
            SetValueFromUI()
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Every rule is checked rather than stopping at the first failure, so each bad control gets
    ''' its own error marker. Focus ends on the last failure in check order. If both Ty_le and STT
    ''' are empty, focus lands on txtSo_TT.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim strOut As String = ""
        Dim rc As Boolean = True
        ErrorProvider1.Dispose()

        ' With no selection SelectedValue is Nothing, which compares as 0, so an empty combo fails
        ' this test.
        If Me.cmbThanhPhanMon.SelectedValue <= 0 Then
            ErrorProvider1.SetError(cmbThanhPhanMon, "Phải chọn thành phần điểm!")
            cmbThanhPhanMon.Focus()
            rc = False
        End If

        If Me.cmbID_he.SelectedValue <= 0 Then
            ErrorProvider1.SetError(cmbID_he, "Phải chọn hệ đào tạo!")
            cmbID_he.Focus()
            rc = False
        End If
        ' A value fails if it is blank after trimming or if it is not numeric. For example, "  "
        ' fails the first test and "1a" fails the second.
        If Me.txtTy_le.Text.Trim = "" Or (Me.txtTy_le.Text.Length > 0 AndAlso Not IsNumeric(Me.txtTy_le.Text)) Then
            ErrorProvider1.SetError(txtTy_le, "Phải nhập số vào tỷ lệ!")
            txtTy_le.Focus()
            rc = False
        End If
        If Me.txtTy_le_nhom.Text.Trim = "" Or (Me.txtTy_le_nhom.Text.Length > 0 AndAlso Not IsNumeric(Me.txtTy_le_nhom.Text)) Then
            ErrorProvider1.SetError(txtTy_le_nhom, "Phải nhập số vào tỷ lệ nhóm")
            txtTy_le_nhom.Focus()
            rc = False
        End If
        If Me.txtNhom_thanh_phan.Text.Trim = "" Or (Me.txtNhom_thanh_phan.Text.Length > 0 AndAlso Not IsNumeric(Me.txtNhom_thanh_phan.Text)) Then
            ErrorProvider1.SetError(txtNhom_thanh_phan, "Phải nhập số vào nhóm thành phần!")
            txtNhom_thanh_phan.Focus()
            rc = False
        End If
        If Me.txtSo_TT.Text.Trim = "" Or (Me.txtSo_TT.Text.Length > 0 AndAlso Not IsNumeric(Me.txtSo_TT.Text)) Then
            ErrorProvider1.SetError(txtSo_TT, "Phải nhập số vào STT!")
            txtSo_TT.Focus()
            rc = False
        End If
        ValidForm = rc
    End Function
    ''' <summary>
    ''' Asks cls whether a row with this ID_he and ID_thanh_phan pair already exists, and tells the
    ''' user when it does.
    ''' </summary>
    Private Function CheckExist(ByVal ID_he As Integer, ByVal ID_thanh_phan As Integer) As Boolean
        If cls.CheckExist_Options("svThanhPhanMonTheoHe", "ID_he", ID_he, "ID_thanh_phan", ID_thanh_phan, "", "", "", "", "", "", "", "", "", "") Then
            Thongbao("Thành phần này đã tồn tại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Runs the same pair lookup without a message, so the bulk copy can test many pairs without a
    ''' dialog for each one.
    ''' </summary>
    Private Function CheckExist_SaoChep(ByVal ID_he As Integer, ByVal ID_thanh_phan As Integer) As Boolean
        If cls.CheckExist_Options("svThanhPhanMonTheoHe", "ID_he", ID_he, "ID_thanh_phan", ID_thanh_phan, "", "", "", "", "", "", "", "", "", "") Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Each combo starts at index -1 so nothing appears selected. cmbID_he1 gets its own table,
    ''' because two combos bound to one DataTable would share a CurrencyManager and move together.
    ''' </summary>
    Private Sub frmDMThanhPhanMon_Load(ByVal EventSender As System.Object, ByVal EventArgs As System.EventArgs) Handles MyBase.Load
        Try
            Dim ds As DataTable = UDB.SelectTable("Select ID_thanh_phan, Ten_thanh_phan from svThanhPhanMon")
            Me.cmbThanhPhanMon.DataSource = ds
            Me.cmbThanhPhanMon.ValueMember = "ID_thanh_phan"
            Me.cmbThanhPhanMon.DisplayMember = "Ten_thanh_phan"
            Me.cmbThanhPhanMon.SelectedIndex = -1
            Dim dsHe As DataTable = UDB.SelectTable("Select ID_he, Ten_he from svHe")
            Me.cmbID_he.DataSource = dsHe
            Me.cmbID_he.ValueMember = "ID_he"
            Me.cmbID_he.DisplayMember = "Ten_he"
            Me.cmbID_he.SelectedIndex = -1
            Dim dsHe2 As DataTable = UDB.SelectTable("Select ID_he, Ten_he from svHe")
            Me.cmbID_he1.DataSource = dsHe2
            Me.cmbID_he1.ValueMember = "ID_he"
            Me.cmbID_he1.DisplayMember = "Ten_he"
            Me.cmbID_he1.SelectedIndex = -1

            'Load DataGridView
            SetUpDataGridView(Me.grdThanhPhanMon)
            Dim sqlStr As String = ""
            sqlStr = "Select a.*, b.Ten_thanh_phan, b.Thuc_hanh, he.Ten_he, b.Chuyen_can, b.Ky_hieu from svThanhPhanMonTheoHe a LEFT JOIN svThanhPhanMon b ON a.ID_thanh_phan = b.ID_thanh_phan LEFT JOIN svHe he ON he.ID_he = a.ID_he order by Ten_he, a.STT"
            Dim dtList As DataTable = UDB.SelectTable(sqlStr)
            Dim dv As DataView = dtList.DefaultView
            ' The label shows the row count of the unfiltered view.
            Me.lblSo_thanh_phan.Text = dv.Count
            FormatDataView()
            grdThanhPhanMon.DataSource = dv
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmddelete)
            Loader = True
            VisibleCmd(True)  'Hien nut dieu khien
            EnableTextBox(True)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Paints a vertical gradient over the whole form, from gBgColor1 at the top to gBgColor2 at
    ''' the bottom (angle 90). The brush is disposed on each paint.
    ''' </summary>
    Private Sub frmDMThanhPhanMon_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim B As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(B, 0, 0, Me.Width, Me.Height)
        B.Dispose()
    End Sub
    Private Sub frmDMThanhPhanMon_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub
    ''' <summary>
    ''' The grid is disabled so that a selection change cannot overwrite the controls while a new
    ''' row is being typed.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal EventSender As System.Object, ByVal EventArgs As System.EventArgs) Handles cmdAdd.Click
        Try
            EnableTextBox(True) ' mở các textbox để cập nhật thông tin
            VisibleCmd(False)   ' Hiện các nút Ghi và Bỏ qua
            grdThanhPhanMon.Enabled = False   ' Khoá lưới

            'Khởi tạo các giá trị trên form 
            txtSo_TT.Text = ""
            Me.txtNhom_thanh_phan.Text = ""
            Me.txtTy_le.Text = ""
            Me.txtTy_le_nhom.Text = ""
            Me.cmbID_he.SelectedIndex = -1
            Me.cmbThanhPhanMon.SelectedIndex = -1
            Me.chkChon_mac_dinh.Checked = False
            add = True
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The selected row must be loaded into the fields first, because Save needs its original ID
    ''' pair to find the row to update.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal EventSender As System.Object, ByVal EventArgs As System.EventArgs) Handles cmdEdit.Click
        Try
            If Not CheckSelectedGridView() Then Exit Sub
            EnableTextBox(True)
            VisibleCmd(False)
            Me.grdThanhPhanMon.Enabled = False
            edit = True
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Deletion is refused when any component score in svDiemThanhPhan exists for this component
    ''' and a student in a class of this system. The nested INs walk class, then student list, then
    ''' score, then component score.
    ''' </summary>
    Private Sub cmddelete_Click(ByVal EventSender As System.Object, ByVal EventArgs As System.EventArgs) Handles cmddelete.Click
        Try
            Dim sqlstr As String = ""
            Dim dv As DataView = Me.grdThanhPhanMon.DataSource
            ' The ID is converted to Boolean here, so an ID of 0, like an empty grid, skips both
            ' the check and the delete, while any other value goes on.
            If grdThanhPhanMon.CurrentRow IsNot Nothing AndAlso dv.Item(grdThanhPhanMon.CurrentRow.Index).Item("ID_thanh_phan") Then
                sqlstr = "Select * from svDiemThanhPhan where ID_diem in (Select ID_diem from svDiem where ID_sv in (Select ID_sv from svDanhSach where ID_lop in (Select ID_lop from svLop where ID_he = " + dv.Item(grdThanhPhanMon.CurrentRow.Index).Item("ID_he").ToString + "))) and  ID_thanh_phan=" + dv.Item(grdThanhPhanMon.CurrentRow.Index).Item("ID_thanh_phan").ToString
                Dim t As DataTable = UDB.SelectTable(sqlstr)
                If t.Rows.Count > 0 Then
                    Thongbao("Thành phần này đã có điểm bạn không thể xóa!", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    ' The delete key is the field pair, which the selection handler last set from
                    ' the current row.
                    cls.CatalogueDelete_Options("svThanhPhanMonTheoHe", "ID_thanh_phan", mID_thanh_phan, "ID_he", mID_he, "", "", "", "", "", "", "", "", "", "")
                End If
            End If
            ' The grid is reloaded whether or not a row was deleted.
            ReloadDataGridView()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Validation runs first. In the add branch a duplicate pair is reported instead of inserted,
    ''' but the grid still reloads and the add flag is cleared, so the form returns to browse mode
    ''' either way.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal EventSender As System.Object, ByVal EventArgs As System.EventArgs) Handles cmdSave.Click
        Try
            If Not ValidForm() Then Exit Sub

            If add = True Then
                GetValueFromUI()
                If CheckExist(mID_he, mID_thanh_phan) Then
                    Thongbao("Đã tồn tại thành phần môn theo hệ !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    cls.CatalogueInsert("svThanhPhanMonTheoHe", "ID_thanh_phan", mID_thanh_phan, "ID_he", mID_he, "STT", mSTT, "Ty_le", mTy_le, "Ty_le_nhom", mTy_le_nhom, "Nhom_thanh_phan", mNhom_thanh_phan, "Chon_mac_dinh", mChon_mac_dinh)
                End If
                ReloadDataGridView()
                add = False
            ElseIf edit = True Then
                ' These are kept before GetValueFromUI overwrites the fields with whatever the
                ' combos now hold.
                Dim selectedThanhPhan As Integer = mID_thanh_phan, selectedHe As Integer = mID_he
                GetValueFromUI()
                ' The update finds its row by the ID_thanh_phan and ID_he pair of the selected
                ' row, and it rewrites only the five value columns.
                cls.CatalogueUpdate_Option("svThanhPhanMonTheoHe", "ID_thanh_phan", selectedThanhPhan, "ID_he", selectedHe, "", "", "", "", "", "", "", "", "", "", "", "", "", "", "STT", mSTT, "Ty_le", mTy_le, "Ty_le_nhom", mTy_le_nhom, "Nhom_thanh_phan", mNhom_thanh_phan, "Chon_mac_dinh", mChon_mac_dinh, "", "", "", "", "", "", "", "")
                ReloadDataGridView()
                edit = False
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' With a handler attached, even an empty one, the grid no longer shows its default error
    ''' dialog for bad cell values.
    ''' </summary>
    Private Sub grdThanhPhanMon_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdThanhPhanMon.DataError
    End Sub
    ''' <summary>
    ''' ClearControls(False) leaves the controls untouched. A column whose text is empty, such as
    ''' DBNull, leaves its control showing the previous row's value. Only the two IDs are stored in
    ''' fields here.
    ''' </summary>
    Private Sub grdThanhPhanMon_SelectionChanged(ByVal EventSender As System.Object, ByVal EventArgs As System.EventArgs) Handles grdThanhPhanMon.SelectionChanged
        If grdThanhPhanMon.CurrentRow Is Nothing Then Exit Sub
        ClearControls(False)
        Dim dv As DataView = Me.grdThanhPhanMon.DataSource
        If dv.Item(grdThanhPhanMon.CurrentRow.Index).Item("STT").ToString <> "" Then Me.txtSo_TT.Text = dv.Item(grdThanhPhanMon.CurrentRow.Index).Item("STT")
        If dv.Item(grdThanhPhanMon.CurrentRow.Index).Item("Ty_le").ToString <> "" Then Me.txtTy_le.Text = dv.Item(grdThanhPhanMon.CurrentRow.Index).Item("Ty_le")
        If dv.Item(grdThanhPhanMon.CurrentRow.Index).Item("Ty_le_nhom").ToString <> "" Then Me.txtTy_le_nhom.Text = dv.Item(grdThanhPhanMon.CurrentRow.Index).Item("Ty_le_nhom")
        If dv.Item(grdThanhPhanMon.CurrentRow.Index).Item("Nhom_thanh_phan").ToString <> "" Then Me.txtNhom_thanh_phan.Text = dv.Item(grdThanhPhanMon.CurrentRow.Index).Item("Nhom_thanh_phan")
        ' A nonzero Chon_mac_dinh converts to True.
        If Not IsDBNull(dv.Item(grdThanhPhanMon.CurrentRow.Index).Item("Chon_mac_dinh")) Then Me.chkChon_mac_dinh.Checked = dv.Item(grdThanhPhanMon.CurrentRow.Index).Item("Chon_mac_dinh")
        If dv.Item(grdThanhPhanMon.CurrentRow.Index).Item("ID_thanh_phan").ToString <> "" Then
            mID_thanh_phan = dv.Item(grdThanhPhanMon.CurrentRow.Index).Item("ID_thanh_phan")
            Me.cmbThanhPhanMon.SelectedValue = mID_thanh_phan
        End If
        If dv.Item(grdThanhPhanMon.CurrentRow.Index).Item("ID_he").ToString <> "" Then
            mID_he = dv.Item(grdThanhPhanMon.CurrentRow.Index).Item("ID_he")
            Me.cmbID_he.SelectedValue = mID_he
        End If

    End Sub
    ''' <summary>
    ''' Clears the edit controls only when status is True.
    ''' </summary>
    Private Sub ClearControls(ByVal status As Boolean)
        If status = True Then
            Me.txtSo_TT.Text = ""
            Me.txtTy_le.Text = ""
            Me.txtTy_le_nhom.Text = ""
            Me.txtNhom_thanh_phan.Text = ""
            Me.cmbID_he.SelectedIndex = -1
            Me.chkChon_mac_dinh.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' The reload pushes the fields back into the controls, which throws away anything typed since
    ''' Add or Edit.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal EventSender As System.Object, ByVal EventArgs As System.EventArgs) Handles cmdCancel.Click
        ReloadDataGridView()
        edit = False
        add = False
    End Sub
    Private Sub cmdClose_Click(ByVal EventSender As System.Object, ByVal EventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Tries every pair of system and component. The new row's STT, ratios, group and default flag
    ''' are taken from the component's own row in svThanhPhanMon. With 3 systems and 10 components
    ''' this makes 30 existence checks, and only the missing pairs are inserted.
    ''' </summary>
    Private Sub cmdSaoChep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaoChep.Click
        Try
            Dim dtHe As DataTable = UDB.SelectTable("Select * from svHe")
            Dim dtThanhPhan As DataTable = UDB.SelectTable("Select * from svThanhPhanMon")
            For i As Integer = 0 To dtHe.Rows.Count - 1
                For j As Integer = 0 To dtThanhPhan.Rows.Count - 1
                    If Not CheckExist_SaoChep(dtHe.Rows(i).Item("ID_he"), dtThanhPhan.Rows(j).Item("ID_thanh_phan")) Then
                        'Insert
                        cls.CatalogueInsert_NhieuLan("svThanhPhanMonTheoHe", "ID_thanh_phan", dtThanhPhan.Rows(j).Item("ID_thanh_phan"), "ID_he", dtHe.Rows(i).Item("ID_he"), "STT", dtThanhPhan.Rows(j).Item("STT"), "Ty_le", dtThanhPhan.Rows(j).Item("Ty_le"), "Ty_le_nhom", dtThanhPhan.Rows(j).Item("Ty_le_nhom"), "Nhom_thanh_phan", dtThanhPhan.Rows(j).Item("Nhom_thanh_phan"), "Chon_mac_dinh", dtThanhPhan.Rows(j).Item("Chon_mac_dinh"))
                    End If
                Next
            Next
            ReloadDataGridView()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' For every pair of system and component, this runs the same score query as the single delete
    ''' and deletes the pair when that query returns no rows. With 3 systems and 10 components that
    ''' is 30 queries.
    ''' </summary>
    Private Sub cmdXoaThanhPhan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXoaThanhPhan.Click
        Try
            Dim dtHe As DataTable = UDB.SelectTable("Select * from svHe")
            Dim dtThanhPhan As DataTable = UDB.SelectTable("Select * from svThanhPhanMon")
            For i As Integer = 0 To dtHe.Rows.Count - 1
                For j As Integer = 0 To dtThanhPhan.Rows.Count - 1
                    'Kiem tra xem thanh phan nay da co diem chua
                    Dim sqlstr As String = "Select * from svDiemThanhPhan where ID_diem in (Select ID_diem from svDiem where ID_sv in (Select ID_sv from svDanhSach where ID_lop in (Select ID_lop from svLop where ID_he = " + dtHe.Rows(i).Item("ID_he").ToString + "))) and  ID_thanh_phan=" + dtThanhPhan.Rows(j).Item("ID_thanh_phan").ToString
                    Dim t As DataTable = UDB.SelectTable(sqlstr)
                    If t.Rows.Count <= 0 Then
                        'Xoa
                        cls.CatalogueDelete_Options("svThanhPhanMonTheoHe", "ID_thanh_phan", dtThanhPhan.Rows(j).Item("ID_thanh_phan"), "ID_he", dtHe.Rows(i).Item("ID_he"), "", "", "", "", "", "", "", "", "", "")
                    End If
                Next
            Next
            ReloadDataGridView()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Filters the grid's view in place. If there is no selection or the value is not positive, the
    ''' filter "1=1" shows all rows. A value of 2 gives "ID_he=2".
    ''' </summary>
    Private Sub cmbID_he1_SelectedIndexChanged(ByVal EventSender As System.Object, ByVal EventArgs As System.EventArgs) Handles cmbID_he1.SelectedIndexChanged
        Dim dv As DataView = Me.grdThanhPhanMon.DataSource
        ' The combo fires during Load before the grid is bound, when there is no view yet.
        If dv Is Nothing Then Exit Sub
        If Me.cmbID_he1.SelectedValue Is Nothing Then
            dv.RowFilter = "1=1"
        Else
            If Me.cmbID_he1.SelectedValue > 0 Then
                dv.RowFilter = "ID_he=" & Me.cmbID_he1.SelectedValue
            Else
                dv.RowFilter = "1=1"
            End If
            Me.lblSo_thanh_phan.Text = dv.Count
            Me.grdThanhPhanMon.DataSource = dv
        End If
    End Sub
End Class
End Namespace
