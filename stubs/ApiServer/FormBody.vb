' ApiServer: the stand-in for the MelmeTec program's backend.
' This file: the request body as the client sends it. The client does not
' URL-encode, so decoding is lenient: pairs split on "&", each on its first "=", "+" is a space,
' "%XX" is a byte, any other "%" stays; then tabla, campos, where and sql turn "|" into "+" and
' "~" into "%".

Friend Class FormBody

    Private Shared ReadOnly SqlCarriers As String() = {"tabla", "campos", "where", "sql"}
    Private ReadOnly values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Public Shared Function Parse(body As String) As FormBody
        Dim f As New FormBody()
        For Each pair In body.Split("&"c)
            If pair.Length = 0 Then Continue For
            Dim eq = pair.IndexOf("="c)
            Dim key = Decode(If(eq < 0, pair, pair.Substring(0, eq)))
            Dim value = If(eq < 0, "", Decode(pair.Substring(eq + 1)))
            If SqlCarriers.Contains(key, StringComparer.OrdinalIgnoreCase) Then
                value = value.Replace("|"c, "+"c).Replace("~"c, "%"c)
            End If
            f.values(key) = value
        Next
        Return f
    End Function

    ''' <summary>The value sent under key, or "" when it is missing.</summary>
    Default Public ReadOnly Property Item(key As String) As String
        Get
            Dim v As String = Nothing
            Return If(values.TryGetValue(key, v), v, "")
        End Get
    End Property

    ''' <summary>The pairs whose key starts with "@": values the SQL names as @key (bound as
    ''' parameters, so they need no quoting).</summary>
    Public ReadOnly Property SqlParameters As IEnumerable(Of KeyValuePair(Of String, String))
        Get
            Return values.Where(Function(kv) kv.Key.StartsWith("@") AndAlso kv.Key.Length > 1)
        End Get
    End Property

    Private Shared Function Decode(s As String) As String
        If s.IndexOf("%"c) < 0 AndAlso s.IndexOf("+"c) < 0 Then Return s
        Dim bytes As New MemoryStream()
        Dim literal As New StringBuilder()
        Dim flush = Sub()
                        If literal.Length > 0 Then
                            Dim b = Encoding.UTF8.GetBytes(literal.ToString())
                            bytes.Write(b, 0, b.Length)
                            literal.Clear()
                        End If
                    End Sub
        Dim i = 0
        While i < s.Length
            Dim c = s(i)
            If c = "+"c Then
                literal.Append(" "c)
                i += 1
            ElseIf c = "%"c AndAlso i + 2 < s.Length AndAlso IsHex(s(i + 1)) AndAlso IsHex(s(i + 2)) Then
                flush()
                bytes.WriteByte(Convert.ToByte(s.Substring(i + 1, 2), 16))
                i += 3
            Else
                literal.Append(c)
                i += 1
            End If
        End While
        flush()
        Return Encoding.UTF8.GetString(bytes.ToArray())
    End Function

    Private Shared Function IsHex(c As Char) As Boolean
        Return Uri.IsHexDigit(c)
    End Function

End Class
