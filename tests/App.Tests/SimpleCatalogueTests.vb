''' <summary>The jobs of the simple catalogue screens beyond the standard ones.</summary>
Public Class SimpleCatalogueTests
    Inherits UITest

    <Fact>
    Public Sub Khoa_shows_the_count_of_faculties_beside_the_grid()
        UDB.Execute("INSERT INTO svKhoa (Ma_khoa, Ten_khoa) VALUES ('T', 'Toán'), ('L', 'Lý')")
        ' Two faculties are seeded, so the total box must read "2".
        OnUI(Sub() Assert.Equal("2", Open(Of frmDMKhoa)("Danh mục khoa").txtTong_so.Text))
    End Sub

    <Fact>
    Public Sub LoaiDichVu_takes_only_numbers_for_time_and_fee()
        ' Text that is not a number in both the time box and the fee box gets an error mark on
        ' each box, and no row is saved.
        OnUI(Sub()
                 Dim frm = Open(Of frmDMLoaiDichVu)("Danh mục loại dịch vụ")
                 frm.cmdAdd.PerformClick()
                 Fill(frm, "txtMa", "N1", "txtTen", "Xác nhận", "txtThoi_han", "hai", "txtMuc_phi", "mười")
                 frm.cmdSave.PerformClick()
                 Assert.NotEqual("", frm.ErrorProvider1.GetError(frm.txtThoi_han))
                 Assert.NotEqual("", frm.ErrorProvider1.GetError(frm.txtMuc_phi))
             End Sub)
        Assert.Equal(0L, Scalar("SELECT count(*) FROM svLoaiDichVu"))
    End Sub

    <Fact>
    Public Sub LoaiDichVu_edit_refused_as_a_duplicate_saves_once_the_code_is_corrected()
        UDB.Execute("INSERT INTO svLoaiDichVu (Ma_loai_dich_vu, Ten_loai_dich_vu) VALUES ('A', 'Cấp bảng điểm'), ('B', 'Xác nhận')")
        ' Changing 'A' to 'B' collides with the existing 'B' and is refused, but the form stays in
        ' edit mode. The second save, with 'C', renames 'A' to 'C' and keeps its name. The form
        ' returns to browse mode with Add visible.
        OnUI(Sub()
                 Dim frm = Open(Of frmDMLoaiDichVu)("Danh mục loại dịch vụ")
                 SelectRow(frm.DataGridViewDM, "Ma_loai_dich_vu", "A")
                 frm.cmdEdit.PerformClick()
                 frm.txtMa.Text = "B"
                 frm.cmdSave.PerformClick()
                 frm.txtMa.Text = "C"
                 frm.cmdSave.PerformClick()
                 Assert.True(frm.cmdAdd.Visible)
             End Sub)
        Assert.Equal({"B,Xác nhận", "C,Cấp bảng điểm"}, Rows("SELECT Ma_loai_dich_vu, Ten_loai_dich_vu FROM svLoaiDichVu ORDER BY 1"))
    End Sub

    <Fact>
    Public Sub LoaiQuyetDinh_shows_the_kind_of_the_clicked_row()
        UDB.Execute("INSERT INTO svLoaiQuyetDinh (Ma_QD, Ten_loai_QD, Hoc_tiep) VALUES ('HT', 'Học tiếp', true)")
        ' Setting Thoi_hoc first ensures that the radio change comes from the click on row 0,
        ' column 1, whose Hoc_tiep is true.
        OnUI(Sub()
                 Dim frm = Open(Of frmDMLoaiQuyetDinh)("Danh mục loại quyết định")
                 frm.radThoi_hoc.Checked = True
                 Invoke(frm.DataGridViewDM, "OnCellClick", New DataGridViewCellEventArgs(1, 0))
                 Assert.True(frm.radHoc_tiep.Checked)
                 Assert.Equal("HT", frm.txtMa_QD.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub LoaiPhuCap_saves_a_coefficient_of_0_as_shown_and_an_empty_one_as_0()
        UDB.Execute("INSERT INTO hrLoaiPhuCap (Ma_phu_cap, Ten_phu_cap, He_so_phu_cap) VALUES ('A', 'Chức vụ', 0.5), ('B', 'Ưu đãi', 0)")
        ' On this form the fill puts the code into txtLuongCoBan, the name into txtTuNgay and the
        ' coefficient into txtDenNgay.
        OnUI(Sub()
                 Dim frm = Open(Of frmDMLoaiPhuCap)("Danh mục loại phụ cấp")
                 ' Passing through 'A' between the two 'B' selections checks that the box is
                 ' refilled from each row, not left at A's 0.5. B's 0 then shows as an empty box.
                 For Each code As String In {"B", "A", "B"}
                     SelectRow(frm.DataGridViewDM, "Ma_phu_cap", code)
                 Next
                 Assert.Equal("", frm.txtDenNgay.Text)
                 ' Saving B unchanged, with its box empty, must still store 0. Adding 'C' with an
                 ' empty coefficient must store 0 too.
                 frm.cmdEdit.PerformClick()
                 frm.cmdSave.PerformClick()
                 SelectRow(frm.DataGridViewDM, "Ma_phu_cap", "A")
                 frm.cmdAdd.PerformClick()
                 Fill(frm, "txtLuongCoBan", "C", "txtTuNgay", "Trách nhiệm", "txtDenNgay", "")
                 frm.cmdSave.PerformClick()
             End Sub)
        ' ORDER BY 1 sorts on the joined text, which begins with the code.
        Assert.Equal({"A 0.5", "B 0", "C 0"}, Rows("SELECT Ma_phu_cap || ' ' || He_so_phu_cap FROM hrLoaiPhuCap ORDER BY 1"))
    End Sub

    <Fact>
    Public Sub LuongCoBan_takes_only_a_number_for_the_amount()
        ' An amount written in words is refused with a message, and no row is written.
        OnUI(Sub()
                 Dim frm = Open(Of frmLuongCoBan)("Danh mục lương cơ bản")
                 frm.cmdAdd.PerformClick()
                 frm.txtLuongCoBan.Text = "một triệu"
                 frm.cmdSave.PerformClick()
                 Assert.NotEmpty(Messages)
             End Sub)
        Assert.Equal(0L, Scalar("SELECT count(*) FROM hrLuongCoBan"))
    End Sub

    <Fact>
    Public Sub LuongCoBan_edit_keeps_a_rows_end_date_and_its_lack()
        UDB.Execute("INSERT INTO hrLuongCoBan VALUES (1000000, '2025-01-01', '2025-12-31', true), (1200000, '2026-01-01', NULL, true)")
        ' The added row 1500000 is saved with its end date unchecked, so it has no end date. Each
        ' seeded row is then edited only to untick Active. The expected rows show that the edit
        ' keeps 1000000's end date and 1200000's missing one. They also show all three rows
        ' inactive, including the added row that the loop never edits.
        OnUI(Sub()
                 Dim frm = Open(Of frmLuongCoBan)("Danh mục lương cơ bản")
                 frm.cmdAdd.PerformClick()
                 frm.txtLuongCoBan.Text = "1500000"
                 frm.dtpDen_ngay.Checked = False
                 frm.cmdSave.PerformClick()
                 For Each amount As String In {"1000000", "1200000"}
                     SelectRow(frm.DataGridViewDM, "Luong_co_ban", amount)
                     frm.cmdEdit.PerformClick()
                     frm.chkHieuLuc.Checked = False
                     frm.cmdSave.PerformClick()
                 Next
             End Sub)
        ' coalesce turns a missing end date into '-', so a null stays visible in the joined text.
        Assert.Equal({"1000000 2025-12-31 false", "1200000 - false", "1500000 - false"}, Rows("SELECT Luong_co_ban || ' ' || coalesce(Den_ngay::date::text, '-') || ' ' || Active FROM hrLuongCoBan ORDER BY 1"))
    End Sub
End Class
