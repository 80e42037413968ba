Imports System.Drawing.ContentAlignment
Imports GarviLin.BLL
Namespace GarviLin.Catalogue
Public Class frmTool1
    Dim cls As New clsDanh_muc
    ''' <summary>
    ''' On load, fills all four combo boxes from unfiltered queries; the cmbID_nganh and cmbID_cn
    ''' change handlers later narrow cmbID_cn and both class lists.
    ''' </summary>
    Private Sub frmTool_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim sqlstr, sqlstr1 As String
            Dim dt, dt1, dt2, dt3 As DataTable
            '' Nganh
            dt = cls.CatalogueLoad("(select ID_nganh,Ten_nganh from svNganh) a", "", "", "")
            FillCombo(cmbID_nganh, dt)

            '' Lop
            sqlstr = "(select id_lop, ten_lop from svLop where lop_chuyen_nganh=1) a"
            ' The same query runs twice so that cmbID_lop1 and cmbID_lop each receive their own
            ' DataTable instance.
            dt2 = cls.CatalogueLoad(sqlstr, "", "", "")
            dt3 = cls.CatalogueLoad(sqlstr, "", "", "")

            FillCombo(cmbID_lop1, dt2)
            FillCombo(cmbID_lop, dt3)

            ''Chuyen Nganh
            sqlstr1 = "(select id_chuyen_nganh, chuyen_nganh from svchuyennganh) a"
            dt1 = cls.CatalogueLoad(sqlstr1, "", "", "")
            FillCombo(cmbID_cn, dt1)
        Catch ex As Exception
            ' A failure only shows a message, and combo boxes filled before the failing query keep
            ' their data.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    ''' <summary>
    ''' Lists the students enrolled in the cmbID_lop class whose svLop row belongs to a chuyen_nganh
    ''' of the chosen nganh, with an added unchecked "Chon" column.
    ''' </summary>
    Private Sub btnLoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoc.Click
        Try
            Dim sqlstr As String
            Dim dt As DataTable
            'lay danh sach sv theo khoa
            sqlstr = "SELECT a.id_sv,a.ma_sv,a.ho_ten,c.ten_lop,c.id_lop FROM svHoSoSinhVien a inner join svDanhSach b on a.id_sv=b.id_sv inner join svlop c on c.id_lop=b.id_lop" & _
                     " WHERE c.ID_lop =" & cmbID_lop.SelectedValue & _
                     " AND a.ID_SV IN (SELECT ID_SV FROM svDanhSach WHERE ID_lop IN (SELECT ID_lop FROM svLop WHERE ID_chuyen_nganh in (SELECT ID_chuyen_nganh FROM svChuyenNganh WHERE ID_nganh=" & cmbID_nganh.SelectedValue & " " & TxtLop.Text & ")))"
            ' TxtLop.Text lands inside the innermost WHERE, so it must be empty or a complete
            ' condition such as " AND ..."; an empty combo selection makes the SQL invalid, and
            ' that error is shown through Thongbao.
            dt = cls.CatalogueLoad("(" & sqlstr & ")a", "", "", "")
            ' Column lookups by "chon" elsewhere still find "Chon", because DataTable column names
            ' match case-insensitively.
            dt.Columns.Add("Chon", GetType(Boolean))
            'Set check value cho tất cả các dòng là FALSE
            Dim i As Integer
            ' A new Boolean column starts as DBNull; setting False lets btnGan_Click test the
            ' value with If without a conversion error.
            For i = 0 To dt.Rows.Count - 1
                dt.Rows(i).Item("chon") = False
            Next
            ' The grid is bound to DefaultView, so the other handlers can cast DataSource back to
            ' a DataView.
            DataGridView1.DataSource = dt.DefaultView
            lblTong1.Text = dt.Rows.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub btnGan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGan.Click
        ' If the grid has not been loaded yet, dv is Nothing and the empty outer Catch ends the
        ' click with no message.
        Try
            Dim i As Integer
            Dim loi As String = ""
            Dim dv As DataView
            ' Tạo dataview chứa giá trị của datagridview nguồn
            dv = CType(DataGridView1.DataSource, DataView)
            For i = 0 To dv.Count - 1
                ' Kiểm tra isCheck
                If dv(i)("chon") Then
                    Try
                        ' Passes the row's current id_lop and id_sv and sets id_lop to the class
                        ' chosen in cmbID_lop1.
                        cls.CatalogueUpdate_Option("svDanhSach", "id_lop", dv(i)("id_lop"), _
                              "id_sv", dv(i)("id_sv"), "", "", "", "", "", "", "", "", "", "", "", "", "", "", "id_lop", cmbID_lop1.SelectedValue, _
                              "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "")
                    Catch ex As Exception
                        ' Each failed row adds one line to loi and the loop continues; the success
                        ' message appears only when no row failed.
                        loi &= ex.Message & vbCrLf
                    End Try
                End If
            Next
            If loi = "" Then
                mdlMsg.Thongbao("Cập nhật thành công", MsgBoxStyle.OkOnly, "Thông báo", MiddleCenter)
            Else
                mdlMsg.Thongbao(loi, MsgBoxStyle.OkOnly, "Thông báo", MiddleCenter)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Serves both select-all controls: sender picks the grid, and every row's "chon" takes that
    ''' control's Checked value, so unchecking clears them all.
    ''' </summary>
    Private Sub OptionAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionAll1.CheckedChanged, OptionAll2.CheckedChanged
        Dim i As Integer
        Dim dv As DataView

        ' Tạo dataview chứa giá trị của datagridview nguồn
        dv = CType(DataGridView1.DataSource, DataView)
        ' DataGridView1 has no source until btnLoc runs, so the Nothing check skips it before
        ' then.
        If sender Is OptionAll1 AndAlso dv IsNot Nothing AndAlso dv.Count > 0 Then
            ' Cho phép thay đổi giá trị của datagridview nguồn
            For i = 0 To dv.Count - 1
                dv.AllowEdit = True
                dv(i)("chon") = OptionAll1.Checked
            Next
            DataGridView1.DataSource = dv
        End If

        ' DataGridView2's source is only set by Loaddanhsachsv.
        dv = CType(DataGridView2.DataSource, DataView)
        If sender Is OptionAll2 AndAlso dv IsNot Nothing AndAlso dv.Count > 0 Then
            ' Cho phép thay đổi giá trị của datagridview nguồn
            dv.AllowEdit = True
            For i = 0 To dv.Count - 1
                dv(i)("chon") = OptionAll2.Checked
            Next
            DataGridView2.DataSource = dv
        End If
    End Sub
    ''' <summary>
    ''' The "1=1" lets the optional class filter always start with " and"; an empty cmbID_lop1 text
    ''' loads every svdanhsach row.
    ''' </summary>
    Private Sub Loaddanhsachsv()
        Try
            Dim dt As New DataTable
            Dim sqlstr As String = "select * from svdanhsach where 1=1"
            If cmbID_lop1.Text <> "" Then
                sqlstr = sqlstr & " and id_lop=" & cmbID_lop1.SelectedValue
            End If
            dt = cls.CatalogueLoad("(" & sqlstr & ")a", "", "", "")
            dt.Columns.Add("Chon", GetType(Boolean))
            'Set check value cho tất cả các dòng là FALSE
            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                dt.Rows(i).Item("chon") = False
            Next
            DataGridView2.DataSource = dt.DefaultView
            ' Errors are swallowed, so a failed load leaves the previous grid contents and count.
            lblTong2.Text = dt.Rows.Count
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Option3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option3.CheckedChanged
        Loaddanhsachsv()
    End Sub

    Private Sub cmbID_lop1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_lop1.SelectedIndexChanged
        Loaddanhsachsv()
    End Sub

    Private Sub cmbID_cn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_cn.SelectedIndexChanged
        ' The index is -1 when nothing is selected, and the class lists are left as they are.
        If cmbID_cn.SelectedIndex >= 0 Then
            Dim sqlstr As String
            Dim dt, dt1 As DataTable
            '' Lop
            sqlstr = "(select id_lop, ten_lop from svLop where lop_chuyen_nganh=1 and id_chuyen_nganh=" & cmbID_cn.SelectedValue & ") a"
            dt = cls.CatalogueLoad(sqlstr, "", "", "")
            dt1 = cls.CatalogueLoad(sqlstr, "", "", "")
            FillCombo(cmbID_lop1, dt)
            FillCombo(cmbID_lop, dt1)
        End If
    End Sub

    Private Sub cmbID_nganh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_nganh.SelectedIndexChanged
        If cmbID_nganh.SelectedIndex >= 0 Then
            Dim sqlstr As String
            Dim dt As DataTable
            ''Chuyen Nganh
            sqlstr = "(select id_chuyen_nganh, chuyen_nganh from svChuyennganh where id_nganh=" & cmbID_nganh.SelectedValue & ") a"
            dt = cls.CatalogueLoad(sqlstr, "", "", "")
            FillCombo(cmbID_cn, dt)

        End If
    End Sub

End Class
End Namespace
