Namespace GarviLin.Catalogue
    ''' <summary>A combo item: its value (as given, so an Integer stays an Integer) and its text.</summary>
    Public Class cboData
        Public ReadOnly Property GetValue As Object
        Public ReadOnly Property GetText As String

        Public Sub New(ByVal value As Object, ByVal text As String)
            GetValue = value
            GetText = text
        End Sub
    End Class
End Namespace
