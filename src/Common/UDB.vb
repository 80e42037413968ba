Imports System.Configuration
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Npgsql
Imports NpgsqlTypes
Namespace GarviLin.Machine
    ''' <summary>
    ''' The data layer. It runs SQL text on the PostgreSQL database named by the connection string
    ''' "Catalogue" in the program's config file. New SQL passes its values as @p0, @p1, ... in the
    ''' order of the values given; they are sent as untyped text, so PostgreSQL converts them to the
    ''' column's type as SQL Server did ('True', '1', '12'); Nothing and DBNull are NULL.
    ''' </summary>
    Public Module UDB
        Public Function SelectTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim dt As New DataTable
            Using cn As NpgsqlConnection = Connect(), da As New NpgsqlDataAdapter(NewCommand(cn, sql, values))
                da.Fill(dt)
            End Using
            Return dt
        End Function

        ''' <summary>Runs a statement and returns the number of rows it touched.</summary>
        Public Function Execute(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
            Using cn As NpgsqlConnection = Connect()
                Return NewCommand(cn, sql, values).ExecuteNonQuery()
            End Using
        End Function

        Private Function Connect() As NpgsqlConnection
            Dim cn As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("Catalogue").ConnectionString)
            cn.Open()
            Return cn
        End Function

        Private Function NewCommand(ByVal cn As NpgsqlConnection, ByVal sql As String, ByVal values() As Object) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(ToPostgres(sql), cn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.Add(New NpgsqlParameter("p" & i, NpgsqlDbType.Unknown) With {.Value = AsText(values(i))})
            Next
            Return cmd
        End Function

        Private Function AsText(ByVal value As Object) As Object
            If value Is Nothing OrElse IsDBNull(value) Then Return DBNull.Value
            If TypeOf value Is Boolean Then Return If(CBool(value), "1", "0")
            If TypeOf value Is Date Then Return CDate(value).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            Return Convert.ToString(value, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' Rewrites the two T-SQL forms in the program's SQL that PostgreSQL does not parse:
        ''' convert(nvarchar, x), and UPDATE t SET ... FROM t INNER JOIN t2 a ON c WHERE w, which
        ''' PostgreSQL writes as UPDATE t SET ... FROM t2 a WHERE (c) AND (w).
        ''' </summary>
        Private Function ToPostgres(ByVal sql As String) As String
            sql = Regex.Replace(sql, "convert\s*\(\s*nvarchar\s*,\s*([^()]+?)\s*\)", "CAST($1 AS text)", RegexOptions.IgnoreCase)
            Dim m As Match = Regex.Match(sql, "^(\s*UPDATE\s+(\w+)\s+SET\s.+?)\sFROM\s+(\w+)\s+INNER\s+JOIN\s+(\w+\s+\w+)\s+ON\s+(.+?)\s+WHERE\s+(.+)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If m.Success AndAlso String.Equals(m.Groups(2).Value, m.Groups(3).Value, StringComparison.OrdinalIgnoreCase) Then
                sql = m.Groups(1).Value & " FROM " & m.Groups(4).Value & " WHERE (" & m.Groups(5).Value & ") AND (" & m.Groups(6).Value & ")"
            End If
            Return sql
        End Function
    End Module
End Namespace
