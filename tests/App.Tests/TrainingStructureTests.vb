''' <summary>The jobs of the training-structure screens beyond the standard ones.</summary>
Public Class TrainingStructureTests
    Inherits UITest

    <Fact>
    Public Sub HeDaoTao_takes_only_a_regulation_that_is_a_number_above_0()
        ' An empty, a non-numeric and a zero regulation are each marked with an error. Cancel ends
        ' each pass, so the next Add starts a new entry. No row is saved.
        OnUI(Sub()
                 Dim frm = Open(Of frmDMHeDaoTao)("Danh mục hệ đào tạo")
                 For Each quyChe As String In {"", "bốn ba", "0"}
                     frm.cmdAdd.PerformClick()
                     Fill(frm, "txtMa", "CQ", "txtTen", "Chính quy", "txtQuyChe", quyChe)
                     frm.cmdSave.PerformClick()
                     Assert.NotEqual("", frm.ErrorProvider1.GetError(frm.txtQuyChe))
                     frm.cmdCancel.PerformClick()
                 Next
             End Sub)
        Assert.Equal(0L, Scalar("SELECT count(*) FROM svHe"))
    End Sub

    <Fact>
    Public Sub HeDaoTao_grants_the_new_system_to_the_signed_in_user_and_ADMIN()
        ' User 7 has an access row for function 14 and is signed in. Saving the new system VLVH
        ' must grant it to user 1 and user 7, with khoa, khoa học, ngành and chuyên ngành all 0.
        ' The new ID_he is read back after the UI block.
        UDB.Execute("INSERT INTO htUsers (UserID, UserName) VALUES (7, 'NV'); INSERT INTO htUsersAccess (UserID, FunctionID, Them) VALUES (7, 14, true);
                     INSERT INTO svHe (Ma_he, Ten_he, Quy_che) VALUES ('CQ', 'Chính quy', 43)")
        OnUI(Sub()
                 gobjUser = New GarviLin.Entity.Entity.Users With {.UserID = 7, .UserName = "NV"}
                 Dim frm = Open(Of frmDMHeDaoTao)("Danh mục hệ đào tạo")
                 frm.cmdAdd.PerformClick()
                 Fill(frm, "txtMa", "VLVH", "txtTen", "Vừa làm vừa học", "txtQuyChe", "43")
                 frm.cmdSave.PerformClick()
             End Sub)
        Dim id As Object = Scalar("SELECT ID_he FROM svHe WHERE Ma_he = 'VLVH'")
        Assert.Equal({"1", "7"}, Rows("SELECT UserID FROM htUsersAccessHe WHERE ID_he = @p0 AND ID_khoa = 0 AND Khoa_hoc = 0 AND ID_nganh = 0 AND ID_chuyen_nganh = 0 ORDER BY UserID", id))
    End Sub

    Private Sub EditRegulation(ByVal code As String)
        ' Parameter A has rows under regulations 43 and 81, and B only under 81. The helper then
        ' edits CQ to the given code and regulation 81.
        UDB.Execute("INSERT INTO svHe (Ma_he, Ten_he, Quy_che) VALUES ('CQ', 'Chính quy', 43), ('VL', 'Vừa làm', 81);
                     INSERT INTO svThamSoQuyChe VALUES ('A', 43, '1', 'u43', true), ('A', 81, '2', 'u81', false), ('B', 81, '3', 'u81', false)")
        OnUI(Sub()
                 Dim frm = Open(Of frmDMHeDaoTao)("Danh mục hệ đào tạo")
                 SelectRow(frm.DataGridViewDM, "Ma_he", "CQ")
                 frm.cmdEdit.PerformClick()
                 Fill(frm, "txtMa", code, "txtQuyChe", "81")
                 frm.cmdSave.PerformClick()
             End Sub)
    End Sub

    <Fact>
    Public Sub HeDaoTao_moving_a_system_from_regulation_43_to_81_copies_the_43_values()
        ' After CQ moves from 43 to 81, A's 81 row takes A's 43 values ('1', 'u43', True) in place
        ' of ('2', 'u81', False). B, which has no 43 row, keeps its own values, and the 43 rows
        ' stay.
        EditRegulation("CQ")
        Assert.Equal(81, Scalar("SELECT Quy_che FROM svHe WHERE Ma_he = 'CQ'"))
        Assert.Equal({"A,43,1,u43,True", "A,81,1,u43,True", "B,81,3,u81,False"},
                     Rows("SELECT * FROM svThamSoQuyChe ORDER BY Ma_tham_so, Quy_che"))
    End Sub

    <Fact>
    Public Sub HeDaoTao_copies_nothing_when_the_edit_is_refused_as_a_duplicate()
        ' Code 'VL' collides with the other system, so the save is refused with a message. A's 81
        ' value is still '2' and CQ keeps 43, so no copy happens without a successful save.
        EditRegulation("VL")
        Assert.Contains("""VL"" đã tồn tại!", Messages)
        Assert.Equal("2", Scalar("SELECT Gia_tri FROM svThamSoQuyChe WHERE Ma_tham_so = 'A' AND Quy_che = 81"))
        Assert.Equal(43, Scalar("SELECT Quy_che FROM svHe WHERE Ma_he = 'CQ'"))
    End Sub

    <Theory>
    <InlineData("DHSPHN", True)>
    <InlineData("DHBK", False)>
    Public Sub NganhDaoTao_shows_and_saves_Su_pham_only_for_a_teacher_training_unit(ByVal unit As String, ByVal shown As Boolean)
        UDB.Execute("INSERT INTO htThamSoHeThong (ID_tham_so, Gia_tri) VALUES ('Don_vi_su_dung', @p0)", unit)
        ' The checkbox and the grid column show only for the first unit code. Fill ticks
        ' chkSu_pham in both cases, and the saved major has Su_pham true for either unit.
        OnUI(Sub()
                 frmMain.SignIn()
                 Dim frm = Open(Of frmDMNganhDaoTao)("Danh mục ngành đào tạo")
                 Assert.Equal(shown, frm.chkSu_pham.Visible)
                 Assert.Equal(shown, frm.DataGridViewDM.Columns("Su_pham").Visible)
                 frm.cmdAdd.PerformClick()
                 Fill(frm, "txtMa", "SP", "txtTen", "Sư phạm Toán", "chkSu_pham", True)
                 frm.cmdSave.PerformClick()
             End Sub)
        Assert.Equal(True, Scalar("SELECT Su_pham FROM svNganh WHERE Ma_nganh = 'SP'"))
    End Sub

    <Fact>
    Public Sub ChuyenNganh_opens_the_fields_of_study_on_a_double_click_and_refills_its_combo()
        UDB.Execute("INSERT INTO svNganh (Ma_nganh, Ten_nganh) VALUES ('CNTT', 'Công nghệ thông tin')")
        ' The parent combo shows majors as "(code) name". A double click opens the majors form,
        ' and a major added there appears in the combo once that form closes.
        OnUI(Sub()
                 Dim frm = Open(Of frmDMChuyenNganh)("Danh mục chuyên ngành")
                 frm.cmdAdd.PerformClick()
                 Assert.Equal({"(CNTT) Công nghệ thông tin"}, frm.cmbParentsID.Items.Cast(Of DataRowView)().Select(Function(r) r("Ten").ToString()))
                 WhenShown(Of frmDMNganhDaoTao)(Sub(nganh)
                                                     nganh.cmdAdd.PerformClick()
                                                     Fill(nganh, "txtMa", "TOAN", "txtTen", "Toán học")
                                                     nganh.cmdSave.PerformClick()
                                                     nganh.cmdClose.PerformClick()
                                                 End Sub)
                 Invoke(frm.cmbParentsID, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
                 Assert.Equal({"(CNTT) Công nghệ thông tin", "(TOAN) Toán học"}, frm.cmbParentsID.Items.Cast(Of DataRowView)().Select(Function(r) r("Ten").ToString()))
             End Sub)
    End Sub

    <Theory>
    <InlineData("DHTDTTBN", True)>
    <InlineData("DHBK", False)>
    Public Sub LoaiChungChi_shows_the_level_only_where_the_system_parameter_says_so(ByVal unit As String, ByVal shown As Boolean)
        UDB.Execute("INSERT INTO htThamSoHeThong VALUES ('Don_vi_su_dung', '3', @p0); INSERT INTO svNhomChungChi (Nhom_chung_chi) VALUES ('Ngoại ngữ')", unit)
        ' The level box shows only for the first unit code. When shown, level 3 is saved;
        ' otherwise the stored level is 0.
        OnUI(Sub()
                 Dim frm = Open(Of frmDMLoaiChungChi)("Danh mục loại chứng chỉ")
                 Assert.Equal(shown, frm.txtCap_do_chung_chi.Visible)
                 frm.cmdAdd.PerformClick()
                 Fill(frm, "cmbID_nhom_chung_chi", 1, "txtMa", "B1", "txtTen", "Tiếng Anh B1")
                 If shown Then frm.txtCap_do_chung_chi.Text = "3"
                 frm.cmdSave.PerformClick()
             End Sub)
        Assert.Equal(If(shown, 3, 0), Scalar("SELECT Cap_do_chung_chi FROM svLoaiChungChi"))
    End Sub

    <Fact>
    Public Sub LoaiChungChi_marks_a_level_that_is_no_number_and_stores_an_empty_one_as_0()
        UDB.Execute("INSERT INTO htThamSoHeThong VALUES ('Don_vi_su_dung', '3', 'DHTDTTBN'); INSERT INTO svNhomChungChi (Nhom_chung_chi) VALUES ('Ngoại ngữ')")
        ' "ba" is not a number, so the level box gets an error mark and no row exists yet.
        ' Emptying the box and saving again stores 0 without any message.
        OnUI(Sub()
                 Dim frm = Open(Of frmDMLoaiChungChi)("Danh mục loại chứng chỉ")
                 frm.cmdAdd.PerformClick()
                 Fill(frm, "cmbID_nhom_chung_chi", 1, "txtMa", "B1", "txtTen", "Tiếng Anh B1", "txtCap_do_chung_chi", "ba")
                 frm.cmdSave.PerformClick()
                 Assert.NotEqual("", frm.ErrorProvider1.GetError(frm.txtCap_do_chung_chi))
                 Assert.Equal(0L, Scalar("SELECT count(*) FROM svLoaiChungChi"))
                 Fill(frm, "txtCap_do_chung_chi", "")
                 frm.cmdSave.PerformClick()
             End Sub)
        Assert.Empty(Messages)
        Assert.Equal(0, Scalar("SELECT Cap_do_chung_chi FROM svLoaiChungChi"))
    End Sub

    <Fact>
    Public Sub KhoiKienThuc_add_starts_without_the_selected_rows_English_name()
        UDB.Execute("INSERT INTO svChuongTrinhDaoTaoKienThuc (Ten_kien_thuc, Ten_kien_thuc_en) VALUES ('Đại cương', 'General'), ('Cơ sở ngành', '')")
        ' The last row selected before Add has English name 'General'. The new row must not take
        ' it, so its saved English name is empty.
        OnUI(Sub()
                 Dim frm = Open(Of frmDMChuongTrinhDTKienThuc)("Danh mục khối kiến thức")
                 SelectRow(frm.DataGridViewDM, "Ten_kien_thuc", "Cơ sở ngành")
                 SelectRow(frm.DataGridViewDM, "Ten_kien_thuc", "Đại cương")
                 frm.cmdAdd.PerformClick()
                 Fill(frm, "txtTen", "Chuyên ngành")
                 frm.cmdSave.PerformClick()
             End Sub)
        Assert.Equal("", Scalar("SELECT Ten_kien_thuc_en FROM svChuongTrinhDaoTaoKienThuc WHERE Ten_kien_thuc = 'Chuyên ngành'"))
    End Sub

    <Fact>
    Public Sub LoaiChungChi_button_opens_the_majors_of_the_certificate_types()
        ' Set only by the WhenShown handler and checked after the UI block, this flag shows that
        ' the button opened the form.
        Dim opened As Boolean = False
        OnUI(Sub()
                 Dim frm = Open(Of frmDMLoaiChungChi)("Danh mục loại chứng chỉ")
                 WhenShown(Of frmDMChungChiChuyenNganh)(Sub(f)
                                                             opened = True
                                                             f.cmdClose.PerformClick()
                                                         End Sub)
                 Assert.True(frm.cmdGanChuyenNganh.Visible)
                 frm.cmdGanChuyenNganh.PerformClick()
             End Sub)
        Assert.True(opened)
    End Sub
End Class

''' <summary>frmDMChungChiChuyenNganh: the majors of each certificate type, a pair of combos.</summary>
Public Class ChungChiChuyenNganhTests
    Inherits UITest

    Public Sub New()
        ' Seeds one major, specializations 1 (HT) and 2 (KH), and certificate types 1 TOEIC, 2
        ' IELTS and 3 MOS.
        UDB.Execute("INSERT INTO svNganh (Ma_nganh, Ten_nganh) VALUES ('N', 'Ngành');
                     INSERT INTO svChuyenNganh (Ma_chuyen_nganh, Chuyen_nganh, ID_nganh) VALUES ('HT', 'Hệ thống', 1), ('KH', 'Khoa học máy tính', 1);
                     INSERT INTO svLoaiChungChi (Ky_hieu, Loai_chung_chi) VALUES ('A', 'TOEIC'), ('B', 'IELTS'), ('C', 'MOS')")
    End Sub

    Private Shared Function Pairs() As String()
        ' Returns each pair as "specialization-certificate" text, sorted as text.
        Return Rows("SELECT ID_chuyen_nganh || '-' || ID_chung_chi FROM svLoaiChungChiChuyenNganh ORDER BY 1")
    End Function

    Private Function OpenScreen() As frmDMChungChiChuyenNganh
        Return Open(Of frmDMChungChiChuyenNganh)("Danh mục chuyên ngành của chứng chỉ")
    End Function

    <Fact>
    Public Sub Adds_a_pair_chosen_in_the_combos_and_lists_it()
        ' Specialization 2 with certificate 3 is stored as "2-3", and the grid shows MOS.
        OnUI(Sub()
                 Dim frm = OpenScreen()
                 frm.cmdAdd.PerformClick()
                 Fill(frm, "cmbChuyen_nganh", 2, "cmbID_chung_chi", 3)
                 frm.cmdSave.PerformClick()
                 Assert.Equal({"MOS"}, Column(frm.DataGridViewDM, "Loai_chung_chi"))
             End Sub)
        Assert.Equal({"2-3"}, Pairs())
    End Sub

    <Fact>
    Public Sub A_pair_that_exists_is_refused()
        UDB.Execute("INSERT INTO svLoaiChungChiChuyenNganh VALUES (1, 1)")
        ' The existing pair 1-1 is refused. Save stays visible because the form is still in entry
        ' mode, and the table keeps only 1-1.
        OnUI(Sub()
                 Dim frm = OpenScreen()
                 frm.cmdAdd.PerformClick()
                 Fill(frm, "cmbChuyen_nganh", 1, "cmbID_chung_chi", 1)
                 frm.cmdSave.PerformClick()
                 Assert.True(frm.cmdSave.Visible)
             End Sub)
        Assert.Contains(Messages, Function(m) m.Contains("tồn tại"))
        Assert.Equal({"1-1"}, Pairs())
    End Sub

    <Fact>
    Public Sub Delete_removes_the_selected_pair_only()
        UDB.Execute("INSERT INTO svLoaiChungChiChuyenNganh VALUES (1, 1), (1, 2), (2, 1)")
        ' The three pairs share keys, so deleting 1-2 must match on both columns and leave 1-1 and
        ' 2-1.
        OnUI(Sub()
                 Dim frm = OpenScreen()
                 SelectWhere(frm.DataGridViewDM, Function(r) CInt(r("ID_chuyen_nganh")) = 1 AndAlso CInt(r("ID_chung_chi")) = 2)
                 frm.cmdDelete.PerformClick()
             End Sub)
        Assert.Equal({"1-1", "2-1"}, Pairs())
    End Sub

    <Fact>
    Public Sub Edit_of_the_major_alone_changes_the_selected_pair_only()
        UDB.Execute("INSERT INTO svLoaiChungChiChuyenNganh VALUES (1, 1), (1, 2)")
        ' On Edit, the certificate combo shows the selected row's TOEIC. Changing only the
        ' specialization turns 1-1 into 2-1 and leaves 1-2 as it was.
        OnUI(Sub()
                 Dim frm = OpenScreen()
                 SelectWhere(frm.DataGridViewDM, Function(r) CInt(r("ID_chuyen_nganh")) = 1 AndAlso CInt(r("ID_chung_chi")) = 1)
                 frm.cmdEdit.PerformClick()
                 Assert.Equal("TOEIC", frm.cmbID_chung_chi.Text)
                 Fill(frm, "cmbChuyen_nganh", 2)
                 frm.cmdSave.PerformClick()
             End Sub)
        Assert.Equal({"1-2", "2-1"}, Pairs())
    End Sub
End Class
