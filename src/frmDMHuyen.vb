Imports System.Data.SqlClient
Namespace GarviLin.Catalogue
Public Class frmDMHuyen

#Region " Khai báo hằng số "
    ''' <summary>
    ''' add and edit tell Save which action to run; they are cleared only after a save that
    ''' completes, or on Cancel.
    ''' </summary>
    Dim [add] As Boolean = False
    Dim edit As Boolean = False
    ''' <summary>
    ''' Until Load finishes, SetValueFromUI, GetValueFromUI and the combo and grid handlers do
    ''' nothing.
    ''' </summary>
    Dim loaded As Boolean = False

    Dim cls As New clsDanh_muc
    Dim CurrentID As String = ""
    Dim Index As Integer = -1

    ' Các giá trị lưu trên form
    Dim ValueID As String = ""
    Dim ValueMa As String = ""
    Dim ValueTen As String = ""
    Dim ValueTenEn As String = ""
    Dim ValueParentID As String = ""

    ' Form chia sẻ dữ liệu với form cha
    Dim frmParrent As New frmDMTinh

    ' Hằng trên form
    Private Const Header As String = "Danh Mục Huyện"
    Private Const TableName As String = "svHuyen"
    Private Const TableParentName As String = "svTinh"

    Private Const FieldID As String = "ID_huyen"
    ''' <summary>
    ''' The code column is also the key: updates find the row by ValueID in this column and write
    ''' ValueMa back into it, so changing a code renames the key itself.
    ''' </summary>
    Private Const FieldMa As String = "ID_huyen"
    Private Const FieldTen As String = "Ten_huyen"
    Private Const FieldTenEn As String = "Ten_huyen_en"
    Private Const FieldParentID As String = "ID_tinh"

    Private Const HeadMa As String = "Ký hiệu huyện"
    Private Const HeadTen As String = "Tên huyện huyện"
    Private Const HeadTenEn As String = "Tên tiếng anh"
    Private Const HeadParent As String = "Tên Tỉnh"
