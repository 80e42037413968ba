''' <summary>Access rights, on the Dân tộc screen as the main window opens it.</summary>
Public Class RightsTests
    Inherits UITest

    <Fact>
    Public Sub Rights_of_a_user_who_is_not_ADMIN_come_from_his_access_row()
        UDB.Execute("INSERT INTO htUsers (UserID, UserName) VALUES (7, 'NV')")
        ' User 7 is not ADMIN and starts with no access row, so Add, Edit, Delete and Save are all
        ' off. After a row granting only Them, the form is opened again, because rights are read
        ' when it opens. Add and Save then turn on, while Edit and Delete stay off.
        OnUI(Sub()
                 gobjUser = New GarviLin.Entity.Entity.Users With {.UserID = 7, .UserName = "NV"}
                 Dim frm = Open(Of frmDMDanToc)("Danh mục dân tộc")
                 Assert.False(frm.cmdAdd.Enabled Or frm.cmdEdit.Enabled Or frm.cmdDelete.Enabled Or frm.cmdSave.Enabled)
                 UDB.Execute("INSERT INTO htUsersAccess (UserID, FunctionID, Them) VALUES (7, @p0, true)", gFunctionID)
                 frm = Open(Of frmDMDanToc)("Danh mục dân tộc")
                 Assert.True(frm.cmdAdd.Enabled And frm.cmdSave.Enabled)
                 Assert.False(frm.cmdEdit.Enabled Or frm.cmdDelete.Enabled)
             End Sub)
    End Sub
End Class
