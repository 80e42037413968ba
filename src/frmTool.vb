Namespace GarviLin.Catalogue
''' <summary>
''' Lists the rows matching the chosen cmbID_nganh, cmbID_dt, cmbKhoa_hoc and cmbID_lop in
''' DataGridView1, and shows the svMonKhongHoc rows in DataGridView2. Checked rows in either grid
''' are inserted into or deleted from svMonKhongHoc for the current cmbID_dt and cmbID_mon.
''' </summary>
Public Class frmTool
    ''' <summary>
    ''' A single clsDanh_muc instance serves every load, insert and delete in the form.
    ''' </summary>
    Dim cls As New clsDanh_muc
    Private Sub frmTool_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Every CatalogueLoad call in this form passes its query as a derived table aliased
            ' "a", followed by three empty strings.
            Dim dt As DataTable = cls.CatalogueLoad("(select ID_nganh,Ten_nganh from svNganh) a", "", "", "")

            mdlCommon.FillCombo(cmbID_nganh, dt)
            ' Starts cmbID_dt with every distinct id_dt and chuyen_nganh pair.
            ' cmbID_nganh_SelectedIndexChanged later replaces this list with a narrower one.
            Dim Sql As String = "(select distinct id_dt,chuyen_nganh from svchuongtrinhdaotao a inner join svchuyennganh b on a.id_chuyen_nganh=b.id_chuyen_nganh) a"
            dt = cls.CatalogueLoad(Sql, "", "", "")
            mdlCommon.FillCombo(cmbID_dt, dt)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub
    ''' <summary>
    ''' Shared by cmbID_dt and cmbKhoa_hoc, so changing either one rebuilds both cmbID_mon and
    ''' cmbID_lop.
    ''' </summary>
    Private Sub cmb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_dt.SelectedIndexChanged, cmbKhoa_hoc.SelectedIndexChanged
        Try
            ' Leaves early while cmbID_dt is blank, so nothing is queried before it has a
            ' selection.
            If cmbID_dt.Text.Trim = "" Then Exit Sub
            ' "1=1" lets each optional filter below begin with " and", whichever filters end up
            ' applied.
            Dim Sql As String = "(select distinct a.id_mon,Ten_mon from svchuongtrinhdaotaochitiet a inner join svmonhoc b on a.id_mon=b.id_mon inner join svchuongtrinhdaotao c on a.id_dt=c.id_dt " _
                & " Where 1=1 "
            ' A SelectedValue of zero or less adds no id_dt filter, so subjects from all
            ' programmes are listed.
            If cmbID_dt.SelectedValue > 0 Then
                Sql &= " and a.id_dt=" & cmbID_dt.SelectedValue
            End If

            If cmbKhoa_hoc.Text <> "" Then
                ' Val keeps only the leading number. For example, "2019x" gives 2019, and text
                ' with no leading digits gives 0, which filters on khoa_hoc=0.
                Sql &= " and c.khoa_hoc=" & Val(cmbKhoa_hoc.Text)
            End If

            Sql &= ") a"
            Dim dt As DataTable = cls.CatalogueLoad(Sql, "", "", "")
            mdlCommon.FillCombo(cmbID_mon, dt)

            ' The class list depends only on ID_dt; cmbKhoa_hoc does not narrow it.
            Sql = "SELECT ID_lop,Ten_lop FROM SVLop WHERE ID_dt=" & cmbID_dt.SelectedValue

            dt = cls.CatalogueLoad("(" & Sql & ") a", "", "", "")
            mdlCommon.FillCombo(cmbID_lop, dt)

        Catch ex As Exception

        End Try
    End Sub
   
    Private Sub btnLoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoc.Click
        Try


            ' Selects rows in the chosen class that also appear, through svDanhSach, in some class
            ' whose chuyen nganh belongs to the chosen ID_nganh. TxtLop.Text is inserted inside
            ' that innermost WHERE clause, so an empty box adds nothing.
            Dim Sql As String = "SELECT a.id_sv,a.ma_sv,a.ho_ten,c.ten_lop" _
                                & " FROM svHoSoSinhVien a inner join svDanhSach b on a.id_sv=b.id_sv inner join svlop c on c.id_lop=b.id_lop" _
                                & " WHERE c.ID_lop =" & cmbID_lop.SelectedValue _
                                & " AND a.ID_SV IN (SELECT ID_SV FROM svDanhSach WHERE ID_lop IN (SELECT ID_lop FROM svLop WHERE ID_chuyen_nganh in (SELECT ID_chuyen_nganh FROM svChuyenNganh WHERE ID_nganh=" & cmbID_nganh.SelectedValue & " " & TxtLop.Text & ")))"

            ''----Load datasouce loc được vào Grid lên Grid----------------
            Dim dt As DataTable = cls.CatalogueLoad("(" & Sql & ")a", "", "", "")
            ' Later lookups use "chon" in lowercase. This still finds "Chon" because
            ' DataColumnCollection falls back to a case-insensitive match.
            dt.Columns.Add("Chon", GetType(Boolean))
            ' Each row is set to False explicitly, because CBool on a DBNull cell would throw in
            ' btnGan_Click.
            For i As Integer = 0 To dt.Rows.Count - 1
                dt.Rows(i).Item("chon") = False
            Next
            ' Binds DefaultView, which btnGan_Click and OptionAll1_CheckedChanged cast back to a
            ' DataView.
            DataGridView1.DataSource = dt.DefaultView
            lblTong1.Text = dt.Rows.Count

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)

        End Try

    End Sub

    Private Sub btnGan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGan.Click
        Try
            ' The cast only works after btnLoc_Click has bound a DataView. Before that, dtv is
            ' Nothing and the outer Catch receives the error.
            Dim dtv As DataView = DataGridView1.DataSource
            Dim loi As String = ""

            ' Each insert runs in its own Try, so one failing row does not stop the rest. All
            ' failure messages are collected and shown together; the success text appears only if
            ' no row failed.
            For i As Integer = 0 To dtv.Count - 1

                If CBool(dtv(i).Item("chon")) Then
                    Try

                        ' ID_dt and id_mon come from the combos at click time, not from the grid
                        ' row.
                        cls.CatalogueInsert("svMonKhongHoc", "ID_sv", dtv(i).Item("id_sv"), "ID_dt", cmbID_dt.SelectedValue, "id_mon", cmbID_mon.SelectedValue)
                    Catch ex As Exception
                        loi &= ex.Message & vbCrLf
                    End Try
                End If
            Next
            If loi = "" Then
                Thongbao("Cập nhật thành công", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao(loi, MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnXoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXoa.Click
        Try
            ' Works on DataGridView2, which is filled by LoadMonKhongHoc and has the same "chon"
            ' column.
            Dim dtv As DataView = DataGridView2.DataSource
            Dim loi As String = ""
           
            For i As Integer = 0 To dtv.Count - 1
                If CBool(dtv(i).Item("chon")) Then
                    Try
                        ' Matches each row by its own id_sv but by the combo values for ID_dt and
                        ' id_mon, not the row's stored values.
                        cls.CatalogueDelete_Options("svMonKhongHoc", "ID_sv", dtv(i).Item("id_sv"), "ID_dt", cmbID_dt.SelectedValue, "id_mon", cmbID_mon.SelectedValue, "", "", "", "", "", "", "", "")
                    Catch ex As Exception
                        loi &= ex.Message & vbCrLf
                    End Try
                End If
            Next
            If loi = "" Then
                Thongbao("Cập nhật thành công", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao(loi, MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub OptionAll1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionAll1.CheckedChanged, OptionAll2.CheckedChanged
        Dim dtv1 As DataView = DataGridView1.DataSource
        ' One handler serves both controls; sender picks the grid, and every row in that view
        ' takes the control's Checked state.
        If sender Is OptionAll1 AndAlso dtv1 IsNot Nothing AndAlso dtv1.Count > 0 Then
            For i As Int32 = 0 To dtv1.Count - 1
                dtv1.AllowEdit = True
                dtv1(i).Item("chon") = OptionAll1.Checked
            Next
            DataGridView1.DataSource = dtv1
        End If
        Dim dtv2 As DataView = DataGridView2.DataSource
        If sender Is OptionAll2 AndAlso dtv2 IsNot Nothing AndAlso dtv2.Count > 0 Then
            dtv2.AllowEdit = True
            For i As Int32 = 0 To dtv2.Count - 1


                dtv2(i).Item("chon") = OptionAll2.Checked


            Next
            DataGridView2.DataSource = dtv2
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds DataGridView2 from svMonKhongHoc using the same "1=1" pattern as
    ''' cmb_SelectedIndexChanged. It is called when cmbID_mon or Option3 changes.
    ''' </summary>
    Private Sub LoadMonKhongHoc()

        Try

            Dim dt As New DataTable


            Dim Sql As String = "select * from svMonKhongHoc" _
                           & " where 1=1"
            If cmbID_dt.SelectedValue > 0 Then
                Sql &= " and id_dt=" & cmbID_dt.SelectedValue
            End If
            ' The test is on Text, but the filter value is SelectedValue.
            If cmbID_mon.Text <> "" Then
                Sql &= " and id_mon=" & cmbID_mon.SelectedValue
            End If
            ' When Option3 is checked, rows are limited to the same id_sv set that btnLoc_Click
            ' lists, including the TxtLop.Text fragment.
            If Option3.Checked Then
                Sql &= " AND id_sv IN(SELECT a.id_sv" _
                                & " FROM svHoSoSinhVien a inner join svDanhSach b on a.id_sv=b.id_sv inner join svlop c on c.id_lop=b.id_lop" _
                                & " WHERE c.ID_lop =" & cmbID_lop.SelectedValue _
                                & " AND a.ID_SV IN (SELECT ID_SV FROM svDanhSach WHERE ID_lop IN (SELECT ID_lop FROM svLop WHERE ID_chuyen_nganh in (SELECT ID_chuyen_nganh FROM svChuyenNganh WHERE ID_nganh=" & cmbID_nganh.SelectedValue & " " & TxtLop.Text & "))))"
            End If
           
          
            dt = cls.CatalogueLoad("(" & Sql & ")a", "", "", "")
            ' Adds "Chon" set to False for the same reason as in btnLoc_Click, since btnXoa_Click
            ' applies CBool to it.
            dt.Columns.Add("Chon", GetType(Boolean))
            For i As Integer = 0 To dt.Rows.Count - 1
                dt.Rows(i).Item("chon") = False
            Next
            DataGridView2.DataSource = dt.DefaultView
            lblTong2.Text = dt.Rows.Count

        Catch ex As Exception

        End Try

    End Sub
 
    Private Sub cmbID_mon_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_mon.SelectedIndexChanged
        LoadMonKhongHoc()
    End Sub

    Private Sub cmbID_nganh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_nganh.SelectedIndexChanged
        Try
            If cmbID_nganh.Text = "" Then Exit Sub
            ' Narrows cmbID_dt to the programmes whose chuyen nganh has the selected id_nganh.
            Dim Sql As String = "(select distinct id_dt,chuyen_nganh from svchuongtrinhdaotao a inner join svchuyennganh b on a.id_chuyen_nganh=b.id_chuyen_nganh" _
                 & " where id_nganh= " & cmbID_nganh.SelectedValue & ") a"
            Dim dt As DataTable = cls.CatalogueLoad(Sql, "", "", "")
            mdlCommon.FillCombo(cmbID_dt, dt)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Option3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option3.CheckedChanged
        LoadMonKhongHoc()
    End Sub
End Class
End Namespace
