
''' <summary>
''' Edits the print settings of one station of the company: which printer each kind of document goes
''' to, copy counts, document prefixes, and receipt header and footer texts. Loading fills the four
''' printer lists and the station list, then selects the current station; that selection loads the
''' station's stored row into the controls. Header and footer boxes are stored as JSON arrays with
''' one element per non-blank line, written by LineasTexto and read back in the selection handler.
''' Saving sends one update covering every field of the selected station. When that station is the
''' current one, it then reloads EstacionActual and copies its four printers into Comercio.
''' </summary>
Public Class Estaciones

    Private Sub Estaciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The two fixed entries go first in each list. Etiquetas and ImpTx compare against these
        ' values to skip printing or to show a preview instead of naming a printer.
        For Each combo In {ComboBox2, ComboBox3, ComboBox4, ComboBox5}
            combo.Items.Add("SIN ASIGNAR")
            combo.Items.Add("VISTA PREVIA")
            For Each impresora As String In PrinterSettings.InstalledPrinters
                combo.Items.Add(impresora)
            Next
        Next
        LlenarCombos(ComboBox1, TextBox7, "submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecCompanyEstacion a" _
& "&campos=Token as Id, Etiqueta as Nombre&where=where Idcompany=@empresa&@empresa=" & Comercio.Id, "")
        CboValorDB(ComboBox1, EstacionActual.token)
    End Sub

    ''' <summary>
    ''' Returns the raw response text so callers can deserialize the same string into more than one
    ''' response type.
    ''' </summary>
    Function LeerEstacion(ByVal token As String) As String
        Return ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecCompanyEstacion a&campos=a.*&where=and a.token=@token&@token=" & Uri.EscapeDataString(token))
    End Function

    ' {"efactura": ["line1", "line2"]}, the form ImpTx reads, one line of the box per element.
    Function LineasTexto(ByVal clave As String, ByVal caja As TextBox) As String
        ' Whitespace-only lines are dropped. For example, a box holding "A", "" and "B" gives
        ' {"efactura": ["A", "B"]}.
        Dim lineas = caja.Lines.Where(Function(l) l.Trim <> "").ToList()
        If lineas.Count = 0 Then Return "{""" & clave & """:[]}"
        Return "{""" & clave & """: [""" & String.Join(""", """, lineas) & """]}"
    End Function

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        If ComboBox1.SelectedIndex < 0 Then Exit Sub
        ' The item's Id is the station token, since the list was filled with Token as Id.
        Dim resp As String = LeerEstacion(ComboBox1.SelectedItem.Id)
        Dim estacion As ApiResponseEstacionesT = JsonConvert.DeserializeObject(Of ApiResponseEstacionesT)(resp)
        If estacion.status <> 100 Then Exit Sub
        ' The same response is read a second time for the text fields. Only the first
        ' deserialization's status is checked, and both take row 0.
        Dim textos As EstacionTextos = JsonConvert.DeserializeObject(Of ApiResponseEst)(resp).data(0)
        With estacion.data(0)
            ComboBox2.Text = .impboletafactura
            ComboBox3.Text = .impmeson
            ComboBox4.Text = .impmovcaja
            ComboBox5.Text = .impinventario
            ComboBox6.Text = .PrinterType
            NumericUpDown1.Value = .cantvalimp
            NumericUpDown2.Value = .cantcajaalimp
            NumericUpDown3.Value = .cantinvalimp
            NumericUpDown4.Value = .cantguiamesonpedidoalimp
        End With
        TextBox1.Text = textos.prefijofactura
        TextBox2.Text = textos.prefijonota
        NumericUpDown5.Value = textos.coliventa
        For Each par In {New With {.caja = TextBox3, .texto = textos.encabezadofactura}, New With {.caja = TextBox4, .texto = textos.piefactura},
                         New With {.caja = TextBox5, .texto = textos.encabezadonota}, New With {.caja = TextBox6, .texto = textos.pienota}}
            ' Only the value of the stored object's first property is used, so the key written by
            ' LineasTexto is not checked. A null or empty text clears the box.
            par.caja.Lines = If(String.IsNullOrEmpty(par.texto), New String() {}, CType(JObject.Parse(par.texto).First, JProperty).Value.Select(Function(l) l.ToString).ToArray)
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim token As String = ComboBox1.SelectedItem.Id
        ' The NumericUpDown values are Decimals, converted to String as they enter the dictionary.
        Dim valores As New Dictionary(Of String, String) From {
            {"impboletafactura", ComboBox2.Text}, {"impmeson", ComboBox3.Text}, {"impmovcaja", ComboBox4.Text}, {"impinventario", ComboBox5.Text},
            {"PrinterType", ComboBox6.Text}, {"cantvalimp", NumericUpDown1.Value}, {"cantcajaalimp", NumericUpDown2.Value},
            {"cantinvalimp", NumericUpDown3.Value}, {"cantguiamesonpedidoalimp", NumericUpDown4.Value},
            {"prefijofactura", TextBox1.Text}, {"prefijonota", TextBox2.Text}, {"coliventa", NumericUpDown5.Value},
            {"encabezadofactura", LineasTexto("efactura", TextBox3)}, {"piefactura", LineasTexto("pfactura", TextBox4)},
            {"encabezadonota", LineasTexto("enota", TextBox5)}, {"pienota", LineasTexto("pnota", TextBox6)}}
        ' The SET list and the parameters both come from the dictionary keys, so a key added there
        ' becomes a column name and an @ parameter at once. For example, impmeson gives
        ' "impmeson=@impmeson" and "&@impmeson=" plus the escaped combo text.
        Dim resp As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(ApiRest("submit=sqltransaccion&SERVER_NAME=" & UserActual.IdCompany.ToString _
& "&sql=update MelmeTecCompanyEstacion set " & String.Join(", ", valores.Keys.Select(Function(k) k & "=@" & k)) & " where IdCompany=@IdCompany and token=@token" _
& String.Concat(valores.Select(Function(v) "&@" & v.Key & "=" & Uri.EscapeDataString(v.Value))) & "&@IdCompany=" & Comercio.Id.ToString & "&@token=" & Uri.EscapeDataString(token)))
        If resp.status <> 100 Then
            MsgBox(resp.status_message, vbCritical + vbOKOnly, Nothing)
            Exit Sub
        End If
        ' The login copies the station's printers into Comercio; the same is done for this station.
        If token = EstacionActual.token Then
            ' The row is read back from the server after the update, so EstacionActual holds what
            ' was stored.
            EstacionActual = JsonConvert.DeserializeObject(Of ApiResponseEstacionesT)(LeerEstacion(token)).data(0)
            Comercio.impboletafactura = EstacionActual.impboletafactura
            Comercio.impmeson = EstacionActual.impmeson
            Comercio.impmovcaja = EstacionActual.impmovcaja
            Comercio.impinventario = EstacionActual.impinventario
        End If
        MsgBox("ESTACION " & ComboBox1.Text & " GUARDADA", vbInformation + vbOKOnly, Nothing)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
