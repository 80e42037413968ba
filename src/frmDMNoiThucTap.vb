' Maintains one catalogue table of internship places: a grid lists the table's rows, and three
' text boxes hold the code, name and address of one row. Add or Edit unlocks the boxes, swaps the
' button set and locks the grid, setting the add or edit flag that Save reads to choose insert or
' update. ReloadDataGridView ends every save and cancel by rebinding the grid and returning to
' browse mode. Selecting a grid row copies it into the Value fields, and Edit, Delete and Save
' rely on those fields, above all ValueID.
Namespace GarviLin.Catalogue
Public Class frmDMNoiThucTap

#Region "Common"
    ''' <summary>
    ''' Mode flags read by Save; each is cleared only by a successful save of that kind or by
    ''' Cancel.
    ''' </summary>
    Private add As Boolean = False
    Private edit As Boolean = False
    ''' <summary>
    ''' Set only at the end of Load, so SelectionChanged ignores the events raised while the grid is
    ''' first bound.
    ''' </summary>
    Private loaded As Boolean = False
    Private cls As New clsDanh_muc
    Private CurrentID As String = ""
    Private Index As Integer = -1

    Const Header As String = "Nơi thực tập"
    Const TableName As String = "svNoiThucTap"
    ''' <summary>
    ''' These names serve both as database field names passed to cls and as cell keys in
    ''' CheckSelectedGridView, so the grid's columns must carry the same names.
    ''' </summary>
    Const FieldID As String = "ID_noi_thuc_tap"
    Const FieldMa As String = "Ma_noi_thuc_tap"
    Const FieldTen As String = "Noi_thuc_tap"
    Const FieldTenEn As String = "Dia_chi_thuc_tap"
    Const HeadMa As String = "Mã "
    Const HeadTen As String = "Nơi thực tập"
    Const HeadTenEn As String = "Địa chỉ thực tập"
    ''' <summary>
    ''' Hold the last selected row, or the last values read from the boxes; ValueID picks the row
    ''' for update and delete.
    ''' </summary>
    Dim ValueID As Integer = 0
    Dim ValueMa As String = ""
    Dim ValueTen As String = ""
    Dim ValueTenEn As String = ""
    Private Sub FormatDataGridView()
        'Format DataGridView
        Call SetUpDataGridView(Me.DataGridViewDM)
        Me.DataGridViewDM.AllowUserToOrderColumns = False
        Me.DataGridViewDM.AllowUserToAddRows = False
    End Sub
    ''' <summary>
    ''' Copies the Value fields into the text boxes, the opposite direction to GetValueFromUI.
    ''' </summary>
    Private Sub SetValueFromUI()
        Me.txtMa.Text = ValueMa
        Me.txtTen.Text = ValueTen
        Me.txtTenEn.Text = ValueTenEn
    End Sub
    Private Sub GetValueFromUI()
        ValueMa = Me.txtMa.Text
        ValueTen = Me.txtTen.Text
        ValueTenEn = Me.txtTenEn.Text
    End Sub
    ''' <summary>
    ''' Every rule is checked rather than stopping at the first failure, so each failing box gets
    ''' its own mark. Focus ends on the last box checked: an empty code with a 60-character name
    ''' marks both, and focus lands on txtTen.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim msg As String = ""
        Dim kq As Boolean = True
        ErrorProvider1.Dispose()
        If (Me.txtMa.Text = "") Then
            ErrorProvider1.SetError(txtMa, "Bạn phải nhập mã!")
            Me.txtMa.Focus()
            kq = False
        End If
        If (Me.txtTen.Text = "") Then
            ErrorProvider1.SetError(Me.txtTen, "Bạn phải nhập tên!")
            Me.txtTen.Focus()
            kq = False
        End If

        ' The limits are 5 characters for the code and 50 for the name; an empty code fails the
        ' earlier check, not this one.
        If (Me.txtMa.Text.Length > 5) Then
            ErrorProvider1.SetError(Me.txtMa, "Mã quá dài, chỉ được nhập " & 5 & " ký tự!")
            Me.txtMa.Focus()
            kq = False
        End If
        If (Me.txtTen.Text.Length > 50) Then
            ErrorProvider1.SetError(Me.txtTen, "Tên quá dài, chỉ được nhập " & 50 & " ký tự!")
            Me.txtTen.Focus()
            kq = False
        End If
        Return kq
    End Function
    ''' <summary>
    ''' True gives browse mode (Add, Edit, Delete, Close); False gives edit mode (Save, Cancel).
    ''' </summary>
    Private Sub VisibleCmd(ByVal status As Boolean)
        Me.cmdAdd.Visible = status
        Me.cmdEdit.Visible = status
        Me.cmdDelete.Visible = status
        Me.cmdClose.Visible = status

        Me.cmdSave.Visible = Not status
        Me.cmdCancel.Visible = Not status
    End Sub
    Private Sub EnableTextBox(ByVal status As Boolean)
        Me.txtMa.Enabled = status
        Me.txtTen.Enabled = status
        Me.txtTenEn.Enabled = status
    End Sub
    Private Sub ReloadDataGridView()
        ' Loads the whole table with empty extra arguments. It then pushes the Value fields back
        ' into the boxes, so after Save or Cancel they show the values last read or selected.
        Me.DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, "", "", "").DefaultView
        Call VisibleCmd(True)
        Call EnableTextBox(False)
        Me.DataGridViewDM.Enabled = True
        Call SetValueFromUI()
    End Sub
    Private Function CheckSelectedGridView() As Boolean
        With Me.DataGridViewDM
            Dim row As DataGridViewRow = .CurrentRow
            If (row IsNot Nothing) Then
                ' Cells are looked up by column name, and the values go into typed fields through
                ' implicit conversion.
                ValueID = row.Cells(FieldID).Value
                ValueMa = row.Cells(FieldMa).Value
                ValueTen = row.Cells(FieldTen).Value
                ' The address cell may hold DBNull, whose ToString gives an empty string, so that
                ' case stores "" rather than assigning DBNull to a String.
                If row.Cells(FieldTenEn).Value.ToString <> "" Then
                    ValueTenEn = row.Cells(FieldTenEn).Value
                Else
                    ValueTenEn = ""
                End If
                SetValueFromUI()
                Return True
            Else
                Call Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            End If
        End With
    End Function
    ''' <summary>
    ''' Returns True and shows a message when the code is already in the table.
    ''' </summary>
    Private Function CheckExist(ByVal Ma As String) As Boolean
        Dim status As Boolean = cls.CheckExist_Ma(TableName, FieldMa, Ma)
        If (status) Then
            Call Thongbao("""" & Ma & """ đã tồn tại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub ShowCaption()
    End Sub
#End Region

#Region "Form Event"
    Private Sub frmDM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
            Call ShowCaption()
            Call FormatDataGridView()
            Call ReloadDataGridView()
            Call VisibleCmd(True)
            ' Set last, after the first bind, so the selection handler starts working only once
            ' the form is ready.
            loaded = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub frmDM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim oBrush As Brush
        ' The brush runs vertically (90 degrees) from gBgColor1 to gBgColor2 over the whole form
        ' and is disposed after the fill.
        oBrush = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(oBrush, 0, 0, Me.Width, Me.Height)
        oBrush.Dispose()
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            Call EnableTextBox(True)
            Call VisibleCmd(False)
            Me.DataGridViewDM.Enabled = False
            ' Only the boxes are cleared; the Value fields still hold the selected row, which
            ' Cancel puts back.
            txtMa.Text = ""
            txtTen.Text = ""
            txtTenEn.Text = ""
            add = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' Copies the current row into the Value fields first, so ValueMa keeps the original
            ' code that Save compares against.
            If Not CheckSelectedGridView() Then Exit Sub
            Call EnableTextBox(True)
            Call VisibleCmd(False)
            Me.DataGridViewDM.Enabled = False
            edit = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If Not CheckSelectedGridView() Then Exit Sub
            ' Deletes by ID alone, and the grid is reloaded only when the delete returns True.
            If (cls.CatalogueDelete(TableName, FieldID, ValueID)) Then Call ReloadDataGridView()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If Not ValidForm() Then Exit Sub
            ' If the code already exists, the add flag stays set and the form stays in add mode so
            ' the user can change the code.
            If (add) Then
                GetValueFromUI()
                If Not CheckExist(ValueMa) Then
                    cls.CatalogueInsert(TableName, FieldMa, ValueMa, FieldTen, ValueTen, FieldTenEn, ValueTenEn)
                    Call ReloadDataGridView()
                    add = False
                End If
            ElseIf (edit) Then
                ' The uniqueness check runs only when the code changed; an unchanged code would
                ' match its own row. Editing a row coded "HN01" and keeping "HN01" skips the
                ' check, while changing it to "HN02" checks the table.
                If (ValueMa <> Me.txtMa.Text) Then
                    If Not CheckExist(Me.txtMa.Text) Then
                        ' Read from the boxes only after the comparison, because the comparison
                        ' needs the old ValueMa.
                        GetValueFromUI()
                        cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, FieldTenEn, ValueTenEn)
                        Call ReloadDataGridView()
                        edit = False
                    End If
                Else
                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen, FieldTenEn, ValueTenEn)
                    Call ReloadDataGridView()
                    edit = False
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Reloading restores the selected values into the boxes and returns to browse mode.
        Call ReloadDataGridView()
        edit = False
        add = False
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
        ' Tag is set to 1 after Close is called.
        Me.Tag = 1
    End Sub
    Private Sub DataGridViewDM_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewDM.SelectionChanged
        ' Setting DataSource during Load raises SelectionChanged before the form is ready. Without
        ' this guard, loading would run the selection check early.
        ' Rebinding later raises it while no row is current; that is skipped as well.
        If Not loaded OrElse DataGridViewDM.CurrentRow Is Nothing Then Exit Sub
        CheckSelectedGridView()
    End Sub

#End Region

End Class
End Namespace
