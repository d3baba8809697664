' ApiServer: the stand-in for the MelmeTec program's backend.
' This file: the MariaDB side shared by the verbs: connections with the session sql_mode the
' client's SQL needs, rows as JSON strings in the SELECT's column order,
' the company of a correo, and typed inserts/upserts from the client's JSON with the numbers
' normalised from its culture text.

Friend Module Db

    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    ''' <summary>An open connection. The client's SQL groups loosely, stores "" and null in number
    ''' columns and divides by zero, so the session leaves out ONLY_FULL_GROUP_BY,
    ''' STRICT_TRANS_TABLES and ERROR_FOR_DIVISION_BY_ZERO.</summary>
    Public Function Open() As MySqlConnection
        Dim cn As New MySqlConnection(Setting("ConnectionString", "server=127.0.0.1;port=3306;database=melmetec;uid=melmetec;pwd=melmetec;SslMode=None;CharSet=utf8mb4;Convert Zero Datetime=True;Allow User Variables=True"))
        cn.Open()
        ' character_set_results: MySql.Data 6.9 asks for the columns' own charsets and knows no
        ' "utf8mb3" (information_schema, SHOW WARNINGS), so results come converted to utf8mb4.
        Using cmd As New MySqlCommand("SET SESSION sql_mode='NO_ENGINE_SUBSTITUTION', character_set_results=utf8mb4", cn)
            cmd.ExecuteNonQuery()
        End Using
        Return cn
    End Function

    Public Function Command(cn As MySqlConnection, sql As String, ParamArray args As Object()) As MySqlCommand
        Dim cmd As New MySqlCommand(sql, cn)
        For i = 0 To args.Length - 1
            cmd.Parameters.AddWithValue("@p" & i.ToString(Inv), If(args(i), DBNull.Value))
        Next
        Return cmd
    End Function

    ''' <summary>Runs a SELECT; each row an object whose keys follow the column order.</summary>
    Public Function Rows(cn As MySqlConnection, sql As String, ParamArray args As Object()) As JArray
        Using cmd = Command(cn, sql, args)
            Return Rows(cmd)
        End Using
    End Function

    Public Function Rows(cmd As MySqlCommand) As JArray
        Dim list As New JArray()
        Using reader = cmd.ExecuteReader()
            While reader.Read()
                Dim row As New JObject()
                For i = 0 To reader.FieldCount - 1
                    row(reader.GetName(i)) = AsText(reader.GetValue(i))
                Next
                list.Add(row)
            End While
        End Using
        Return list
    End Function

    ''' <summary>A column value as the client reads it: a string (numbers with "." and no
    ''' trailing zeros, so zero is "0"; dates as yyyy-MM-dd HH:mm:ss) or null.</summary>
    Public Function AsText(v As Object) As JToken
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return JValue.CreateNull()
        Dim s As String
        If TypeOf v Is Double OrElse TypeOf v Is Single Then
            Dim d = Convert.ToDouble(v, Inv)
            s = If(d = 0, "0", d.ToString("0.###############", Inv))
        ElseIf TypeOf v Is Decimal Then
            Dim m = DirectCast(v, Decimal)
            s = If(m = 0D, "0", m.ToString("0.############################", Inv))
        ElseIf TypeOf v Is DateTime Then
            s = DirectCast(v, DateTime).ToString("yyyy-MM-dd HH:mm:ss", Inv)
        ElseIf TypeOf v Is Byte() Then
            s = Text.Encoding.UTF8.GetString(DirectCast(v, Byte()))
        ElseIf TypeOf v Is Boolean Then
            s = If(DirectCast(v, Boolean), "1", "0")
        Else
            s = Convert.ToString(v, Inv)
        End If
        Return New JValue(s)
    End Function

    ''' <summary>The Id of the company whose correorep is correo, or Nothing.</summary>
    Public Function CompanyOf(cn As MySqlConnection, correo As String) As Long?
        Using cmd = Command(cn, "SELECT Id FROM MelmeTecCompany WHERE correorep = @p0 LIMIT 1", correo)
            Dim v = cmd.ExecuteScalar()
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
            Return Convert.ToInt64(v, Inv)
        End Using
    End Function

    Public Function RequireCompany(cn As MySqlConnection, correo As String) As Long
        Dim id = CompanyOf(cn, correo)
        If Not id.HasValue Then Throw New BadRequestException("ninguna compañía tiene correorep='" & correo & "'")
        Return id.Value
    End Function

    ''' <summary>Parses the client's JSON text, keeping date-like strings as strings.</summary>
    Public Function ParseJson(text As String, what As String) As JToken
        Try
            Using reader As New JsonTextReader(New StringReader(text)) With {.DateParseHandling = DateParseHandling.None}
                Return JToken.ReadFrom(reader)
            End Using
        Catch ex As JsonException
            Throw New BadRequestException(what & " no es JSON válido: " & ex.Message)
        End Try
    End Function

    ''' <summary>A number the client sent as culture text ("1.234,50", "1,234.50", "-3", "0,00"):
    ''' spaces and grouping removed, the last of "." and "," is the decimal mark when both appear,
    ''' a mark that appears more than once is grouping, a single one is the decimal mark.</summary>
    Public Function ParseNumber(text As String, ByRef value As Double) As Boolean
        Dim s = text.Trim().Replace(" ", "").Replace(ChrW(160), "").Replace(ChrW(&H202F), "").Replace("'", "")
        Dim dot = s.LastIndexOf("."c), comma = s.LastIndexOf(","c)
        If dot >= 0 AndAlso comma >= 0 Then
            Dim mark = If(dot > comma, "."c, ","c), grouping = If(dot > comma, ","c, "."c)
            s = s.Replace(grouping.ToString(), "").Replace(mark, "."c)
        ElseIf dot >= 0 OrElse comma >= 0 Then
            Dim mark = If(dot >= 0, "."c, ","c)
            If s.IndexOf(mark) <> s.LastIndexOf(mark) Then
                s = s.Replace(mark.ToString(), "")
            Else
                s = s.Replace(mark, "."c)
            End If
        End If
        Return Double.TryParse(s, NumberStyles.Float, Inv, value)
    End Function

    ''' <summary>One column of a table, as information_schema describes it.</summary>
    Public Class Column
        Public Name As String
        Public Kind As String       ' "number", "date" or "text"
        Public Nullable As Boolean
    End Class

    ''' <summary>The columns of a table by name, case-insensitively, from the metadata of an empty
    ''' SELECT.</summary>
    Public Function Columns(cn As MySqlConnection, table As String) As Dictionary(Of String, Column)
        Dim result As New Dictionary(Of String, Column)(StringComparer.OrdinalIgnoreCase)
        Using cmd As New MySqlCommand("SELECT * FROM " & table & " LIMIT 0", cn),
              reader = cmd.ExecuteReader(Data.CommandBehavior.SchemaOnly)
            For Each r As Data.DataRow In reader.GetSchemaTable().Rows
                Dim type = DirectCast(r("DataType"), Type)
                Dim kind = "text"
                If {GetType(SByte), GetType(Byte), GetType(Short), GetType(UShort), GetType(Integer), GetType(UInteger),
                    GetType(Long), GetType(ULong), GetType(Single), GetType(Double), GetType(Decimal)}.Contains(type) Then kind = "number"
                If type Is GetType(DateTime) Then kind = "date"
                Dim name = r("ColumnName").ToString()
                result(name) = New Column With {.Name = name, .Kind = kind, .Nullable = CBool(r("AllowDBNull"))}
            Next
        End Using
        Return result
    End Function

    ''' <summary>A JSON value converted for a column: numbers normalised, null or "" as NULL
    ''' (or 0 / "" when the column is NOT NULL).</summary>
    Public Function ToColumn(col As Column, token As JToken) As Object
        Dim isNull = token Is Nothing OrElse token.Type = JTokenType.Null OrElse token.Type = JTokenType.Undefined
        Dim text = If(isNull, "", If(token.Type = JTokenType.String, token.ToString(), token.ToString(Formatting.None)))
        Select Case col.Kind
            Case "number"
                If token IsNot Nothing AndAlso token.Type = JTokenType.Boolean Then Return If(token.Value(Of Boolean)(), 1, 0)
                If text.Trim() = "" Then Return If(col.Nullable, DBNull.Value, CObj(0))
                Dim d As Double
                If Not ParseNumber(text, d) Then
                    Throw New BadRequestException(col.Name & ": '" & text & "' no es un número")
                End If
                Return d
            Case "date"
                Return If(text.Trim() = "", DBNull.Value, CObj(text))
            Case Else
                If isNull Then Return If(col.Nullable, DBNull.Value, CObj(""))
                Return text
        End Select
    End Function

    ''' <summary>INSERT (or, with upsert, INSERT ... ON DUPLICATE KEY UPDATE) of named values;
    ''' names are real column names of the table.</summary>
    Public Function Insert(cn As MySqlConnection, tr As MySqlTransaction, table As String,
                           values As IList(Of KeyValuePair(Of String, Object)), Optional upsert As Boolean = False) As Integer
        Dim names = values.Select(Function(kv) "`" & kv.Key & "`").ToList()
        Dim marks = Enumerable.Range(0, values.Count).Select(Function(i) "@p" & i.ToString(Inv)).ToList()
        Dim sql = "INSERT INTO " & table & " (" & String.Join(",", names) & ") VALUES (" & String.Join(",", marks) & ")"
        If upsert Then sql &= " ON DUPLICATE KEY UPDATE " & String.Join(",", names.Select(Function(n) n & "=VALUES(" & n & ")"))
        Using cmd = Command(cn, sql, values.Select(Function(kv) kv.Value).ToArray())
            cmd.Transaction = tr
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>A product code in its canonical form: all-digit codes padded to 10 with zeros, as
    ''' the client pads the codes it looks up.</summary>
    Public Function ProductCode(code As Object) As Object
        Dim s = TryCast(code, String)
        If s Is Nothing Then Return code
        s = s.Trim()
        If s.Length > 0 AndAlso s.Length < 10 AndAlso s.All(AddressOf Char.IsDigit) Then Return s.PadLeft(10, "0"c)
        Return s
    End Function

End Module
