Imports GarviLin.BLL.Business

Namespace GarviLin.Catalogue
Public Class frmTool2
    ''' <summary>
    ''' Set to True only at the end of frmTool2_Load, so the semester and school-year handlers do
    ''' nothing while their combos are being filled during load.
    ''' </summary>
    Dim Loader As Boolean = False

    ''' <summary>
    ''' Refills cmbKy_dang_ky with one row per registration period: the key Ky_dang_ky and a display
    ''' label built from Dot, Hoc_ky and Nam_hoc. Any load or bind exception is shown through
    ''' Thongbao rather than rethrown.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Dim objBLL As New DanhMuc_BLL
            Dim dt As New DataTable
            Dim sql As String
            ' With an ID_he chosen, the joins through tkbMonTinChi and tkbPhamViDangKy keep only
            ' periods whose credit subjects are in scope for that ID_he. DISTINCT collapses the
            ' duplicates those joins produce.
            If cmbID_he.Text.Trim <> "" Then
                sql = "SELECT DISTINCT a.Ky_dang_ky, N'Đợt '+convert(nvarchar,Dot)+N' (Học kỳ '+ convert(nvarchar,Hoc_ky)+N' năm học ' +Nam_hoc+')' AS Ten_dot_dk " & _
                      "FROM tkbHocKyDangKy a INNER JOIN tkbMonTinChi b ON a.Ky_dang_ky=b.Ky_dang_ky " & _
                      "INNER JOIN tkbPhamViDangKy c ON b.ID_mon_tc=c.ID_mon_tc " & _
                      "WHERE ID_he=" & CInt(cmbID_he.SelectedValue)
            Else
                ' With no ID_he chosen, every period in tkbHocKyDangKy is listed, using the same
                ' label expression.
                sql = "SELECT Ky_dang_ky, N'Đợt '+convert(nvarchar,Dot)+N' (Học kỳ '+ convert(nvarchar,Hoc_ky)+N' năm học ' +Nam_hoc+')' FROM tkbHocKyDangKy"
            End If

            dt = objBLL.DanhMuc_Load(sql)
            FillCombo(cmbKy_dang_ky, dt)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the semester and school-year handlers, this one has no Loader check, so it rebuilds
    ''' the period list on every selection change.
    ''' </summary>
    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged
        LoadComboBox()
    End Sub

    Private Sub cmbHoc_ky_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHoc_ky.SelectedIndexChanged
        Try
            If Loader = True Then
                Dim objBLL As New DanhMuc_BLL
                Dim dt As New DataTable
                Dim sql As String

                ' The narrowed query runs only when all three combos have text; otherwise it falls
                ' back to listing every period. CInt on the semester text throws on non-numeric
                ' input, and that error reaches the Catch below. Single quotes in Nam_hoc are
                ' doubled so the value stays inside its SQL string literal.
                If cmbID_he.Text.Trim <> "" And cmbHoc_ky.Text.Trim <> "" And cmbNam_hoc.Text.Trim <> "" Then
                    ' The label here carries only Dot, because semester and year are already fixed
                    ' by the filter.
                    sql = "SELECT DISTINCT a.Ky_dang_ky, N'Đợt '+convert(nvarchar,Dot) AS Ten_dot_dk " & _
                          "FROM tkbHocKyDangKy a INNER JOIN tkbMonTinChi b ON a.Ky_dang_ky=b.Ky_dang_ky " & _
                          "INNER JOIN tkbPhamViDangKy c ON b.ID_mon_tc=c.ID_mon_tc " & _
                          "WHERE ID_he=" & CInt(cmbID_he.SelectedValue) & " AND Hoc_ky=" & CInt(cmbHoc_ky.Text.Trim) & " AND Nam_hoc='" & cmbNam_hoc.Text.Trim.Replace("'", "''") & "'"
                Else
                    sql = "SELECT Ky_dang_ky, N'Đợt '+convert(nvarchar,Dot)+N' (Học kỳ '+ convert(nvarchar,Hoc_ky)+N' năm học ' +Nam_hoc+')' FROM tkbHocKyDangKy"
                End If

                dt = objBLL.DanhMuc_Load(sql)
                FillCombo(cmbKy_dang_ky, dt)

                ' After rebinding, the current selection is read back and assigned again, or 0
                ' when the combo shows no text.
                Dim val As Integer = 0

                If cmbKy_dang_ky.Text.Trim <> "" Then
                    val = cmbKy_dang_ky.SelectedValue
                End If
                cmbKy_dang_ky.SelectedValue = val
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same logic as cmbHoc_ky_SelectedIndexChanged, so either combo changing rebuilds the period
    ''' list from both values.
    ''' </summary>
    Private Sub cmbNam_hoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNam_hoc.SelectedIndexChanged
        Try
            If Loader = True Then
                Dim objBLL As New DanhMuc_BLL
                Dim dt As New DataTable
                Dim sql As String

                If cmbID_he.Text.Trim <> "" And cmbHoc_ky.Text.Trim <> "" And cmbNam_hoc.Text.Trim <> "" Then
                    sql = "SELECT DISTINCT a.Ky_dang_ky, N'Đợt '+convert(nvarchar,Dot) AS Ten_dot_dk " & _
                          "FROM tkbHocKyDangKy a INNER JOIN tkbMonTinChi b ON a.Ky_dang_ky=b.Ky_dang_ky " & _
                          "INNER JOIN tkbPhamViDangKy c ON b.ID_mon_tc=c.ID_mon_tc " & _
                          "WHERE ID_he=" & CInt(cmbID_he.SelectedValue) & " AND Hoc_ky=" & CInt(cmbHoc_ky.Text.Trim) & " AND Nam_hoc='" & cmbNam_hoc.Text.Trim.Replace("'", "''") & "'"
                Else
                    sql = "SELECT Ky_dang_ky, N'Đợt '+convert(nvarchar,Dot)+N' (Học kỳ '+ convert(nvarchar,Hoc_ky)+N' năm học ' +Nam_hoc+')' FROM tkbHocKyDangKy"
                End If

                dt = objBLL.DanhMuc_Load(sql)
                FillCombo(cmbKy_dang_ky, dt)

                Dim val As Integer = 0

                If cmbKy_dang_ky.Text.Trim <> "" Then
                    val = cmbKy_dang_ky.SelectedValue
                End If
                cmbKy_dang_ky.SelectedValue = val
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Loads into DataGridView1 the students registered in the selected period. The grid's
    ''' DataSource becomes a DataView, which btnGan_Click later reads back.
    ''' </summary>
    Private Sub btnLoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoc.Click
        Try
            Dim objBLL As New DanhMuc_BLL
            Dim dt As New DataTable
            Dim sql As String

            ' Without an ID_he the grid is cleared and the method exits, so btnGan_Click then
            ' finds Nothing and stops.
            If cmbID_he.Text.Trim <> "" Then
                ' The derived table dstc counts each student's rows in svDanhsachLopTinChi for the
                ' chosen Ky_dang_ky. Because it is an inner join, students with no registration in
                ' that period do not appear.
                sql = "SELECT hs.id_sv,hs.ma_sv,ds.mat_khau,hs.ho_ten,dstc.so_lop_dk FROM svHoSoSinhVien hs " & _
                      " INNER JOIN svDanhSach ds ON ds.id_sv=hs.id_sv " & _
                      "INNER JOIN (SELECT id_sv, count(id_sv) so_lop_dk  FROM svDanhsachLopTinChi a " & _
                      " INNER JOIN tkbLopTinChi b ON b.id_lop_tc=a.id_lop_tc " & _
                      " INNER JOIN tkbMonTinChi c ON c.id_mon_tc=b.id_mon_tc " & _
                      " WHERE Ky_dang_ky =" & CInt(cmbKy_dang_ky.SelectedValue) & _
                      " GROUP BY ID_SV) dstc ON dstc.id_sv=hs.id_sv"
            Else
                sql = "SELECT Ky_dang_ky, N'Đợt '+convert(nvarchar,Dot)+N' (Học kỳ '+ convert(nvarchar,Hoc_ky)+N' năm học ' +Nam_hoc+')' FROM tkbHocKyDangKy"
                DataGridView1.DataSource = Nothing
                Exit Sub
            End If

            dt = objBLL.DanhMuc_Load(sql)
            DataGridView1.DataSource = dt.DefaultView
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' For each student in DataGridView1, this checks their registered classes for timetable
    ''' clashes. It lists in DataGridView2 only the students who have at least one clash.
    ''' </summary>
    Private Sub btnGan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGan.Click
        Dim dt As New DataTable
        dt.Columns.Add("ID_sv", GetType(Integer))
        dt.Columns.Add("Ma_sv", GetType(String))
        dt.Columns.Add("Mat_khau", GetType(String))
        dt.Columns.Add("Ho_ten", GetType(String))
        dt.Columns.Add("Ghi_chu", GetType(String))

        Dim dv As DataView
        ' Assumes the grid was bound by btnLoc_Click to a DataView.
        dv = DataGridView1.DataSource
        If dv Is Nothing Then Exit Sub
        ProgressBar1.Minimum = 0
        ' Value is set to i + 1 after each student, so it reaches Maximum exactly when the loop
        ' ends.
        ProgressBar1.Maximum = dv.Count
        For i As Integer = 0 To dv.Count - 1

            Dim dtLopDK As New DataTable
            Dim dtTkb_Dadk As New DataTable
            Dim dtTkb_Dudk As New DataTable

            Dim objBLL_SV As New ThongTinSinhVien_BLL(dv(i)("ID_sv"), False)
            Dim entityTTSV As Entity.Entity.ThongTinSinhVien = objBLL_SV.ThongTinSinhVien
            ' The student's program, system, faculty, major, specialisation and cohort come from
            ' ThongTinSinhVien_BLL and are passed into the registration BLL for this student.
            Dim objBLLDataGrid As New PortalDangKyLopTinChi_BLL(dv(i)("ID_sv"), entityTTSV.ID_dt, entityTTSV.ID_he, entityTTSV.ID_khoa, entityTTSV.ID_nganh, entityTTSV.ID_chuyen_nganh, entityTTSV.Khoa_hoc)

            dtLopDK = objBLLDataGrid.DanhSachLopDaDangKy(dv(i)("ID_sv"), cmbKy_dang_ky.SelectedValue, "")
            dtTkb_Dudk = objBLLDataGrid.TKBLopDaDangKy(dv(i)("ID_sv"), cmbKy_dang_ky.SelectedValue, "")
            ' Both timetable tables hold the same rows, so KiemTraTKB compares the student's
            ' registered classes against each other.
            dtTkb_Dadk = dtTkb_Dudk.Copy
            UpDateThoiGian(dtLopDK, dtTkb_Dudk)

            Dim ghi_chu As String = ""
            ' Each class that overlaps another adds "Ten_mon(ID_lop_tc)," to the note, trailing
            ' comma included. If classes 10 and 12 clash, both are listed, since each is checked
            ' against the other.
            For iDK As Integer = 0 To dtLopDK.Rows.Count - 1
                If KiemTraTKB(dtLopDK.Rows(iDK)("ID_lop_tc"), dtTkb_Dadk, dtTkb_Dudk) = False Then

                    ghi_chu &= dtLopDK.Rows(iDK)("Ten_mon") & "(" & dtLopDK.Rows(iDK)("ID_lop_tc") & "),"
                End If
            Next
            If ghi_chu <> "" Then

                Dim dtrDAdk As DataRow
                dtrDAdk = dt.NewRow
                dtrDAdk("ID_sv") = dv(i)("ID_sv")
                dtrDAdk("Ma_sv") = dv(i)("Ma_sv")
                dtrDAdk("Mat_khau") = dv(i)("Mat_khau")
                dtrDAdk("Ho_ten") = dv(i)("Ho_ten")
                dtrDAdk("Ghi_chu") = ghi_chu
                dt.Rows.Add(dtrDAdk)
            End If
            ProgressBar1.Value = i + 1
        Next
        DataGridView2.DataSource = dt.DefaultView
    End Sub

    ''' <summary>
    ''' Returns False as soon as any timetable row of ID_lop_tc shares a weekday, a period range and
    ''' a date range with a row of a different class; otherwise it returns True. Rows of the same
    ''' class are never compared with each other.
    ''' </summary>
    Private Function KiemTraTKB(ByVal ID_lop_tc As Integer, ByVal dtTKBLopDuocDK As DataTable, ByVal dtTKBLopDaDK As DataTable) As Boolean
        Dim thuDK, thuDa, tietDK, tietDa, SotietDK, SotietDa As Integer
        Dim ngayBDDK, ngayKTDK, ngayBDDa, ngayKTDa As Date
        For ii As Integer = 0 To dtTKBLopDuocDK.Rows.Count - 1
            If dtTKBLopDuocDK.Rows(ii)("ID_lop_tc") = ID_lop_tc Then
                thuDK = dtTKBLopDuocDK.Rows(ii)("thu")
                tietDK = dtTKBLopDuocDK.Rows(ii)("tiet")
                ngayBDDK = dtTKBLopDuocDK.Rows(ii)("Tu_ngay")
                ngayKTDK = dtTKBLopDuocDK.Rows(ii)("Den_ngay")
                SotietDK = dtTKBLopDuocDK.Rows(ii)("So_tiet")
                For ij As Integer = 0 To dtTKBLopDaDK.Rows.Count - 1
                    If dtTKBLopDaDK.Rows(ij)("ID_lop_tc") <> ID_lop_tc Then
                        thuDa = dtTKBLopDaDK.Rows(ij)("thu")
                        tietDa = dtTKBLopDaDK.Rows(ij)("tiet")
                        ngayBDDa = dtTKBLopDaDK.Rows(ij)("Tu_ngay")
                        ngayKTDa = dtTKBLopDaDK.Rows(ij)("Den_ngay")
                        SotietDa = dtTKBLopDaDK.Rows(ij)("So_tiet")
                        ' Rows with a negative thu are never treated as clashing.
                        If thuDK = thuDa And thuDK >= 0 And thuDa >= 0 Then
                            ' Periods occupy tiet through tiet + So_tiet - 1. For example, tietDK
                            ' 2 with SotietDK 3 covers 2 to 4, and tietDa 4 with SotietDa 2 covers
                            ' 4 to 5. Then 4 >= 2 and 4 <= 4, so they overlap.
                            If (tietDK >= tietDa And tietDK <= tietDa + SotietDa - 1) Or (tietDa >= tietDK And tietDa <= tietDK + SotietDK - 1) Then
                                ' Date ranges are inclusive at both ends. They overlap when either
                                ' range's start or end lies inside the other range.
                                If (ngayBDDK >= ngayBDDa And ngayBDDK <= ngayKTDa) Or (ngayKTDK >= ngayBDDa And ngayKTDK <= ngayKTDa) Or (ngayBDDa >= ngayBDDK And ngayBDDa <= ngayKTDK) Or (ngayKTDa >= ngayBDDK And ngayKTDa <= ngayKTDK) Then
                                    Return False
                                End If
                            End If
                        End If
                    End If
                Next
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Adds the display columns Ten_lop_tc and Thoi_gian to dtLop in place, so each call needs a
    ''' table that lacks these columns. DataTable.Columns.Add throws on a duplicate name. dtTKB is
    ''' only read.
    ''' </summary>
    Private Sub UpDateThoiGian(ByVal dtLop As DataTable, ByVal dtTKB As DataTable)
        Dim thoi_gian As String = ""
        dtLop.Columns.Add("Ten_lop_tc", GetType(String))
        dtLop.Columns.Add("Thoi_gian", GetType(String))
        For iLop As Integer = 0 To dtLop.Rows.Count - 1
            ' An ID_lop_lt of 0 gives "Ky_hieu_lop_tc.STT_lop_LT", for example "ABC.2_LT". Any
            ' other value gives "ABC.2_TH." followed by STT_lop_lt.
            If dtLop.Rows(iLop)("ID_lop_lt") = 0 Then
                dtLop.Rows(iLop)("Ten_lop_tc") = (dtLop.Rows(iLop)("Ky_hieu_lop_tc") + "." + dtLop.Rows(iLop)("STT_lop").ToString + "_LT")
            Else
                dtLop.Rows(iLop)("Ten_lop_tc") = (dtLop.Rows(iLop)("Ky_hieu_lop_tc") + "." + dtLop.Rows(iLop)("STT_lop").ToString + "_TH" + "." + dtLop.Rows(iLop)("STT_lop_lt").ToString)
            End If
            thoi_gian = ""
            For ikt As Integer = 0 To dtTKB.Rows.Count - 1
                If dtLop.Rows(iLop)("ID_lop_tc") = dtTKB.Rows(ikt)("ID_lop_tc") Then
                    ' Timetable rows with a negative tiet are left out of the text.
                    If dtTKB.Rows(ikt)("tiet") >= 0 Then
                        ' The date range is taken from the first matching row only and written
                        ' once as a bold-italic HTML header.
                        If thoi_gian = "" Then
                            thoi_gian = "<b><i>" & Format(dtTKB.Rows(ikt)("Tu_ngay"), "dd/MM/yy").ToString & "-" & Format(dtTKB.Rows(ikt)("Den_ngay"), "dd/MM/yy").ToString & "</b></i><br>"
                        End If
                        If dtTKB.Rows(ikt)("thu") <= 7 Then
                            ' thu is shown as thu + 2, and the periods as tiet + 1 through tiet +
                            ' So_tiet. For example, thu 3, tiet 0 and So_tiet 3 give "Thứ
                            ' 5(T1-3)". Values of thu above 7 take the Chủ nhật branch.
                            thoi_gian &= "Thứ " & (dtTKB.Rows(ikt)("thu") + 2).ToString & "(T" & (dtTKB.Rows(ikt)("tiet") + 1).ToString & "-" & (dtTKB.Rows(ikt)("tiet") + dtTKB.Rows(ikt)("So_tiet")).ToString & ")<br>"
                        Else
                            thoi_gian &= "Chủ nhật(T" & (dtTKB.Rows(ikt)("tiet") + 1).ToString & "-" & (dtTKB.Rows(ikt)("tiet") + dtTKB.Rows(ikt)("So_tiet")).ToString & ")<br>"
                        End If
                    End If
                End If
            Next
            dtLop.Rows(iLop)("Thoi_gian") = thoi_gian
        Next
    End Sub

    ''' <summary>
    ''' Fills the ID_he combo from svHe, then the semester and year combos. Loader is raised last,
    ''' so the selection events fired while filling do not query the database.
    ''' </summary>
    Private Sub frmTool2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim objBLL As New DanhMuc_BLL
            Dim dt As New DataTable
            Dim sql As String

            sql = "SELECT ID_he,Ten_he FROM svHe"

            dt = objBLL.DanhMuc_Load(sql)
            FillCombo(cmbID_he, dt)

            FillComboHocky(cmbHoc_ky)
            FillComboNamhoc(cmbNam_hoc)
            Loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
End Namespace
