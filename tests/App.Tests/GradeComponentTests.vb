''' <summary>The jobs of the grade-component, document and teaching-pay screens beyond the standard ones.</summary>
Public Class GradeComponentTests
    Inherits UITest

    ''' <summary>
    ''' Every test gets a fresh instance, so these seeds are present in each test: two systems,
    ''' referred to later as IDs 1 and 2 in insert order, and components CC (rate 10, chosen by
    ''' default) and GK (rate 30, not chosen by default).
    ''' </summary>
    Public Sub New()
        UDB.Execute("INSERT INTO svHe (Ma_he, Ten_he) VALUES ('CQ', 'Chính quy'), ('VL', 'Vừa làm vừa học');
                     INSERT INTO svThanhPhanMon (STT, Ky_hieu, Ten_thanh_phan, Ty_le, Ty_le_nhom, Nhom_thanh_phan, Chon_mac_dinh) VALUES (1, 'CC', 'Chuyên cần', 10, 0, 1, true), (2, 'GK', 'Giữa kỳ', 30, 0, 1, false)")
    End Sub

    <Fact>
    Public Sub ThanhPhanMon_takes_only_numbers_in_the_number_boxes_and_stores_an_empty_one_as_0()
        OnUI(Sub()
                 Dim frm = Open(Of frmDMThanhPhanMon)("Danh mục thành phần môn")
                 frm.cmdAdd.PerformClick()
                 ' Fill takes alternating control names and values.
                 Fill(frm, "txtKy_hieu", "CK", "txtTen_TP", "Cuối kỳ", "txtSo_TT", "ba", "txtTy_le", "x", "txtTy_le_nhom", "0", "txtNhom_thanh_phan", "1")
                 frm.cmdSave.PerformClick()
                 Assert.NotEqual("", frm.ErrorProvider1.GetError(frm.txtSo_TT))
                 Assert.NotEqual("", frm.ErrorProvider1.GetError(frm.txtTy_le))
                 ' Only the two seeded components remain, which proves the refused save wrote
                 ' nothing.
                 Assert.Equal(2L, Scalar("SELECT count(*) FROM svThanhPhanMon"))
                 Fill(frm, "txtSo_TT", "", "txtTy_le", "")
                 frm.cmdSave.PerformClick()
             End Sub)
        ' Rows gives one comma-joined string per result row, so "0,0" means both STT and Ty_le
        ' were stored as 0.
        Assert.Equal({"0,0"}, Rows("SELECT STT, Ty_le FROM svThanhPhanMon WHERE Ky_hieu = 'CK'"))
    End Sub

    <Fact>
    Public Sub ThanhPhanMon_shows_the_selected_rows_group_and_practical_flag_and_Delete_on_an_empty_list_does_nothing()
        ' GK is given group 2 and the practical flag, so the two rows differ in both fields the
        ' test reads back.
        UDB.Execute("UPDATE svThanhPhanMon SET Nhom_thanh_phan = 2, Thuc_hanh = true WHERE Ky_hieu = 'GK'")
        OnUI(Sub()
                 Dim frm = Open(Of frmDMThanhPhanMon)("Danh mục thành phần môn")
                 For Each code As String In {"GK", "CC"}
                     SelectWhere(frm.grdThanhPhanMon, Function(r) CStr(r("Ky_hieu")) = code)
                     ' The expected text joins the group box with the checkbox state; for example,
                     ' GK gives "2" & " " & True, which is "2 True".
                     Assert.Equal(If(code = "GK", "2 True", "1 False"), frm.txtNhom_thanh_phan.Text & " " & frm.chkThuc_hanh.Checked)
                 Next
                 ' Three clicks against two rows make the last click run on an empty grid, and it
                 ' must neither fail nor change the count, which ends at 0.
                 For i As Integer = 1 To 3
                     frm.cmddelete.PerformClick()
                 Next
             End Sub)
        Assert.Equal(0L, Scalar("SELECT count(*) FROM svThanhPhanMon"))
    End Sub

    Private Function OpenTheoHe() As frmDMThanhPhanMonTheoHe
        Return Open(Of frmDMThanhPhanMonTheoHe)("Danh mục thành phần môn theo hệ")
    End Function

    ''' <summary>
    ''' Saving the same component-and-system pair twice must give one row plus the duplicate message
    ''' from the second pass.
    ''' </summary>
    <Fact>
    Public Sub TheoHe_adds_a_component_to_a_system_once()
        OnUI(Sub()
                 Dim frm = OpenTheoHe()
                 For i As Integer = 1 To 2
                     frm.cmdAdd.PerformClick()
                     ' The numbers passed for the two combos reappear as ID_thanh_phan 2 and ID_he
                     ' 2 in the stored row.
                     Fill(frm, "cmbThanhPhanMon", 2, "cmbID_he", 2, "txtSo_TT", "3", "txtTy_le", "40", "txtTy_le_nhom", "0", "txtNhom_thanh_phan", "2", "chkChon_mac_dinh", True)
                     frm.cmdSave.PerformClick()
                 Next
             End Sub)
        Assert.Contains("Thành phần này đã tồn tại!", Messages)
        Assert.Equal({"2,2,3,40,0,2,True"}, Rows("SELECT ID_thanh_phan, ID_he, STT, Ty_le, Ty_le_nhom, Nhom_thanh_phan, Chon_mac_dinh FROM svThanhPhanMonTheoHe"))
    End Sub

    <Fact>
    Public Sub TheoHe_filters_by_system_with_the_count_and_Delete_clears_the_filter()
        ' Two pairs belong to system 1 and one belongs to system 2.
        UDB.Execute("INSERT INTO svThanhPhanMonTheoHe (ID_thanh_phan, ID_he) VALUES (1, 1), (2, 1), (1, 2)")
        OnUI(Sub()
                 Dim frm = OpenTheoHe()
                 frm.cmbID_he1.SelectedValue = 1
                 Assert.Equal(2, frm.grdThanhPhanMon.Rows.Count)
                 Assert.Equal("2", frm.lblSo_thanh_phan.Text)
                 ' The key is sent while the filter combo is the active control, because the
                 ' Delete key is expected to clear that filter.
                 frm.ActiveControl = frm.cmbID_he1
                 Invoke(frm, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                 ' Clearing the filter leaves no system selected and lists all three pairs again.
                 Assert.Equal(-1, frm.cmbID_he1.SelectedIndex)
                 Assert.Equal(3, frm.grdThanhPhanMon.Rows.Count)
             End Sub)
    End Sub

    ''' <summary>
    ''' Only the missing pairs are added. The existing (1,1) keeps STT 9, rate 15 and False even
    ''' though CC's defaults are 1, 10 and True. (1,2) takes CC's 1, 10, True, while (2,1) and (2,2)
    ''' take GK's 2, 30, False.
    ''' </summary>
    <Fact>
    Public Sub TheoHe_copy_adds_every_missing_pair_with_the_components_defaults()
        UDB.Execute("INSERT INTO svThanhPhanMonTheoHe (ID_thanh_phan, ID_he, STT, Ty_le) VALUES (1, 1, 9, 15)")
        OnUI(Sub() OpenTheoHe().cmdSaoChep.PerformClick())
        Assert.Equal({"1,1,9,15,False", "1,2,1,10,True", "2,1,2,30,False", "2,2,2,30,False"},
                     Rows("SELECT ID_thanh_phan, ID_he, STT, Ty_le, Chon_mac_dinh FROM svThanhPhanMonTheoHe ORDER BY 1, 2"))
    End Sub

    <Fact>
    Public Sub TheoHe_delete_components_keeps_only_the_pairs_with_grades()
        ' A grade chain is built for component 2 in system 1: class K1 in system 1, student 5 in
        ' that class, a grade row for student 5 (taken as ID 1), and a component mark of 8 for
        ' component 2.
        UDB.Execute("INSERT INTO svThanhPhanMonTheoHe (ID_thanh_phan, ID_he) VALUES (1, 1), (2, 1), (1, 2);
                     INSERT INTO svLop (Ten_lop, ID_he) VALUES ('K1', 1); INSERT INTO svDanhSach (ID_sv, ID_lop) VALUES (5, 1);
                     INSERT INTO svDiem (ID_sv) VALUES (5); INSERT INTO svDiemThanhPhan (ID_diem, ID_thanh_phan, Diem) VALUES (1, 2, 8)")
        OnUI(Sub() OpenTheoHe().cmdXoaThanhPhan.PerformClick())
        ' Pairs (1,1) and (1,2) have no marks and are removed; (2,1) has a mark and is kept.
        Assert.Equal({"2,1"}, Rows("SELECT ID_thanh_phan, ID_he FROM svThanhPhanMonTheoHe"))
    End Sub

    <Fact>
    Public Sub TheoHe_delete_removes_the_selected_pair_and_nothing_from_an_empty_list()
        UDB.Execute("INSERT INTO svThanhPhanMonTheoHe (ID_thanh_phan, ID_he) VALUES (1, 1), (2, 1)")
        OnUI(Sub()
                 Dim frm = OpenTheoHe()
                 ' No pair belongs to system 2, so this first Delete runs on an empty list and
                 ' must remove nothing.
                 frm.cmbID_he1.SelectedValue = 2
                 frm.cmddelete.PerformClick()
                 frm.cmbID_he1.SelectedValue = 1
                 SelectWhere(frm.grdThanhPhanMon, Function(r) CInt(r("ID_thanh_phan")) = 2)
                 frm.cmddelete.PerformClick()
             End Sub)
        Assert.Equal({"1,1"}, Rows("SELECT ID_thanh_phan, ID_he FROM svThanhPhanMonTheoHe"))
    End Sub

    <Fact>
    Public Sub TheoHe_edit_changes_the_selected_pair()
        UDB.Execute("INSERT INTO svThanhPhanMonTheoHe (ID_thanh_phan, ID_he, Ty_le) VALUES (1, 1, 10), (1, 2, 20)")
        OnUI(Sub()
                 Dim frm = OpenTheoHe()
                 SelectWhere(frm.grdThanhPhanMon, Function(r) CInt(r("ID_he")) = 1)
                 frm.cmdEdit.PerformClick()
                 Fill(frm, "cmbID_he", 2, "txtTy_le", "30")
                 frm.cmdSave.PerformClick()
             End Sub)
        ' After the edit the row keeps system 1 and only its rate becomes 30, while the (1,2) row
        ' keeps 20.
        Assert.Equal({"1,30", "2,20"}, Rows("SELECT ID_he, Ty_le FROM svThanhPhanMonTheoHe ORDER BY ID_he"))
    End Sub

    <Fact>
    Public Sub LoaiGiayTo_lists_the_chosen_systems_types_takes_only_a_number_group_and_order_and_stores_an_empty_order_as_0()
        ' KS belongs to system 1 and HB to system 2; the screen opens showing only KS.
        UDB.Execute("INSERT INTO svLoaiGiayTo (Ma_giay_To, Ten_giay_to, ID_he) VALUES ('KS', 'Giấy khai sinh', 1), ('HB', 'Học bạ', 2)")
        OnUI(Sub()
                 Dim frm = Open(Of frmDMLoaiGiayTo)("Danh mục loại giấy tờ")
                 Assert.Equal({"KS"}, Column(frm.DataGridViewDM, "Ma_giay_To"))
                 frm.cmbID_he.SelectedValue = 2
                 Assert.Equal({"HB"}, Column(frm.DataGridViewDM, "Ma_giay_To"))
                 frm.cmdAdd.PerformClick()
                 ' Text in the group and order boxes must be refused with an error on each box.
                 Fill(frm, "txtMa", "CC", "txtTen", "Căn cước", "txtNhom", "một", "txtSTT", "hai")
                 frm.cmdSave.PerformClick()
                 Assert.NotEqual("", frm.ErrorProvider1.GetError(frm.txtNhom))
                 Assert.NotEqual("", frm.ErrorProvider1.GetError(frm.txtSTT))
                 ' A department combo value of 0 is stored as ID_phong 0, and an empty order box
                 ' is stored as STT 0.
                 Fill(frm, "txtNhom", "1", "cmbID_phong_ban", 0, "txtSTT", "")
                 frm.cmdSave.PerformClick()
             End Sub)
        Assert.Empty(Messages)
        ' ID_he 2 in the result comes from the system picked in the filter combo, because the add
        ' form never sets a system.
        Assert.Equal({"CC,2,0,0"}, Rows("SELECT Ma_giay_To, ID_he, ID_phong, STT FROM svLoaiGiayTo WHERE Ma_giay_To = 'CC'"))
    End Sub

    Private Function OpenKhoaHoc() As frmDMLoaiGiayToKhoaHoc
        ' The data is seeded before the screen opens so its combos can load it. Types 1 and 2 (KS,
        ' HB) belong to system 1 and type 3 belongs to system 2. System 1 has cohorts 60 and 61,
        ' and system 2 has cohort 61.
        UDB.Execute("INSERT INTO svLoaiGiayTo (Ma_giay_To, Ten_giay_to, ID_he) VALUES ('KS', 'Giấy khai sinh', 1), ('HB', 'Học bạ', 1), ('BL', 'Bằng tốt nghiệp', 2);
                     INSERT INTO svLop (Ten_lop, ID_he, Khoa_hoc) VALUES ('K60A', 1, 60), ('K61A', 1, 61), ('K61B', 2, 61)")
        Return Open(Of frmDMLoaiGiayToKhoaHoc)("Danh mục giấy tờ yêu cầu theo khóa học")
    End Function

    <Fact>
    Public Sub KhoaHoc_offers_the_first_systems_document_types_and_the_cohorts_and_adds_a_triple_once()
        OnUI(Sub()
                 Dim frm = OpenKhoaHoc()
                 ' The expected types are read for whichever system the screen selected first,
                 ' then sorted so the order of the combo does not matter.
                 Dim types = Rows("SELECT Ten_giay_to FROM svLoaiGiayTo WHERE ID_he = @p0 ORDER BY 1", frm.cmbID_he.SelectedValue)
                 Assert.NotEmpty(types)
                 Assert.Equal(types, frm.cmbLoai_giay_to.Items.Cast(Of DataRowView)().Select(Function(r) r(1).ToString()).OrderBy(Function(t) t))
                 frm.cmbID_he.SelectedValue = 1
                 ' Column 1 of each combo row holds the cohort text; K60A and K61A give 60 and 61
                 ' for system 1.
                 Assert.Equal({"60", "61"}, frm.cmbKhoa_hoc.Items.Cast(Of DataRowView)().Select(Function(r) r(1).ToString()).OrderBy(Function(t) t))
                 For i As Integer = 1 To 2
                     frm.cmdAdd.PerformClick()
                     Fill(frm, "cmbKhoa_hoc", 61, "cmbLoai_giay_to", 2)
                     frm.cmdSave.PerformClick()
                 Next
             End Sub)
        ' The second save of type 2 in cohort 61 is refused with a message quoting the type ID.
        ' The stored row reads type, system, cohort.
        Assert.Contains("""2"" đã tồn tại!", Messages)
        Assert.Equal({"2,1,61"}, Rows("SELECT * FROM svHoSoYeuCau"))
    End Sub

    <Fact>
    Public Sub KhoaHoc_lists_by_system_and_cohort_edits_a_triple_refuses_deleting_a_type_handed_in_and_deletes_nothing_from_an_empty_list()
        UDB.Execute("INSERT INTO svHe (Ma_he, Ten_he) VALUES ('TC', 'Tại chức')")
        ' The form is kept across both UI calls so the requirement rows inserted in between are
        ' already in the database when the filters are set.
        Dim frm As frmDMLoaiGiayToKhoaHoc = Nothing
        OnUI(Sub() frm = OpenKhoaHoc())
        ' The requirements are (type 1, system 1, cohort 60), (type 2, system 1, cohort 61) and
        ' (type 3, system 2, cohort 61). Type 2 also has a handed-in document, which blocks its
        ' deletion.
        UDB.Execute("INSERT INTO svHoSoYeuCau VALUES (1, 1, 60), (2, 1, 61), (3, 2, 61); INSERT INTO svHosonop (ID_giay_to) VALUES (2)")
        OnUI(Sub()
                 frm.cmbID_he.SelectedValue = 1
                 frm.cmbKhoa_hoc.SelectedValue = 61
                 Assert.Equal({"Học bạ"}, Column(frm.grdDMGiayto, "Ten_giay_to"))
                 SelectWhere(frm.grdDMGiayto, Function(r) CInt(r("ID_giay_to")) = 2)
                 frm.cmdDelete.PerformClick()
                 frm.cmbID_he.SelectedValue = 1
                 frm.cmbKhoa_hoc.SelectedValue = 60
                 SelectWhere(frm.grdDMGiayto, Function(r) CInt(r("ID_giay_to")) = 1)
                 frm.cmdEdit.PerformClick()
                 ' The type 1 requirement moves from cohort 60 to cohort 61, which gives (1,1,61).
                 Fill(frm, "cmbKhoa_hoc", 61)
                 frm.cmdSave.PerformClick()
                 ' System 3 (TC) has no types, so the grid is empty and the Delete that follows
                 ' must do nothing.
                 frm.cmbID_he.SelectedValue = 3
                 Assert.Empty(Column(frm.grdDMGiayto, "Ten_giay_to"))
                 frm.cmdDelete.PerformClick()
             End Sub)
        Assert.Contains("Loại giấy tờ này đã có gán sinh viên bạn không thể xóa!", Messages)
        ' The (2,1,61) row survives because its deletion was refused.
        Assert.Equal({"1,1,61", "2,1,61", "3,2,61"}, Rows("SELECT * FROM svHoSoYeuCau ORDER BY 1"))
    End Sub

    <Theory>
    <InlineData("Danh mục hệ số tiền giảng theo sĩ số")>
    <InlineData("Danh mục hệ số tiền giảng theo tiết")>
    Public Sub TienGiang_edit_changes_the_factor_only(ByVal menu As String)
        UDB.Execute("INSERT INTO tkbTienGiangHeSoGiangDay (Nam_hoc, ID_he, Tu_sv, Den_sv, He_so_sv) VALUES ('2025-2026', 1, 10, 40, 1);
                     INSERT INTO tkbTienGiangHeSoTiet (Nam_hoc, Tu_tiet, Den_tiet, He_so_tiet) VALUES ('2025-2026', 10, 40, 1)")
        OnUI(Sub()
                 Dim frm As Form = Open(menu)
                 SelectRow(Item(frm, "DataGridViewDM"), "Nam_hoc", "2025-2026")
                 Click(frm, "cmdEdit")
                 ' The range boxes and the school-year combo must be disabled in edit mode; only
                 ' txtHeSo stays enabled.
                 Assert.Equal({True, False, False, False}, {"txtHeSo", "txtTu", "txtDen", "cmbNam_hoc"}.Select(Function(n) CType(Item(frm, n), Control).Enabled))
                 Fill(frm, "txtHeSo", "")
                 Click(frm, "cmdSave")
                 Assert.NotEqual("", CType(Item(frm, "ErrorProvider1"), ErrorProvider).GetError(Item(frm, "txtHeSo")))
             End Sub)
        Assert.Empty(Messages)
    End Sub
End Class
