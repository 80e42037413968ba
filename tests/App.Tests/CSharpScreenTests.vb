''' <summary>The jobs of the C# screens beyond the standard ones.</summary>
Public Class CSharpScreenTests
    Inherits UITest

    <Fact>
    Public Sub DoiTuongHocPhi_deletes_only_when_the_user_answers_Yes()
        ' There is one row to delete. With Answer set to No, the screen must still show its
        ' confirmation text and leave the row in place, so the count stays 1.
        UDB.Execute("INSERT INTO svDoiTuongHocPhi (Ten_doi_tuong_hoc_phi) VALUES ('Miễn học phí')")
        Answer = DialogResult.No
        OnUI(Sub()
                 Dim frm = Open(Of frmDMDoiTuongHocPhi)("Danh mục đối tượng học phí")
                 SelectRow(frm.DataGridViewDM, "Ten_doi_tuong_hoc_phi", "Miễn học phí")
                 frm.cmdDelete.PerformClick()
             End Sub)
        Assert.Contains("Chắc chắn bạn có muốn xóa bản ghi này không ?", Messages)
        Assert.Equal(1L, Scalar("SELECT count(*) FROM svDoiTuongHocPhi"))
    End Sub

    <Fact>
    Public Sub KhoiDaoTao_grants_the_new_block_to_the_signed_in_user_and_ADMIN()
        UDB.Execute("INSERT INTO htUsers (UserID, UserName) VALUES (7, 'NV'); INSERT INTO svKhoi (Khoi, Ten_Khoi) VALUES ('A', 'Khối A')")
        OnUI(Sub()
                 ' User 7 is signed in before the form opens, so its constructor receives him as
                 ' gobjUser.
                 gobjUser = New GarviLin.Entity.Entity.Users With {.UserID = 7, .UserName = "NV"}
                 ' The Them right is granted on function 13, the number frmMain gives this screen.
                 UDB.Execute("INSERT INTO htUsersAccess (UserID, FunctionID, Them) VALUES (7, 13, true)")
                 Dim frm = Open(Of frmDMKhoiDaoTao)("Danh mục khối đào tạo")
                 frm.cmdAdd.PerformClick()
                 Fill(frm, "txtKhoi", "B", "txtTen", "Khối B")
                 frm.cmdSave.PerformClick()
             End Sub)
        Dim id As Object = Scalar("SELECT ID_Khoi FROM svKhoi WHERE Khoi = 'B'")
        ' The new block must be granted to both UserID 1 and UserID 7, with every other scope
        ' column 0. ORDER BY keeps the two ids in the order the expected array lists them.
        Assert.Equal({"1", "7"}, Rows("SELECT UserID FROM htUsersAccessKhoi WHERE ID_Khoi = @p0 AND ID_khoa = 0 AND Khoa_hoc = 0 AND ID_nganh = 0 AND ID_chuyen_nganh = 0 ORDER BY UserID", id))
    End Sub
End Class
