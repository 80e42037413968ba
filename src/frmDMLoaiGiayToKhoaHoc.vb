' Maintains svHoSoYeuCau, whose rows each pair a ID_giay_to with a ID_he and a Khoa_hoc value,
' through a grid and three combo boxes. On load, the grid and the combos are filled. The combo
' handler then narrows the Loai_giay_to list and filters the grid by the chosen ID_he and
' Khoa_hoc. Add and Edit switch to an editing mode that hides the browse buttons and disables the
' grid, and Save or Cancel then writes or discards and reloads. The m-prefixed fields carry the
' selected row's keys from Edit to Save, and the Loader flag keeps the combo and selection
' handlers quiet while the grid is rebound.
Imports GarviLin.BLL.Business
Imports GarviLin.Machine

Namespace GarviLin.Catalogue

Public Class frmDMLoaiGiayToKhoaHoc

#Region " Khai bao bien "
    ''' <summary>
    ''' Mode flags: add is set by cmdAdd, edit by cmdEdit. Save, and Cancel, clear them again.
    ''' </summary>
    Dim add As Boolean = False
    Dim edit As Boolean = False
    ''' <summary>
    ''' Gate for the combo and grid-selection handlers. It stays False until Load has filled the
    ''' combos, and it is dropped around each DataSource assignment.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' The key fields hold the keys of the row chosen for Edit, so Save can find that row in the
    ''' database after the combos have changed.
    ''' </summary>
    Private mID_thanh_phan As Integer = 0
    Private mID_giay_to As Integer = 0
    Private mTen_giay_to As String = ""
    Private mId_he As Integer = 0
    Private mTen_he As String = ""
    Private mKhoa_hoc As Integer = 0

    Dim cls As New clsDanh_muc
#End Region

