''' <summary>Districts and communes, and the province form frmDMTinh that they open and the menu opens.</summary>
Public Class PlacesTests
    Inherits UITest

    ''' <summary>
    ''' Seeds two provinces, three districts ('001' and '002' under '01', '760' under '79') and one
    ''' commune under each district. The counts asserted below come from these rows, for example
    ''' three districts in all.
    ''' </summary>
    Public Sub New()
        UDB.Execute("INSERT INTO svTinh VALUES ('01', 'Hà Nội'), ('79', 'TP Hồ Chí Minh');
                     INSERT INTO svHuyen (ID_huyen, Ten_huyen, ID_tinh) VALUES ('001', 'Ba Đình', '01'), ('002', 'Hoàn Kiếm', '01'), ('760', 'Quận 1', '79');
                     INSERT INTO svXa (ID_xa, Ten_xa, ID_huyen) VALUES ('00001', 'Phúc Xá', '001'), ('00037', 'Phúc Tân', '002'), ('26734', 'Bến Nghé', '760')")
    End Sub

    <Fact>
    Public Sub Huyen_filters_by_province_and_Delete_clears_the_filter()
        ' Filtering on province '79' leaves only district '760'. Then Delete, pressed while the
        ' province combo is the active control, must clear that combo to index -1 and bring the
        ' grid back to all three seeded districts.
        OnUI(Sub()
                 Dim frm = Open(Of frmDMHuyen)("Danh mục huyện")
                 frm.cmbID_tinh.SelectedValue = "79"
                 ' DoEvents lets the queued handlers that refill the grid run before the grid is
                 ' read.
                 Application.DoEvents()
                 Assert.Equal({"760"}, Column(frm.DataGridViewDM, "ID_huyen"))
                 frm.ActiveControl = frm.cmbID_tinh
                 Invoke(frm, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                 Assert.Equal(-1, frm.cmbID_tinh.SelectedIndex)
                 Assert.Equal(3, frm.DataGridViewDM.Rows.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub Huyen_puts_the_chosen_provinces_code_into_the_code_box_when_adding()
        ' In add mode, choosing parent province '79' must copy its code into txtMa, so the new
        ' district's code box starts from the province code.
        OnUI(Sub()
                 Dim frm = Open(Of frmDMHuyen)("Danh mục huyện")
                 frm.cmdAdd.PerformClick()
                 frm.cmbParentsID.SelectedValue = "79"
                 Assert.Equal("79", frm.txtMa.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub Huyen_edit_after_a_filter_change_in_entry_mode_updates_the_row()
        ' Changing the province filter after Add must not leave the form adding. The edit of row
        ' '002' has to be saved as an update, so the name changes and the table still has three
        ' districts, not four.
        OnUI(Sub()
                 Dim frm = Open(Of frmDMHuyen)("Danh mục huyện")
                 frm.cmdAdd.PerformClick()
                 frm.cmbID_tinh.SelectedValue = "01"
                 SelectRow(frm.DataGridViewDM, "ID_huyen", "002")
                 frm.cmdEdit.PerformClick()
                 frm.txtTen.Text = "Q. Hoàn Kiếm"
                 frm.cmdSave.PerformClick()
             End Sub)
        Assert.Equal("Q. Hoàn Kiếm", Scalar("SELECT Ten_huyen FROM svHuyen WHERE ID_huyen = '002'"))
        Assert.Equal(3L, Scalar("SELECT count(*) FROM svHuyen"))
    End Sub

    <Fact>
    Public Sub Huyen_edit_of_a_code_renames_the_key()
        ' Renaming key '002' to '003' must also move commune '00037', which pointed at '002', and
        ' leave no district under the old key.
        OnUI(Sub()
                 Dim frm = Open(Of frmDMHuyen)("Danh mục huyện")
                 SelectRow(frm.DataGridViewDM, "ID_huyen", "002")
                 frm.cmdEdit.PerformClick()
                 frm.txtMa.Text = "003"
                 frm.cmdSave.PerformClick()
             End Sub)
        Assert.Equal("003", Scalar("SELECT ID_huyen FROM svXa WHERE ID_xa = '00037'"))
        Assert.Equal(0L, Scalar("SELECT count(*) FROM svHuyen WHERE ID_huyen = '002'"))
    End Sub

    <Fact>
    Public Sub Xa_province_filter_narrows_the_district_filter_which_narrows_the_list()
        ' Province '79' narrows the district combo to its single district and the list to its
        ' single commune '26734'. Province '01' followed by district '002' then leaves only
        ' commune '00037', so the district filter applies inside the province filter.
        OnUI(Sub()
                 Dim frm = Open(Of frmDMXa)("Danh mục xã")
                 frm.cmbID_tinh.SelectedValue = "79"
                 Application.DoEvents()
                 Assert.Equal({"Quận 1"}, Texts(frm.cmbID_huyen))
                 Assert.Equal({"26734"}, Column(frm.DataGridViewDM, "ID_xa"))
                 frm.cmbID_tinh.SelectedValue = "01"
                 frm.cmbID_huyen.SelectedValue = "002"
                 Application.DoEvents()
                 Assert.Equal({"00037"}, Column(frm.DataGridViewDM, "ID_xa"))
             End Sub)
    End Sub

    <Fact>
    Public Sub Xa_puts_the_chosen_districts_code_into_the_code_box_and_Delete_clears_a_combo()
        ' The same code-copy rule one level down: district '760' fills txtMa. Delete on the
        ' focused parent combo then clears its selection to -1.
        OnUI(Sub()
                 Dim frm = Open(Of frmDMXa)("Danh mục xã")
                 frm.cmdAdd.PerformClick()
                 frm.cmbParentsID.SelectedValue = "760"
                 Assert.Equal("760", frm.txtMa.Text)
                 frm.ActiveControl = frm.cmbParentsID
                 Invoke(frm, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                 Assert.Equal(-1, frm.cmbParentsID.SelectedIndex)
             End Sub)
    End Sub

    ''' <summary>A double click on the parent combo in entry mode opens frmDMTinh; the province added there is in the combos afterwards, and the dialog opens again.</summary>
    <Theory>
    <InlineData("Danh mục huyện")>
    <InlineData("Danh mục xã")>
    Public Sub The_parent_combo_opens_frmDMTinh_whose_new_province_appears_after_it_closes(ByVal menu As String)
        ' Each pass adds one province through the dialog and checks that it reached the province
        ' filter combo. The second pass shows that the double click opens the dialog again after
        ' the first one has closed. The WhenShown handler is registered before the double click
        ' that shows the dialog.
        OnUI(Sub()
                 Dim frm As Form = Open(menu)
                 Click(frm, "cmdAdd")
                 For Each code As String In {"48", "92"}
                     WhenShown(Of frmDMTinh)(Sub(tinh)
                                                  tinh.cmdAdd.PerformClick()
                                                  Fill(tinh, "txtMa", code, "txtTen", "Tỉnh " & code)
                                                  tinh.cmdSave.PerformClick()
                                                  tinh.cmdClose.PerformClick()
                                              End Sub)
                     ' This is a left-button mouse event with a click count of 2, raised directly
                     ' on the parent combo.
                     Invoke(CType(Item(frm, "cmbParentsID"), Control), "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
                     Assert.Contains("Tỉnh " & code, Texts(CType(Item(frm, "cmbID_tinh"), ComboBox)))
                 Next
                 ' Only the district form's parent combo lists provinces; on the commune form it
                 ' lists districts, as '760' shows. So only the district form is checked here.
                 If menu = "Danh mục huyện" Then Assert.Contains("Tỉnh 92", Texts(CType(Item(frm, "cmbParentsID"), ComboBox)))
             End Sub)
        ' Both provinces entered in the two passes reach the table, so the count is 2.
        Assert.Equal(2L, Scalar("SELECT count(*) FROM svTinh WHERE ID_tinh IN ('48', '92')"))
    End Sub

    <Fact>
    Public Sub Tinh_edit_of_a_code_renames_the_key_and_its_districts_follow()
        ' Renaming province '79' to '80' must rewrite the province key. District '760', the only
        ' district under '79', must follow to '80'.
        OnUI(Sub()
                 Dim frm = Open(Of frmDMTinh)("Danh mục tỉnh")
                 SelectRow(frm.DataGridViewDM, "ID_tinh", "79")
                 frm.cmdEdit.PerformClick()
                 frm.txtMa.Text = "80"
                 frm.cmdSave.PerformClick()
             End Sub)
        Assert.Equal({"01,Hà Nội", "80,TP Hồ Chí Minh"}, Rows("SELECT * FROM svTinh ORDER BY ID_tinh"))
        Assert.Equal("80", Scalar("SELECT ID_tinh FROM svHuyen WHERE ID_huyen = '760'"))
    End Sub
End Class
