Option Compare Text
Public Class EntSalcaja

    ''' <summary>
    ''' F10 runs the same two checks as Button15 before saving, and Escape closes the form without
    ''' saving, so any change to the validation must be made in both places.
    ''' </summary>
    Private Sub EntSalcaja_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F10 : If ComboBox1.Text = "" Then MsgBox("ESCRIBA O SELECCIONE UN MOTIVO") : ComboBox1.Focus() : Exit Sub
                If DesdeFec.Value > Now Then MsgBox("LA FECHA NO PUEDE SER MAYOR A HOY") : DesdeFec.Focus() : Exit Sub
                Call cobrofinal()
            Case Keys.Escape : Me.Close()
        End Select
    End Sub

    Private Sub EntSalcaja_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' ComboBox2 lists transaction types with caja other than '0' and inventario 0, and
        ' ComboBox1 lists this company's earlier motives, one entry per distinct motive, so a user
        ' can reuse one or type a new one.
        LlenarCombos(ComboBox2, TextBox2, "submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecTx a&campos=Idtipotx as Id,Titulo as Nombre&where=where caja<>'0' and inventario=0", "")
        LlenarCombos(ComboBox1, TextBox2, "submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecTxC a&campos=0 as Id, motivo as Nombre&where=where Idcompany=" & Comercio.Id & " and motivo is not null  group by motivo", "")
        ' The amount starts at zero, formatted with Cd decimal places like every later reformat.
        TextBox3.Text = FormatNumber(0, Cd)
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        If ComboBox1.Text = "" Then MsgBox("ESCRIBA O SELECCIONE UN MOTIVO") : ComboBox1.Focus() : Exit Sub
        If DesdeFec.Value > Now Then MsgBox("LA FECHA NO PUEDE SER MAYOR A HOY") : DesdeFec.Focus() : Exit Sub
        cobrofinal()
    End Sub

    ''' <summary>
    ''' Nothing happens unless the amount is above zero; the text is converted implicitly for the
    ''' comparison.
    ''' </summary>
    Public Sub cobrofinal()
        If TextBox3.Text > 0 Then
            ' CierreVta receives only the amount, with the other figures set to zero, and its
            ' result decides whether the movement is saved; if Ok is false nothing is sent.
            Dim ad As FormaPago = CierreVta(TextBox3.Text, "0.00", "0.00", "0.00", "0.00", "", "1")
            If ad.Ok Then
                Dim lt As New txC
                lt.IdCompany = Comercio.Id 'este es el id de la empresa
                lt.IdEstacion = Comercio.estacion
                ' The chosen transaction type must have an item selected in ComboBox2, because its
                ' Id is read late-bound from the item.
                lt.Idtipotx = ComboBox2.SelectedItem.Id
                lt.Idtx = "1"
                lt.IdUser = UserActual.Login
                lt.IdUserAutDcto = ""
                lt.Costo = formatbd(0)
                lt.Margen = formatbd(0)
                lt.MargenDcto = formatbd(0)
                lt.Dcto = formatbd(0)
                lt.DctoAplicado = formatbd(0)
                lt.SubTotal = formatbd(TextBox3.Text)
                lt.Total = formatbd(TextBox3.Text)
                ' Month and day are not zero-padded, so March 5 becomes month 3 and day 5 in the
                ' string, followed by midnight.
                lt.Fectxclient = DesdeFec.Value.Year.ToString & "-" & DesdeFec.Value.Month.ToString & "-" & DesdeFec.Value.Day.ToString & " 00:00:00"
                lt.Items = 1
                lt.Contado = ad.Contado
                lt.Credito = ad.Credito
                ' Only the cash part counts as collected; the credit part is recorded separately.
                lt.Cobrado = ad.Contado
                lt.AutDctoIdCompany = 0
                lt.AutDctoLogin = 0
                lt.IdCompanyUser = UserActual.IdCompany
                lt.IdtipotxPadre = 0
                lt.IdtxPadre = 0
                lt.IdEstacionPadre = 0
                ' Origin and destination are the same warehouse because a cash movement moves no
                ' stock.
                lt.IdAlmO = Comercio.AlmacenVentaEstacion
                lt.IdAlmD = Comercio.AlmacenVentaEstacion
                ' Motives are stored in upper case, so they appear in that form in ComboBox1 the
                ' next time the form loads.
                lt.motivo = ComboBox1.Text.ToUpper
                lt.DAmpliado = TextBox1.Text.ToUpper

                Dim cabecera As String = Newtonsoft.Json.JsonConvert.SerializeObject(lt)

                ' A cash movement has no detail lines, which is why Items is 1 and the detail is
                ' sent empty and unescaped.
                Dim Detalle As String = ""

                Dim fp As String = Newtonsoft.Json.JsonConvert.SerializeObject(ad)
                ' The header and payment JSON are escaped for the query string; the raw reply is
                ' kept in TextBox2 so it can be shown on failure.
                TextBox2.Text = ApiRest("submit=tx&correo=" & Comercio.correorep & "&idcompanyuser=" & UserActual.IdCompany.ToString & "&login=" & UserActual.Login & "&cabecera=" & Uri.EscapeDataString(cabecera) & "&detalle=" & Detalle & "&fpago=" & Uri.EscapeDataString(fp))
                Dim resp As ApiResponse = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ApiResponse)(TextBox2.Text)
                ' Status 100 is the only reply treated as success; any other reply leaves the form
                ' open with the server text shown.
                If resp.status = 100 Then
                    MsgBox("TRANSACCION GUARDADA", MsgBoxStyle.Information)
                    Me.Close()
                Else
                    MsgBox("Error Al Guardar" & vbCr & TextBox2.Text, MsgBoxStyle.Information)
                    TextBox3.Focus()
                End If
            End If

            TextBox3.Focus()
        End If
    End Sub

    Private Sub TextBox3_LostFocus(sender As Object, e As System.EventArgs) Handles TextBox3.LostFocus
        ' Leaving the field reformats whatever was typed to Cd decimals.
        TextBox3.Text = FormatNumber(TextBox3.Text, Cd)
    End Sub

    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles TextBox3.TextChanged

    End Sub

    Private Sub TextBox3_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyUp
        ' Decimal-separator handling is left to shared helpers that also use Cd.
        SepDecVacios(e, TextBox3, Cd)
    End Sub

    Private Sub TextBox3_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        SepDec(e, TextBox3)
    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        Me.Close()
    End Sub
End Class
