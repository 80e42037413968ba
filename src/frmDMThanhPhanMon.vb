' Maintains the svThanhPhanMon table through a Windows form. A grid lists the rows, and the
' selected row's values appear in text boxes and check boxes. Add and Edit switch the form into an
' entry mode: the browse buttons are hidden, Save and Cancel are shown, the grid is disabled, and
' the add or edit flag records which mode is open. Save validates the inputs, copies them into the
' m-prefixed fields and passes them to clsDanh_muc to insert or update. A Ky_hieu that already
' exists blocks the save. The m fields are the shared record: CheckSelectedGridView fills them
' from the grid, GetValueFromUI fills them from the controls, and SetValueFromUI writes them back
' to the controls after every reload.
Imports GarviLin.UniLibrary
Imports GarviLin.Machine
Imports GarviLin.Entity
Imports GarviLin.BLL
Imports GarviLin.Enumerations

Namespace GarviLin.Catalogue
Public Class frmDMThanhPhanMon
#Region "Biến cục bộ"
    ''' <summary>
    ''' Mode flags set by Add and Edit and cleared after a successful save or on Cancel;
    ''' cmdSave_Click picks insert or update by which one is set. Entry mode hides the Add and Edit
    ''' buttons, so a second mode cannot begin while one is open.
    ''' </summary>
    Dim add As Boolean = False
    Dim edit As Boolean = False
    Dim Loader As Boolean = False
    ''' <summary>
    ''' The m fields hold the record being shown or edited. mID_thanh_phan is the key used by
    ''' updates and is set only from grid rows, never from the controls.
    ''' </summary>
    Private mID_thanh_phan As Integer = 0
    Private mSTT As Integer = 0
    Private mKy_hieu As String = ""
    Private mTen_thanh_phan As String = ""
    Private mTen_he As String = ""
    Private mTy_le As Integer = 0
    Private mTy_le_nhom As Integer = 0
    Private mNhom_thanh_phan As Integer = 0
    ''' <summary>
    ''' Chuyen_can and Chon_mac_dinh are kept as 0 or 1 integers, matching what GetValueFromUI
    ''' writes, while mThuc_hanh is a Boolean.
    ''' </summary>
    Private mChuyen_can As Integer = 0
    Private mChon_mac_dinh As Integer = 0
    Private mThuc_hanh As Boolean = False
    ''' <summary>
    ''' Data access object used for the reload query, insert, update, delete and the duplicate-code
    ''' check.
    ''' </summary>
    Private cls As New clsDanh_muc
#End Region
#Region "Hàm dùng chung"
    Private Sub FormatDataView()
        Try
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Pushes the m fields into the controls, despite the name. Any nonzero flag value checks its
    ''' box, so a stored 2 shows as checked and would be saved back as 1.
    ''' </summary>
    Private Sub SetValueFromUI()
        txtKy_hieu.Text = mKy_hieu
        txtTen_TP.Text = mTen_thanh_phan

        txtSo_TT.Text = CStr(mSTT)
        ' The Integer-to-String assignment relies on implicit conversion, so a stored 0 shows as
        ' "0" rather than an empty box.
        txtTy_le.Text = mTy_le
        txtTy_le_nhom.Text = mTy_le_nhom
        txtNhom_thanh_phan.Text = mNhom_thanh_phan
        If mChon_mac_dinh = 0 Then
            chkChon_mac_dinh.Checked = False
        Else
            chkChon_mac_dinh.Checked = True
        End If
        chkThuc_hanh.Checked = mThuc_hanh
        If mChuyen_can = 0 Then
            chkChuyen_can.Checked = False
        Else
            chkChuyen_can.Checked = True
        End If
    End Sub
    Private Sub GetValueFromUI()
        mKy_hieu = txtKy_hieu.Text
        mTen_thanh_phan = txtTen_TP.Text
        ' CInt rounds input that IsNumeric accepted, to even on a half: "2.5" saves as 2 and "3.5"
        ' as 4. An empty box, which ValidForm lets through, is stored as 0.
        mSTT = CInt(IIf(txtSo_TT.Text = "", 0, txtSo_TT.Text))
        mTy_le = CInt(IIf(txtTy_le.Text = "", 0, txtTy_le.Text))
        mTy_le_nhom = CInt(IIf(txtTy_le_nhom.Text = "", 0, txtTy_le_nhom.Text))
        mNhom_thanh_phan = CInt(IIf(txtNhom_thanh_phan.Text = "", 0, txtNhom_thanh_phan.Text))
        ' Check boxes are stored back as 1 or 0 for the two integer columns; Thuc_hanh stays a
        ' Boolean.
        If chkChuyen_can.Checked = True Then
            mChuyen_can = 1
        Else
            mChuyen_can = 0
        End If
        If chkChon_mac_dinh.Checked = True Then
            mChon_mac_dinh = 1
        Else : mChon_mac_dinh = 0
        End If
        mThuc_hanh = chkThuc_hanh.Checked
    End Sub
    ''' <summary>
    ''' True is browse mode, with Edit, Add, Delete and Close visible. False is entry mode, where
    ''' only Save and Cancel show, so exactly one set of buttons is visible at a time.
    ''' </summary>
    Private Sub VisibleCmd(ByVal status As Boolean)
        cmdEdit.Visible = status
        cmdAdd.Visible = status
        cmddelete.Visible = status
        cmdClose.Visible = status
        cmdSave.Visible = Not status
        cmdCancel.Visible = Not status
    End Sub
    ''' <summary>
    ''' Every caller in this form passes True, so the inputs stay editable in browse mode as well.
    ''' </summary>
    Private Sub EnableTextBox(ByVal status As Boolean)
        txtKy_hieu.Enabled = status
        txtTen_TP.Enabled = status
        txtSo_TT.Enabled = status
        txtTy_le.Enabled = status
        txtTy_le_nhom.Enabled = status
        txtNhom_thanh_phan.Enabled = status
        chkChuyen_can.Enabled = status
        chkChon_mac_dinh.Enabled = status
        chkThuc_hanh.Enabled = status
    End Sub
    ''' <summary>
    ''' Re-queries the table with DISTINCT, ordered by STT, returns to browse mode, re-enables the
    ''' grid and pushes the m fields back into the controls. Save, Delete and Cancel all end here,
    ''' which is how the form leaves entry mode.
    ''' </summary>
    Private Sub ReloadDataGridView()
        Dim strSQL As String = "Select distinct * from svThanhPhanMon  order by STT"
        grdThanhPhanMon.DataSource = cls.CatalogueLoad_STR(strSQL).DefaultView
        VisibleCmd(True)
        EnableTextBox(True)
        grdThanhPhanMon.Enabled = True
        SetValueFromUI()
    End Sub
    ''' <summary>
    ''' Copies every column of the current grid row into the m fields and shows them. It returns
    ''' False when the row's ID is null, in which case cmdEdit_Click stops before entering entry
    ''' mode.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        Dim dv As DataView = CType(grdThanhPhanMon.DataSource, DataView)
        If IsDBNull((dv(grdThanhPhanMon.CurrentRow.Index).Item("ID_thanh_phan"))) = False Then
            mKy_hieu = CStr(dv(grdThanhPhanMon.CurrentRow.Index).Item("Ky_hieu"))
            mTen_thanh_phan = CStr(dv(grdThanhPhanMon.CurrentRow.Index).Item("Ten_thanh_phan"))

            ' CInt on a null in any of these columns throws; cmdEdit_Click's empty Catch then
            ' leaves the form in browse mode.
            mSTT = CInt(dv(grdThanhPhanMon.CurrentRow.Index).Item("STT"))
            mTy_le = CInt(dv(grdThanhPhanMon.CurrentRow.Index).Item("Ty_le"))
            mTy_le_nhom = CInt(dv(grdThanhPhanMon.CurrentRow.Index).Item("Ty_le_nhom"))
            mNhom_thanh_phan = CInt(dv(grdThanhPhanMon.CurrentRow.Index).Item("Nhom_thanh_phan"))
            mChuyen_can = CInt(dv(grdThanhPhanMon.CurrentRow.Index).Item("Chuyen_can"))
            mChon_mac_dinh = CInt(dv(grdThanhPhanMon.CurrentRow.Index).Item("Chon_mac_dinh"))

            mID_thanh_phan = CInt(dv(grdThanhPhanMon.CurrentRow.Index).Item("ID_thanh_phan"))
            ' An empty or null Thuc_hanh becomes False; otherwise the column value is converted to
            ' Boolean on assignment.
            mThuc_hanh = IIf(dv(grdThanhPhanMon.CurrentRow.Index).Item("Thuc_hanh").ToString() = "", False, dv(grdThanhPhanMon.CurrentRow.Index).Item("Thuc_hanh"))
            SetValueFromUI()
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Runs every check rather than stopping at the first, and marks each failing control with
    ''' ErrorProvider1. Each failure also takes focus, so focus ends on the last failing control in
    ''' check order. For example, an empty code plus a non-numeric STT leaves focus on txtSo_TT.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim Msg As String = ""
        Dim IsValid As Boolean = True
        ErrorProvider1.Dispose()
        If txtKy_hieu.Text = "" Then
            ErrorProvider1.SetError(txtKy_hieu, "Bạn phải nhập mã!")
            txtKy_hieu.Focus()
            IsValid = False
        End If
        If txtTen_TP.Text = "" Then
            ErrorProvider1.SetError(txtTen_TP, "Bạn phải nhập tên thành phần!")
            txtTen_TP.Focus()
            IsValid = False
        End If
        ' The code is capped at 5 characters here; the check below caps the name at 50.
        If txtKy_hieu.Text.Length > 5 Then
            ErrorProvider1.SetError(txtKy_hieu, "Mã quá dài, chỉ được nhập " + CStr(20) + " ký tự!")
            txtKy_hieu.Focus()
            IsValid = False
        End If
        If txtTen_TP.Text.Length > 50 Then
            ErrorProvider1.SetError(txtTen_TP, "Tên quá dài, chỉ được nhập " + CStr(50) + " ký tự!")
            txtTen_TP.Focus()
            IsValid = False
        End If

        ' Numeric boxes are checked only when non-empty. IsNumeric also accepts decimals such as
        ' "2.5", which GetValueFromUI then rounds.
        If txtTy_le.Text.Length > 0 AndAlso Not IsNumeric(txtTy_le.Text) Then
            ErrorProvider1.SetError(txtTy_le, "Phải nhập số vào tỷ lệ!")
            txtTy_le.Focus()
            IsValid = False
        End If
        If txtTy_le_nhom.Text.Length > 0 AndAlso Not IsNumeric(txtTy_le_nhom.Text) Then
            ErrorProvider1.SetError(txtTy_le_nhom, "Phải nhập số vào tỷ lệ nhóm")
            txtTy_le_nhom.Focus()
            IsValid = False
        End If
        If txtNhom_thanh_phan.Text.Length > 0 AndAlso Not IsNumeric(txtNhom_thanh_phan.Text) Then
            ErrorProvider1.SetError(txtNhom_thanh_phan, "Phải nhập số vào nhóm thành phần!")
            txtNhom_thanh_phan.Focus()
            IsValid = False

        End If
        If txtSo_TT.Text.Length > 0 AndAlso Not IsNumeric(txtSo_TT.Text) Then
            ErrorProvider1.SetError(txtSo_TT, "Phải nhập số vào STT!")
            txtSo_TT.Focus()
            IsValid = False
        End If
        Return IsValid
    End Function
    ''' <summary>
    ''' The argument is replaced by the text box value, so the lookup always uses what is typed in
    ''' txtKy_hieu. On a match it shows the message itself and returns True, which the callers treat
    ''' as a signal to stop saving.
    ''' </summary>
    Private Function CheckExist(ByVal Ky_hieu As String) As Boolean
        Ky_hieu = txtKy_hieu.Text
        If cls.CheckExist_Ma("svThanhPhanMon", "Ky_hieu", Ky_hieu) Then
            Thongbao("""" + Ky_hieu + """" + " đã tồn tại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        End If
        Return False
    End Function
#End Region

#Region "Control event"
    ''' <summary>
    ''' The initial load binds an unordered SELECT of the table; every later reload goes through
    ''' ReloadDataGridView, which sorts by STT.
    ''' </summary>
    Private Sub frmDMThanhPhanMon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetUpDataGridView(grdThanhPhanMon)
            Dim s As String = ""
            s = "SELECT * FROM SVTHANHPHANMON  "

            Dim dt As DataTable = UDB.SelectTable(s)

            Dim dv As DataView = dt.DefaultView
            FormatDataView()
            Me.grdThanhPhanMon.DataSource = dv

            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmddelete)
            Loader = True

            VisibleCmd(True)
            EnableTextBox(True)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub frmDMThanhPhanMon_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim myBrush As Brush
        ' Draws a 90-degree gradient from gBgColor1 to gBgColor2 over the form's full width and
        ' height. A new brush is created on each paint and disposed right after the fill.
        myBrush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Width, Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(myBrush, 0, 0, Width, Height)
        myBrush.Dispose()
    End Sub
    ''' <summary>
    ''' Clears every input and disables the grid, so a selection change cannot overwrite the new
    ''' entry. The m fields keep the last record until Save reads the controls.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            EnableTextBox(True)
            VisibleCmd(False)
            grdThanhPhanMon.Enabled = False

            txtKy_hieu.Text = ""
            txtTen_TP.Text = ""
            txtSo_TT.Text = ""
            txtNhom_thanh_phan.Text = ""
            txtTy_le.Text = ""
            txtTy_le_nhom.Text = ""
            chkChon_mac_dinh.Checked = False
            chkChuyen_can.Checked = False
            chkThuc_hanh.Checked = False
            add = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click

        Try
            ' Loads the selected row into the m fields first, because cmdSave_Click later compares
            ' mKy_hieu with the text box to detect a changed code.
            If CheckSelectedGridView() = False Then Return
            EnableTextBox(True)
            VisibleCmd(False)
            grdThanhPhanMon.Enabled = False
            edit = True
        Catch ex As Exception

        End Try
    End Sub
    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        Try
            Dim strSQL As String = ""
            Dim dv As DataView = CType(grdThanhPhanMon.DataSource, DataView)
            ' Only a nonzero ID of a current row goes on to the marks check and delete. A DBNull ID
            ' makes CBool throw.
            If grdThanhPhanMon.CurrentRow IsNot Nothing AndAlso CBool(dv(grdThanhPhanMon.CurrentRow.Index).Item("ID_thanh_phan")) Then
                ' A component with any rows in svDiemThanhPhan is kept and only a message is
                ' shown; the number of marks does not matter, only whether there are any.
                strSQL = "Select * from svDiemThanhPhan where ID_thanh_phan=" + CStr(CInt(dv(grdThanhPhanMon.CurrentRow.Index).Item("ID_thanh_phan")))
                Dim dt As DataTable = UDB.SelectTable(strSQL)
                If dt.Rows.Count > 0 Then
                    Thongbao("Thành phần này đã có điểm bạn không thể xóa!", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    cls.CatalogueDelete("svThanhPhanMon", "ID_thanh_phan", dv(grdThanhPhanMon.CurrentRow.Index).Item("ID_thanh_phan"))
                End If
            End If
            ' The reload runs whether or not anything was deleted, refreshing the grid and
            ' returning to browse mode.
            ReloadDataGridView()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' A validation failure leaves the form in entry mode with the flags unchanged, so the
            ' user can correct the input and save again.
            If ValidForm() = False Then Return
            If add = True Then
                ' In add mode the controls are read before the duplicate check. A duplicate
                ' returns early, keeping entry mode and leaving add set.
                GetValueFromUI()
                If CheckExist(txtKy_hieu.Text) = True Then
                    Return
                Else
                    cls.CatalogueInsert("svThanhPhanMon", "STT", mSTT, "Ky_hieu", mKy_hieu, "Ten_thanh_phan", mTen_thanh_phan, "Ty_le", mTy_le, "Ty_le_nhom", mTy_le_nhom, "Nhom_thanh_phan", mNhom_thanh_phan, "Chuyen_can", mChuyen_can, "Chon_mac_dinh", mChon_mac_dinh, "Thuc_hanh", mThuc_hanh)
                End If
                ReloadDataGridView()
                add = False
            ElseIf edit = True Then
                ' mKy_hieu still holds the code loaded by CheckSelectedGridView, so this test
                ' detects a changed code. The duplicate check runs only in that case, because an
                ' unchanged code would match its own row. GetValueFromUI must come after this
                ' comparison, since it overwrites mKy_hieu.
                If mKy_hieu <> txtKy_hieu.Text Then
                    If CheckExist(txtKy_hieu.Text) = False Then
                        GetValueFromUI()

                        cls.CatalogueUpdate("svThanhPhanMon", "ID_thanh_phan", mID_thanh_phan, "STT", mSTT, "Ky_hieu", mKy_hieu, "Ten_thanh_phan", mTen_thanh_phan, "Ty_le", mTy_le, "Ty_le_nhom", mTy_le_nhom, "Nhom_thanh_phan", mNhom_thanh_phan, "Chuyen_can", mChuyen_can, "Chon_mac_dinh", mChon_mac_dinh, "Thuc_hanh", mThuc_hanh)
                        ReloadDataGridView()
                        edit = False
                    Else
                        Exit Sub

                    End If

                Else
                    ' With the code unchanged, the update runs without a duplicate check, keyed by
                    ' mID_thanh_phan.
                    GetValueFromUI()
                    cls.CatalogueUpdate("svThanhPhanMon", "ID_thanh_phan", mID_thanh_phan, "STT", mSTT, "Ky_hieu", mKy_hieu, "Ten_thanh_phan", mTen_thanh_phan, "Ty_le", mTy_le, "Ty_le_nhom", mTy_le_nhom, "Nhom_thanh_phan", mNhom_thanh_phan, "Chuyen_can", mChuyen_can, "Chon_mac_dinh", mChon_mac_dinh, "Thuc_hanh", mThuc_hanh)
                    ReloadDataGridView()
                    edit = False
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Handling the event with an empty body keeps the DataGridView from showing its default error
    ''' dialog.
    ''' </summary>
    Private Sub grdThanhPhanMon_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdThanhPhanMon.DataError

    End Sub
    ''' <summary>
    ''' Fills the controls from the newly selected row. Columns whose value is null or empty are
    ''' skipped, leaving the previous row's value in that box. Of the m fields, only mID_thanh_phan
    ''' and mThuc_hanh are updated here; the rest are refreshed by CheckSelectedGridView when Edit
    ''' is clicked.
    ''' </summary>
    Private Sub grdThanhPhanMon_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdThanhPhanMon.SelectionChanged
        If grdThanhPhanMon.CurrentRow Is Nothing Then Exit Sub

        ClearControls(False)
        Dim dv As DataView = CType(grdThanhPhanMon.DataSource, DataView)
        If dv(grdThanhPhanMon.CurrentRow.Index).Item("Ky_hieu").ToString <> "" Then
            txtKy_hieu.Text = CStr(dv(grdThanhPhanMon.CurrentRow.Index).Item("Ky_hieu"))
        End If
        If dv(grdThanhPhanMon.CurrentRow.Index).Item("Ten_thanh_phan").ToString <> "" Then
            txtTen_TP.Text = CStr(dv(grdThanhPhanMon.CurrentRow.Index).Item("Ten_thanh_phan"))
        End If
        If dv(grdThanhPhanMon.CurrentRow.Index).Item("STT").ToString <> "" Then
            txtSo_TT.Text = CStr(dv(grdThanhPhanMon.CurrentRow.Index).Item("STT"))
        End If
        If dv(grdThanhPhanMon.CurrentRow.Index).Item("Ty_le").ToString <> "" Then
            txtTy_le.Text = CStr(dv(grdThanhPhanMon.CurrentRow.Index).Item("Ty_le"))
        End If
        If dv(grdThanhPhanMon.CurrentRow.Index).Item("Ty_le_nhom").ToString <> "" Then
            txtTy_le_nhom.Text = CStr(dv(grdThanhPhanMon.CurrentRow.Index).Item("Ty_le_nhom"))
        End If
        If dv(grdThanhPhanMon.CurrentRow.Index).Item("Nhom_thanh_phan").ToString <> "" Then
            txtNhom_thanh_phan.Text = CStr(dv(grdThanhPhanMon.CurrentRow.Index).Item("Nhom_thanh_phan"))
        End If
        ' CBool maps any nonzero value to checked, so 1 checks the box and 0 clears it; a null
        ' leaves the box as it was.
        If Not IsDBNull(dv(grdThanhPhanMon.CurrentRow.Index).Item("Chuyen_can")) Then
            chkChuyen_can.Checked = CBool(dv(grdThanhPhanMon.CurrentRow.Index).Item("Chuyen_can"))
        End If

        If Not IsDBNull(dv(grdThanhPhanMon.CurrentRow.Index).Item("Chon_mac_dinh")) Then
            chkChon_mac_dinh.Checked = CBool(dv(grdThanhPhanMon.CurrentRow.Index).Item("Chon_mac_dinh"))
        End If

        If dv(grdThanhPhanMon.CurrentRow.Index).Item("ID_thanh_phan").ToString <> "" Then
            mID_thanh_phan = CInt(dv(grdThanhPhanMon.CurrentRow.Index).Item("ID_thanh_phan"))
        End If

        ' A null Thuc_hanh leaves mThuc_hanh and the box at the previous row's value.
        If dv(grdThanhPhanMon.CurrentRow.Index).Item("Thuc_hanh").ToString <> "" Then
            mThuc_hanh = IIf(dv(grdThanhPhanMon.CurrentRow.Index).Item("Thuc_hanh").ToString() = "", False, dv(grdThanhPhanMon.CurrentRow.Index).Item("Thuc_hanh"))
            chkThuc_hanh.Checked = mThuc_hanh
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Clears every input only when status is True; False leaves the controls untouched.
    ''' </summary>
    Private Sub ClearControls(ByVal status As Boolean)
        If status = True Then
            txtKy_hieu.Text = ""
            txtSo_TT.Text = ""
            txtTen_TP.Text = ""
            txtTy_le.Text = ""
            txtTy_le_nhom.Text = ""
            txtNhom_thanh_phan.Text = ""
            chkChuyen_can.Checked = False
            chkChon_mac_dinh.Checked = False
            chkThuc_hanh.Checked = False
        End If
    End Sub
#Region "Toolbar event"
    ''' <summary>
    ''' Discards edits: the reload pushes the m fields, not the grid row, back into the controls,
    ''' and then both mode flags are cleared.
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
End Class
End Namespace
