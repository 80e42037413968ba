Imports GarviLin.Catalogue
Imports GarviLin.Machine
Namespace GarviLin.BLL
    ''' <summary>
    ''' Reads and writes of the catalogue screens. Fields come as field/value pairs; a pair whose
    ''' field name is "" is skipped. Values go to the database as parameters.
    ''' </summary>
    Public Class clsDanh_muc
        ''' <summary>The rows of a table (or a derived table), filtered and ordered when those fields are given.</summary>
        Public Function CatalogueLoad(ByVal table As String, ByVal whereField As String, ByVal whereValue As Object, ByVal orderField As String) As DataTable
            Dim values As New List(Of Object)
            Dim sql As String = "SELECT * FROM " & table & Where({whereField, whereValue}, values)
            If orderField <> "" Then sql &= " ORDER BY " & orderField
            Return UDB.SelectTable(sql, values.ToArray())
        End Function

        ''' <summary>True when a row has field = value.</summary>
        Public Function CheckExist_Ma(ByVal table As String, ByVal field As String, ByVal value As Object) As Boolean
            Dim values As New List(Of Object)
            Return UDB.SelectTable("SELECT 1 FROM " & table & Where({field, value}, values), values.ToArray()).Rows.Count > 0
        End Function

        Public Function CatalogueInsert(ByVal table As String, ByVal ParamArray pairs() As Object) As Boolean
            Dim fields As New List(Of String), names As New List(Of String), values As New List(Of Object)
            For i As Integer = 0 To pairs.Length - 2 Step 2
                If CStr(pairs(i)) <> "" Then
                    fields.Add(CStr(pairs(i)))
                    names.Add("@p" & values.Count)
                    values.Add(pairs(i + 1))
                End If
            Next
            Return Run("INSERT INTO " & table & " (" & String.Join(", ", fields) & ") VALUES (" & String.Join(", ", names) & ")", values)
        End Function

        ''' <summary>Sets the pairs on the row whose keyField = keyValue.</summary>
        Public Function CatalogueUpdate(ByVal table As String, ByVal keyField As String, ByVal keyValue As Object, ByVal ParamArray pairs() As Object) As Boolean
            Dim values As New List(Of Object)
            Dim sets As String = JoinPairs(pairs, values, ", ")
            Return Run("UPDATE " & table & " SET " & sets & Where({keyField, keyValue}, values), values)
        End Function

        ''' <summary>Deletes the row whose keyField = keyValue; True when a row was deleted.</summary>
        Public Function CatalogueDelete(ByVal table As String, ByVal keyField As String, ByVal keyValue As Object) As Boolean
            Dim values As New List(Of Object)
            Return Run("DELETE FROM " & table & Where({keyField, keyValue}, values), values)
        End Function

        ''' <summary>"field1 = @pN" for each pair with a field name, joined by the separator; the values go to the list.</summary>
        Private Function JoinPairs(ByVal fieldValues() As Object, ByVal values As List(Of Object), ByVal separator As String) As String
            Dim parts As New List(Of String)
            For i As Integer = 0 To fieldValues.Length - 2 Step 2
                If CStr(fieldValues(i)) <> "" Then
                    parts.Add(CStr(fieldValues(i)) & " = @p" & values.Count)
                    values.Add(fieldValues(i + 1))
                End If
            Next
            Return String.Join(separator, parts)
        End Function

        ''' <summary>" WHERE ..." of the pairs with a field name, or "" when there is none.</summary>
        Private Function Where(ByVal fieldValues() As Object, ByVal values As List(Of Object)) As String
            Dim conditions As String = JoinPairs(fieldValues, values, " AND ")
            Return If(conditions = "", "", " WHERE " & conditions)
        End Function

        ''' <summary>Runs a write; when the database refuses it the user is told and the result is False.</summary>
        Private Function Run(ByVal sql As String, ByVal values As List(Of Object)) As Boolean
            Try
                Return UDB.Execute(sql, values.ToArray()) > 0
            Catch ex As Npgsql.PostgresException
                Thongbao(ex.MessageText, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            End Try
        End Function
    End Class
End Namespace
