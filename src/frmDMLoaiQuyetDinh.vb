' Maintains the svLoaiQuyetDinh catalogue table, where each row has an ID, a code, a name and
' eight true/false flags. The grid lists every row, and the form lets the user add, edit and
' delete them. ReloadDataGridView puts the form in browse mode: the grid is enabled, the inputs
' are locked, and Add/Edit/Delete/Close are shown. Add or Edit switches to entry mode and sets the
' add or edit flag. Save validates, checks the code for duplicates, then inserts or updates
' through clsDanh_muc and reloads. Cancel reloads and clears both flags. The fields ValueID,
' ValueMa and ValueTen carry the selected row between the grid, the text boxes and the clsDanh_muc
' calls.
Imports GarviLin.Utility
Imports System.Drawing.Drawing2D

Namespace GarviLin.Catalogue
Public Class frmDMLoaiQuyetDinh
#Region "Khai báo biến"
    ''' <summary>
    ''' These flags tell Save which branch to run, and add is tested first. They are set by the Add
    ''' and Edit buttons and cleared after a completed save or by Cancel.
    ''' </summary>
    Private add, edit As Boolean
    ''' <summary>
    ''' This stays False until Load has finished every step, so grid clicks during start-up are
    ''' ignored.
    ''' </summary>
    Private loaded As Boolean = False

    Private Const Header As String = "Danh Mục Loại Quyết định"
    ''' <summary>
    ''' These table and column names are passed to every clsDanh_muc call. They must match the
    ''' columns returned by CatalogueLoad, because CheckSelectedGridView reads grid cells by these
    ''' names.
    ''' </summary>
    Private Const TableName As String = "svLoaiQuyetDinh"
    Private Const FieldID As String = "ID_loai_qd"
    Private Const FieldMa As String = "Ma_QD"
    Private Const FieldTen As String = "Ten_loai_QD"
    Private Const HeadMa As String = "Mã quyết định"
    Private Const HeadTen As String = "Tên quyết định"

    Private cls As New clsDanh_muc
    Private CurrentID As String = ""
    Private Index As Integer = -1

    ''' <summary>
    ''' These hold the current grid row as read by CheckSelectedGridView, or the entered values
    ''' after GetValueFromUI. Edit-mode Save compares ValueMa with the text box to tell whether the
    ''' code was changed.
    ''' </summary>
    Private ValueID As Integer = 0
    Private ValueMa As String = ""
    Private ValueTen As String = ""

#End Region

