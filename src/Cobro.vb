Option Compare Text
Public Class Cobro

    Private Sub Cobro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label2.Text = Comercio.LitEfectivo
        Label3.Text = Comercio.LitTarjeta
        Label4.Text = Comercio.LitCheque
        Label5.Text = Comercio.LitO01
        Label6.Text = Comercio.LitO02
        Label7.Text = Comercio.LitO03
        Label8.Text = Comercio.LitO04
        TextBox1.Text = FormatNumber(CierreVtafinal.MontoPagar, Cd)
        For Each caja As TextBox In {TextBox3, TextBox5, TextBox7, TextBox9, TextBox11, TextBox13, TextBox15}
            caja.Text = FormatNumber(0, Cd)
        Next
        ' Cash starts as the full amount due, so an exact cash payment needs only F10.
        TextBox2.Text = TextBox1.Text
        TextBox2.Focus()
    End Sub

    Private Function Importe(ByVal caja As TextBox) As Double
        If IsNumeric(caja.Text) Then Return CDbl(caja.Text)
        Return 0
    End Function

    ''' <summary>
    ''' Cash plus the seven other amount boxes. The description boxes TextBox4, 6, 8, 10, 12 and 14
    ''' are left out.
    ''' </summary>
    Private Function Pagado() As Double
        Return Importe(TextBox2) + Importe(TextBox3) + Importe(TextBox5) + Importe(TextBox7) + Importe(TextBox9) + Importe(TextBox11) + Importe(TextBox13) + Importe(TextBox15)
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Change is the overpayment rounded to Cd decimals. For example, 8500 due paid with 10000
        ' cash gives 1500.
        Dim vuelto As Double = Math.Round(Pagado() - Importe(TextBox1), Cd)
        If vuelto < 0 Then MsgBox("EL PAGO NO CUBRE EL MONTO A PAGAR") : TextBox2.Focus() : Exit Sub
        ' Change can only come from cash. With 8500 due, 5000 cash and 5000 card give 1500 change,
        ' which passes. With 1000 cash and 9000 card, the same 1500 exceeds the cash and is
        ' refused.
        If vuelto > Importe(TextBox2) Then MsgBox("EL VUELTO NO PUEDE SER MAYOR AL EFECTIVO") : TextBox2.Focus() : Exit Sub
        ' Any credit amount needs a customer from ClienteBuscar. An empty RUT stops the payment
        ' before anything is stored.
        If Importe(TextBox15) > 0 Then
            Dim cliente As ClienteBq = ClienteBuscar()
            If cliente.RUT = "" Then MsgBox("EL CREDITO NECESITA UN CLIENTE") : TextBox15.Focus() : Exit Sub
            CierreVtafinal.IdResponsable = cliente.RUT
        End If
        ' All checks have passed by now, so a refused payment writes nothing into CierreVtafinal.
        CierreVtafinal.Efectivo = FormatNumber(Importe(TextBox2), Cd)
        CierreVtafinal.Vuelto = FormatNumber(vuelto, Cd)
        CierreVtafinal.Tarjeta = FormatNumber(Importe(TextBox3), Cd)
        CierreVtafinal.TarjetaD = TextBox4.Text
        CierreVtafinal.Cheque = FormatNumber(Importe(TextBox5), Cd)
        CierreVtafinal.ChequeD = TextBox6.Text
        CierreVtafinal.Tipo01 = FormatNumber(Importe(TextBox7), Cd)
        CierreVtafinal.Tipo01D = TextBox8.Text
        CierreVtafinal.Tipo02 = FormatNumber(Importe(TextBox9), Cd)
        CierreVtafinal.Tipo02D = TextBox10.Text
        CierreVtafinal.Tipo03 = FormatNumber(Importe(TextBox11), Cd)
        CierreVtafinal.Tipo03D = TextBox12.Text
        CierreVtafinal.Tipo04 = FormatNumber(Importe(TextBox13), Cd)
        CierreVtafinal.Tipo04D = TextBox14.Text
        CierreVtafinal.Credito = FormatNumber(Importe(TextBox15), Cd)
        ' The cash-sale part is the amount due less the credit. For example, 8500 due with 3000 on
        ' credit gives 5500.
        CierreVtafinal.Contado = FormatNumber(Importe(TextBox1) - Importe(TextBox15), Cd)
        CierreVtafinal.Ok = True
        Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Close()
    End Sub

    Private Sub Cobro_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F10 confirms through the same checks as the button. Escape closes without setting
        ' CierreVtafinal.Ok.
        Select Case e.KeyCode
            Case Keys.F10 : Button1.PerformClick()
            Case Keys.Escape : Close()
        End Select
    End Sub

    Private Sub Importes_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged, TextBox3.TextChanged, TextBox5.TextChanged, TextBox7.TextChanged, TextBox9.TextChanged, TextBox11.TextChanged, TextBox13.TextChanged, TextBox15.TextChanged
        ' TextBox16 shows the running change and stays at 0 while the payment is still short.
        TextBox16.Text = FormatNumber(Math.Max(0, Pagado() - Importe(TextBox1)), Cd)
    End Sub

    Private Sub Importes_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox2.KeyPress, TextBox3.KeyPress, TextBox5.KeyPress, TextBox7.KeyPress, TextBox9.KeyPress, TextBox11.KeyPress, TextBox13.KeyPress, TextBox15.KeyPress
        SepDec(e, sender)
    End Sub

    Private Sub Importes_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox2.KeyUp, TextBox3.KeyUp, TextBox5.KeyUp, TextBox7.KeyUp, TextBox9.KeyUp, TextBox11.KeyUp, TextBox13.KeyUp, TextBox15.KeyUp
        SepDecVacios(e, sender, Cd)
    End Sub

    Private Sub Importes_LostFocus(sender As Object, e As EventArgs) Handles TextBox2.LostFocus, TextBox3.LostFocus, TextBox5.LostFocus, TextBox7.LostFocus, TextBox9.LostFocus, TextBox11.LostFocus, TextBox13.LostFocus, TextBox15.LostFocus
        ' Leaving an amount box rewrites it with Cd decimals, and non-numeric text becomes 0.
        sender.Text = FormatNumber(Importe(sender), Cd)
    End Sub
End Class
