Imports GarviLin.Entity.Entity
Imports GarviLin.Machine
Namespace GarviLin.Catalogue
    Public Module mdlCommon
        ''' <summary>The two colours of the forms' background gradient.</summary>
        Public gBgColor1 As Color = Color.White
        Public gBgColor2 As Color = Color.LightSteelBlue
        ''' <summary>The signed-in user.</summary>
        Public gobjUser As Users
        ''' <summary>The function number of the screen being opened, for its access rights.</summary>
        Public gFunctionID As Integer
        ''' <summary>The unit that uses the program (htThamSoHeThong 'Don_vi_su_dung'), "" when not set.</summary>
        Public gDon_vi_su_dung As String = ""

        ''' <summary>The look every catalogue grid shares.</summary>
        Public Sub SetUpDataGridView(ByVal grid As DataGridView)
            With grid
                .AutoGenerateColumns = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .MultiSelect = False
                .RowHeadersWidth = 24
                .BackgroundColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
            End With
        End Sub

        ''' <summary>
        ''' Enables the buttons by the signed-in user's rights on gFunctionID: ADMIN has every right,
        ''' another user those of his htUsersAccess row and none without one. Add needs Them, Edit
        ''' needs Sua, Delete needs Xoa, Save needs Them or Sua. A button given as Nothing is skipped.
        ''' </summary>
        Public Sub SetQuyenTruyCap(ByVal cmdSave As ToolStripButton, ByVal cmdAdd As ToolStripButton, ByVal cmdEdit As ToolStripButton, ByVal cmdDelete As ToolStripButton)
            Dim them As Boolean = True, sua As Boolean = True, xoa As Boolean = True
            If gobjUser Is Nothing OrElse gobjUser.UserName <> "ADMIN" Then
                Dim dt As DataTable = UDB.SelectTable("SELECT Them, Sua, Xoa FROM htUsersAccess WHERE UserID = @p0 AND FunctionID = @p1", If(gobjUser Is Nothing, 0, gobjUser.UserID), gFunctionID)
                them = dt.Rows.Count > 0 AndAlso CBool(dt.Rows(0)("Them"))
                sua = dt.Rows.Count > 0 AndAlso CBool(dt.Rows(0)("Sua"))
                xoa = dt.Rows.Count > 0 AndAlso CBool(dt.Rows(0)("Xoa"))
            End If
            If cmdAdd IsNot Nothing Then cmdAdd.Enabled = them
            If cmdEdit IsNot Nothing Then cmdEdit.Enabled = sua
            If cmdDelete IsNot Nothing Then cmdDelete.Enabled = xoa
            If cmdSave IsNot Nothing Then cmdSave.Enabled = them OrElse sua
        End Sub

        ''' <summary>
        ''' Binds a DataTable or DataView to a combo: column 0 is the value and column 1 the text,
        ''' whatever their names. The members are set before the data, so the combo's events see
        ''' real values.
        ''' </summary>
        Public Sub FillCombo(ByVal cbo As ComboBox, ByVal source As Object)
            Dim dt As DataTable = If(TypeOf source Is DataView, CType(source, DataView).Table, CType(source, DataTable))
            cbo.ValueMember = dt.Columns(0).ColumnName
            cbo.DisplayMember = dt.Columns(1).ColumnName
            cbo.DataSource = source
        End Sub

        ''' <summary>The Delete key clears the form's focused combo.</summary>
        Public Sub HandleCombo_Delkey(ByVal frm As Form)
            Dim focused As Control = frm.ActiveControl
            While TypeOf focused Is ContainerControl
                focused = CType(focused, ContainerControl).ActiveControl
            End While
            ' A bound combo goes back to its first item after the first -1; the second one holds.
            If TypeOf focused Is ComboBox Then CType(focused, ComboBox).SelectedIndex = -1 : CType(focused, ComboBox).SelectedIndex = -1
        End Sub

        ''' <summary>True (the key is refused) for anything but a digit, a control key or a character of allowed.</summary>
        Public Function HandleNumberKey(ByVal key As Char, ByVal allowed As String) As Boolean
            Return Not (Char.IsDigit(key) OrElse Char.IsControl(key) OrElse allowed.Contains(key))
        End Function

        ''' <summary>School years "yyyy-yyyy" around this one (which starts in September); this one is chosen.</summary>
        Public Sub FillComboNamhoc(ByVal cbo As ComboBox)
            Dim year As Integer = If(Today.Month >= 9, Today.Year, Today.Year - 1)
            cbo.Items.Clear()
            For y As Integer = year - 10 To year + 1
                cbo.Items.Add(y & "-" & (y + 1))
            Next
            cbo.SelectedItem = year & "-" & (year + 1)
        End Sub

        ''' <summary>The semesters "1" to "3"; the one of today is chosen.</summary>
        Public Sub FillComboHocky(ByVal cbo As ComboBox)
            cbo.Items.Clear()
            cbo.Items.AddRange({"1", "2", "3"})
            cbo.SelectedItem = If(Today.Month >= 9 OrElse Today.Month = 1, "1", "2")
        End Sub
    End Module
End Namespace
