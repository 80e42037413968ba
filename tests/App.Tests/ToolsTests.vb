''' <summary>The three admin tools, opened from the main window's "Công cụ" menu, on students and classes put in here.</summary>
Public Class ToolsTests
    Inherits UITest

    ''' <summary>
    ''' In insert order, major 1 is CNTT and major 2 is TOAN. Specializations 1 and 2 belong to
    ''' major 1, and 3 to major 2; programmes 1, 2 and 3 follow specializations 1, 2 and 3.
    ''' Programme 1 holds subjects 1 and 2, and programme 2 holds subject 3. Classes 1 and 2 are in
    ''' programme 1. Students 1 and 2 are in class 1, and student 3 is in class 2.
    ''' </summary>
    Public Sub New()
        UDB.Execute("INSERT INTO svHe (Ma_he, Ten_he) VALUES ('CQ', 'Chính quy');
                     INSERT INTO svNganh (Ma_nganh, Ten_nganh) VALUES ('CNTT', 'Công nghệ thông tin'), ('TOAN', 'Toán học');
                     INSERT INTO svChuyenNganh (Ma_chuyen_nganh, Chuyen_nganh, ID_nganh) VALUES ('HT', 'Hệ thống thông tin', 1), ('KH', 'Khoa học máy tính', 1), ('UD', 'Toán ứng dụng', 2);
                     INSERT INTO svChuongTrinhDaoTao (ID_chuyen_nganh, Khoa_hoc, ID_he) VALUES (1, 60, 1), (2, 61, 1), (3, 60, 1);
                     INSERT INTO svMonHoc (Ten_mon) VALUES ('Toán'), ('Lý'), ('Hóa');
                     INSERT INTO svChuongTrinhDaoTaoChiTiet VALUES (1, 1), (1, 2), (2, 3);
                     INSERT INTO svLop (Ten_lop, ID_dt, ID_chuyen_nganh, ID_he, Khoa_hoc, Lop_chuyen_nganh) VALUES ('K60A', 1, 1, 1, 60, 1), ('K60B', 1, 1, 1, 60, 1), ('K61A', 2, 2, 1, 61, 1);
                     INSERT INTO svHoSoSinhVien (Ma_sv, Ho_ten) VALUES ('SV1', 'An'), ('SV2', 'Bình'), ('SV3', 'Chi');
                     INSERT INTO svDanhSach (ID_sv, ID_lop, Mat_khau) VALUES (1, 1, 'a'), (2, 1, 'b'), (3, 2, 'c')")
    End Sub

    <Fact>
    Public Sub Tool_fills_its_combos_narrowing_programmes_by_major_and_subjects_and_classes_by_programme()
        ' Major 2 leaves only programme 3, shown by its specialization name. Major 1 with
        ' programme 1 gives subjects Toán and Lý and classes K60A and K60B.
        OnUI(Sub()
                 Dim frm = Open(Of frmTool)("Môn sinh viên không học")
                 Assert.Equal({"Công nghệ thông tin", "Toán học"}, Texts(frm.cmbID_nganh).OrderBy(Function(t) t))
                 frm.cmbID_nganh.SelectedValue = 2
                 Assert.Equal({"Toán ứng dụng"}, Texts(frm.cmbID_dt))
                 frm.cmbID_nganh.SelectedValue = 1
                 frm.cmbID_dt.SelectedValue = 1
                 Assert.Equal({"Lý", "Toán"}, Texts(frm.cmbID_mon).OrderBy(Function(t) t))
                 Assert.Equal({"K60A", "K60B"}, Texts(frm.cmbID_lop).OrderBy(Function(t) t))
             End Sub)
    End Sub

    ''' <summary>
    ''' Picks major 1, programme 1, subject 2 and class 1. It types an extra condition as SQL text
    ''' that starts with AND, then runs the filter and returns the form.
    ''' </summary>
    Private Function FilterTool(ByVal condition As String) As frmTool
        Dim frm = Open(Of frmTool)("Môn sinh viên không học")
        Fill(frm, "cmbID_nganh", 1, "cmbID_dt", 1, "cmbID_mon", 2, "cmbID_lop", 1, "TxtLop", condition)
        frm.btnLoc.PerformClick()
        Return frm
    End Function

    <Fact>
    Public Sub Tool_lists_the_class_by_the_extra_condition_and_gives_the_ticked_students_the_subject()
        OnUI(Sub()
                 ' With class 1 (K60A) chosen, the condition Ten_lop = 'K60B' matches nothing.
                 ' right(Ten_lop, 1) = 'A' keeps K60A, giving students SV1 and SV2 and a total of
                 ' "2".
                 Dim frm = FilterTool("AND Ten_lop = 'K60B'")
                 Assert.Empty(Column(frm.DataGridView1, "Ma_sv"))
                 frm = FilterTool("AND right(Ten_lop, 1) = 'A'")
                 Assert.Equal({"SV1", "SV2"}, Column(frm.DataGridView1, "Ma_sv").OrderBy(Function(t) t))
                 Assert.Equal("2", frm.lblTong1.Text)
                 ' OptionAll1 must tick the chon column of every listed row. btnGan then records
                 ' subject 2 of programme 1 as not taken by students 1 and 2.
                 Fill(frm, "OptionAll1", True)
                 Assert.True(CType(frm.DataGridView1.DataSource, DataView).Cast(Of DataRowView)().All(Function(r) CBool(r("chon"))))
                 frm.btnGan.PerformClick()
             End Sub)
        Assert.Contains("Cập nhật thành công", Messages)
        Assert.Equal({"1,1,2", "2,1,2"}, Rows("SELECT ID_sv, ID_dt, ID_mon FROM svMonKhongHoc ORDER BY ID_sv"))
    End Sub

    <Fact>
    Public Sub Tool_lists_the_subject_exceptions_only_of_the_left_class_when_asked_and_deletes_the_ticked_ones()
        ' The seeded exceptions are: students 1 and 3 skip subject 2, and student 2 skips subject
        ' 1. With subject 2 chosen, the second grid lists students 1 and 3. Option3 narrows it to
        ' students of the chosen class 1, leaving student 1.
        UDB.Execute("INSERT INTO svMonKhongHoc VALUES (1, 1, 2), (3, 1, 2), (2, 1, 1)")
        OnUI(Sub()
                 Dim frm = FilterTool("")
                 Assert.Equal({"1", "3"}, Column(frm.DataGridView2, "ID_sv1").OrderBy(Function(t) t))
                 Fill(frm, "Option3", True)
                 Assert.Equal({"1"}, Column(frm.DataGridView2, "ID_sv1"))
                 ' After a refilter, OptionAll2 must leave no row of the first grid ticked. The
                 ' delete then removes only student 1's exception, the one still listed in the
                 ' second grid.
                 Fill(frm, "OptionAll1", True)
                 frm.btnLoc.PerformClick()
                 Fill(frm, "OptionAll2", True)
                 Assert.False(CType(frm.DataGridView1.DataSource, DataView).Cast(Of DataRowView)().Any(Function(r) CBool(r("chon"))))
                 frm.btnXoa.PerformClick()
             End Sub)
        Assert.Equal({"2,1,1", "3,1,2"}, Rows("SELECT ID_sv, ID_dt, ID_mon FROM svMonKhongHoc ORDER BY ID_sv"))
    End Sub

    <Fact>
    Public Sub Tool1_narrows_majors_to_classes_lists_both_classes_and_moves_the_ticked_students()
        ' Major 2 gives specialization UD, and major 1 gives HT and KH. Specialization 1 gives
        ' classes K60A and K60B. The second grid shows target class 2's current student 3. Moving
        ' the ticked SV1 and SV2 from class 1 leaves all three students in class 2.
        OnUI(Sub()
                 Dim frm = Open(Of frmTool1)("Chuyển sinh viên sang lớp chuyên ngành")
                 Assert.NotEmpty(Texts(frm.cmbID_lop))
                 frm.cmbID_nganh.SelectedValue = 2
                 Assert.Equal({"Toán ứng dụng"}, Texts(frm.cmbID_cn))
                 frm.cmbID_nganh.SelectedValue = 1
                 Assert.Equal({"Hệ thống thông tin", "Khoa học máy tính"}, Texts(frm.cmbID_cn).OrderBy(Function(t) t))
                 frm.cmbID_cn.SelectedValue = 1
                 Assert.Equal({"K60A", "K60B"}, Texts(frm.cmbID_lop1).OrderBy(Function(t) t))
                 Fill(frm, "cmbID_lop", 1, "cmbID_lop1", 2, "TxtLop", "")
                 Assert.Equal({"3"}, Column(frm.DataGridView2, "ID_sv1"))
                 frm.btnLoc.PerformClick()
                 Assert.Equal({"SV1", "SV2"}, Column(frm.DataGridView1, "Ma_sv").OrderBy(Function(t) t))
                 Assert.Equal("2", frm.lblTong1.Text)
                 Fill(frm, "OptionAll1", True)
                 frm.btnGan.PerformClick()
             End Sub)
        Assert.Contains("Cập nhật thành công", Messages)
        Assert.Equal({"1,2", "2,2", "3,2"}, Rows("SELECT ID_sv, ID_lop FROM svDanhSach ORDER BY ID_sv"))
    End Sub

    ''' <summary>
    ''' Seeds two registration periods and three credit subjects in period 1, each with one credit
    ''' class. Student 1 is in classes 1 and 2, and student 2 in classes 1 and 3. The timetable rows
    ''' are set so that the clash test finds only student 1.
    ''' </summary>
    Private Sub Registrations()
        UDB.Execute("INSERT INTO tkbHocKyDangKy (Dot, Hoc_ky, Nam_hoc) VALUES (1, 1, '2026-2027'), (2, 2, '2026-2027');
                     INSERT INTO tkbMonTinChi (Ky_dang_ky, ID_mon, Ky_hieu_lop_tc) VALUES (1, 1, 'TOAN'), (1, 2, 'LY'), (1, 3, 'HOA');
                     INSERT INTO tkbPhamViDangKy VALUES (1, 1), (2, 1), (3, 1);
                     INSERT INTO tkbLopTinChi (ID_mon_tc, STT_lop) VALUES (1, 1), (2, 1), (3, 1);
                     INSERT INTO svDanhSachLopTinChi VALUES (1, 1), (1, 2), (2, 1), (2, 3);
                     INSERT INTO tkbThoiKhoaBieu VALUES (1, 0, 0, 3, '2026-09-01', '2026-12-31'), (2, 0, 2, 2, '2026-10-01', '2027-01-15'), (3, 1, 0, 3, '2026-09-01', '2026-12-31')")
    End Sub

    <Fact>
    Public Sub Tool2_fills_the_periods_of_a_system_with_their_whole_text()
        Registrations()
        ' The semester combo holds "1" to "3". The school-year list must contain the current
        ' school year, which starts in September. In March of year Y the expected entry is
        ' "(Y-1)-Y", and in October it is "Y-(Y+1)". The period text joins period, semester and
        ' school year.
        OnUI(Sub()
                 Dim frm = Open(Of frmTool2)("Kiểm tra trùng lịch lớp tín chỉ")
                 Assert.Equal({"1", "2", "3"}, frm.cmbHoc_ky.Items.Cast(Of String)())
                 Assert.Contains(If(Today.Month >= 9, Today.Year, Today.Year - 1) & "-" & If(Today.Month >= 9, Today.Year + 1, Today.Year), frm.cmbNam_hoc.Items.Cast(Of String)())
                 Assert.Equal({"Đợt 1 (Học kỳ 1 năm học 2026-2027)"}, Texts(frm.cmbKy_dang_ky))
             End Sub)
    End Sub

    <Fact>
    Public Sub Tool2_lists_the_registered_students_and_finds_those_with_a_clash()
        Registrations()
        ' btnGan is pressed once before any period is chosen and nothing is listed. Period 1 then
        ' lists SV1 and SV2 with 2 classes each. The second btnGan reports only SV1, with a note
        ' listing each clashing subject with its class number. The progress bar ends at 2,
        ' matching the two listed students.
        OnUI(Sub()
                 Dim frm = Open(Of frmTool2)("Kiểm tra trùng lịch lớp tín chỉ")
                 frm.btnGan.PerformClick()
                 frm.cmbKy_dang_ky.SelectedValue = 1
                 frm.btnLoc.PerformClick()
                 Assert.Equal({"SV1 2", "SV2 2"}, CType(frm.DataGridView1.DataSource, DataView).Cast(Of DataRowView)().Select(Function(r) r("ma_sv") & " " & r("so_lop_dk").ToString()).OrderBy(Function(t) t))
                 frm.btnGan.PerformClick()
                 Assert.Equal({"SV1"}, Column(frm.DataGridView2, "Ma_sv1"))
                 Assert.Equal({"Toán(1),Lý(2),"}, Column(frm.DataGridView2, "Ghi_chu"))
                 Assert.Equal(2, frm.ProgressBar1.Value)
             End Sub)
    End Sub
End Class