#Region "Các chức năng xử lý"
    ''' <summary>
    ''' Copies the stored values into the text boxes; GetValueFromUI copies in the opposite
    ''' direction.
    ''' </summary>
    Private Sub SetValueFromUI()
        txtMa_QD.Text = ValueMa
        txtTen_QD.Text = ValueTen
    End Sub

    Private Sub GetValueFromUI()
        ValueMa = txtMa_QD.Text
        ValueTen = txtTen_QD.Text
    End Sub

    ''' <summary>
    ''' Every check runs, so several errors can be flagged at once, and focus ends on the last
    ''' failing box. For example, an empty code with a 60-character name returns False with focus on
    ''' txtTen_QD. A code may have at most 5 characters, so "ABCDE" passes and "ABCDEF" fails; a
    ''' name may have at most 50.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim msg As String = ""
        Dim status As Boolean = True

        ErrorProvider1.Dispose()

        'Kiểm tra xem đã nhập mã chưa
        If txtMa_QD.Text = "" Then
            ErrorProvider1.SetError(txtMa_QD, "Bạn phải nhập mã!")
            txtMa_QD.Focus()
            status = False
        End If

        'Kiểm tra xem đã nhập tên chưa
        If txtTen_QD.Text = "" Then
            ErrorProvider1.SetError(txtTen_QD, "Bạn phải nhập tên!")
            txtTen_QD.Focus()
            status = False
        End If

        If txtMa_QD.Text.Length > 5 Then
            ErrorProvider1.SetError(txtMa_QD, "Mã quá dài, chỉ được nhập " & 5 & " ký tự!")
            txtMa_QD.Focus()
            status = False
        End If

        If txtTen_QD.Text.Length > 50 Then
            ErrorProvider1.SetError(txtTen_QD, "Tên quá dài, chỉ được nhập " & 50 & " ký tự!")
            txtTen_QD.Focus()
            status = False
        End If

        Return status
    End Function

    ''' <summary>
    ''' With True, the browse buttons are shown and Save/Cancel are hidden; with False, this is
    ''' swapped. Only one of the two sets is visible at a time.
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
    ''' The code box, the name box and all eight radio buttons are locked or unlocked together.
    ''' Browse mode passes False, so a selected row is shown read-only.
    ''' </summary>
    Private Sub EnableTextBox(ByVal status As Boolean)
        txtMa_QD.Enabled = status
        txtTen_QD.Enabled = status
        radThoi_hoc.Enabled = status
        radThoi_hoc_quy_che.Enabled = status
        radXoa_ten_khoi_lop.Enabled = status
        radNgung_hoc.Enabled = status
        radHoc_tiep.Enabled = status
        radChuyen_lop.Enabled = status
        radChuyen_truong_di.Enabled = status
        radChuyen_truong_den.Enabled = status
    End Sub

    ''' <summary>
    ''' Re-queries the whole table with empty filters and returns to browse mode. The closing
    ''' SetValueFromUI refills the boxes from the stored values. After Cancel, this shows the last
    ''' selected or saved code and name; the radio buttons are not touched here.
    ''' </summary>
    Private Sub ReloadDataGridView()
        DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, "", "", "").DefaultView
        VisibleCmd(True)
        EnableTextBox(False)
        DataGridViewDM.Enabled = True

        SetValueFromUI()
    End Sub

    ''' <summary>
    ''' Reads the current row's ID, code and name into the stored fields and sets each radio button
    ''' from its like-named column. It returns False after a message when there is no current row.
    ''' Edit and Delete rely on this to set ValueID.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        Dim o As DataGridViewRow = DataGridViewDM.CurrentRow()
        If Not o Is Nothing Then
            ValueID = CInt(o.Cells.Item(FieldID).Value)
            ValueMa = CStr(o.Cells(FieldMa).Value)
            ValueTen = CStr(o.Cells(FieldTen).Value)
            SetValueFromUI()

            radThoi_hoc.Checked = CBool(o.Cells("Thoi_hoc").Value)
            radThoi_hoc_quy_che.Checked = CBool(o.Cells("Thoi_hoc_quy_che").Value)
            radXoa_ten_khoi_lop.Checked = CBool(o.Cells("Xoa_ten_khoi_lop").Value)
            radNgung_hoc.Checked = CBool(o.Cells("Ngung_hoc").Value)
            radHoc_tiep.Checked = CBool(o.Cells("Hoc_tiep").Value)
            radChuyen_lop.Checked = CBool(o.Cells("Chuyen_lop").Value)
            radChuyen_truong_di.Checked = CBool(o.Cells("Chuyen_truong_di").Value)
            radChuyen_truong_den.Checked = CBool(o.Cells("Chuyen_truong_den").Value)
            Return True
        End If
        'Thông báo : bạn chưa chọn bản ghi nào!
        Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        Return False
    End Function

    ''' <summary>
    ''' Returns True, and shows the code in quotes, when clsDanh_muc reports the code already in
    ''' Ma_QD. Save stops on True.
    ''' </summary>
    Private Function CheckExist(ByVal Ma As String) As Boolean
        If cls.CheckExist_Ma(TableName, FieldMa, Ma) Then
            Thongbao("""" & Ma & """" & " đã tồn tại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        End If
        Return False
    End Function

    Private Sub ShowCaption()
        Me.Text = Header
        LabelMa.Text = HeadMa
        LabelTen.Text = HeadTen
    End Sub
#End Region

#Region "Sự kiện chính"


    ''' <summary>
    ''' The grid is set up and filled before loaded becomes True, so clicks never read a half-built
    ''' grid. Any exception is shown, and loaded stays False.
    ''' </summary>
    Private Sub frmDM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
            SetUpDataGridView(DataGridViewDM)
            ShowCaption()
            ReloadDataGridView()
            VisibleCmd(True)
            loaded = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Fills the form's full width and height with a vertical gradient (90 degrees) from
        ' gBgColor1 to gBgColor2. The brush is disposed after each paint.
        Using br As Brush = New LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    ''' <summary>
    ''' Clears the code, the name and all eight flags for a new record. ValueID and the stored
    ''' values are left as they were; the add branch of Save reads fresh values from the boxes.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            EnableTextBox(True)
            VisibleCmd(False)
            DataGridViewDM.Enabled = False
            txtMa_QD.Text = ""
            txtTen_QD.Text = ""
            radThoi_hoc.Checked = False
            radThoi_hoc_quy_che.Checked = False
            radXoa_ten_khoi_lop.Checked = False
            radNgung_hoc.Checked = False
            radHoc_tiep.Checked = False
            radChuyen_lop.Checked = False
            radChuyen_truong_di.Checked = False
            radChuyen_truong_den.Checked = False
            add = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' Loads the row into ValueID/ValueMa, so Save updates that ID and compares against its
            ' original code.
            If Not CheckSelectedGridView() Then Exit Sub
            EnableTextBox(True)
            VisibleCmd(False)
            DataGridViewDM.Enabled = False
            edit = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If Not CheckSelectedGridView() Then Exit Sub
            ' The grid is reloaded only when CatalogueDelete returns True; otherwise the form
            ' stays as it is.
            If cls.CatalogueDelete(TableName, FieldID, ValueID) Then
                ReloadDataGridView()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Validation runs before either branch, so nothing is sent to the database with an
            ' empty or over-long code or name. Each flag is sent as CStr of a Boolean, giving
            ' "True" or "False".
            If Not ValidForm() Then Exit Sub
            If add Then
                GetValueFromUI()
                'Kiểm tra sự tồn tại của Mã
                If CheckExist(ValueMa) Then
                    ' Leaving here keeps entry mode and add = True, so the user can correct the
                    ' code and press Save again.
                    Exit Sub
                End If
                cls.CatalogueInsert(TableName, FieldMa, ValueMa, FieldTen, ValueTen, _
                    "Thoi_hoc", CStr(radThoi_hoc.Checked), _
                    "Ngung_hoc", CStr(radNgung_hoc.Checked), _
                    "Hoc_tiep", CStr(radHoc_tiep.Checked), _
                    "Chuyen_lop", CStr(radChuyen_lop.Checked), _
                    "Chuyen_truong_di", CStr(radChuyen_truong_di.Checked), _
                    "Chuyen_truong_den", CStr(radChuyen_truong_den.Checked), _
                    "Xoa_ten_khoi_lop", CStr(radXoa_ten_khoi_lop.Checked), _
                    "Thoi_hoc_quy_che", CStr(radThoi_hoc_quy_che.Checked))
                ReloadDataGridView()
                add = False
            ElseIf edit Then
                'Nếu mã thay đổi thì kiểm tra sự tồn tại của nó
                If ValueMa <> txtMa_QD.Text Then
                    ' On a duplicate, the stored values are left unchanged and edit stays True, so
                    ' the next Save repeats this comparison.
                    If CheckExist(txtMa_QD.Text) Then
                        Exit Sub
                    End If

                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, CStr(ValueID), FieldMa, ValueMa, FieldTen, ValueTen, _
                        "Thoi_hoc", CStr(radThoi_hoc.Checked), _
                        "Ngung_hoc", CStr(radNgung_hoc.Checked), _
                        "Hoc_tiep", CStr(radHoc_tiep.Checked), _
                        "Chuyen_lop", CStr(radChuyen_lop.Checked), _
                        "Chuyen_truong_di", CStr(radChuyen_truong_di.Checked), _
                        "Chuyen_truong_den", CStr(radChuyen_truong_den.Checked), _
                        "Xoa_ten_khoi_lop", CStr(radXoa_ten_khoi_lop.Checked), _
                        "Thoi_hoc_quy_che", CStr(radThoi_hoc_quy_che.Checked))
                    ReloadDataGridView()
                    edit = False
                Else
                    ' The code is unchanged, so the row is updated with no duplicate check.
                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, CStr(ValueID), FieldMa, ValueMa, FieldTen, ValueTen, _
                        "Thoi_hoc", CStr(radThoi_hoc.Checked), _
                        "Ngung_hoc", CStr(radNgung_hoc.Checked), _
                        "Hoc_tiep", CStr(radHoc_tiep.Checked), _
                        "Chuyen_lop", CStr(radChuyen_lop.Checked), _
                        "Chuyen_truong_di", CStr(radChuyen_truong_di.Checked), _
                        "Chuyen_truong_den", CStr(radChuyen_truong_den.Checked), _
                        "Xoa_ten_khoi_lop", CStr(radXoa_ten_khoi_lop.Checked), _
                        "Thoi_hoc_quy_che", CStr(radThoi_hoc_quy_che.Checked))
                    ReloadDataGridView()
                    edit = False
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Discards any entry by reloading from the database, then clears both mode flags so the next
    ''' Save does nothing until Add or Edit is pressed again.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ReloadDataGridView()
        edit = False
        add = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub


    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewDM.CellClick
        ' This also runs on every cell click. It is skipped until Load has finished, and if Load
        ' throws, loaded stays False and clicks never fill the form.
        ' No current row (a click on the header of an empty grid) is skipped as well.
        If Not loaded OrElse DataGridViewDM.CurrentRow Is Nothing Then Exit Sub
        CheckSelectedGridView()
    End Sub

#End Region

End Class
End Namespace
