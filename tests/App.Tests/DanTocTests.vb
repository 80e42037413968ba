''' <summary>frmDMDanToc (ethnic groups, svDanToc), opened from the main window.</summary>
Public Class DanTocTests
    Inherits UITest

    Private Function OpenDanToc() As frmDMDanToc
        Return Open(Of frmDMDanToc)("Danh mục dân tộc")
    End Function

    Private Shared Sub Add(ByVal frm As frmDMDanToc, ByVal ma As String, ByVal ten As String)
        frm.cmdAdd.PerformClick()
        frm.txtMa.Text = ma
        frm.txtTen.Text = ten
        frm.cmdSave.PerformClick()
    End Sub

    <Fact>
    Public Sub List_shows_every_row()
        UDB.Execute("INSERT INTO svDanToc (Ma_dan_toc, Dan_toc) VALUES ('KI', 'Kinh'), ('TA', 'Tày')")
        OnUI(Sub()
                 Dim frm = OpenDanToc()
                 Assert.Equal({"KI", "TA"}, Column(frm.DataGridViewDM, "Ma_dan_toc").OrderBy(Function(x) x))
                 Assert.Equal({"Kinh", "Tày"}, Column(frm.DataGridViewDM, "Dan_toc").OrderBy(Function(x) x))
             End Sub)
    End Sub

    <Fact>
    Public Sub Add_saves_a_row_and_shows_it()
        OnUI(Sub()
                 Dim frm = OpenDanToc()
                 Add(frm, "MU", "Mường")
                 Assert.Equal({"MU"}, Column(frm.DataGridViewDM, "Ma_dan_toc"))
                 Assert.True(frm.cmdAdd.Visible)
             End Sub)
        Assert.Equal("Mường", Scalar("SELECT Dan_toc FROM svDanToc WHERE Ma_dan_toc = 'MU'"))
    End Sub

    <Fact>
    Public Sub Add_with_a_code_that_exists_is_refused_and_stays_in_entry_mode()
        UDB.Execute("INSERT INTO svDanToc (Ma_dan_toc, Dan_toc) VALUES ('KI', 'Kinh')")
        OnUI(Sub()
                 Dim frm = OpenDanToc()
                 Add(frm, "KI", "Khác")
                 Assert.Equal({"Mã này đã tồn tại!"}, Messages)
                 Assert.True(frm.cmdSave.Visible)
                 Assert.False(frm.DataGridViewDM.Enabled)
             End Sub)
        Assert.Equal(1L, Scalar("SELECT count(*) FROM svDanToc"))
    End Sub

    <Theory>
    <InlineData("", "Kinh")>
    <InlineData("KI", "")>
    <InlineData("ABCDEF", "Kinh")>
    Public Sub Save_with_an_empty_or_too_long_field_marks_it_and_saves_nothing(ByVal ma As String, ByVal ten As String)
        OnUI(Sub()
                 Dim frm = OpenDanToc()
                 Add(frm, ma, ten)
                 Dim field As Control = If(ten = "", frm.txtTen, frm.txtMa)
                 Assert.NotEqual("", frm.ErrorProvider1.GetError(field))
                 Assert.True(frm.cmdSave.Visible)
             End Sub)
        Assert.Equal(0L, Scalar("SELECT count(*) FROM svDanToc"))
    End Sub

    <Fact>
    Public Sub Edit_saves_a_new_name_and_a_new_code_without_reporting_its_own_code()
        UDB.Execute("INSERT INTO svDanToc (Ma_dan_toc, Dan_toc) VALUES ('KI', 'Kinh'), ('TA', 'Tày')")
        OnUI(Sub()
                 Dim frm = OpenDanToc()
                 SelectRow(frm.DataGridViewDM, "Ma_dan_toc", "KI")
                 frm.cmdEdit.PerformClick()
                 frm.txtTen.Text = "Người Kinh"
                 frm.cmdSave.PerformClick()
                 SelectRow(frm.DataGridViewDM, "Ma_dan_toc", "TA")
                 frm.cmdEdit.PerformClick()
                 frm.txtMa.Text = "TY"
                 frm.cmdSave.PerformClick()
                 Assert.DoesNotContain("Mã này đã tồn tại!", Messages)
             End Sub)
        Assert.Equal("Người Kinh", Scalar("SELECT Dan_toc FROM svDanToc WHERE Ma_dan_toc = 'KI'"))
        Assert.Equal("Tày", Scalar("SELECT Dan_toc FROM svDanToc WHERE Ma_dan_toc = 'TY'"))
    End Sub

    <Fact>
    Public Sub Delete_removes_the_selected_row()
        UDB.Execute("INSERT INTO svDanToc (Ma_dan_toc, Dan_toc) VALUES ('KI', 'Kinh'), ('TA', 'Tày')")
        OnUI(Sub()
                 Dim frm = OpenDanToc()
                 SelectRow(frm.DataGridViewDM, "Ma_dan_toc", "TA")
                 frm.cmdDelete.PerformClick()
                 Assert.Equal({"KI"}, Column(frm.DataGridViewDM, "Ma_dan_toc"))
             End Sub)
        Assert.Equal({"KI"}, UDB.SelectTable("SELECT Ma_dan_toc FROM svDanToc").Rows.Cast(Of DataRow)().Select(Function(r) r(0)))
    End Sub

    <Fact>
    Public Sub Cancel_returns_to_browse_mode_without_saving_and_Close_closes()
        OnUI(Sub()
                 Dim frm = OpenDanToc()
                 frm.cmdAdd.PerformClick()
                 frm.txtMa.Text = "KI"
                 frm.txtTen.Text = "Kinh"
                 frm.cmdCancel.PerformClick()
                 Assert.True(frm.cmdAdd.Visible)
                 Assert.False(frm.txtMa.Enabled)
                 frm.cmdClose.PerformClick()
                 Assert.True(frm.IsDisposed)
             End Sub)
        Assert.Equal(0L, Scalar("SELECT count(*) FROM svDanToc"))
    End Sub

    <Fact>
    Public Sub Rights_of_a_user_who_is_not_ADMIN_come_from_his_access_row()
        UDB.Execute("INSERT INTO htUsers (UserID, UserName) VALUES (7, 'NV')")
        OnUI(Sub()
                 gobjUser = New GarviLin.Entity.Entity.Users With {.UserID = 7, .UserName = "NV"}
                 Dim frm = OpenDanToc()
                 Assert.False(frm.cmdAdd.Enabled Or frm.cmdEdit.Enabled Or frm.cmdDelete.Enabled Or frm.cmdSave.Enabled)
                 UDB.Execute("INSERT INTO htUsersAccess (UserID, FunctionID, Them) VALUES (7, @p0, true)", gFunctionID)
                 frm = OpenDanToc()
                 Assert.True(frm.cmdAdd.Enabled And frm.cmdSave.Enabled)
                 Assert.False(frm.cmdEdit.Enabled Or frm.cmdDelete.Enabled)
             End Sub)
    End Sub
End Class
