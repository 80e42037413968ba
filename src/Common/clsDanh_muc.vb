Imports GarviLin.Catalogue
Imports GarviLin.Machine
Namespace GarviLin.BLL
    ''' <summary>
    ''' Reads and writes of the catalogue screens. Fields come as field/value pairs; a pair whose
    ''' field name is "" is skipped. Values go to the database as parameters; the SQL a caller
    ''' passes in runs as given.
    ''' </summary>
    Public Class clsDanh_muc
        ''' <summary>The rows of a table (or a derived table), filtered and ordered when those fields are given.</summary>
        Public Function CatalogueLoad(ByVal table As String, ByVal whereField As String, ByVal whereValue As Object, ByVal orderField As String) As DataTable
            Dim values As New List(Of Object)
            Dim sql As String = "SELECT * FROM " & table & Where({whereField, whereValue}, values)
            If orderField <> "" Then sql &= " ORDER BY " & orderField
            Return UDB.SelectTable(sql, values.ToArray())
        End Function

        ''' <summary>The rows of the caller's SELECT.</summary>
        Public Function CatalogueLoad_STR(ByVal sql As String) As DataTable
            Return UDB.SelectTable(sql)
        End Function

        Public Function LoadDanhMuc(ByVal sql As String) As DataTable
            Return UDB.SelectTable(sql)
        End Function

        Public Function CatalogueLoadSQL(ByVal sql As String) As DataTable
            Return UDB.SelectTable(sql)
        End Function

        ''' <summary>
        ''' The rows of table1 joined to table2 on table1.field1 = table2.field2, with the columns of
        ''' both, filtered on table1's whereField and ordered when those are given.
        ''' </summary>
        Public Function Catalogue2TableLoad(ByVal table1 As String, ByVal field1 As String, ByVal table2 As String, ByVal field2 As String, ByVal whereField As String, ByVal whereValue As Object, ByVal orderField As String) As DataTable
            Dim values As New List(Of Object)
            Dim sql As String = "SELECT a.*, b.* FROM " & table1 & " a INNER JOIN " & table2 & " b ON a." & field1 & " = b." & field2 & Where({If(whereField = "", "", "a." & whereField), whereValue}, values)
            If orderField <> "" Then sql &= " ORDER BY " & orderField
            Return UDB.SelectTable(sql, values.ToArray())
        End Function

        ''' <summary>The largest value of the field, 0 when the table is empty.</summary>
        Public Function CataloguegetMaxID(ByVal table As String, ByVal field As String) As Integer
            Dim max As Object = UDB.SelectTable("SELECT MAX(" & field & ") FROM " & table).Rows(0)(0)
            Return If(IsDBNull(max), 0, CInt(max))
        End Function

        ''' <summary>True when a row has field = value.</summary>
        Public Function CheckExist_Ma(ByVal table As String, ByVal field As String, ByVal value As Object) As Boolean
            Return Exists(table, field, value)
        End Function

        ''' <summary>True when the table holds a row with field = value, i.e. the row it points at is in use.</summary>
        Public Function CheckExistDelete(ByVal table As String, ByVal field As String, ByVal value As Object) As Boolean
            Return Exists(table, field, value)
        End Function

        Public Function CheckExist(ByVal table As String, ByVal field1 As String, ByVal value1 As Object, ByVal field2 As String, ByVal value2 As Object) As Boolean
            Return Exists(table, field1, value1, field2, value2)
        End Function

        ''' <summary>True when a row matches every pair with a field name (7 pairs).</summary>
        Public Function CheckExist_Options(ByVal table As String, ByVal ParamArray pairs() As Object) As Boolean
            Return Exists(table, pairs)
        End Function

        ''' <summary>True when a row of the training system heValue has field = value.</summary>
        Public Function CheckExist_Ma_TheoHe(ByVal table As String, ByVal field As String, ByVal value As Object, ByVal heField As String, ByVal heValue As Object) As Boolean
            Return Exists(table, field, value, heField, heValue)
        End Function

        ''' <summary>True when a row has the same school year, from and to.</summary>
        Public Function CheckExist_TiengGiangHeSoTiet(ByVal table As String, ByVal fieldNam As String, ByVal valueNam As Object, ByVal fieldTu As String, ByVal valueTu As Object, ByVal fieldDen As String, ByVal valueDen As Object) As Boolean
            Return Exists(table, fieldNam, valueNam, fieldTu, valueTu, fieldDen, valueDen)
        End Function

        ''' <summary>True when a row has the same school year, training system, from and to.</summary>
        Public Function CheckExist_TiengGiangHeSoGiangDay(ByVal table As String, ByVal fieldNam As String, ByVal valueNam As Object, ByVal fieldHe As String, ByVal valueHe As Object, ByVal fieldTu As String, ByVal valueTu As Object, ByVal fieldDen As String, ByVal valueDen As Object) As Boolean
            Return Exists(table, fieldNam, valueNam, fieldHe, valueHe, fieldTu, valueTu, fieldDen, valueDen)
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

        ''' <summary>Inserts the 9 pairs.</summary>
        Public Function CatalogueInsert_Options(ByVal table As String, ByVal ParamArray pairs() As Object) As Boolean
            Return CatalogueInsert(table, pairs)
        End Function

        ''' <summary>Inserts one row of a loop that inserts many.</summary>
        Public Function CatalogueInsert_NhieuLan(ByVal table As String, ByVal ParamArray pairs() As Object) As Boolean
            Return CatalogueInsert(table, pairs)
        End Function

        ''' <summary>Sets the pairs on the row whose keyField = keyValue.</summary>
        Public Function CatalogueUpdate(ByVal table As String, ByVal keyField As String, ByVal keyValue As Object, ByVal ParamArray pairs() As Object) As Boolean
            Dim values As New List(Of Object)
            Dim sets As String = JoinPairs(pairs, values, ", ")
            Return Run("UPDATE " & table & " SET " & sets & Where({keyField, keyValue}, values), values)
        End Function

        ''' <summary>Sets the 9 SET pairs (the last 18 values) on the rows that match the 9 WHERE pairs (the first 18).</summary>
        Public Function CatalogueUpdate_Option(ByVal table As String, ByVal ParamArray pairs() As Object) As Boolean
            Dim values As New List(Of Object)
            Dim sets As String = JoinPairs(pairs.Skip(18).ToArray(), values, ", ")
            Return Run("UPDATE " & table & " SET " & sets & Where(pairs.Take(18).ToArray(), values), values)
        End Function

        ''' <summary>Deletes the row whose keyField = keyValue; True when a row was deleted.</summary>
        Public Function CatalogueDelete(ByVal table As String, ByVal keyField As String, ByVal keyValue As Object) As Boolean
            Dim values As New List(Of Object)
            Return Run("DELETE FROM " & table & Where({keyField, keyValue}, values), values)
        End Function

        ''' <summary>Deletes the rows that match every pair with a field name (7 pairs).</summary>
        Public Function CatalogueDelete_Options(ByVal table As String, ByVal ParamArray pairs() As Object) As Boolean
            Dim values As New List(Of Object)
            Return Run("DELETE FROM " & table & Where(pairs, values), values)
        End Function

        ''' <summary>
        ''' Deletes the row whose idField = idValue unless childTable holds rows with that value:
        ''' then the row is in use, the user is told and nothing is deleted (False). The last
        ''' argument is "" at every call.
        ''' </summary>
        Public Function CatalogueDelete_CheckRelationship(ByVal table As String, ByVal idField As String, ByVal idValue As Object, ByVal childTable As String, ByVal unused As String) As Boolean
            If Exists(childTable, idField, idValue) Then
                Thongbao("Dữ liệu này đang được sử dụng, bạn không thể xóa!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            End If
            Return CatalogueDelete(table, idField, idValue)
        End Function

        ''' <summary>Runs the caller's statement.</summary>
        Public Function CatalogueExcute(ByVal sql As String) As Boolean
            Return Run(sql, New List(Of Object))
        End Function

        Private Function Exists(ByVal table As String, ByVal ParamArray pairs() As Object) As Boolean
            Dim values As New List(Of Object)
            Return UDB.SelectTable("SELECT 1 FROM " & table & Where(pairs, values) & " LIMIT 1", values.ToArray()).Rows.Count > 0
        End Function

        ''' <summary>"field = @pN" for each pair with a field name, joined by the separator; the values go to the list.</summary>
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
