' ApiServer: the stand-in for the MelmeTec program's backend.
' This file: the migrarcomerciopro verb: the ComercioPro tables varios, clientes,
' marcas and producto, sent as a JSON array of rows, upserted for the company of correo into
' PosUpvarios, PosUpclientes, PosUpc_marcas and MelmeTecProducto. Keys are matched to columns by
' name (case-insensitively), through the renames below; unknown keys are left out.
' The company's data is replaced ("SE SUSTITUIRAN"): varios, which the form sends first, begins
' the import and takes away the company's families and taxes, brands, customers, products and
' stock movements (the lines of the documents that move stock), so that what follows (the other
' tables, the products in pages, the type-10 stock loads) leaves the source's. The rows of id 0
' (no family, no tax, no brand) stay: the form sends id_marca 0 and id_familia 0 for none.

Friend Module Import

    Private ReadOnly Targets As New Dictionary(Of String, (Table As String, Renames As Dictionary(Of String, String)))(StringComparer.OrdinalIgnoreCase) From {
        {"varios", ("PosUpvarios", New Dictionary(Of String, String)())},
        {"clientes", ("PosUpclientes", New Dictionary(Of String, String)())},
        {"marcas", ("PosUpc_marcas", New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {{"id_marca", "idmarca"}})},
        {"producto", ("MelmeTecProducto", New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"id_familia", "Idfamilia"}, {"id_marca", "Marca"}, {"minnegocio", "Min"}, {"maxnegocio", "Max"},
            {"actualnegocio", "Exis"}, {"actualsala", "sala"}, {"actualbod", "bodega"}})}}

    Public Function Upsert(form As FormBody) As Reply
        Dim target As (Table As String, Renames As Dictionary(Of String, String)) = Nothing
        If Not Targets.TryGetValue(form("tabla").Trim(), target) Then
            Throw New BadRequestException("migrarcomerciopro: tabla desconocida '" & form("tabla") & "' (varios, clientes, marcas o producto)")
        End If
        Dim data = If(form("data").Trim() = "", JValue.CreateNull(), Db.ParseJson(form("data"), "data"))
        If data.Type <> JTokenType.Array AndAlso data.Type <> JTokenType.Null Then Throw New BadRequestException("data debe ser una lista JSON")

        Using cn = Db.Open()
            Dim company = Db.RequireCompany(cn, form("correo"))
            If data.Type = JTokenType.Null OrElse data.Count() = 0 Then
                Return New Reply(Reply.NoRows, "migrarcomerciopro " & form("tabla") & ": sin filas que importar")
            End If
            Dim cols = Db.Columns(cn, target.Table)
            Dim count = 0
            Using tr = cn.BeginTransaction()
                If target.Table = "PosUpvarios" Then
                    For Each statement In {"DELETE FROM PosUpvarios WHERE IdCompany = @p0 AND IdVarios <> 0",
                                           "DELETE FROM PosUpc_marcas WHERE IdCompany = @p0 AND idmarca <> 0",
                                           "DELETE FROM PosUpclientes WHERE IdCompany = @p0",
                                           "DELETE FROM MelmeTecProducto WHERE IdCompany = @p0",
                                           "DELETE a FROM MelmeTecTxD a INNER JOIN MelmeTecTx d ON a.Idtipotx = d.Idtipotx WHERE a.IdCompany = @p0 AND d.Inventario <> 0"}
                        Using cmd = Db.Command(cn, statement, company)
                            cmd.Transaction = tr
                            cmd.ExecuteNonQuery()
                        End Using
                    Next
                End If
                For Each token In data
                    Dim source = TryCast(token, JObject)
                    If source Is Nothing Then Throw New BadRequestException("cada fila de data debe ser un objeto JSON")
                    Dim row As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                    For Each p In source.Properties()
                        Dim name = p.Name
                        If target.Renames.ContainsKey(name) Then name = target.Renames(name)
                        Dim col As Db.Column = Nothing
                        If Not cols.TryGetValue(name, col) OrElse row.ContainsKey(col.Name) Then Continue For
                        row(col.Name) = Db.ToColumn(col, p.Value)
                    Next
                    row(cols("IdCompany").Name) = company
                    If row.ContainsKey("CodIdBasico") Then row("CodIdBasico") = Db.ProductCode(row("CodIdBasico"))
                    Db.Insert(cn, tr, target.Table, row.ToList(), upsert:=True)
                    count += 1
                Next
                tr.Commit()
            End Using
            Return New Reply(Reply.Ok, "migrarcomerciopro " & form("tabla") & ": " & count.ToString() & " fila(s) importada(s) en " & target.Table,
                             New JValue(count.ToString()))
        End Using
    End Function

End Module
