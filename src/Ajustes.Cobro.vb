' Handles discount approval and final checkout for a sale on this form. The form's text boxes are
' the shared state: TextBox3 holds the subtotal, TextBox4 the discount, TextBox5 the total, and
' TextBox6, TextBox7 and TextBox13 the approving user's login, name and company. dcto fills the
' discount and approver boxes, and cobrofinal later reads them into the transaction header.
' cobrofinal serializes that header and the grid's data source to JSON and posts them through
' ApiRest. On success it deletes the saved copy of the sale, reloads the grid and clears the form.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Drawing.Printing
Imports Newtonsoft.Json

Partial Public Class Ajustes
    Inherits System.Windows.Forms.Form

    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents VtaActual As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Entering the total box sends focus straight back to TextBox1, so the total is never typed
    ''' into directly.
    ''' </summary>
    Private Sub TextBox5_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.GotFocus
        TextBox1.Focus()
    End Sub
    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged

    End Sub

    ''' <summary>
    ''' Sends focus back to TextBox1, the same way the total box does.
    ''' </summary>
    Private Sub TextBox6_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TextBox1.Focus()
    End Sub
    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub TextBox7_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TextBox1.Focus()
    End Sub
    Private Sub TextBox7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Does nothing unless the subtotal is above zero. The approver is either the current user or
    ''' another user found through AuUser.
    ''' </summary>
    Sub dcto()
        If TextBox3.Text > 0 Then
            Dim au As Autorizadcto
            ' The value "1" lets the current user approve their own discount, so no second login
            ' is requested.
            If UserActual.AutorizaDcto = "1" Then
                ' ApDcto receives the subtotal, cost, discount margin and margin boxes, plus the
                ' identity of whoever is approving.
                au = ApDcto(TextBox3.Text, TextBox10.Text, TextBox12.Text, TextBox11.Text, UserActual.IdCompany, UserActual.Login, UserActual.Nombre)
                ' A positive amount records who approved it. Otherwise the amount is still written
                ' but the approver boxes are blanked, so cobrofinal sends an empty approver.
                If au.Monto > 0 Then
                    TextBox4.Text = au.Monto
                    TextBox6.Text = au.Login
                    TextBox7.Text = au.Nombre
                    TextBox13.Text = au.IdCompany
                Else
                    TextBox4.Text = au.Monto
                    TextBox6.Text = ""
                    TextBox7.Text = ""
                    TextBox13.Text = ""
                End If
                TextBox1.Focus()
            Else
                ' Asks for a user who holds the AutorizaDcto permission. If that fails, no box
                ' changes and focus simply returns to TextBox1.
                Dim us As UserAutorizado = AuUser("AutorizaDcto")
                If us.OK Then
                    au = ApDcto(TextBox3.Text, TextBox10.Text, TextBox12.Text, TextBox11.Text, us.IdCompany, us.Login, us.Nombre)
                    If au.Monto > 0 Then
                        TextBox4.Text = au.Monto
                        TextBox6.Text = au.Login
                        TextBox7.Text = au.Nombre
                        TextBox13.Text = au.IdCompany
                    Else
                        TextBox4.Text = au.Monto
                        TextBox6.Text = ""
                        TextBox7.Text = ""
                        TextBox13.Text = ""
                    End If


                End If
                TextBox1.Focus()
            End If
        End If

    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dcto()
    End Sub

    ''' <summary>
    ''' Skipped entirely when the subtotal is zero; in every case focus ends on Button2.
    ''' </summary>
    Sub cobrofinal()
        '/////////////////////////////////TX
        If Not TextBox3.Text = 0 Then
            Dim cb As New txC
            cb.IdCompany = Comercio.Id
            cb.IdEstacion = Comercio.estacion
            ' Transaction type "8" plus the folio in VtaActual identify this sale to the server.
            cb.Idtipotx = "8" 'tipodoc
            cb.Idtx = VtaActual.Text 'folio
            cb.IdUser = UserActual.Login
            cb.IdUserAutDcto = TextBox6.Text 'User autorizo dcto
            cb.Costo = formatbd(TextBox10.Text)
            cb.Margen = formatbd(TextBox11.Text)
            cb.MargenDcto = formatbd(TextBox12.Text)
            cb.Dcto = formatbd(TextBox4.Text)
            ' The discount as a percentage of the subtotal, rounded to two decimals. For example,
            ' a discount of 25 on a subtotal of 200 gives 25 / 200 * 100 = "12.50".
            cb.DctoAplicado = formatbd(FormatNumber(TextBox4.Text / TextBox3.Text * 100, 2))
            cb.SubTotal = formatbd(TextBox3.Text)
            cb.Total = formatbd(TextBox5.Text)
            ' The date and time parts are not zero-padded, so 9 minutes and 5 seconds appear as
            ' "9:5".
            cb.Fectxclient = Now.Year.ToString + "-" + Now.Month.ToString + "-" + Now.Day.ToString + " " + Now.Hour.ToString + ":" + Now.Minute.ToString + ":" + Now.Second.ToString
            ' The item count is the number of grid rows.
            cb.Items = DataGridView1.RowCount.ToString
            ' The whole total is recorded as paid in cash and fully collected, with credit at
            ' zero.
            cb.Contado = formatbd(TextBox5.Text)
            cb.Credito = formatbd(0)
            cb.Cobrado = formatbd(TextBox5.Text)

            cb.AutDctoIdCompany = TextBox13.Text 'company User autorizo dcto
            cb.AutDctoLogin = TextBox6.Text 'User autorizo dcto
            cb.IdCompanyUser = UserActual.IdCompany 'IdCompanyCte
            ' Parent fields stay zero because they only apply to returns.
            cb.IdtipotxPadre = 0 'en caso de devolucion
            cb.IdtxPadre = 0 'en caso de devolucion
            cb.IdEstacionPadre = 0
            cb.IdAlmO = Comercio.AlmacenVentaEstacion 'Id de almacen
            cb.IdAlmD = Comercio.AlmacenVentaEstacion
            cb.motivo = ""
            cb.DAmpliado = ""
            cb.IdBen = ""
            cb.Referencia = ""

            Dim jsoncb As String = JsonConvert.SerializeObject(cb)
            'JSON detalle
            Dim jdet As String = JsonConvert.SerializeObject(DataGridView1.DataSource)
            ' No payment-method detail is sent; the fpago field is an empty string.
            Dim jfp As String = ""

            ' The raw server reply is shown in TextBox2 and then parsed as an ApiResponse.
            TextBox2.Text = ApiRest("submit=tx&correo=" + Comercio.correorep + "&idcompanyuser=" + UserActual.IdCompany.ToString + "&login=" + Uri.EscapeDataString(UserActual.Login) + "&cabecera=" + Uri.EscapeDataString(jsoncb) + "&detalle=" + System.Net.WebUtility.UrlEncode(jdet) + "&fpago=" + Uri.EscapeDataString(jfp))

            Dim resp As ApiResponse = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ApiResponse)(TextBox2.Text)
            ' Status 100 is treated as a successful save.
            If resp.status = 100 Then
                ' The saved sale is the trimmed folio plus ".melmetec", in the executable's folder.
                If File.Exists(Path.GetDirectoryName(Application.ExecutablePath) + "\" + VtaActual.Text.Trim + ".melmetec") Then
                    File.Delete(Path.GetDirectoryName(Application.ExecutablePath) + "\" + VtaActual.Text.Trim + ".melmetec")
                End If

                ' The grid is reloaded before the form is cleared for the next sale.
                System.Media.SystemSounds.Hand.Play()
                LlenarGrid()
                Limpiar()
            Else
                ' On failure the raw reply is shown and the form keeps its data, so the sale can
                ' be retried.
                MsgBox("Error Al Guardar" + vbCr + TextBox2.Text, MsgBoxStyle.Information)
                Button2.Focus()
            End If

        End If
        Button2.Focus()
    End Sub

    ''' <summary>
    ''' Button15 runs the final checkout.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        cobrofinal()
    End Sub

    ''' <summary>
    ''' Button18 runs the product return.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        devolverprod()
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dv As New Devolucion
        dv.ShowDialog()
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Close()
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim s As New EntSalcaja
        s.ShowDialog()
    End Sub



End Class
