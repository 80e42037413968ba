Imports GarviLin.Machine
Namespace GarviLin.BLL.Business
    ''' <summary>Reads of the screens that run their own SELECT.</summary>
    Public Class DanhMuc_BLL
        Public Function DanhMuc_Load(ByVal sql As String) As DataTable
            Return UDB.SelectTable(sql)
        End Function

        Public Function LoadDanhMuc(ByVal sql As String) As DataTable
            Return UDB.SelectTable(sql)
        End Function
    End Class
End Namespace
