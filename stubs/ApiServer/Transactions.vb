' ApiServer: the stand-in for the MelmeTec program's backend.
' This file: the tx verb: one MelmeTecTxC row from cabecera, one MelmeTecTxD
' row per element of detalle and one MelmeTecTxP row from fpago when it is not empty, in one
' database transaction, under a new Idtx = 1 + the largest for (IdCompany, Idtipotx, IdEstacion).

Friend Module Transactions

    ' Client names that are stored under another column.
    Private ReadOnly HeaderNames As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"AutDctoIdCompany", "IdCompanyUserAutDcto"}}
    Private ReadOnly LineNames As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"Producto", "Descripcion"}, {"Login", "LoginAut"}, {"IdcompanyAut", "IdCompanyUserAut"},
        {"IdImpto", "Impuesto"}, {"MontoImpto", "MontoImpuesto"}}
    ' Keys the server sets on the header, every line and the payment, whatever the client sent.
    Private ReadOnly FromHeader As String() = {"IdCompany", "Idtipotx", "Idtx", "IdEstacion", "Fectxclient"}

    Public Function Save(form As FormBody) As Reply
        Dim cab = TryCast(Db.ParseJson(form("cabecera"), "cabecera"), JObject)
        If cab Is Nothing Then Throw New BadRequestException("cabecera debe ser un objeto JSON")
        Dim lines As New JArray()
        If form("detalle").Trim() <> "" Then
            Dim d = Db.ParseJson(form("detalle"), "detalle")
            If d.Type = JTokenType.Array Then
                lines = DirectCast(d, JArray)
            ElseIf d.Type = JTokenType.Object Then
                lines.Add(d)
            ElseIf d.Type <> JTokenType.Null Then
                Throw New BadRequestException("detalle debe ser una lista JSON")
            End If
        End If
        Dim pay As JObject = Nothing
        If form("fpago").Trim() <> "" Then
            Dim f = Db.ParseJson(form("fpago"), "fpago")
            If f.Type = JTokenType.Object Then
                pay = DirectCast(f, JObject)
            ElseIf f.Type <> JTokenType.Null Then
                Throw New BadRequestException("fpago debe ser un objeto JSON")
            End If
        End If

        Using cn = Db.Open()
            Dim company = CompanyFor(cn, form("correo"), Text(cab, "IdCompany"))
            Dim tipo As Long
            If Not Long.TryParse(Text(cab, "Idtipotx").Trim(), tipo) Then Throw New BadRequestException("cabecera.Idtipotx no es un número: '" & Text(cab, "Idtipotx") & "'")
            Dim kind = Db.Rows(cn, "SELECT Inventario, Caja FROM MelmeTecTx WHERE Idtipotx = @p0", tipo)
            If kind.Count = 0 Then Throw New BadRequestException("tipo de transacción desconocido: " & tipo.ToString())
            Dim station = Text(cab, "IdEstacion")
            If station.Trim() = "" Then Throw New BadRequestException("cabecera.IdEstacion está vacío")
            Dim fec = Text(cab, "Fectxclient")
            If fec.Trim() = "" Then fec = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
            ' Documents that move both stock and cash (sales, returns) wait for the print station.
            Dim impfactura = If(kind(0)("Inventario").ToString() <> "0" AndAlso kind(0)("Caja").ToString() <> "0", 100, 0)

            Using tr = cn.BeginTransaction()
                Dim idtx = Convert.ToInt64(Scalar(cn, tr, "SELECT COALESCE(MAX(Idtx), 0) + 1 FROM MelmeTecTxC " &
                                                   "WHERE IdCompany = @p0 AND Idtipotx = @p1 AND IdEstacion = @p2 FOR UPDATE", company, tipo, station))
                Dim keys As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase) From {
                    {"IdCompany", company}, {"Idtipotx", tipo}, {"Idtx", idtx}, {"IdEstacion", station}, {"Fectxclient", fec}}

                ' Header.
                Dim cols = Db.Columns(cn, "MelmeTecTxC")
                Dim header = Map(cab, cols, HeaderNames)
                If Text(cab, "IdUserAutDcto").Trim() = "" AndAlso Field(cab, "AutDctoLogin") IsNot Nothing Then
                    header("IdUserAutDcto") = Db.ToColumn(cols("IdUserAutDcto"), Field(cab, "AutDctoLogin"))
                End If
                Dim row = header
                If Text(cab, "IdUser").Trim() = "" Then row("IdUser") = form("login")
                If form("idcompanyuser").Trim() <> "" Then row("IdCompanyUser") = Db.ToColumn(cols("IdCompanyUser"), form("idcompanyuser"))
                For Each k In keys : row(cols(k.Key).Name) = k.Value : Next
                row("Fectxserver") = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
                row("impfactura") = impfactura
                Db.Insert(cn, tr, "MelmeTecTxC", row.ToList())

                ' Lines: the header's keys, user and rate; IdAlm from the line or the header's IdAlmO.
                cols = Db.Columns(cn, "MelmeTecTxD")
                For Each token In lines
                    Dim line = TryCast(token, JObject)
                    If line Is Nothing Then Throw New BadRequestException("cada elemento de detalle debe ser un objeto JSON")
                    row = Map(line, cols, LineNames)
                    If Text(line, "IdAlm").Trim() = "" Then row("IdAlm") = Db.ToColumn(cols("IdAlm"), Field(cab, "IdAlmO"))
                    If row.ContainsKey("CodIdBasico") Then row("CodIdBasico") = Db.ProductCode(row("CodIdBasico"))
                    For Each k In keys : row(cols(k.Key).Name) = k.Value : Next
                    For Each name In {"IdUser", "IdUserAutDcto", "tasa"}
                        If header.ContainsKey(name) Then row(cols(name).Name) = header(name)
                    Next
                    Db.Insert(cn, tr, "MelmeTecTxD", row.ToList())
                Next

                ' Payment, stamped with the station's open register.
                If pay IsNot Nothing Then
                    cols = Db.Columns(cn, "MelmeTecTxP")
                    row = Map(pay, cols, Nothing)
                    If Text(pay, "Login").Trim() = "" Then row("Login") = form("login")
                    If Text(pay, "IdCompanyUser").Trim() = "" AndAlso form("idcompanyuser").Trim() <> "" Then
                        row("IdCompanyUser") = Db.ToColumn(cols("IdCompanyUser"), form("idcompanyuser"))
                    End If
                    For Each k In keys : row(cols(k.Key).Name) = k.Value : Next
                    row("Fectxserver") = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
                    Dim caja = Scalar(cn, tr, "SELECT CajaActual FROM MelmeTecCompanyEstacion WHERE token = @p0 LIMIT 1", station)
                    row("Caja") = If(caja Is Nothing OrElse TypeOf caja Is DBNull, CObj(0), caja)
                    Db.Insert(cn, tr, "MelmeTecTxP", row.ToList())
                End If

                tr.Commit()
                Return New Reply(Reply.Ok, "transacción " & tipo.ToString() & "-" & idtx.ToString() & " guardada: 1 cabecera, " &
                                 lines.Count.ToString() & " línea(s), " & If(pay Is Nothing, "0", "1") & " pago", New JValue(idtx.ToString()))
            End Using
        End Using
    End Function

    ''' <summary>The company of correo; failing that, the header's IdCompany if it exists.</summary>
    Private Function CompanyFor(cn As MySqlConnection, correo As String, headerId As String) As Long
        Dim id = Db.CompanyOf(cn, correo)
        If id.HasValue Then Return id.Value
        Dim n As Long
        If Long.TryParse(headerId.Trim(), n) AndAlso Db.Rows(cn, "SELECT Id FROM MelmeTecCompany WHERE Id = @p0", n).Count > 0 Then Return n
        Throw New BadRequestException("ninguna compañía tiene correorep='" & correo & "' ni Id='" & headerId & "'")
    End Function

    ''' <summary>The JSON fields that name a column (directly or through renames), converted.</summary>
    Private Function Map(source As JObject, cols As Dictionary(Of String, Db.Column), renames As Dictionary(Of String, String)) As Dictionary(Of String, Object)
        Dim row As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        For Each p In source.Properties()
            Dim name = p.Name
            If renames IsNot Nothing AndAlso renames.ContainsKey(name) Then name = renames(name)
            Dim col As Db.Column = Nothing
            If FromHeader.Contains(name, StringComparer.OrdinalIgnoreCase) Then Continue For   ' set by the server
            If Not cols.TryGetValue(name, col) OrElse row.ContainsKey(col.Name) Then Continue For
            row(col.Name) = Db.ToColumn(col, p.Value)
        Next
        Return row
    End Function

    Private Function Field(o As JObject, name As String) As JToken
        Return o.GetValue(name, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Function Text(o As JObject, name As String) As String
        Dim t = Field(o, name)
        If t Is Nothing OrElse t.Type = JTokenType.Null Then Return ""
        Return t.ToString()
    End Function

    Private Function Scalar(cn As MySqlConnection, tr As MySqlTransaction, sql As String, ParamArray args As Object()) As Object
        Using cmd = Db.Command(cn, sql, args)
            cmd.Transaction = tr
            Return cmd.ExecuteScalar()
        End Using
    End Function

End Module