#Region " Local Function "

    ''' <summary>
    ''' Rebuilds all five grid columns by DataPropertyName. ID_giay_to and ID_he stay hidden but
    ''' bound, because the click handlers read them from the DataView.
    ''' </summary>
    Private Sub FormatDataView()
        Try
            'Build cột cho DataView
            grdDMGiayto.Columns.Clear()
            Dim objIDloaiYC_Col As New DataGridViewTextBoxColumn
            With objIDloaiYC_Col
                .Name = "ID_giay_to"
                .DataPropertyName = "ID_giay_to"
                .HeaderText = "ID_giay_to"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Visible = False
            End With
            grdDMGiayto.Columns.Add(objIDloaiYC_Col)

            Dim colTen_Loaigiayto As New DataGridViewTextBoxColumn
            With colTen_Loaigiayto
                .Name = "Ten_giay_to"
                .DataPropertyName = "Ten_giay_to"
                .HeaderText = "Loại giấy tờ"
                .Width = 450
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDMGiayto.Columns.Add(colTen_Loaigiayto)

            Dim objID_Col As New DataGridViewTextBoxColumn
            With objID_Col
                .Name = "ID_he"
                .DataPropertyName = "ID_he"
                .HeaderText = "ID_he"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Visible = False
            End With
            grdDMGiayto.Columns.Add(objID_Col)

            Dim collTen_he As New DataGridViewTextBoxColumn
            With collTen_he
                .Name = "Ten_he"
                .DataPropertyName = "Ten_he"
                .HeaderText = "Tên hệ"
                .Width = 300
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDMGiayto.Columns.Add(collTen_he)

            Dim colTen_Khoahoc As New DataGridViewTextBoxColumn
            With colTen_Khoahoc
                .Name = "Khoa_hoc"
                .DataPropertyName = "Khoa_hoc"
                .HeaderText = "Khóa học"
                .Width = 200
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdDMGiayto.Columns.Add(colTen_Khoahoc)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Pushes the stored fields into the combos. Khoa_hoc goes in through Text and the other two
    ''' through SelectedValue. If a value changes and Loader is True, this fires the combo handler,
    ''' which rebinds the grid.
    ''' </summary>
    Private Sub SetValueFromUI()
        cmbID_he.SelectedValue = mId_he
        cmbKhoa_hoc.Text = mKhoa_hoc
        cmbLoai_giay_to.SelectedValue = mID_giay_to
    End Sub

    ''' <summary>
    ''' Copies the combos' current SelectedValues into the key fields, so they become the keys for
    ''' the next write.
    ''' </summary>
    Private Sub GetValueFromUI()
        mId_he = cmbID_he.SelectedValue
        mKhoa_hoc = cmbKhoa_hoc.SelectedValue
        mID_giay_to = cmbLoai_giay_to.SelectedValue
    End Sub

    ''' <summary>
    ''' True gives browse mode (Edit, Add, Delete and Close shown). False gives editing mode, where
    ''' only Save and Cancel show.
    ''' </summary>
    Private Sub VisibleCmd(ByVal status As Boolean)
        cmdEdit.Visible = status
        cmdAdd.Visible = status
        cmdDelete.Visible = status
        cmdClose.Visible = status
        cmdSave.Visible = Not status
        cmdCancel.Visible = Not status
    End Sub

    ''' <summary>
    ''' Loads every svHoSoYeuCau row with its names and leaves editing mode. SetValueFromUI then
    ''' puts the last-used keys back into the combos.
    ''' </summary>
    Private Sub ReloadDataGridView()
        Dim strSQL As String = "SELECT  a.*,Ten_he,Ten_giay_to FROM svHosoyeucau a inner join svhe b on a.id_he=b.ID_he inner join svloaigiayto c on a.id_giay_to=c.id_giay_to "
        ' As in the combo handler, SelectionChanged stays out of the rebinding: it would set the
        ' combos, whose handler rebinds the grid again under it.
        Loader = False
        grdDMGiayto.DataSource = cls.CatalogueLoad_STR(strSQL).DefaultView
        Loader = True
        VisibleCmd(True)
        grdDMGiayto.Enabled = True
        SetValueFromUI()
    End Sub

    ''' <summary>
    ''' Reads the current grid row through the DataView, which lines up with grid rows by index. If
    ''' the row's Id_giay_to is DBNull, it returns False and leaves the fields and combos untouched.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        Dim objDataView As DataView = CType(grdDMGiayto.DataSource, DataView)
        If Not IsDBNull(objDataView(grdDMGiayto.CurrentRow.Index)("Id_giay_to")) Then
            mId_he = objDataView(grdDMGiayto.CurrentRow.Index)("ID_he")
            mTen_he = objDataView(grdDMGiayto.CurrentRow.Index)("Ten_he")
            mID_giay_to = objDataView(grdDMGiayto.CurrentRow.Index)("ID_giay_to")
            mTen_giay_to = objDataView(grdDMGiayto.CurrentRow.Index)("Ten_giay_to")
            mKhoa_hoc = objDataView(grdDMGiayto.CurrentRow.Index)("Khoa_hoc")
            SetValueFromUI()
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Each check runs even after an earlier one has failed, so every empty combo gets an error
    ''' mark. Focus ends on the last empty one in order, so if all three are empty it lands on
    ''' cmbKhoa_hoc.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim bRes As Boolean
        Dim strRes As String = ""
        bRes = True
        ErrorProvider1.Dispose()
        If cmbLoai_giay_to.Text = "" Then
            ErrorProvider1.SetError(cmbLoai_giay_to, "Bạn phải nhập loại giấy tờ!")
            cmbLoai_giay_to.Focus()
            bRes = False
        End If

        If cmbID_he.Text = "" Then
            ErrorProvider1.SetError(cmbID_he, "Bạn phải nhập hệ!")
            cmbID_he.Focus()
            bRes = False
        End If

        If cmbKhoa_hoc.Text = "" Then
            ErrorProvider1.SetError(cmbKhoa_hoc, "Bạn phải nhập khóa học!")
            cmbKhoa_hoc.Focus()
            bRes = False
        End If
        Return bRes
    End Function

    ''' <summary>
    ''' Matches on all three key columns together, so the same ID_giay_to under a different ID_he or
    ''' Khoa_hoc does not count as existing. On a match, it shows the ID_giay_to in the message
    ''' before returning True.
    ''' </summary>
    Private Function CheckExist(ByVal ID_giay_to As Integer, ByVal ID_he As Integer, ByVal Khoa_hoc As Integer) As Boolean
        If cls.CheckExist_Options("svHoSoYeuCau", "ID_giay_to", CStr(ID_giay_to), "ID_he", CStr(ID_he), "Khoa_hoc", CStr(Khoa_hoc), "", "", "", "", "", "", "", "") Then
            Thongbao("""" & CStr(ID_giay_to) & """" & " đã tồn tại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        Else
            Return False
        End If
    End Function

#End Region

#Region " Event Handler "
    ''' <summary>
    ''' Fills the grid, then the ID_he and Khoa_hoc combos. Only after that is Loader set and the
    ''' combo handler called by hand, because the handler needs both combos filled to build
    ''' cmbLoai_giay_to and the grid filter.
    ''' </summary>
    Private Sub frmDMLoaiGiayToKhoaHoc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            'Call the set authorization buttons
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)

            'Format DataGridview
            SetUpDataGridView(grdDMGiayto)

            'Load du lieu
            Dim strSQL As String = ""
            strSQL = "SELECT a.*,Ten_he,Ten_giay_to FROM svHosoyeucau a inner join svhe b on a.id_he=b.ID_he inner join svloaigiayto c on a.id_giay_to=c.id_giay_to  "
            Dim dtbZone As DataTable = UDB.SelectTable(strSQL)
            Dim dtvZone As DataView = dtbZone.DefaultView
            grdDMGiayto.DataSource = dtvZone


            Dim obj As New DanhMuc_BLL
            Dim strSQLcc As String = "Select distinct ID_he,Ten_he from svHe"
            dtbZone = UDB.SelectTable(strSQLcc)
            FillCombo(cmbID_he, dtbZone)
            ' Selecting index 0 while Loader is still False fills the combo without starting the
            ' handler.
            cmbID_he.SelectedIndex = 0
            Dim strSQLcccv As String = " select Distinct Khoa_hoc,Khoa_hoc from svlop "
            dtbZone = UDB.SelectTable(strSQLcccv)
            FillCombo(cmbKhoa_hoc, dtbZone)
            SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
            Loader = True
            ' With sender and e as Nothing, this is a direct call to fill cmbLoai_giay_to and
            ' filter the grid, not a user event.
            cmbID_he_SelectedIndexChanged(Nothing, Nothing)
            VisibleCmd(True)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmDMLoaiGiayToKhoaHoc_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The angle of 90 runs the gradient from gBgColor1 at the top to gBgColor2 at the bottom.
        ' A new brush is made and disposed on every paint.
        Dim LinearBrush As Brush = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(LinearBrush, 0, 0, Me.Width, Me.Height)
        LinearBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Add does not clear the combos, so whatever they show when Save is clicked is what gets
    ''' written.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            VisibleCmd(False)
            ' The grid is disabled so that a selection change cannot rewrite the combos mid-edit.
            grdDMGiayto.Enabled = False
            add = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' Edit mode starts only when the current row has an Id_giay_to. CheckSelectedGridView
            ' has then stored its old keys for Save.
            If Not CheckSelectedGridView() Then Exit Sub
            VisibleCmd(False)
            grdDMGiayto.Enabled = False
            edit = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmddelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            Dim strSQL As String = ""
            Dim objDataView As DataView = CType(grdDMGiayto.DataSource, DataView)
            ' A zero ID, like an empty list, is treated as no selection and nothing is deleted, but
            ' the grid is still reloaded.
            If grdDMGiayto.CurrentRow IsNot Nothing AndAlso objDataView(grdDMGiayto.CurrentRow.Index)("Id_giay_to") Then
                ' A row is only deleted if no row in svHosonop uses its Id_giay_to. The check is
                ' by Id_giay_to alone, so any ID_he or Khoa_hoc using it blocks the delete.
                strSQL = "Select * from svHosonop where id_giay_to=" & CInt(objDataView(grdDMGiayto.CurrentRow.Index)("Id_giay_to"))
                Dim dtbCheck As DataTable = UDB.SelectTable(strSQL)
                If dtbCheck.Rows.Count > 0 Then
                    Thongbao("Loại giấy tờ này đã có gán sinh viên bạn không thể xóa!", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    ' Deletes by all three key columns, so other rows with the same Id_giay_to
                    ' stay.
                    cls.CatalogueDelete_Options("svHoSoYeuCau", "Id_giay_to", CStr(objDataView(grdDMGiayto.CurrentRow.Index)("Id_giay_to")), "Id_he", CStr(objDataView(grdDMGiayto.CurrentRow.Index)("ID_he")), "Khoa_hoc", CStr(objDataView(grdDMGiayto.CurrentRow.Index)("Khoa_hoc")), "", "", "", "", "", "", "", "")
                End If
            End If
            ReloadDataGridView()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' If validation fails, the form stays in editing mode with the error marks shown.
            If Not ValidForm() Then Exit Sub

            If add Then
                GetValueFromUI()
                ' If the combination already exists, the message is shown and the row is rewritten
                ' onto itself with the same keys. Otherwise a new row is inserted.
                If CheckExist(cmbLoai_giay_to.SelectedValue, cmbID_he.SelectedValue, cmbKhoa_hoc.SelectedValue) Then
                    cls.CatalogueUpdate_Option("svHoSoYeuCau", "ID_giay_to", CStr(mID_giay_to), "ID_he", CStr(mId_he), "Khoa_hoc", CStr(mKhoa_hoc), "", "", "", "", "", "", "", "", "", "", "", "", "ID_giay_to", CStr(mID_giay_to), "ID_he", CStr(mId_he), "Khoa_hoc", CStr(mKhoa_hoc), "", "", "", "", "", "", "", "", "", "", "", "")
                Else
                    cls.CatalogueInsert_Options("svHoSoYeuCau", "ID_giay_to", CStr(mID_giay_to), "ID_he", CStr(mId_he), "Khoa_hoc", CStr(mKhoa_hoc), "", "", "", "", "", "", "", "", "", "", "", "")
                End If
                ReloadDataGridView()
                add = False
            ElseIf edit Then
                ' Compares the old keys held since Edit with the combos. For example, old keys
                ' 4/2/9 against combos 4/3/9 differ on ID_he, so the row keyed 4/2/9 is moved to
                ' 4/3/9 unless that combination already exists.
                If mID_giay_to <> cmbLoai_giay_to.SelectedValue Or mId_he <> cmbID_he.SelectedValue Or mKhoa_hoc <> cmbKhoa_hoc.SelectedValue Then
                    ' When the new combination exists, nothing is written and edit stays True, so
                    ' the user can pick again or Cancel.
                    If Not CheckExist(cmbLoai_giay_to.SelectedValue, cmbID_he.SelectedValue, cmbKhoa_hoc.SelectedValue) Then
                        cls.CatalogueUpdate_Option("svHoSoYeuCau", "ID_giay_to", CStr(mID_giay_to), "ID_he", CStr(mId_he), "Khoa_hoc", CStr(mKhoa_hoc), "", "", "", "", "", "", "", "", "", "", "", "", "ID_giay_to", cmbLoai_giay_to.SelectedValue, "ID_he", cmbID_he.SelectedValue, "Khoa_hoc", cmbKhoa_hoc.SelectedValue, "", "", "", "", "", "", "", "", "", "", "", "")
                        GetValueFromUI()
                        ReloadDataGridView()
                        edit = False
                    End If
                Else
                    ' With no key changed, the row is rewritten onto its own keys and edit mode
                    ' ends.
                    GetValueFromUI()
                    cls.CatalogueUpdate_Option("svHoSoYeuCau", "ID_giay_to", CStr(mID_giay_to), "ID_he", CStr(mId_he), "Khoa_hoc", CStr(mKhoa_hoc), "", "", "", "", "", "", "", "", "", "", "", "", "ID_giay_to", CStr(mID_giay_to), "ID_he", CStr(mId_he), "Khoa_hoc", CStr(mKhoa_hoc), "", "", "", "", "", "", "", "", "", "", "", "")
                    ReloadDataGridView()
                    edit = False
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Serves both combos. cmbLoai_giay_to is restricted to the chosen ID_he, and the grid is
    ''' filtered by both ID_he and Khoa_hoc. A SelectedValue of 0 or less leaves that condition out.
    ''' </summary>
    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged, cmbKhoa_hoc.SelectedIndexChanged
        Try
            If Loader Then
                ' Moves focus off the combo that fired before the lists are refilled.
                labHe.Focus()
                Dim strSQL As String = " select Distinct Id_giay_to,Ten_giay_to from svLoaiGiayTo where 1=1 "
                If cmbID_he.SelectedValue > 0 Then strSQL += " And ID_he=" & CInt(cmbID_he.SelectedValue)
                Dim dtbData As DataTable = UDB.SelectTable(strSQL)
                FillCombo(cmbLoai_giay_to, dtbData)

                Dim strSQLCV As String = ""
                strSQLCV = "SELECT a.*,Ten_giay_to,Ten_he FROM svHoSoYeuCau a inner join svLoaigiayTo b on a.id_giay_to=b.ID_giay_to inner join svhe c on a.id_he=c.ID_he "
                Dim dtbCV As DataTable = UDB.SelectTable(strSQLCV)
                Dim dtvCV As DataView = dtbCV.DefaultView
                ' Starting from "1=1" lets each condition be appended with " And". For example,
                ' ID_he 3 and Khoa_hoc 5 give "1=1 And ID_he=3 And Khoa_hoc=5", while nothing
                ' chosen gives "1=1", which keeps every row.
                Dim cbRowFilter As String = "1=1"
                If cmbID_he.SelectedValue > 0 Then cbRowFilter += " And ID_he=" & cmbID_he.SelectedValue
                If cmbKhoa_hoc.SelectedValue > 0 Then cbRowFilter += " And Khoa_hoc=" & cmbKhoa_hoc.SelectedValue
                dtvCV.RowFilter = cbRowFilter
                ' Dropping Loader during the assignment stops the grid's SelectionChanged from
                ' writing the combos and re-entering this handler.
                Loader = False
                grdDMGiayto.DataSource = dtvCV
                Loader = True
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub grdDMGiayto_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdDMGiayto.DataError

    End Sub

    ''' <summary>
    ''' Shows the selected row in the combos, by Ten_he, Khoa_hoc and Ten_giay_to as text. It runs
    ''' only while Loader is True. An empty value leaves that combo as it was.
    ''' </summary>
    Private Sub grdDMGiayto_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDMGiayto.SelectionChanged
        If grdDMGiayto.CurrentRow IsNot Nothing Then
            ClearControls(False)
            If Loader And Not grdDMGiayto.CurrentRow Is Nothing Then
                Dim objDataView As DataView = CType(grdDMGiayto.DataSource, DataView)
                If objDataView(grdDMGiayto.CurrentRow.Index)("Ten_he").ToString <> "" Then cmbID_he.Text = objDataView(grdDMGiayto.CurrentRow.Index)("Ten_he")
                If objDataView(grdDMGiayto.CurrentRow.Index)("Khoa_hoc").ToString <> "" Then cmbKhoa_hoc.Text = objDataView(grdDMGiayto.CurrentRow.Index)("Khoa_hoc")
                If objDataView(grdDMGiayto.CurrentRow.Index)("Ten_giay_to").ToString <> "" Then cmbLoai_giay_to.Text = objDataView(grdDMGiayto.CurrentRow.Index)("Ten_giay_to")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears all three combos only when status is True.
    ''' </summary>
    Private Sub ClearControls(ByVal status As Boolean)
        If status Then
            cmbID_he.SelectedIndex = -1
            cmbKhoa_hoc.SelectedIndex = -1
            cmbLoai_giay_to.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Discards any change by reloading from the database and leaving both modes. The key fields
    ''' keep their last values, and the reload puts them back into the combos.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ReloadDataGridView()
        edit = False
        add = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub labHe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles labHe.Click

    End Sub
#End Region

End Class
End Namespace
