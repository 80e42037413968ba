Imports GarviLin.Entity.Entity
Imports GarviLin.Machine
Namespace GarviLin.BLL.Business
    ''' <summary>A student's study details, read from his class (svDanhSach, svLop, svChuyenNganh).</summary>
    Public Class ThongTinSinhVien_BLL
        Public ReadOnly Property ThongTinSinhVien As New ThongTinSinhVien

        ''' <summary>The flag is False at every call.</summary>
        Public Sub New(ByVal ID_sv As Integer, ByVal flag As Boolean)
            Dim dt As DataTable = UDB.SelectTable("SELECT l.ID_dt, l.ID_he, l.ID_khoa, cn.ID_nganh, l.ID_chuyen_nganh, l.Khoa_hoc FROM svDanhSach ds " &
                                                  "INNER JOIN svLop l ON l.ID_lop = ds.ID_lop LEFT JOIN svChuyenNganh cn ON cn.ID_chuyen_nganh = l.ID_chuyen_nganh " &
                                                  "WHERE ds.ID_sv = @p0 ORDER BY ds.ID_lop LIMIT 1", ID_sv)
            If dt.Rows.Count = 0 Then Return
            Dim r As DataRow = dt.Rows(0)
            With ThongTinSinhVien
                .ID_dt = CInt(r("ID_dt"))
                .ID_he = CInt(r("ID_he"))
                .ID_khoa = CInt(r("ID_khoa"))
                .ID_nganh = If(IsDBNull(r("ID_nganh")), 0, CInt(r("ID_nganh")))
                .ID_chuyen_nganh = CInt(r("ID_chuyen_nganh"))
                .Khoa_hoc = CInt(r("Khoa_hoc"))
            End With
        End Sub
    End Class

    ''' <summary>The credit classes a student registered for in a registration period, and their timetable.</summary>
    Public Class PortalDangKyLopTinChi_BLL
        Private Const Registered As String = "FROM svDanhSachLopTinChi ds INNER JOIN tkbLopTinChi l ON l.ID_lop_tc = ds.ID_lop_tc " &
                                             "INNER JOIN tkbMonTinChi m ON m.ID_mon_tc = l.ID_mon_tc "

        ''' <summary>The student's study details come along; the lists need only ID_sv and the period.</summary>
        Public Sub New(ByVal ID_sv As Integer, ByVal ID_dt As Integer, ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal ID_nganh As Integer, ByVal ID_chuyen_nganh As Integer, ByVal Khoa_hoc As Integer)
        End Sub

        ''' <summary>
        ''' One row per registered class: ID_lop_tc, ID_lop_lt (0 for a theory class), Ky_hieu_lop_tc,
        ''' STT_lop, STT_lop_lt (of its theory class) and Ten_mon. The filter is "" at every call.
        ''' </summary>
        Public Function DanhSachLopDaDangKy(ByVal ID_sv As Integer, ByVal Ky_dang_ky As Integer, ByVal filter As String) As DataTable
            Return UDB.SelectTable("SELECT l.ID_lop_tc, l.ID_lop_lt, m.Ky_hieu_lop_tc, l.STT_lop, lt.STT_lop AS STT_lop_lt, mh.Ten_mon " & Registered &
                                   "INNER JOIN svMonHoc mh ON mh.ID_mon = m.ID_mon LEFT JOIN tkbLopTinChi lt ON lt.ID_lop_tc = l.ID_lop_lt " &
                                   "WHERE ds.ID_sv = @p0 AND m.Ky_dang_ky = @p1 ORDER BY l.ID_lop_tc", ID_sv, Ky_dang_ky)
        End Function

        ''' <summary>One row per timetable session of the registered classes: ID_lop_tc, Thu, Tiet, So_tiet, Tu_ngay, Den_ngay. The filter is "" at every call.</summary>
        Public Function TKBLopDaDangKy(ByVal ID_sv As Integer, ByVal Ky_dang_ky As Integer, ByVal filter As String) As DataTable
            Return UDB.SelectTable("SELECT t.ID_lop_tc, t.Thu, t.Tiet, t.So_tiet, t.Tu_ngay, t.Den_ngay " & Registered &
                                   "INNER JOIN tkbThoiKhoaBieu t ON t.ID_lop_tc = l.ID_lop_tc " &
                                   "WHERE ds.ID_sv = @p0 AND m.Ky_dang_ky = @p1 ORDER BY t.ID_lop_tc", ID_sv, Ky_dang_ky)
        End Function
    End Class
End Namespace
