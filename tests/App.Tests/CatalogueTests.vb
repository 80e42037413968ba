''' <summary>
''' The standard jobs of the catalogue screens, opened from the main window: list, add, add with
''' a code that exists, a required field left empty or too long, edit, delete (and delete of a
''' row in use), cancel and close. Each screen is described by what these jobs need.
''' </summary>
Public Class CatalogueTests
    Inherits UITest

    ''' <summary>
    ''' Describes one catalogue screen for the theories below. NewRow and Edit are flat arrays of
    ''' control-name and value pairs handed to Fill. Values are strings for text boxes, Booleans for
    ''' check and radio boxes, Dates for pickers, and ids or codes for combos. Added and Edited are
    ''' SQL conditions that Count ANDs onto the lookup of the row by its code.
    ''' </summary>
    Public Class Screen
        ''' <summary>
        ''' Table and CodeColumn are spliced into SQL text. CodeColumn is also the grid column that
        ''' Column reads and SelectRow searches, and CodeBox is the control that receives the code.
        ''' </summary>
        Public Table, CodeColumn, CodeBox As String
        ''' <summary>
        ''' Only the thành phần môn screen overrides this, with grdThanhPhanMon.
        ''' </summary>
        Public Grid As String = "DataGridViewDM"
        ''' <summary>SQL that every job runs first (the rows the screen's combos offer).</summary>
        Public Setup As String = ""
        ''' <summary>The required box the empty-field job clears, where it is not the code.</summary>
        Public Required As String
        ''' <summary>SQL that inserts a row whose code is Existing.</summary>
        Public Seed As String
        ''' <summary>
        ''' E1 matches the code that most screens' Seed inserts. Screens whose code is numeric or a
        ''' fixed grade code set their own, such as 1000000 or XS.
        ''' </summary>
        Public Existing As String = "E1"
        ''' <summary>Control/value pairs of a new row whose code is NewCode, and what the row then holds.</summary>
        Public NewRow As Object()
        ''' <summary>
        ''' Add writes NewCode into CodeBox after filling NewRow, so it replaces any code NewRow put
        ''' there. Screens whose NewRow leaves out the code box get their code only from this; đối
        ''' tượng học phí, for example, has an empty NewRow.
        ''' </summary>
        Public NewCode As String = "N1"
        ''' <summary>
        ''' The default condition true makes Count match by code alone.
        ''' </summary>
        Public Added As String = "true"
        ''' <summary>Control/value pairs an edit changes, and what the row then holds; then a new code.</summary>
        Public Edit As Object()
        Public Edited As String
        ''' <summary>
        ''' Used only where CodeEditable is True, for the second save of the edit test.
        ''' </summary>
        Public ChangedCode As String = "E2"
        ''' <summary>
        ''' Left Nothing where a screen is not run through the too-long test. The values differ per
        ''' screen (six letters, 21 or 51 characters, four digits), and each is one the test expects
        ''' that code box to reject.
        ''' </summary>
        Public TooLong As String
        ''' <summary>SQL that puts the Existing row in use, where the screen refuses such a delete.</summary>
        Public InUse As String
        ''' <summary>False where the screen checks no duplicate.</summary>
        Public Unique As Boolean = True
        ''' <summary>False where the code box is locked while editing.</summary>
        Public CodeEditable As Boolean = True
    End Class

    ''' <summary>
    ''' The school year is two years joined by a dash and turns over in month 9. In month 10 of year
    ''' Y it reads Y-(Y+1); in month 3 it reads (Y-1)-Y. The two hệ số screens seed this value and
    ''' pick it in cmbNam_hoc, so their combo has to offer the current school year.
    ''' </summary>
    Private Shared ReadOnly SchoolYear As String = If(Today.Month >= 9, Today.Year, Today.Year - 1) & "-" & If(Today.Month >= 9, Today.Year + 1, Today.Year)
    ''' <summary>
    ''' The two systems are inserted in this order. Rows that reference ID_he = 1, and combos set to
    ''' 1, rely on the first of them taking id 1.
    ''' </summary>
    Private Const Systems As String = "INSERT INTO svHe (Ma_he, Ten_he) VALUES ('CQ', 'Chính quy'), ('VL', 'Vừa làm vừa học')"

    ''' <summary>
    ''' Keys are the exact menu texts of frmMain, since Open is given that text. Entries supply
    ''' Setup where their rows point at parent rows in svNganh, svTinh, svHuyen, svHe or
    ''' svNhomChungChi. Seed and InUse run after Setup, so ids such as ID_nganh 1 or ID_tinh '01'
    ''' exist when referenced. Control names are each form's own names as they stand. On the phụ cấp
    ''' screen, for example, the coefficient goes into txtDenNgay, as He_so_phu_cap = 0.3 in Added
    ''' shows.
    ''' </summary>
    Public Shared ReadOnly Screens As New Dictionary(Of String, Screen) From {
        {"Danh mục dân tộc", New Screen With {.Table = "svDanToc", .CodeColumn = "Ma_dan_toc", .CodeBox = "txtMa",
            .Seed = "INSERT INTO svDanToc (Ma_dan_toc, Dan_toc) VALUES ('E1', 'Kinh')",
            .NewRow = {"txtMa", "N1", "txtTen", "Mường"}, .Added = "Dan_toc = 'Mường'",
            .Edit = {"txtTen", "Người Kinh"}, .Edited = "Dan_toc = 'Người Kinh'", .TooLong = "ABCDEF"}},
        {"Danh mục chức danh sinh viên", New Screen With {.Table = "svChucdanh", .CodeColumn = "Chuc_danh", .CodeBox = "txtMa",
            .Seed = "INSERT INTO svChucdanh (Chuc_danh) VALUES ('E1')",
            .NewRow = {"txtMa", "N1", "txtTen", "2"}, .Added = "Diem_thuong = 2",
            .Edit = {"txtTen", "5"}, .Edited = "Diem_thuong = 5", .TooLong = New String("x"c, 51)}},
        {"Danh mục cơ sở đào tạo", New Screen With {.Table = "tkbCoSoDaoTao", .CodeColumn = "Ma_co_so", .CodeBox = "txtMa",
            .Seed = "INSERT INTO tkbCoSoDaoTao (Ma_co_so, Ten_co_so) VALUES ('E1', 'Cơ sở 1')",
            .NewRow = {"txtMa", "N1", "txtTen", "Cơ sở 2"}, .Added = "Ten_co_so = 'Cơ sở 2'",
            .Edit = {"txtTen", "Cơ sở A"}, .Edited = "Ten_co_so = 'Cơ sở A'", .TooLong = "ABCDEF"}},
        {"Danh mục tầng", New Screen With {.Table = "tkbTang", .CodeColumn = "Ma_tang", .CodeBox = "txtMa",
            .Seed = "INSERT INTO tkbTang (Ma_tang, Ten_tang) VALUES ('E1', 'Tầng 1')",
            .NewRow = {"txtMa", "N1", "txtTen", "Tầng 2"}, .Added = "Ten_tang = 'Tầng 2'",
            .Edit = {"txtTen", "Tầng trệt"}, .Edited = "Ten_tang = 'Tầng trệt'", .TooLong = "ABCDEF"}},
        {"Danh mục nơi thực tập", New Screen With {.Table = "svNoiThucTap", .CodeColumn = "Ma_noi_thuc_tap", .CodeBox = "txtMa",
            .Seed = "INSERT INTO svNoiThucTap (Ma_noi_thuc_tap, Noi_thuc_tap) VALUES ('E1', 'Nhà máy A')",
            .NewRow = {"txtMa", "N1", "txtTen", "Công ty B", "txtTenEn", "5 Hàng Bài"}, .Added = "Dia_chi_thuc_tap = '5 Hàng Bài'",
            .Edit = {"txtTenEn", "12 Lê Lợi"}, .Edited = "Dia_chi_thuc_tap = '12 Lê Lợi'", .TooLong = "ABCDEF"}},
        {"Danh mục khoa", New Screen With {.Table = "svKhoa", .CodeColumn = "Ma_khoa", .CodeBox = "txtMa",
            .Seed = "INSERT INTO svKhoa (Ma_khoa, Ten_khoa) VALUES ('E1', 'Khoa Toán')",
            .NewRow = {"txtMa", "N1", "txtTen", "Khoa Lý", "txtTenEn", "Physics"}, .Added = "Ten_khoa_en = 'Physics'",
            .Edit = {"txtTenEn", "Mathematics"}, .Edited = "Ten_khoa_en = 'Mathematics'", .TooLong = "ABCDEF",
            .InUse = "INSERT INTO svLop (ID_khoa) SELECT ID_khoa FROM svKhoa"}},
        {"Danh mục loại dịch vụ", New Screen With {.Table = "svLoaiDichVu", .CodeColumn = "Ma_loai_dich_vu", .CodeBox = "txtMa",
            .Seed = "INSERT INTO svLoaiDichVu (Ma_loai_dich_vu, Ten_loai_dich_vu, Thoi_han_xu_ly, Muc_phi_dich_vu) VALUES ('E1', 'Cấp bảng điểm', 3, 20000)",
            .NewRow = {"txtMa", "N1", "txtTen", "Xác nhận", "txtThoi_han", "2", "txtMuc_phi", "10000"}, .Added = "Thoi_han_xu_ly = 2 AND Muc_phi_dich_vu = 10000",
            .Edit = {"txtMuc_phi", "15000"}, .Edited = "Muc_phi_dich_vu = 15000", .TooLong = New String("x"c, 51),
            .InUse = "INSERT INTO svDangKyDichVuOnline (ID_loai_dich_vu) SELECT ID_loai_dich_vu FROM svLoaiDichVu"}},
        {"Danh mục loại phụ cấp", New Screen With {.Table = "hrLoaiPhuCap", .CodeColumn = "Ma_phu_cap", .CodeBox = "txtLuongCoBan",
            .Seed = "INSERT INTO hrLoaiPhuCap (Ma_phu_cap, Ten_phu_cap, He_so_phu_cap) VALUES ('E1', 'Phụ cấp chức vụ', 0.5)",
            .NewRow = {"txtLuongCoBan", "N1", "txtTuNgay", "Phụ cấp ưu đãi", "txtDenNgay", "0.3", "chkUu_dai", True}, .Added = "He_so_phu_cap = 0.3 AND Uu_dai AND NOT Chuc_vu",
            .Edit = {"txtDenNgay", "0.7", "chkTrach_nhiem", True}, .Edited = "He_so_phu_cap = 0.7 AND Trach_nhiem",
            .InUse = "INSERT INTO hrPhuCap (ID_loai_phu_cap) SELECT ID_loai_phu_cap FROM hrLoaiPhuCap"}},
        {"Danh mục loại quyết định", New Screen With {.Table = "svLoaiQuyetDinh", .CodeColumn = "Ma_QD", .CodeBox = "txtMa_QD",
            .Seed = "INSERT INTO svLoaiQuyetDinh (Ma_QD, Ten_loai_QD, Thoi_hoc) VALUES ('E1', 'Thôi học', true)",
            .NewRow = {"txtMa_QD", "N1", "txtTen_QD", "Chuyển lớp", "radChuyen_lop", True}, .Added = "Chuyen_lop AND NOT Thoi_hoc",
            .Edit = {"radNgung_hoc", True}, .Edited = "Ngung_hoc AND NOT Thoi_hoc", .TooLong = "ABCDEF"}},
        {"Danh mục lương cơ bản", New Screen With {.Table = "hrLuongCoBan", .CodeColumn = "Luong_co_ban", .CodeBox = "txtLuongCoBan",
            .Seed = "INSERT INTO hrLuongCoBan VALUES (1000000, '2025-01-01', NULL, true)", .Existing = "1000000",
            .NewRow = {"txtLuongCoBan", "1500000", "dtpTu_ngay", #1/1/2026#, "dtpDen_ngay", #12/31/2026#, "chkHieuLuc", True}, .NewCode = "1500000",
            .Added = "Tu_ngay = '2026-01-01' AND Den_ngay = '2026-12-31' AND Active",
            .Edit = {"chkHieuLuc", False}, .Edited = "NOT Active", .ChangedCode = "1200000"}},
        {"Danh mục sức khỏe", New Screen With {.Table = "svSucKhoe", .CodeColumn = "Ma_suc_khoe", .CodeBox = "txtMa",
            .Seed = "INSERT INTO svSucKhoe (Ma_suc_khoe, Ten_suc_khoe) VALUES ('E1', 'Loại A')",
            .NewRow = {"txtMa", "N1", "txtTen", "Loại B"}, .Added = "Ten_suc_khoe = 'Loại B'",
            .Edit = {"txtTen", "Tốt"}, .Edited = "Ten_suc_khoe = 'Tốt'", .TooLong = "ABCDEF"}},
        {"Danh mục đối tượng học phí", New Screen With {.Table = "svDoiTuongHocPhi", .CodeColumn = "Ten_doi_tuong_hoc_phi", .CodeBox = "txtTen",
            .Seed = "INSERT INTO svDoiTuongHocPhi (Ten_doi_tuong_hoc_phi) VALUES ('E1')",
            .NewRow = {}, .Edit = {}, .Edited = "true", .TooLong = New String("x"c, 51), .Unique = False,
            .InUse = "INSERT INTO svDanhSachDoiTuongHocPhi (ID_doi_tuong_hoc_phi) SELECT ID_doi_tuong_hoc_phi FROM svDoiTuongHocPhi"}},
        {"Danh mục khối đào tạo", New Screen With {.Table = "svKhoi", .CodeColumn = "Khoi", .CodeBox = "txtKhoi",
            .Seed = "INSERT INTO svKhoi (Khoi, Ten_Khoi) VALUES ('E1', 'Khối A')",
            .NewRow = {"txtKhoi", "N1", "txtTen", "Khối B"}, .Added = "Ten_Khoi = 'Khối B'",
            .Edit = {"txtTen", "Khối A1"}, .Edited = "Ten_Khoi = 'Khối A1'", .TooLong = "ABCDEF"}},
        {"Danh mục hệ đào tạo", New Screen With {.Table = "svHe", .CodeColumn = "Ma_he", .CodeBox = "txtMa",
            .Seed = "INSERT INTO svHe (Ma_he, Ten_he, Quy_che) VALUES ('E1', 'Chính quy', 43)",
            .NewRow = {"txtMa", "N1", "txtTen", "Vừa làm vừa học", "txtQuyChe", "81", "txtBac_dao_tao", "Đại học"}, .Added = "Quy_che = 81 AND Ten_bac_dao_tao = 'Đại học'",
            .Edit = {"txtTenEn", "Full-time"}, .Edited = "Ten_he_en = 'Full-time' AND Quy_che = 43", .TooLong = "ABCDEF",
            .InUse = "INSERT INTO svChuongTrinhDaoTao (ID_he) SELECT ID_he FROM svHe"}},
        {"Danh mục ngành đào tạo", New Screen With {.Table = "svNganh", .CodeColumn = "Ma_nganh", .CodeBox = "txtMa",
            .Seed = "INSERT INTO svNganh (Ma_nganh, Ten_nganh) VALUES ('E1', 'Công nghệ thông tin')",
            .NewRow = {"txtMa", "N1", "txtTen", "Toán học", "txtTenEn", "Mathematics"}, .Added = "Ten_nganh_en = 'Mathematics'",
            .Edit = {"txtTenEn", "Information Technology"}, .Edited = "Ten_nganh_en = 'Information Technology'", .TooLong = New String("x"c, 51),
            .InUse = "INSERT INTO svChuyenNganh (Ma_chuyen_nganh, Chuyen_nganh, ID_nganh) SELECT 'C', 'CN', ID_nganh FROM svNganh"}},
        {"Danh mục chuyên ngành", New Screen With {.Table = "svChuyenNganh", .CodeColumn = "Ma_chuyen_nganh", .CodeBox = "txtMa",
            .Setup = "INSERT INTO svNganh (Ma_nganh, Ten_nganh) VALUES ('CNTT', 'Công nghệ thông tin'), ('TOAN', 'Toán học')",
            .Seed = "INSERT INTO svChuyenNganh (Ma_chuyen_nganh, Chuyen_nganh, ID_nganh) VALUES ('E1', 'Hệ thống thông tin', 1)",
            .NewRow = {"cmbParentsID", 2, "txtMa", "N1", "txtTen", "Toán ứng dụng"}, .Added = "ID_nganh = 2",
            .Edit = {"txtTenEn", "Information Systems", "cmbParentsID", 2}, .Edited = "Chuyen_nganh_en = 'Information Systems' AND ID_nganh = 2", .TooLong = New String("x"c, 51),
            .InUse = "INSERT INTO svLop (ID_chuyen_nganh) SELECT ID_chuyen_nganh FROM svChuyenNganh"}},
        {"Danh mục khối kiến thức", New Screen With {.Table = "svChuongTrinhDaoTaoKienThuc", .CodeColumn = "Ten_kien_thuc", .CodeBox = "txtTen",
            .Seed = "INSERT INTO svChuongTrinhDaoTaoKienThuc (Ten_kien_thuc) VALUES ('E1')",
            .NewRow = {"txtTen_en", "Basic", "chkMonChuyenNganh", True}, .Added = "Ten_kien_thuc_en = 'Basic' AND Mon_chuyen_nganh",
            .Edit = {"txtTen_en", "General", "chkMonChuyenNganh", True}, .Edited = "Ten_kien_thuc_en = 'General' AND Mon_chuyen_nganh", .TooLong = New String("x"c, 51)}},
        {"Danh mục loại chứng chỉ", New Screen With {.Table = "svLoaiChungChi", .CodeColumn = "Ky_hieu", .CodeBox = "txtMa", .Required = "txtTen",
            .Setup = "INSERT INTO svNhomChungChi (Nhom_chung_chi) VALUES ('Ngoại ngữ'), ('Tin học')",
            .Seed = "INSERT INTO svLoaiChungChi (Ky_hieu, Loai_chung_chi, ID_nhom_chung_chi) VALUES ('E1', 'TOEIC', 1)",
            .NewRow = {"cmbID_nhom_chung_chi", 2, "txtMa", "N1", "txtTen", "MOS"}, .Added = "ID_nhom_chung_chi = 2 AND Loai_chung_chi = 'MOS'",
            .Edit = {"txtTen", "TOEFL"}, .Edited = "Loai_chung_chi = 'TOEFL'", .TooLong = "ABCDEF",
            .InUse = "INSERT INTO svLoaiChungChiDanhSachMon (ID_chung_chi) SELECT ID_chung_chi FROM svLoaiChungChi"}},
        {"Danh mục hình thức thi", New Screen With {.Table = "svHinhThucThi", .CodeColumn = "Ma_hinh_thuc_thi", .CodeBox = "txtMa",
            .Seed = "INSERT INTO svHinhThucThi (Ma_hinh_thuc_thi, Ten_hinh_thuc_thi) VALUES ('E1', 'Tự luận')",
            .NewRow = {"txtMa", "N1", "txtTen", "Vấn đáp", "chkKhong_kiem_tra_trung", True}, .Added = "Khong_kiem_tra_trung_lich",
            .Edit = {"txtGhi_chu", "Thi viết"}, .Edited = "Ghi_chu = 'Thi viết'", .TooLong = New String("x"c, 21),
            .InUse = "INSERT INTO svToChucThi (ID_hinh_thuc_thi) SELECT ID_hinh_thuc_thi FROM svHinhThucThi"}},
        {"Danh mục huyện", New Screen With {.Table = "svHuyen", .CodeColumn = "ID_huyen", .CodeBox = "txtMa",
            .Setup = "INSERT INTO svTinh VALUES ('01', 'Hà Nội'), ('79', 'TP Hồ Chí Minh')",
            .Seed = "INSERT INTO svHuyen (ID_huyen, Ten_huyen, ID_tinh) VALUES ('E1', 'Ba Đình', '01')",
            .NewRow = {"cmbParentsID", "01", "txtMa", "N1", "txtTen", "Hoàn Kiếm"}, .Added = "ID_tinh = '01' AND Ten_huyen = 'Hoàn Kiếm'",
            .Edit = {"txtTenEn", "Ba Dinh"}, .Edited = "Ten_huyen_en = 'Ba Dinh'", .TooLong = "ABCDEF",
            .InUse = "INSERT INTO svXa (ID_xa, Ten_xa, ID_huyen) VALUES ('X', 'Phúc Xá', 'E1')"}},
        {"Danh mục tỉnh", New Screen With {.Table = "svTinh", .CodeColumn = "ID_tinh", .CodeBox = "txtMa",
            .Seed = "INSERT INTO svTinh VALUES ('E1', 'Hà Nội')",
            .NewRow = {"txtMa", "N1", "txtTen", "Huế"}, .Added = "Ten_tinh = 'Huế'",
            .Edit = {"txtTen", "Thủ đô Hà Nội"}, .Edited = "Ten_tinh = 'Thủ đô Hà Nội'", .TooLong = "ABCDEF",
            .InUse = "INSERT INTO svHuyen (ID_huyen, Ten_huyen, ID_tinh) VALUES ('001', 'Ba Đình', 'E1')"}},
        {"Danh mục xã", New Screen With {.Table = "svXa", .CodeColumn = "ID_xa", .CodeBox = "txtMa",
            .Setup = "INSERT INTO svTinh VALUES ('01', 'Hà Nội'); INSERT INTO svHuyen (ID_huyen, Ten_huyen, ID_tinh) VALUES ('001', 'Ba Đình', '01'), ('002', 'Hoàn Kiếm', '01')",
            .Seed = "INSERT INTO svXa (ID_xa, Ten_xa, ID_huyen) VALUES ('E1', 'Phúc Xá', '001')",
            .NewRow = {"cmbParentsID", "001", "txtMa", "N1", "txtTen", "Trúc Bạch"}, .Added = "ID_huyen = '001' AND Ten_xa = 'Trúc Bạch'",
            .Edit = {"txtTenEn", "Phuc Xa"}, .Edited = "Ten_xa_en = 'Phuc Xa'", .TooLong = "ABCDEF"}},
        {"Danh mục điểm quy đổi", New Screen With {.Table = "svDiemQuyDoi", .CodeColumn = "Xep_loai", .CodeBox = "txtMa", .Unique = False, .Setup = Systems,
            .Seed = "INSERT INTO svDiemQuyDoi (Xep_loai, Diem_chu, Diem_so, Tu_diem, Den_diem, ID_he) VALUES ('E1', 'A', 4, 8.5, 10, 1)",
            .NewRow = {"cmbID_he", 1, "txtMa", "N1", "txtTen", "B", "txtOther", "3", "txtOther1", "7", "txtOther2", "8.4", "chkOther3", True}, .Added = "Diem_chu = 'B' AND Tu_diem = 7 AND Tich_luy AND ID_he = 1",
            .Edit = {"txtOther", "3.5"}, .Edited = "Diem_so = 3.5", .TooLong = New String("x"c, 51)}},
        {"Danh mục điểm rèn luyện quy đổi", New Screen With {.Table = "svDiemRenluyenQuyDoi", .CodeColumn = "Xep_loai", .CodeBox = "txtMa",
            .Seed = "INSERT INTO svDiemRenluyenQuyDoi (Xep_loai, Tu_Diem, Den_diem, Diem_cong10, Diem_cong4) VALUES ('E1', 90, 100, 1, 0.5)",
            .NewRow = {"txtMa", "N1", "txtTen", "80", "txtOther", "89", "txtOther1", "0.5", "txtOther2", "0.2"}, .Added = "Tu_Diem = 80 AND Diem_cong4 = 0.2",
            .Edit = {"txtOther1", "0.8"}, .Edited = "Diem_cong10 = 0.8", .TooLong = New String("x"c, 51)}},
        {"Danh mục xếp hạng tốt nghiệp", New Screen With {.Table = "svXepHangTotNghiep", .CodeColumn = "Xep_hang", .CodeBox = "txtTen_xep_loai", .Setup = Systems,
            .Seed = "INSERT INTO svXepHangTotNghiep (Ma_xep_hang, Xep_hang, Tu_diem, Den_diem, Tu_diem_thang10, Den_diem_thang10, ID_he) VALUES ('XS', 'E1', 3.6, 4, 9, 10, 1)",
            .NewRow = {"cmbID_he", 1, "txtKyHieu", "G", "txtTen_xep_loai", "N1", "txtTuDiem", "3.2", "txtDenDiem", "3.59", "txtTuDiem_10", "8", "txtDenDiem_10", "8.99"}, .Added = "Ma_xep_hang = 'G' AND Tu_diem_thang10 = 8 AND ID_he = 1",
            .Edit = {"txtMaEn", "Excellent"}, .Edited = "Xep_hang_en = 'Excellent'", .TooLong = New String("x"c, 51),
            .InUse = "INSERT INTO svDanhSachTotNghiep (ID_xep_loai) SELECT ID_xep_hang FROM svXepHangTotNghiep"}},
        {"Danh mục xếp hạng tốt nghiệp thang điểm 10", New Screen With {.Table = "svXepHangTotNghiepThangDiem10", .CodeColumn = "Ma_xep_hang", .CodeBox = "txtMa", .Setup = Systems,
            .Seed = "INSERT INTO svXepHangTotNghiepThangDiem10 (Ma_xep_hang, Xep_hang, Tu_diem, Den_diem, ID_he) VALUES ('XS', 'Xuất sắc', 9, 10, 1)", .Existing = "XS",
            .NewRow = {"cmbID_he", 1, "txtTen", "Giỏi", "txtTuDiem_10", "8", "txtDenDiem_10", "8.9"}, .NewCode = "GI", .Added = "Xep_hang = 'Giỏi' AND ID_he = 1",
            .Edit = {"txtTenEn", "Excellent"}, .Edited = "Xep_hang_en = 'Excellent' AND ID_he = 1", .ChangedCode = "TB", .TooLong = "ABCDEF",
            .InUse = "INSERT INTO svDanhSachTotNghiep (ID_xep_loai) SELECT ID_xep_hang FROM svXepHangTotNghiepThangDiem10"}},
        {"Danh mục xếp loại học tập", New Screen With {.Table = "svXepLoaiHocTap", .CodeColumn = "Xep_loai", .CodeBox = "txtTen_xep_loai", .Setup = Systems,
            .Seed = "INSERT INTO svXepLoaiHocTap (Xep_loai, Tu_diem, Den_diem, ID_he) VALUES ('E1', 3.6, 4, 1)",
            .NewRow = {"cmbID_he", 1, "txtTen_xep_loai", "N1", "txtTuDiem", "3.2", "txtDenDiem", "3.5"}, .Added = "Tu_diem = 3.2 AND ID_he = 1",
            .Edit = {"txtMaEn", "Excellent"}, .Edited = "Xep_loai_en = 'Excellent'", .TooLong = New String("x"c, 51)}},
        {"Danh mục xếp loại học tập thang điểm 10", New Screen With {.Table = "svXepLoaiHocTapThangDiem10", .CodeColumn = "Ma_xep_loai", .CodeBox = "txtMa", .Setup = Systems,
            .Seed = "INSERT INTO svXepLoaiHocTapThangDiem10 (ID_he, Ma_xep_loai, Xep_loai, Tu_diem, Den_diem) VALUES (1, 'XS', 'Xuất sắc', 9, 10)", .Existing = "XS",
            .NewRow = {"cmbID_he", "1", "txtTen", "Giỏi", "txtTuDiem", "8", "txtDenDiem", "8.9"}, .NewCode = "GI", .Added = "Xep_loai = 'Giỏi' AND ID_he = 1",
            .Edit = {"txtMaEn", "Excellent"}, .Edited = "Xep_loai_en = 'Excellent'", .ChangedCode = "KH", .TooLong = "ABCDEF"}},
        {"Danh mục loại rèn luyện", New Screen With {.Table = "svLoaiRenLuyen", .CodeColumn = "Ky_hieu", .CodeBox = "txtMa",
            .Seed = "INSERT INTO svLoaiRenLuyen (ID_cap_rl, Ky_hieu, Ten_loai, Diem) VALUES (7, 'E1', 'Ý thức học tập', 20)",
            .NewRow = {"txtMa", "N1", "txtTen", "Chấp hành nội quy", "txtOther", "25", "chkTinhDiem", True}, .Added = "Diem = 25 AND Tinh_diem AND ID_cap_rl = 7",
            .Edit = {"txtOther", "-5", "chkDiemTru", True}, .Edited = "Diem = -5 AND Diem_tru", .TooLong = "ABCDEF",
            .InUse = "INSERT INTO svDiemRenLuyen (ID_loai_rl) SELECT ID_loai_rl FROM svLoaiRenLuyen"}},
        {"Danh mục thành phần môn", New Screen With {.Table = "svThanhPhanMon", .CodeColumn = "Ky_hieu", .CodeBox = "txtKy_hieu", .Grid = "grdThanhPhanMon",
            .Seed = "INSERT INTO svThanhPhanMon (STT, Ky_hieu, Ten_thanh_phan, Ty_le) VALUES (1, 'E1', 'Chuyên cần', 10)",
            .NewRow = {"txtKy_hieu", "N1", "txtTen_TP", "Giữa kỳ", "txtSo_TT", "2", "txtTy_le", "30", "txtTy_le_nhom", "0", "txtNhom_thanh_phan", "1", "chkThuc_hanh", True}, .Added = "Ty_le = 30 AND Thuc_hanh",
            .Edit = {"txtTy_le", "20", "chkChuyen_can", True}, .Edited = "Ty_le = 20 AND Chuyen_can", .TooLong = "ABCDEF",
            .InUse = "INSERT INTO svDiem (ID_sv) VALUES (1); INSERT INTO svDiemThanhPhan (ID_diem, ID_thanh_phan) SELECT 1, ID_thanh_phan FROM svThanhPhanMon"}},
        {"Danh mục loại giấy tờ", New Screen With {.Table = "svLoaiGiayTo", .CodeColumn = "Ma_giay_To", .CodeBox = "txtMa", .Setup = Systems & "; INSERT INTO htPhong (Phong) VALUES ('Phòng đào tạo')",
            .Seed = "INSERT INTO svLoaiGiayTo (Ma_giay_To, Ten_giay_to, ID_he) VALUES ('E1', 'Giấy khai sinh', 1)",
            .NewRow = {"txtMa", "N1", "txtTen", "Học bạ", "txtSTT", "2", "txtNhom", "1", "chkBat_buoc", True, "cmbID_phong_ban", 1}, .Added = "Nhom = 1 AND Bat_buoc AND ID_he = 1 AND ID_phong = 1",
            .Edit = {"txtGhi_chu", "Bản sao", "chkTuyen_sinh", True}, .Edited = "Ghi_chu = 'Bản sao' AND Tuyen_sinh", .TooLong = "ABCDEF",
            .InUse = "INSERT INTO svGiayToNop (ID_giay_to) SELECT ID_giay_to FROM svLoaiGiayTo"}},
        {"Danh mục hệ số tiền giảng theo sĩ số", New Screen With {.Table = "tkbTienGiangHeSoGiangDay", .CodeColumn = "Tu_sv", .CodeBox = "txtTu", .Setup = Systems, .CodeEditable = False,
            .Seed = "INSERT INTO tkbTienGiangHeSoGiangDay (Nam_hoc, ID_he, Tu_sv, Den_sv, He_so_sv) VALUES ('" & SchoolYear & "', 1, 10, 40, 1)", .Existing = "10",
            .NewRow = {"cmbNam_hoc", SchoolYear, "CmbHe", 1, "txtTu", "10", "txtDen", "40", "txtHeSo", "1.2"}, .NewCode = "5", .Added = "He_so_sv = 1.2 AND ID_he = 1 AND Den_sv = 40",
            .Edit = {"txtHeSo", "1.5"}, .Edited = "He_so_sv = 1.5", .TooLong = "1234"}},
        {"Danh mục hệ số tiền giảng theo tiết", New Screen With {.Table = "tkbTienGiangHeSoTiet", .CodeColumn = "Tu_tiet", .CodeBox = "txtTu", .CodeEditable = False,
            .Seed = "INSERT INTO tkbTienGiangHeSoTiet (Nam_hoc, Tu_tiet, Den_tiet, He_so_tiet) VALUES ('" & SchoolYear & "', 1, 45, 1)", .Existing = "1",
            .NewRow = {"cmbNam_hoc", SchoolYear, "txtTu", "1", "txtDen", "45", "txtHeSo", "1.2"}, .NewCode = "2", .Added = "He_so_tiet = 1.2 AND Den_tiet = 45",
            .Edit = {"txtHeSo", "1.5"}, .Edited = "He_so_tiet = 1.5", .TooLong = "1234"}}
    }

    ''' <summary>
    ''' Each MemberData row is a one-element array holding a menu text, so a theory runs once per
    ''' screen. The three functions below filter the same dictionary.
    ''' </summary>
    Public Shared Function Names() As IEnumerable(Of Object())
        Return Screens.Keys.Select(Function(k) New Object() {k})
    End Function

    ''' <summary>
    ''' Only screens with an InUse statement, since the in-use delete test cannot be set up without
    ''' one.
    ''' </summary>
    Public Shared Function NamesWithInUse() As IEnumerable(Of Object())
        Return Screens.Where(Function(s) s.Value.InUse IsNot Nothing).Select(Function(s) New Object() {s.Key})
    End Function

    ''' <summary>
    ''' Only screens that refuse a duplicate code; đối tượng học phí and điểm quy đổi are left out.
    ''' </summary>
    Public Shared Function NamesWithUnique() As IEnumerable(Of Object())
        Return Screens.Where(Function(s) s.Value.Unique).Select(Function(s) New Object() {s.Key})
    End Function

    ''' <summary>
    ''' Only screens with a TooLong value; loại phụ cấp and lương cơ bản have none.
    ''' </summary>
    Public Shared Function NamesWithTooLong() As IEnumerable(Of Object())
        Return Screens.Where(Function(s) s.Value.TooLong IsNot Nothing).Select(Function(s) New Object() {s.Key})
    End Function

    Private Shared Function Count(ByVal s As Screen, ByVal code As String, Optional ByVal condition As String = "true") As Long
        Return CLng(Scalar("SELECT count(*) FROM " & s.Table & " WHERE CAST(" & s.CodeColumn & " AS text) = @p0 AND " & condition, code))
    End Function

    ''' <summary>
    ''' Runs the add job up to Save and returns the still-open form for checks. NewRow is filled
    ''' before the code, so the code argument wins wherever NewRow also sets CodeBox; N1 is replaced
    ''' this way by E1 or by a TooLong value.
    ''' </summary>
    Private Function Add(ByVal menu As String, ByVal code As String) As Form
        Dim s As Screen = Screens(menu)
        Dim frm As Form = Open(menu)
        Click(frm, "cmdAdd")
        Fill(frm, s.NewRow)
        Fill(frm, s.CodeBox, code)
        Click(frm, "cmdSave")
        Return frm
    End Function

    <Theory, MemberData(NameOf(Names))>
    Public Sub List_shows_the_tables_rows(ByVal menu As String)
        Dim s As Screen = Screens(menu)
        ' Setup comes before Seed because seeds refer to rows it creates. The grid must then list
        ' exactly one code, the seeded one.
        UDB.Execute(s.Setup)
        UDB.Execute(s.Seed)
        OnUI(Sub() Assert.Equal({s.Existing}, Column(Item(Open(menu), s.Grid), s.CodeColumn)))
    End Sub

    <Theory, MemberData(NameOf(Names))>
    Public Sub Add_saves_the_row_and_shows_it(ByVal menu As String)
        Dim s As Screen = Screens(menu)
        UDB.Execute(s.Setup)
        OnUI(Sub()
                 ' No Seed ran, so the new row must be the grid's only row.
                 Dim frm As Form = Add(menu, s.NewCode)
                 Assert.Equal({s.NewCode}, Column(Item(frm, s.Grid), s.CodeColumn))
                 ' A visible cmdAdd after Save shows that the screen left entry mode and went back
                 ' to browsing.
                 Assert.True(CType(Item(frm, "cmdAdd"), ToolStripItem).Visible)
             End Sub)
        ' Exactly one row may have NewCode and the values Added describes, which shows the screen
        ' also wrote the fields besides the code.
        Assert.Equal(1L, Count(s, s.NewCode, s.Added))
    End Sub

    <Theory, MemberData(NameOf(NamesWithUnique))>
    Public Sub Add_with_a_code_that_exists_is_refused_and_stays_in_entry_mode(ByVal menu As String)
        Dim s As Screen = Screens(menu)
        UDB.Execute(s.Setup)
        UDB.Execute(s.Seed)
        OnUI(Sub()
                 ' Saves with the seeded code. A duplicate message counts if it contains đã tồn
                 ' tại or is exactly Dữ liệu bị trùng!, and no message containing thành công may
                 ' appear.
                 Dim frm As Form = Add(menu, s.Existing)
                 Assert.Contains(Messages, Function(m) m.Contains("đã tồn tại") OrElse m = "Dữ liệu bị trùng!")
                 Assert.DoesNotContain(Messages, Function(m) m.Contains("thành công"))
                 ' A visible cmdSave means the form stayed in entry mode, so the user can correct
                 ' the code.
                 Assert.True(CType(Item(frm, "cmdSave"), ToolStripItem).Visible)
             End Sub)
        ' The table still holds one row, and that row lacks Added's values, so nothing was
        ' inserted or overwritten.
        Assert.Equal(1L, CLng(Scalar("SELECT count(*) FROM " & s.Table)))
        Assert.Equal(0L, Count(s, s.Existing, s.Added))
    End Sub

    <Theory, MemberData(NameOf(Names))>
    Public Sub Save_with_an_empty_required_field_marks_it_and_saves_nothing(ByVal menu As String)
        Dim s As Screen = Screens(menu)
        UDB.Execute(s.Setup)
        OnUI(Sub()
                 Dim frm As Form = Open(menu)
                 Click(frm, "cmdAdd")
                 Fill(frm, s.NewRow)
                 ' Fill takes any number of name and value pairs. The code is set first; then the
                 ' Required box, or the code box itself where there is none, is cleared. For loại
                 ' chứng chỉ this empties txtTen and keeps code N1; for dân tộc it empties txtMa
                 ' just after setting it.
                 Fill(frm, s.CodeBox, s.NewCode, If(s.Required, s.CodeBox), "")
                 Click(frm, "cmdSave")
                 ' The cleared control must carry a non-empty ErrorProvider1 message.
                 Assert.NotEqual("", CType(Item(frm, "ErrorProvider1"), ErrorProvider).GetError(Item(frm, If(s.Required, s.CodeBox))))
             End Sub)
        ' No Seed ran, so any row here would have come from this save.
        Assert.Equal(0L, CLng(Scalar("SELECT count(*) FROM " & s.Table)))
    End Sub

    <Theory, MemberData(NameOf(NamesWithTooLong))>
    Public Sub Save_with_a_code_too_long_marks_it_and_saves_nothing(ByVal menu As String)
        Dim s As Screen = Screens(menu)
        UDB.Execute(s.Setup)
        OnUI(Sub()
                 Dim frm As Form = Add(menu, s.TooLong)
                 ' The whole add job with the TooLong code must leave an error on the code box and
                 ' write no row.
                 Assert.NotEqual("", CType(Item(frm, "ErrorProvider1"), ErrorProvider).GetError(Item(frm, s.CodeBox)))
             End Sub)
        Assert.Equal(0L, CLng(Scalar("SELECT count(*) FROM " & s.Table)))
    End Sub

    <Theory, MemberData(NameOf(Names))>
    Public Sub Edit_saves_the_selected_row_shows_it_with_no_message_then_a_new_code(ByVal menu As String)
        Dim s As Screen = Screens(menu)
        UDB.Execute(s.Setup)
        UDB.Execute(s.Seed)
        OnUI(Sub()
                 Dim frm As Form = Open(menu)
                 ' The seeded row is selected by its code in the screen's grid before Edit, so the
                 ' edit applies to that row.
                 SelectRow(Item(frm, s.Grid), s.CodeColumn, s.Existing)
                 Click(frm, "cmdEdit")
                 Fill(frm, s.Edit)
                 Click(frm, "cmdSave")
                 ' Checked inside OnUI, before the code is changed, while the row still has its
                 ' seeded code.
                 Assert.Equal(1L, Count(s, s.Existing, s.Edited))
                 Assert.DoesNotContain("Bạn chưa chọn bản ghi nào !", Messages)
                 ' After Save, the code box must show the edited row's code.
                 Assert.Equal(s.Existing, CType(Item(frm, s.CodeBox), Control).Text)
                 ' Return leaves only this lambda. For screens with a locked code box, the checks
                 ' after OnUI still run, against the seeded code.
                 If Not s.CodeEditable Then Return
                 SelectRow(Item(frm, s.Grid), s.CodeColumn, s.Existing)
                 Click(frm, "cmdEdit")
                 ' Changing the code of the edited row itself must not be reported as a duplicate.
                 Fill(frm, s.CodeBox, s.ChangedCode)
                 Click(frm, "cmdSave")
                 Assert.DoesNotContain(Messages, Function(m) m.Contains("đã tồn tại"))
             End Sub)
        ' The row must be found under its final code and still hold the edited values. The
        ' single-row count then shows the edit updated the seed rather than adding a row.
        Assert.Equal(1L, Count(s, If(s.CodeEditable, s.ChangedCode, s.Existing), s.Edited))
        Assert.Equal(1L, CLng(Scalar("SELECT count(*) FROM " & s.Table)))
    End Sub

    <Theory, MemberData(NameOf(Names))>
    Public Sub Delete_removes_the_selected_row(ByVal menu As String)
        Dim s As Screen = Screens(menu)
        UDB.Execute(s.Setup)
        UDB.Execute(s.Seed)
        OnUI(Sub()
                 Dim frm As Form = Open(menu)
                 SelectRow(Item(frm, s.Grid), s.CodeColumn, s.Existing)
                 ' Thành phần môn's Delete lets the error reach the program.
                 If menu <> "Danh mục thành phần môn" Then
                     ' With new connections refused and pools cleared, the first Delete must fail
                     ' and report it through a message. Finally reopens the database even if the
                     ' click throws, so the retry and later tests can connect.
                     AcceptConnections(False)
                     Try
                         Click(frm, "cmdDelete")
                     Finally
                         AcceptConnections(True)
                     End Try
                     Assert.NotEmpty(Messages)
                 End If
                 ' The second Delete runs with connections accepted again and must empty both the
                 ' grid and the table.
                 Click(frm, "cmdDelete")
                 Assert.Empty(Column(Item(frm, s.Grid), s.CodeColumn))
             End Sub)
        Assert.Equal(0L, CLng(Scalar("SELECT count(*) FROM " & s.Table)))
    End Sub

    <Theory, MemberData(NameOf(NamesWithInUse))>
    Public Sub Delete_of_a_row_in_use_is_refused(ByVal menu As String)
        Dim s As Screen = Screens(menu)
        UDB.Execute(s.Setup)
        UDB.Execute(s.Seed)
        ' InUse selects or refers to the seeded row, so it must run after Seed.
        UDB.Execute(s.InUse)
        OnUI(Sub()
                 Dim frm As Form = Open(menu)
                 SelectRow(Item(frm, s.Grid), s.CodeColumn, s.Existing)
                 ' Clearing drops any message shown while opening, so only the delete's own reply
                 ' counts.
                 Messages.Clear()
                 Click(frm, "cmdDelete")
                 Assert.NotEmpty(Messages)
             End Sub)
        ' The row must still be there; Count with its default condition matches by code alone.
        Assert.Equal(1L, Count(s, s.Existing))
    End Sub

    <Theory, MemberData(NameOf(Names))>
    Public Sub Cancel_saves_nothing_and_Close_closes(ByVal menu As String)
        Dim s As Screen = Screens(menu)
        UDB.Execute(s.Setup)
        OnUI(Sub()
                 Dim frm As Form = Open(menu)
                 Click(frm, "cmdAdd")
                 Fill(frm, s.NewRow)
                 Click(frm, "cmdCancel")
                 ' After Cancel the form is back in browse mode: cmdAdd shown, cmdSave hidden.
                 Assert.True(CType(Item(frm, "cmdAdd"), ToolStripItem).Visible)
                 Assert.False(CType(Item(frm, "cmdSave"), ToolStripItem).Visible)
                 Click(frm, "cmdClose")
                 ' Close must dispose the form, not just hide it.
                 Assert.True(frm.IsDisposed)
             End Sub)
        ' Nothing filled before Cancel reached the table.
        Assert.Equal(0L, CLng(Scalar("SELECT count(*) FROM " & s.Table)))
    End Sub

    ''' <summary>Lets the program's database take new connections or refuse them; the pooled ones are closed.</summary>
    Private Shared Sub AcceptConnections(ByVal accept As Boolean)
        ' VB turns the Boolean into the text True or False, which PostgreSQL reads as a boolean
        ' literal for ALLOW_CONNECTIONS.
        OnServer("ALTER DATABASE {0} ALLOW_CONNECTIONS " & accept)
        ' ALLOW_CONNECTIONS stops only new connections, so idle pooled ones have to go for the
        ' program's next open to meet the refusal.
        Npgsql.NpgsqlConnection.ClearAllPools()
    End Sub

    <Theory, MemberData(NameOf(Names))>
    Public Sub Open_while_the_database_refuses_connections_tells_the_user(ByVal menu As String)
        AcceptConnections(False)
        Try
            ' The reopen sits in Finally, so the database accepts connections again whatever Open
            ' does. The screen must have shown exactly one message.
            OnUI(Sub() Open(menu))
        Finally
            AcceptConnections(True)
        End Try
        Assert.Single(Messages)
    End Sub

    ''' <summary>The screens whose Save catches an error; those of provinces and grade components let it reach the program.</summary>
    Public Shared Function NamesCatchingSaveErrors() As IEnumerable(Of Object())
        ' Names yields Object arrays, hence the CStr on the first element before it is compared
        ' with the two excluded menu texts.
        Return Names().Where(Function(n) Not {"Danh mục tỉnh", "Danh mục thành phần môn"}.Contains(CStr(n(0))))
    End Function

    <Theory, MemberData(NameOf(NamesCatchingSaveErrors))>
    Public Sub Save_while_the_database_refuses_connections_tells_the_user_and_saves_on_the_next_try(ByVal menu As String)
        Dim s As Screen = Screens(menu)
        UDB.Execute(s.Setup)
        OnUI(Sub()
                 Dim frm As Form = Open(menu)
                 Click(frm, "cmdAdd")
                 Fill(frm, s.NewRow)
                 Fill(frm, s.CodeBox, s.NewCode)
                 ' The entry is complete before connections are refused, so only the save itself
                 ' meets the refusal.
                 AcceptConnections(False)
                 Try
                     Click(frm, "cmdSave")
                 Finally
                     AcceptConnections(True)
                 End Try
                 Assert.NotEmpty(Messages)
                 ' The form must still be in entry mode after the failed save, because this second
                 ' Save, with connections back, must store the row. The final count expects
                 ' exactly one row with NewCode and Added's values, so the failed try left nothing
                 ' behind.
                 Click(frm, "cmdSave")
             End Sub)
        Assert.Equal(1L, Count(s, s.NewCode, s.Added))
    End Sub
End Class
