Namespace GarviLin.Entity.Entity
    ''' <summary>The signed-in user, a row of htUsers.</summary>
    Public Class Users
        Public Property UserID As Integer
        Public Property UserName As String = ""
    End Class
End Namespace