#End Region
#Region "Các hàm dùng chung"

    ''' <summary>
    ''' Form datagridview
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FormatDataGridView()
        ' The shared setup runs first; the settings below then override it for this grid.
        mdlCommon.SetUpDataGridView(DataGridViewDM)
        DataGridViewDM.AllowUserToOrderColumns = False
        DataGridViewDM.AllowUserToAddRows = False
    End Sub

    ''' <summary>
    ''' Set các giá trị lưu trên form vào UI
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetValueFromUI()
        ' Kiểm tra dữ liệu được load lên Đã load xong chưa
        If Not loaded Then Exit Sub

        txtMa.Text = ValueMa
        txtTen.Text = ValueTen
        txtTenEn.Text = ValueTenEn
        ' Setting SelectedValue to the province ID selects the matching province in the list.
        cmbParentsID.SelectedValue = ValueParentID
    End Sub

    ''' <summary>
    ''' Get giá trị từ UI lưu vào các giá trị trên form để lưu dữ liệu vào CSDL
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetValueFromUI()
        If Not loaded Then Exit Sub

        ValueMa = txtMa.Text
        ValueTen = txtTen.Text
        ValueTenEn = txtTenEn.Text
        ValueParentID = cmbParentsID.SelectedValue
    End Sub

    ''' <summary>
    ''' Kiểm tra dữ liệu trên form
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ValidForm() As Boolean
        ' Every check runs even after one fails, so all bad fields get an error icon; focus ends
        ' on the last failing field in the order code, name, English name, province. Code is
        ' limited to 5 characters and names to 30, and the English name may be empty.
        Dim strMessage As String = ""
        Dim valid As Boolean

        valid = True
        ErrorProvider1.Dispose()

        ' Kiểm tra dữ liệu trống
        If txtMa.Text = "" Then
            ErrorProvider1.SetError(txtMa, "Bạn phải nhập dữ liệu!")
            txtMa.Focus()
            valid = False
        End If

        If txtTen.Text = "" Then
            ErrorProvider1.SetError(txtTen, "Bạn phải nhập dữ liệu!")
            txtTen.Focus()
            valid = False
        End If

        ' Kiểm tra dộ rộng dữ liệu
        If txtMa.Text.Length > 5 Then
            ErrorProvider1.SetError(txtMa, "Không được nhập quá " & 5 & " ký tự!")
            txtMa.Focus()
            valid = False
        End If

        If txtTen.Text.Length > 30 Then
            ErrorProvider1.SetError(txtTen, "Không được nhập quá " & 30 & " ký tự!")
            txtTen.Focus()
            valid = False
        End If

        If txtTenEn.Text.Length > 30 Then
            ErrorProvider1.SetError(txtTenEn, "Không được nhập quá " & 30 & " ký tự!")
            txtTenEn.Focus()
            valid = False
        End If

        ' Nếu là dữ liệu cấp 2
        If cmbParentsID.Text = "" Then
            ErrorProvider1.SetError(cmbParentsID, "Bạn phải chọn dữ liệu!")
            cmbParentsID.Focus()
            valid = False
        End If

        Return valid
    End Function

    ''' <summary>
    ''' Ẩn hiện các menu chức năng 
    ''' </summary>
    ''' <param name="status"></param>
    ''' <remarks></remarks>
    Private Sub VisibleCmd(ByVal status As Boolean)
        cmdAdd.Visible = status
        cmdEdit.Visible = status
        cmdDelete.Visible = status
        cmdClose.Visible = status
        ' Save and Cancel are shown exactly when the other buttons are hidden, so the form is
        ' either browsing or editing, never both.
        cmdSave.Visible = Not status
        cmdCancel.Visible = Not status
    End Sub

    ''' <summary>
    ''' Cho phép ghi dữ liệu vào UI hay không
    ''' </summary>
    ''' <param name="status"></param>
    ''' <remarks></remarks>
    Private Sub EnableTextBox(ByVal status As Boolean)
        txtMa.Enabled = status
        txtTen.Enabled = status
        txtTenEn.Enabled = status
        cmbParentsID.Enabled = status
    End Sub

    ''' <summary>
    ''' Load lại dữ liệu và các giá trị trên form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReloadDataGridView()
        FormatDataGridView()

        'Đổ dữ liệu lên DataGridView
        If cmbID_tinh.SelectedValue <> "" Then
            ' With no province chosen, the grid lists every district; either way it is sorted by
            ' name.
            DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, FieldParentID, cmbID_tinh.SelectedValue, FieldTen).DefaultView
        Else
            DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, "", "", FieldTen).DefaultView
        End If

        'Đây là tắt menu chức năng
        VisibleCmd(True)
        EnableTextBox(False)
        DataGridViewDM.Enabled = True

        ' Restores the last remembered row values into the boxes, so Cancel shows the row as it
        ' was before editing.
        SetValueFromUI()
    End Sub

    ''' <summary>
    ''' Chọn giá trị trên DataGridView và set giá trị tương ứng lên UI
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckSelectedGridView() As Boolean
        Dim row As DataGridViewRow = DataGridViewDM.CurrentRow

        ' Nếu có dòng chọn trên grid thì lưu lại các giá trị
        ' ứng với dòng được chọn, ngược lại hiện thông báo.
        If (Not row Is Nothing) Then
            ' Lưu tạm giá trị trên form
            ValueID = row.Cells("ID_huyen").Value
            ValueMa = row.Cells("ID_huyen").Value.ToString
            ValueTen = row.Cells(FieldTen).Value.ToString
            ' Both names are converted to strings here, while the key and province ID keep the
            ' cell's own value type.
            ValueTenEn = row.Cells(FieldTenEn).Value.ToString
            ValueParentID = row.Cells(FieldParentID).Value

            ' Lưu giá trị vào UI
            SetValueFromUI()
            Return True
        Else
            ' Also reached when the grid is empty; Edit and Delete then do nothing more.
            Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Kiểm tra sự tồn tại của dữ liệu
    ''' </summary>
    ''' <param name="Ma"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckExist(ByVal Ma As String) As Boolean
        If cls.CheckExist_Ma(TableName, FieldID, Ma) Then
            Thongbao("""" & Ma & """ đã tồn tại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Đổ giá trị lên combobox
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillComboBox()
        Dim dt_combo As DataTable
        Dim dt_combo2 As DataTable
        Dim cls_huyen As New clsDanh_muc

        dt_combo = cls_huyen.LoadDanhMuc("SELECT ID_tinh, Ten_tinh FROM svTinh ORDER BY Ten_tinh")
        dt_combo2 = cls_huyen.LoadDanhMuc("SELECT ID_tinh, Ten_tinh FROM svTinh ORDER BY Ten_tinh")

        FillCombo(cmbParentsID, dt_combo)
        FillCombo(cmbID_tinh, dt_combo2)

    End Sub

    ''' <summary>
    ''' Hiển thị thông báo khi des form lên
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShowCaption()

    End Sub

#End Region

#Region "Cac su kien"
    ''' <summary>
    ''' Ghi đè sự kiện bấm phím của form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmDMHuyen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Works because KeyPreview is set, so the form sees the Delete key before the focused
            ' control does.
            HandleCombo_Delkey(Me)
        End If
    End Sub

    ''' <summary>
    ''' Load dữ liệu lên form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmDM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' HĐ bắt lỗi
        Try
            ' Kiểm tra quyền cơ sở dữ liệu
            SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)

            ShowCaption()
            FillComboBox()
            ReloadDataGridView()
            VisibleCmd(True)
            ' Set last, so selection and binding events raised while the combos and grid are first
            ' filled do not copy grid values into the boxes.
            loaded = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    ''' <summary>
    ''' Ghi đè hàm OnPaint của form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        'Tạo một linear brush nhận kích thước và vị trí của form, chọn màu bắt đầu và kết thúc
        Dim lgBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        'Vẽ bằng cách sử dụng Brush ở trên
        e.Graphics.FillRectangle(lgBrush, 0, 0, Me.Width, Me.Height)
        lgBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Set trang thái add
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            ' Hiển thị không cho chọn trên DG, ẩn menu chức năng, cho phép ghi dữ liệu
            EnableTextBox(True)
            VisibleCmd(False)
            ' The grid stays disabled while adding so that SelectionChanged cannot refill the
            ' boxes with another row.
            DataGridViewDM.Enabled = False
            ' Tạo mới dữ liệu
            txtMa.Text = ""
            txtTen.Text = ""
            txtTenEn.Text = ""
            add = True
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Lấy giá trị trên DataGridView và set lên UI
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            If CheckSelectedGridView() Then
                EnableTextBox(True)
                VisibleCmd(False)
                ' Disabling the grid keeps SelectionChanged from overwriting values being edited.
                DataGridViewDM.Enabled = False
                add = False
                edit = True
            Else
                Exit Sub
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Xoá một dòng huyện
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            ' Kiểm tra giá trị trên DataGridView
            If CheckSelectedGridView() Then
                ' Xoá dòng và load lại DataGridView
                If cls.CatalogueDelete(TableName, FieldID, ValueID) Then
                    ' The grid is reloaded only when the delete reports success.
                    ReloadDataGridView()
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    ''' <summary>
    ''' Thay đổi tỉnh thì đổ lại dữ liệu
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbID_tinh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_tinh.SelectedIndexChanged
        ReloadDataGridView()
    End Sub

    ''' <summary>
    ''' Thực hiện lưu dữ liệu xuống CSDL
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Kiểm tra dữ liệu nhập vào
            If Not ValidForm() Then Exit Sub

            ' Kiểm tra trạng thái lưu dữ liệu là thêm mới hay là sửa
            If add Then
                ' Lưu tạm các giá trị trên từ UI
                GetValueFromUI()

                ' On a duplicate code the add flag stays set and the form stays in edit mode, so
                ' the user can correct the code and save again.
                If CheckExist(ValueMa) Then
                    Exit Sub
                End If
                ' MĐích thêm mới huyện 
                cls.CatalogueInsert(TableName, FieldID, ValueMa, FieldTen, ValueTen, FieldTenEn, ValueTenEn, _
                     FieldParentID, ValueParentID)
                ' Load lại giá trị trên DataGridView
                ReloadDataGridView()
                add = False

            ElseIf edit Then
                ' Kiểm tra trùng
                If ValueMa = txtMa.Text Then
                    ' Lưu tạm các giá trị trên từ UI
                    GetValueFromUI()

                    ' Gọi hàm UPDATE Huyện
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, FieldTenEn, ValueTenEn, _
                        FieldParentID, ValueParentID)
                    ' Load lại giá trị trên DataGridView
                    ReloadDataGridView()
                    edit = False
                Else
                    ' Reached only when the code was changed; an unchanged code would always match
                    ' its own row, so the duplicate check is skipped then.
                    If CheckExist(txtMa.Text) Then
                        Exit Sub
                    Else
                        ' GetValueFromUI must run after the comparison above, because it
                        ' overwrites ValueMa with the text being compared.
                        GetValueFromUI()
                        '  Sửa huyện
                        cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, FieldTenEn, ValueTenEn, _
                        FieldParentID, ValueParentID)

                        ' Load lại giá trị trên DataGridView
                        ReloadDataGridView()
                        edit = False
                    End If
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    ''' <summary>
    ''' Huỷ thao tác
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ReloadDataGridView()
        edit = False
        add = False
    End Sub

    ''' <summary>
    ''' Đóng form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Xử lý sự kiện double click để thêm mới vào đối tượng cha
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbParentsID_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmbParentsID.MouseDoubleClick
        If Not loaded Then Exit Sub

        frmParrent.ShowDialog()
        ' Both combos are reloaded so provinces added in the parent form appear here.
        FillComboBox()
    End Sub

    Private Sub cmbParentsID_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbParentsID.SelectedIndexChanged
        If Not loaded Then Exit Sub

        If add Then
            ' In add mode, picking a province puts its ID into the code box as a starting value;
            ' the user can still edit it within the 5-character limit.
            txtMa.Text = cmbParentsID.SelectedValue
        End If
    End Sub

    ''' <summary>
    ''' Sự kiện thay đổi selection trên DataGridView
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewDM.SelectionChanged
        ' Skipped until Load has finished, and while no row is current (rebinding raises it then).
        If Not loaded OrElse DataGridViewDM.CurrentRow Is Nothing Then Exit Sub

        ' While browsing, the boxes follow the current grid row.
        CheckSelectedGridView()

    End Sub


#End Region

End Class
End Namespace
