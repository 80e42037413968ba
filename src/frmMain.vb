Imports GarviLin.Entity.Entity
Imports GarviLin.Machine
Namespace GarviLin.Catalogue
    ''' <summary>The main window: a menu with one item per screen. A click sets gFunctionID to the item's function number and shows the screen.</summary>
    Public Class frmMain
        Inherits Form

        ''' <summary>
        ''' Visual styles are enabled before any form exists, and SignIn runs before the main window
        ''' is built, so gobjUser and gDon_vi_su_dung are already set when a menu item's factory
        ''' reads them. Application.Run returns only when the main window closes.
        ''' </summary>
        Public Shared Sub Main()
            Application.EnableVisualStyles()
            SignIn()
            Application.Run(New frmMain)
        End Sub

        ''' <summary>
        ''' Sign-in stand-in: no password dialog; the user named ADMIN in htUsers becomes gobjUser.
        ''' Then the unit that uses the program is read from htThamSoHeThong.
        ''' </summary>
        Public Shared Sub SignIn()
            ' The ADMIN name is sent as parameter @p0, not spliced into the SQL. Rows(0) needs at
            ' least one matching row: with none it throws, and the program stops before the window
            ' opens. With several, the first one returned is taken.
            Dim user As DataRow = UDB.SelectTable("SELECT UserID, UserName FROM htUsers WHERE UserName = @p0", "ADMIN").Rows(0)
            gobjUser = New Users With {.UserID = CInt(user("UserID")), .UserName = CStr(user("UserName"))}
            ' A missing Don_vi_su_dung parameter is allowed: the unit then becomes the empty
            ' string instead of Nothing.
            Dim unit As DataTable = UDB.SelectTable("SELECT Gia_tri FROM htThamSoHeThong WHERE ID_tham_so = @p0", "Don_vi_su_dung")
            gDon_vi_su_dung = If(unit.Rows.Count > 0, unit.Rows(0)("Gia_tri").ToString(), "")
        End Sub

        Public Sub New()
            ' Each item's number becomes gFunctionID when the item is clicked, so each number must
            ' belong to one screen only. The numbers need not follow menu order: the province item
            ' (39) sits among the catalogues after 35, while the tools take 36 to 38. The tests
            ' grant rights by these numbers, for example FunctionID 13 for the khối đào tạo
            ' screen.
            Dim menu As New MenuStrip
            Dim danhMuc As New ToolStripMenuItem("Danh mục")
            AddItem(danhMuc, "Danh mục dân tộc", 1, Function() New frmDMDanToc)
            AddItem(danhMuc, "Danh mục chức danh sinh viên", 2, Function() New frmDMChucDanhSV)
            AddItem(danhMuc, "Danh mục cơ sở đào tạo", 3, Function() New frmDMCoSoDaoTao)
            AddItem(danhMuc, "Danh mục tầng", 4, Function() New frmDMTang)
            AddItem(danhMuc, "Danh mục nơi thực tập", 5, Function() New frmDMNoiThucTap)
            AddItem(danhMuc, "Danh mục khoa", 6, Function() New frmDMKhoa)
            AddItem(danhMuc, "Danh mục loại dịch vụ", 7, Function() New frmDMLoaiDichVu)
            AddItem(danhMuc, "Danh mục loại phụ cấp", 8, Function() New frmDMLoaiPhuCap)
            AddItem(danhMuc, "Danh mục loại quyết định", 9, Function() New frmDMLoaiQuyetDinh)
            AddItem(danhMuc, "Danh mục lương cơ bản", 10, Function() New frmLuongCoBan)
            AddItem(danhMuc, "Danh mục sức khỏe", 11, Function() New frmDMSucKhoe)
            ' These three constructors take gFunctionID and gobjUser as arguments. The lambda runs
            ' only after AddItem's handler has stored the item's number, so frmDMDoiTuongHocPhi
            ' gets 12 here, not the number of the last item clicked.
            AddItem(danhMuc, "Danh mục đối tượng học phí", 12, Function() New frmDMDoiTuongHocPhi(gFunctionID, gobjUser))
            AddItem(danhMuc, "Danh mục khối đào tạo", 13, Function() New frmDMKhoiDaoTao(gFunctionID, gobjUser))
            AddItem(danhMuc, "Danh mục hệ đào tạo", 14, Function() New frmDMHeDaoTao(gFunctionID, gobjUser))
            AddItem(danhMuc, "Danh mục ngành đào tạo", 15, Function() New frmDMNganhDaoTao)
            AddItem(danhMuc, "Danh mục chuyên ngành", 16, Function() New frmDMChuyenNganh)
            AddItem(danhMuc, "Danh mục khối kiến thức", 17, Function() New frmDMChuongTrinhDTKienThuc)
            AddItem(danhMuc, "Danh mục loại chứng chỉ", 18, Function() New frmDMLoaiChungChi)
            AddItem(danhMuc, "Danh mục chuyên ngành của chứng chỉ", 19, Function() New frmDMChungChiChuyenNganh)
            AddItem(danhMuc, "Danh mục hình thức thi", 20, Function() New frmDMHinhThucThi)
            AddItem(danhMuc, "Danh mục huyện", 21, Function() New frmDMHuyen)
            AddItem(danhMuc, "Danh mục xã", 22, Function() New frmDMXa)
            AddItem(danhMuc, "Danh mục điểm quy đổi", 23, Function() New frmDMDiemQuyDoi)
            AddItem(danhMuc, "Danh mục điểm rèn luyện quy đổi", 24, Function() New frmDMDiemRenLuyenQuyDoi)
            AddItem(danhMuc, "Danh mục xếp hạng tốt nghiệp", 25, Function() New frmDMXepHangTotNghiep)
            AddItem(danhMuc, "Danh mục xếp hạng tốt nghiệp thang điểm 10", 26, Function() New frmDMXepHangTotNghiepThangDiem10)
            AddItem(danhMuc, "Danh mục xếp loại học tập", 27, Function() New frmDMXepLoaiHocTap)
            AddItem(danhMuc, "Danh mục xếp loại học tập thang điểm 10", 28, Function() New frmDMXepLoaiHocTapThang10)
            AddItem(danhMuc, "Danh mục loại rèn luyện", 29, Function() New frmDMLoaiRenLuyen)
            AddItem(danhMuc, "Danh mục thành phần môn", 30, Function() New frmDMThanhPhanMon)
            AddItem(danhMuc, "Danh mục thành phần môn theo hệ", 31, Function() New frmDMThanhPhanMonTheoHe)
            AddItem(danhMuc, "Danh mục loại giấy tờ", 32, Function() New frmDMLoaiGiayTo)
            AddItem(danhMuc, "Danh mục giấy tờ yêu cầu theo khóa học", 33, Function() New frmDMLoaiGiayToKhoaHoc)
            AddItem(danhMuc, "Danh mục hệ số tiền giảng theo sĩ số", 34, Function() New frmDMTienGiangHeSoGiangDay)
            AddItem(danhMuc, "Danh mục hệ số tiền giảng theo tiết", 35, Function() New frmDMTienGiangHeSoTiet)
            AddItem(danhMuc, "Danh mục tỉnh", 39, Function() New frmDMTinh)
            menu.Items.Add(danhMuc)
            Dim congCu As New ToolStripMenuItem("Công cụ")
            AddItem(congCu, "Môn sinh viên không học", 36, Function() New frmTool)
            AddItem(congCu, "Chuyển sinh viên sang lớp chuyên ngành", 37, Function() New frmTool1)
            AddItem(congCu, "Kiểm tra trùng lịch lớp tín chỉ", 38, Function() New frmTool2)
            menu.Items.Add(congCu)
            Controls.Add(menu)
            MainMenuStrip = menu
            Text = "Danh mục"
            ClientSize = New Size(640, 400)
        End Sub

        ''' <summary>
        ''' Every call adds one drop-down item whose click handler captures functionID and the
        ''' factory. The factory runs on each click, so a second click opens a second, separate
        ''' instance. Show(Me) makes it a modeless window owned by the main window, so it is
        ''' minimized and closed along with the main window.
        ''' </summary>
        Private Sub AddItem(ByVal parent As ToolStripMenuItem, ByVal text As String, ByVal functionID As Integer, ByVal create As Func(Of Form))
            parent.DropDownItems.Add(text, Nothing, Sub()
                                                         ' The global is written before create() so that
                                                         ' constructors reading gFunctionID see this item's
                                                         ' number. It stays shared, so a screen that reads it
                                                         ' later sees the most recent click instead.
                                                         gFunctionID = functionID
                                                         create().Show(Me)
                                                     End Sub)
        End Sub
    End Class
End Namespace
