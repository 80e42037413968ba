''' <summary>The jobs of the grade-scale and ranking screens beyond the standard ones.</summary>
Public Class GradeScaleTests
    Inherits UITest

    ''' <summary>
    ''' Every test gets a fresh instance with these two systems, used later as IDs 1 and 2 in insert
    ''' order.
    ''' </summary>
    Public Sub New()
        UDB.Execute("INSERT INTO svHe (Ma_he, Ten_he) VALUES ('CQ', 'Chính quy'), ('VL', 'Vừa làm vừa học')")
    End Sub

    ''' <summary>
    ''' Builds a school-year label from its first year; for example, 7 gives "7" &amp; "-" &amp; 8,
    ''' which is "7-8".
    ''' </summary>
    Private Shared Function SchoolYear(ByVal year As Integer) As String
        Return year & "-" & (year + 1)
    End Function

    <Fact>
    Public Sub DiemQuyDoi_saves_a_band_with_its_semesters_and_years_and_lists_it_under_its_system()
        OnUI(Sub()
                 Dim frm = Open(Of frmDMDiemQuyDoi)("Danh mục điểm quy đổi")
                 frm.cmdAdd.PerformClick()
                 Assert.Equal({"01", "02", "03"}, frm.cmbHoc_ky_tu.Items.Cast(Of cboData)().Select(Function(c) c.GetText))
                 ' The year combo starts on the school year that begins in the current calendar
                 ' year.
                 Assert.Equal(SchoolYear(Today.Year), frm.cmbNam_hoc_tu.Text)
                 Fill(frm, "cmbID_he", 2, "txtMa", "Giỏi", "txtTen", "A", "txtOther", "4", "txtOther1", "8.5", "txtOther2", "10",
                      "cmbHoc_ky_tu", 2, "cmbNam_hoc_tu", Today.Year - 1, "cmbHoc_ky_den", 3, "cmbNam_hoc_den", Today.Year + 1)
                 frm.cmdSave.PerformClick()
                 Assert.Contains("Đã cập nhật thành công !", Messages)
                 ' The band was saved under system 2 while the list filter was still on another
                 ' system, so it appears only after the filter switches to 2.
                 Assert.Empty(Column(frm.DataGridViewDM, "Xep_loai"))
                 frm.cmbID_he_loc.SelectedValue = 2
                 Assert.Equal({"Giỏi"}, Column(frm.DataGridViewDM, "Xep_loai"))
             End Sub)
        ' The stored row shows semesters 2 and 3, the school years starting one year before and
        ' one year after the current one, and system 2.
        Assert.Equal("2," & SchoolYear(Today.Year - 1) & ",3," & SchoolYear(Today.Year + 1) & ",2",
                     String.Join(",", UDB.SelectTable("SELECT Tu_hoc_ky, Tu_nam_hoc, Den_hoc_ky, Den_nam_hoc, ID_he FROM svDiemQuyDoi").Rows(0).ItemArray))
    End Sub

    <Fact>
    Public Sub DiemQuyDoi_takes_only_number_marks_from_below_to()
        OnUI(Sub()
                 Dim frm = Open(Of frmDMDiemQuyDoi)("Danh mục điểm quy đổi")
                 frm.cmdAdd.PerformClick()
                 ' The lower mark 9 is above the upper mark 8, so the save must put an error on
                 ' txtOther1.
                 Fill(frm, "txtMa", "Giỏi", "txtTen", "A", "txtOther", "4", "txtOther1", "9", "txtOther2", "8")
                 frm.cmdSave.PerformClick()
                 Assert.NotEqual("", frm.ErrorProvider1.GetError(frm.txtOther1))
                 ' A non-numeric lower mark must also be refused on the same box.
                 Fill(frm, "txtOther1", "tám")
                 frm.cmdSave.PerformClick()
                 Assert.NotEqual("", frm.ErrorProvider1.GetError(frm.txtOther1))
             End Sub)
        Assert.Equal(0L, Scalar("SELECT count(*) FROM svDiemQuyDoi"))
    End Sub

    <Fact>
    Public Sub DiemRenLuyenQuyDoi_takes_only_number_bands()
        OnUI(Sub()
                 Dim frm = Open(Of frmDMDiemRenLuyenQuyDoi)("Danh mục điểm rèn luyện quy đổi")
                 frm.cmdAdd.PerformClick()
                 ' "tám mươi" in txtTen and "x" in txtOther2 are both text, so both boxes must get
                 ' errors.
                 Fill(frm, "txtMa", "Tốt", "txtTen", "tám mươi", "txtOther", "89", "txtOther1", "1", "txtOther2", "x")
                 frm.cmdSave.PerformClick()
                 Assert.NotEqual("", frm.ErrorProvider1.GetError(frm.txtTen))
                 Assert.NotEqual("", frm.ErrorProvider1.GetError(frm.txtOther2))
                 ' An empty txtTen is still refused, which shows the box needs a number and not
                 ' just any value.
                 Fill(frm, "txtTen", "", "txtOther2", "2")
                 frm.cmdSave.PerformClick()
                 Assert.NotEqual("", frm.ErrorProvider1.GetError(frm.txtTen))
                 Assert.Empty(Messages)
             End Sub)
        Assert.Equal(0L, Scalar("SELECT count(*) FROM svDiemRenluyenQuyDoi"))
    End Sub

    <Theory>
    <InlineData("Danh mục xếp hạng tốt nghiệp", "svXepHangTotNghiep")>
    <InlineData("Danh mục xếp hạng tốt nghiệp thang điểm 10", "svXepHangTotNghiepThangDiem10")>
    Public Sub XepHang_lists_one_system_deletes_a_ranking_while_another_is_in_use_and_takes_a_ranking_once_per_system_also_when_moved(ByVal menu As String, ByVal table As String)
        ' XS and GI belong to system 1 and K belongs to system 2. The graduation list below uses
        ' ranking ID 1, so XS is in use.
        UDB.Execute("INSERT INTO " & table & " (Ma_xep_hang, Xep_hang, Tu_diem, Den_diem, ID_he) VALUES ('XS', 'Xuất sắc', 9, 10, 1), ('GI', 'Giỏi', 8, 9, 1), ('K', 'Khá', 7, 8, 2)")
        UDB.Execute("INSERT INTO svDanhSachTotNghiep (ID_xep_loai) VALUES (1)")
        OnUI(Sub()
                 Dim frm As Form = Open(menu)
                 Dim grid As DataGridView = Item(frm, "DataGridViewDM")
                 Assert.Equal({"XS", "GI"}, Column(grid, "Ma_xep_hang"))
                 CType(Item(frm, "cmbID_he_loc"), ComboBox).SelectedValue = 2
                 Assert.Equal({"K"}, Column(grid, "Ma_xep_hang"))
                 CType(Item(frm, "cmbID_he_loc"), ComboBox).SelectedValue = 1
                 SelectRow(grid, "Ma_xep_hang", "GI")
                 ' GI is not in use and is deleted, while deleting XS must be refused with the
                 ' in-use message.
                 Click(frm, "cmdDelete")
                 SelectRow(grid, "Ma_xep_hang", "XS")
                 Click(frm, "cmdDelete")
                 Click(frm, "cmdAdd")
                 Fill(frm, CatalogueTests.Screens(menu).NewRow)
                 ' The value placed in CodeBox ("Xuất sắc" or "XS") matches system 1's XS row.
                 ' Because it is saved under system 2, it must not count as a duplicate.
                 Fill(frm, "cmbID_he", 2, CatalogueTests.Screens(menu).CodeBox, If(table = "svXepHangTotNghiep", "Xuất sắc", "XS"))
                 Click(frm, "cmdSave")
                 Assert.DoesNotContain(Messages, Function(m) m.Contains("tồn tại"))
                 CType(Item(frm, "cmbID_he_loc"), ComboBox).SelectedValue = 2
                 SelectRow(grid, "Ma_xep_hang", If(table = "svXepHangTotNghiep", "G", "XS"))
                 Click(frm, "cmdEdit")
                 ' Moving the new row to system 1, where that value already exists, must raise the
                 ' duplicate message exactly once and leave the row in system 2.
                 Fill(frm, "cmbID_he", 1)
                 Click(frm, "cmdSave")
             End Sub)
        Assert.Contains("Danh mục đã sử dụng, bạn không thể xóa !", Messages)
        Assert.Single(Messages, Function(m) m.Contains("tồn tại"))
        ' "||" joins code and system in SQL, and ordering by ID_xep_hang puts the added row last;
        ' GI no longer appears.
        Assert.Equal({"XS 1", "K 2", If(table = "svXepHangTotNghiep", "G 2", "XS 2")}, Rows("SELECT Ma_xep_hang || ' ' || ID_he FROM " & table & " ORDER BY ID_xep_hang"))
    End Sub

    <Fact>
    Public Sub XepLoaiHocTap_lists_one_system_at_a_time_and_takes_a_name_once_per_system_also_when_moved()
        UDB.Execute("INSERT INTO svXepLoaiHocTap (Xep_loai, Tu_diem, Den_diem, ID_he) VALUES ('Giỏi', 3.2, 3.6, 1), ('Khá', 2.5, 3.2, 2)")
        OnUI(Sub()
                 Dim frm = Open(Of frmDMXepLoaiHocTap)("Danh mục xếp loại học tập")
                 Assert.Equal({"Giỏi"}, Column(frm.DataGridViewDM, "Xep_loai"))
                 frm.cmbID_he_loc.SelectedValue = 2
                 Assert.Equal({"Khá"}, Column(frm.DataGridViewDM, "Xep_loai"))
                 frm.cmdAdd.PerformClick()
                 ' "Giỏi" exists only in system 1, so adding it under system 2 must pass with no
                 ' message.
                 Fill(frm, "cmbID_he", 2, "txtTen_xep_loai", "Giỏi", "txtTuDiem", "3.2", "txtDenDiem", "3.6")
                 frm.cmdSave.PerformClick()
                 Assert.Empty(Messages)
                 frm.cmbID_he_loc.SelectedValue = 2
                 SelectWhere(frm.DataGridViewDM, Function(r) CStr(r("Xep_loai")) = "Giỏi")
                 frm.cmdEdit.PerformClick()
                 ' Moving the system 2 "Giỏi" row into system 1 collides with the seeded row, so
                 ' the edit must be refused and the row stays in system 2.
                 Fill(frm, "cmbID_he", 1)
                 frm.cmdSave.PerformClick()
             End Sub)
        Assert.Equal({"""Giỏi"" đã tồn tại!"}, Messages)
        Assert.Equal(1L, Scalar("SELECT count(*) FROM svXepLoaiHocTap WHERE ID_he = 2 AND Xep_loai = 'Giỏi'"))
    End Sub

    <Fact>
    Public Sub XepLoaiHocTapThang10_shows_the_system_name_and_takes_a_code_once_per_system()
        UDB.Execute("INSERT INTO svXepLoaiHocTapThangDiem10 (ID_he, Ma_xep_loai, Xep_loai, Tu_diem, Den_diem) VALUES (1, 'GI', 'Giỏi', 8, 9)")
        OnUI(Sub()
                 Dim frm = Open(Of frmDMXepLoaiHocTapThang10)("Danh mục xếp loại học tập thang điểm 10")
                 ' The grid shows the system name taken from svHe rather than the ID.
                 Assert.Equal({"Chính quy"}, Column(frm.DataGridViewDM, "Ten_he"))
                 For Each he As String In {"1", "2"}
                     frm.cmdAdd.PerformClick()
                     ' The first pass repeats the seeded GI in system 1 and is refused. The second
                     ' pass, for system 2, is stored.
                     Fill(frm, "cmbID_he", he, "txtMa", "GI", "txtTen", "Giỏi", "txtTuDiem", "8", "txtDenDiem", "8.9")
                     frm.cmdSave.PerformClick()
                     frm.cmdCancel.PerformClick()
                 Next
             End Sub)
        Assert.Equal({"""GI"" đã tồn tại!"}, Messages.Where(Function(m) m.Contains("tồn tại")))
        Assert.Equal(1L, Scalar("SELECT count(*) FROM svXepLoaiHocTapThangDiem10 WHERE ID_he = 2 AND Ma_xep_loai = 'GI'"))
    End Sub

    <Fact>
    Public Sub LoaiRenLuyen_takes_only_digits_and_minus_in_the_points_box()
        OnUI(Sub()
                 Dim frm = Open(Of frmDMLoaiRenLuyen)("Danh mục loại rèn luyện")
                 ' OnKeyPress is invoked directly on the points box, and the handler's Handled
                 ' flag is returned: True means the key was refused.
                 Dim refused = Function(c As Char)
                                   Dim e As New KeyPressEventArgs(c)
                                   Invoke(frm.txtOther, "OnKeyPress", e)
                                   Return e.Handled
                               End Function
                 ' Digits and the minus sign are accepted, while letters and the decimal point are
                 ' refused.
                 Assert.Equal({False, False, True, True}, {"5"c, "-"c, "a"c, "."c}.Select(refused))
             End Sub)
    End Sub
End Class
