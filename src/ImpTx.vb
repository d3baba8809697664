Option Compare Text

Imports System.Drawing.Printing
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports Newtonsoft.Json

Partial Public Class ImpTx
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents HojaImpresion As System.Drawing.Printing.PrintDocument
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents barcode As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Copies1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button1 As System.Windows.Forms.Button

    ''' <summary>
    ''' Accepts a server certificate only when SslPolicyErrors reports nothing, so a name mismatch,
    ''' an unavailable certificate or a chain error returns False.
    ''' </summary>
    Public Function RemoteCertificateValidationCallback(ByVal sender As Object, ByVal certificate As X509Certificate, ByVal chain As X509Chain,
        ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
        Return sslPolicyErrors = SslPolicyErrors.None
    End Function
    ''' <summary>
    ''' Looks up one transaction by type (ComboBox1), number (TextBox17) and station (ComboBox2),
    ''' fills three grids from three ApiRest queries, picks a printer for the transaction type and
    ''' then prints HojaImpresion or previews it. The grids are filled before printing, so the print
    ''' handling can read the bound data.
    ''' </summary>
    Sub llenarGridDocu()
        Dim idTx As Long
        ' A number that does not parse as a Long sends no request, leaves Response as Nothing and
        ' goes to the "not found" branch.
        Dim idTxValido As Boolean = Long.TryParse(TextBox17.Text.Trim, idTx)
        Dim rawResponse As String = ""
        Dim Response As ApiResponse = Nothing
        If idTxValido Then
            ' The header query binds @tipo, @idtx and @estacion as values in the request, and only
            ' the station value is URI-escaped. ComboBox1 and ComboBox2 must have a selected item,
            ' or the late-bound .ID call throws.
            rawResponse = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecTxC a left join MelmeTecUsers b on a.IdUser=b.Login and a.IdCompanyUser=b.IdCompany left join MelmeTecUsers D on a.UserVendedor=D.Login and a.IdCompanyUser=D.IdCompany left join PosUpclientes c on a.IdCompany=c.IdCompany and a.IdBen=c.RUT&campos=a.*,b.Nombre as NombreUser,c.Direccion,c.Comuna,c.Giro,c.Fono,D.Nombre as NombreVendedor&where=and Idtipotx=@tipo and Idtx=@idtx and IdEstacion=@estacion&@tipo=" & ComboBox1.SelectedItem.ID.ToString & "&@idtx=" & idTx.ToString() & "&@estacion=" & Uri.EscapeDataString(ComboBox2.SelectedItem.id.ToString))
            Response = JsonConvert.DeserializeObject(Of ApiResponse)(rawResponse)
        End If
        ' AndAlso keeps Response from being read when the number was invalid. Only this header
        ' response is checked for status 100, and the detail and third queries are bound without
        ' any check.
        If idTxValido AndAlso Response.status = 100 Then
            DataGridView2.DataSource = Response.data
            ' The detail query joins each line to its product and to the tax row in PosUpvarios,
            ' so a stored VALOR of 0.19 comes back as Impuesto 19.
            rawResponse = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecTxD a inner Join MelmeTecProducto b on a.idCompany=b.IdCompany and a.CodIdBasico=b.CodIdBasico inner join PosUpvarios c on a.Impuesto = c.Idvarios and c.TipoItem=0 and a.IdCompany=c.IdCompany &campos=a.CodIdBasico,a.Descripcion as Producto,a.Precio,a.Dcto,a.Cant,a.Total,0 as Stock,a.Costo,a.Margen,0 as IdFamilia, a.LoginAut as Login, a.IdCompanyUserAut as IdCompanyAut, a.Seriales,b.CodBarra,c.VALOR*100 as Impuesto,MontoImpuesto,a.tasa,a.seriales as serial,b.Medida,CantP1 &where=and a.Idtipotx=@tipo and a.Idtx=@idtx and a.IdEstacion=@estacion&@tipo=" & ComboBox1.SelectedItem.ID.ToString & "&@idtx=" & idTx.ToString() & "&@estacion=" & Uri.EscapeDataString(ComboBox2.SelectedItem.id.ToString))


            ' The detail lines use their own response type, ApiResponseTXd, rather than
            ' ApiResponse.
            Dim respDetalle As ApiResponseTXd = JsonConvert.DeserializeObject(Of ApiResponseTXd)(rawResponse)



            DataGridView1.DataSource = respDetalle.data
            rawResponse = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecTxP a&campos=a.*&where=and Idtipotx=@tipo and Idtx=@idtx and IdEstacion=@estacion&@tipo=" & ComboBox1.SelectedItem.ID.ToString & "&@idtx=" & idTx.ToString() & "&@estacion=" & Uri.EscapeDataString(ComboBox2.SelectedItem.id.ToString))
            Dim Response2 As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(rawResponse)

            DataGridView3.DataSource = Response2.data

            ' Types 1 and 2 first take the company printer. The Select Case below can then replace
            ' it with the station printer, so an assigned station printer wins. Under Option
            ' Compare Text, the "SIN ASIGNAR" and "VISTA PREVIA" checks ignore case.
            If ComboBox1.SelectedItem.ID = 2 Or ComboBox1.SelectedItem.ID = 1 Then
                If Comercio.impboletafactura <> "SIN ASIGNAR" And Comercio.impboletafactura <> "VISTA PREVIA" Then
                    HojaImpresion.PrinterSettings.PrinterName = Comercio.impboletafactura
                End If
            End If
            ' Each group of transaction types maps to one station printer setting. A type that is
            ' not listed, or a setting that holds either marker value, leaves PrinterName
            ' unchanged.
            Select Case ComboBox1.SelectedItem.ID
                Case 1, 2, 3
                    If EstacionActual.impboletafactura <> "SIN ASIGNAR" And EstacionActual.impboletafactura <> "VISTA PREVIA" Then
                        HojaImpresion.PrinterSettings.PrinterName = EstacionActual.impboletafactura
                    End If
                Case 4, 5, 6
                    If EstacionActual.impmovcaja <> "SIN ASIGNAR" And EstacionActual.impmovcaja <> "VISTA PREVIA" Then
                        HojaImpresion.PrinterSettings.PrinterName = EstacionActual.impmovcaja
                    End If
                Case 7, 8, 9, 10
                    If EstacionActual.impinventario <> "SIN ASIGNAR" And EstacionActual.impinventario <> "VISTA PREVIA" Then
                        HojaImpresion.PrinterSettings.PrinterName = EstacionActual.impinventario
                    End If
                Case 11, 22
                    If EstacionActual.impmeson <> "SIN ASIGNAR" And EstacionActual.impmeson <> "VISTA PREVIA" Then

                        HojaImpresion.PrinterSettings.PrinterName = EstacionActual.impmeson
                    End If
            End Select

            ' With preview on, the dialog shows HojaImpresion maximized and is disposed once it
            ' closes. Otherwise Print sends the document straight to the printer chosen above.
            If CheckBox1.Checked = True Then  'Vista previa
                Dim previewPrintDialog = New PrintPreviewDialog()
                previewPrintDialog.WindowState = FormWindowState.Maximized
                previewPrintDialog.Document = HojaImpresion
                previewPrintDialog.ShowDialog()
                previewPrintDialog.Dispose()
            Else
                HojaImpresion.Print()
            End If



        Else
            ' On failure, clears the header and detail grids and enables the search controls
            ' again, so the user can correct the number and retry.
            MsgBox("DOCUMENTO NO ENCONTRADO")
            DataGridView1.DataSource = Nothing
            DataGridView2.DataSource = Nothing
            TextBox17.Enabled = True
            ComboBox1.Enabled = True
            ComboBox2.Enabled = True
            Button17.Enabled = True
            TextBox17.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Runs the same lookup as F9. The form closes only if Companytx is non-empty afterwards;
    ''' otherwise it stays open for another search.
    ''' </summary>
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        llenarGridDocu()
        If Companytx <> "" Then
            Close()
        End If
    End Sub

    ''' <summary>
    ''' F9 repeats the button's lookup-and-close logic, and Escape closes the form without
    ''' searching.
    ''' </summary>
    Private Sub ImpTx_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F9 ' Buscar
                llenarGridDocu()
                If Companytx <> "" Then
                    Close()
                End If
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Resets the station fields to defaults, with TextBox5 set to "50". It then loads the prefix,
    ''' the coliventa value and the header and footer text from the DataGridView4 row whose token
    ''' matches the selected station. This happens only for type 2, which uses the factura columns,
    ''' or type 15, which uses the nota columns.
    ''' </summary>
    Sub seleccionadatestacion()
        Dim filaActual As Integer = 0
        TextBox1.Text = ""

        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = "50"
        For Each dagv As DataGridViewRow In DataGridView4.Rows


            ' The comparison is late-bound. And evaluates both sides on every row, so a selected
            ' item is required even when no row matches. If several rows match, the last one's
            ' values remain.
            If ComboBox2.SelectedItem.Id = dagv.Cells("token").Value And (ComboBox1.SelectedItem.Id = 2 Or ComboBox1.SelectedItem.Id = 15) Then
                DataGridView4.Rows(filaActual).Selected = True
                DataGridView4.CurrentCell = DataGridView4.Rows(filaActual).Cells(0)
                TextBox1.Text = dagv.Cells("prefijofactura").Value

                TextBox5.Text = dagv.Cells("coliventa").Value

                If ComboBox1.SelectedItem.ID = 15 Then


                    ' Flattens the stored JSON array into pipe-separated text. For example,
                    ' {"enota": ["A", "B"]} loses its prefix, has ", " replaced by |, loses "]}
                    ' and becomes A|B. The empty form {"enota":[]} becomes an empty string.
                    TextBox3.Text = Replace(Replace(Replace(Replace(dagv.Cells("encabezadonota").Value, "{""enota"": [""", ""), """, """, "|"), """]}", ""), "{""enota"":[]}", "")
                    TextBox4.Text = Replace(Replace(Replace(Replace(dagv.Cells("pienota").Value, "{""pnota"": [""", ""), """, """, "|"), """]}", ""), "{""pnota"":[]}", "")
                Else
                    TextBox3.Text = Replace(Replace(Replace(Replace(dagv.Cells("encabezadofactura").Value, "{""efactura"": [""", ""), """, """, "|"), """]}", ""), "{""efactura"":[]}", "")
                    TextBox4.Text = Replace(Replace(Replace(Replace(dagv.Cells("piefactura").Value, "{""pfactura"": [""", ""), """, """, "|"), """]}", ""), "{""pfactura"":[]}", "")
                End If


            End If

            ' filaActual advances alongside For Each, so Rows(filaActual) is always the current
            ' dagv row.
            filaActual = filaActual + 1
        Next
    End Sub
End Class
