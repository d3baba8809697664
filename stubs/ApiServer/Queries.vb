' ApiServer: the stand-in for the MelmeTec program's backend.
' This file: the reading and plain-SQL verbs: registrox, registroxSC (with the combo items of
' todos/todos2), sqltransaccion and CAJADIVISA. Pairs "@name=value"
' of the request are bound as the statement's parameters @name.

Friend Module Queries

    ''' <summary>registrox: SELECT campos FROM tabla WHERE a.IdCompany = (company of correo) where.
    ''' registroxSC: SELECT campos FROM tabla where (a complete clause, or empty).</summary>
    Public Function [Select](form As FormBody, scoped As Boolean) As Reply
        Using cn = Db.Open()
            Dim sql = "SELECT " & form("campos") & " FROM " & form("tabla") & " "
            Dim where = form("where")
            If scoped Then
                sql &= "WHERE a.IdCompany = " & Db.RequireCompany(cn, form("correo")).ToString() & " " & where
            ElseIf where.TrimStart().StartsWith("and ", StringComparison.OrdinalIgnoreCase) Then
                sql &= "WHERE 1=1 " & where   ' the one caller that sends "and ..." without a WHERE
            Else
                sql &= where
            End If
            Dim found As JArray
            Using cmd = Db.Command(cn, sql)
                found = Db.Rows(Bind(cmd, form))
            End Using

            ' Combo lists: {Id 0, todos} first, then {Id -1, todos2}, then the rows.
            Dim list As New JArray()
            If form("todos") <> "" Then list.Add(New JObject From {{"Id", "0"}, {"Nombre", form("todos")}})
            If form("todos2") <> "" Then list.Add(New JObject From {{"Id", "-1"}, {"Nombre", form("todos2")}})
            For Each row In found
                list.Add(row)
            Next
            If list.Count = 0 Then Return New Reply(Reply.NoRows, "sin registros: la consulta no devolvió filas")
            Return New Reply(Reply.Ok, "resultado listado: " & found.Count.ToString() & " fila(s)", list)
        End Using
    End Function

    ''' <summary>sqltransaccion: runs sql; data is the number of rows it changed.</summary>
    Public Function Execute(form As FormBody) As Reply
        Dim sql = form("sql")
        If sql.Trim() = "" Then Throw New BadRequestException("sqltransaccion sin sql")
        Using cn = Db.Open(), cmd = Db.Command(cn, sql)
            Dim n = Bind(cmd, form).ExecuteNonQuery()
            Return New Reply(Reply.Ok, "ejecutado: " & n.ToString() & " fila(s) afectada(s)", New JValue(n.ToString()))
        End Using
    End Function

    ''' <summary>The request's "@name=value" pairs as parameters of the statement (the login
    ''' dialog sends its station, login and password this way).</summary>
    Private Function Bind(cmd As MySqlCommand, form As FormBody) As MySqlCommand
        For Each kv In form.SqlParameters
            cmd.Parameters.AddWithValue(kv.Key, kv.Value)
        Next
        Return cmd
    End Function

    ''' <summary>CAJADIVISA: per payment kind, the amounts of register CAJA of station SERVER_NAME
    ''' of company idcompany, each signed by MelmeTecTx.Caja; cash net of change. The kinds carry
    ''' the company's captions (LitEfectivo ... LitO04).</summary>
    Public Function CajaDivisa(form As FormBody) As Reply
        If form("idcompany").Trim() = "" OrElse form("CAJA").Trim() = "" Then
            Throw New BadRequestException("CAJADIVISA necesita idcompany y CAJA")
        End If
        Using cn = Db.Open()
            Const sums = "SELECT COUNT(*) AS n," &
                " ROUND(COALESCE(SUM((p.Efectivo - p.Vuelto) * t.Caja), 0), 2) AS Efectivo," &
                " ROUND(COALESCE(SUM(p.Tarjeta * t.Caja), 0), 2) AS Tarjeta," &
                " ROUND(COALESCE(SUM(p.Cheque * t.Caja), 0), 2) AS Cheque," &
                " ROUND(COALESCE(SUM(p.Tipo01 * t.Caja), 0), 2) AS Tipo01," &
                " ROUND(COALESCE(SUM(p.Tipo02 * t.Caja), 0), 2) AS Tipo02," &
                " ROUND(COALESCE(SUM(p.Tipo03 * t.Caja), 0), 2) AS Tipo03," &
                " ROUND(COALESCE(SUM(p.Tipo04 * t.Caja), 0), 2) AS Tipo04" &
                " FROM MelmeTecTxP p INNER JOIN MelmeTecTx t ON p.Idtipotx = t.Idtipotx" &
                " WHERE p.IdCompany = @p0 AND p.Caja = @p1 AND p.IdEstacion = @p2"
            Dim total = DirectCast(Db.Rows(cn, sums, form("idcompany"), form("CAJA"), form("SERVER_NAME"))(0), JObject)
            If total("n").ToString() = "0" Then
                Return New Reply(Reply.NoRows, "sin pagos en la caja " & form("CAJA") & " de la estación " & form("SERVER_NAME"))
            End If
            Const captions = "SELECT LitEfectivo, LitTarjeta, LitCheque, LitO01, LitO02, LitO03, LitO04 FROM MelmeTecCompany WHERE Id = @p0"
            Dim found = Db.Rows(cn, captions, form("idcompany"))
            Dim lit = If(found.Count > 0, DirectCast(found(0), JObject), New JObject())
            Dim kinds = {("LitEfectivo", "Efectivo", "EFECTIVO"), ("LitTarjeta", "Tarjeta", "TARJETA"), ("LitCheque", "Cheque", "CHEQUE"),
                         ("LitO01", "Tipo01", "TIPO 01"), ("LitO02", "Tipo02", "TIPO 02"), ("LitO03", "Tipo03", "TIPO 03"), ("LitO04", "Tipo04", "TIPO 04")}
            Dim list As New JArray()
            For Each k In kinds
                Dim caption = If(lit(k.Item1)?.ToString(), "")
                list.Add(New JObject From {{"Tipo", If(caption = "", k.Item3, caption)}, {"Monto", total(k.Item2)}})
            Next
            Return New Reply(Reply.Ok, "desglose de " & total("n").ToString() & " pago(s)", list)
        End Using
    End Function

End Module
