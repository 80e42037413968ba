Namespace GarviLin.Entity.Entity
    ''' <summary>Where a student studies: programme, training system, faculty, field, major and cohort.</summary>
    Public Class ThongTinSinhVien
        Public Property ID_dt As Integer
        Public Property ID_he As Integer
        Public Property ID_khoa As Integer
        Public Property ID_nganh As Integer
        Public Property ID_chuyen_nganh As Integer
        Public Property Khoa_hoc As Integer
    End Class
End Namespace
