Option Compare Text
Public Class Arqueo

    Private Sub Arqueo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = Comercio.LitEfectivo
        Label2.Text = Comercio.LitTarjeta
        Label3.Text = Comercio.LitCheque
        Label4.Text = Comercio.LitO01
        Label5.Text = Comercio.LitO02
        Label6.Text = Comercio.LitO03
        Label7.Text = Comercio.LitO04
        For Each caja As TextBox In {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox7}
            caja.Text = FormatNumber(0, Cd)
        Next
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Blank or non-numeric text counts as 0, so a half-typed box never stops the total from
    ''' updating.
    ''' </summary>
    Private Function Importe(ByVal caja As TextBox) As Double
        If IsNumeric(caja.Text) Then Return CDbl(caja.Text)
        Return 0
    End Function

    ''' <summary>
    ''' Adds all seven payment-type boxes. TextBox8 shows this sum, and it becomes the amount to
    ''' pay.
    ''' </summary>
    Private Function Contado() As Double
        Return Importe(TextBox1) + Importe(TextBox2) + Importe(TextBox3) + Importe(TextBox4) + Importe(TextBox5) + Importe(TextBox6) + Importe(TextBox7)
    End Function

    ''' <summary>
    ''' Stores each counted amount, formatted to Cd decimals, in CierreVtafinal and sets Ok, so the
    ''' caller can tell an accepted count from a cancelled one.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        CierreVtafinal.Efectivo = FormatNumber(Importe(TextBox1), Cd)
        CierreVtafinal.Tarjeta = FormatNumber(Importe(TextBox2), Cd)
        CierreVtafinal.Cheque = FormatNumber(Importe(TextBox3), Cd)
        CierreVtafinal.Tipo01 = FormatNumber(Importe(TextBox4), Cd)
        CierreVtafinal.Tipo02 = FormatNumber(Importe(TextBox5), Cd)
        CierreVtafinal.Tipo03 = FormatNumber(Importe(TextBox6), Cd)
        CierreVtafinal.Tipo04 = FormatNumber(Importe(TextBox7), Cd)
        CierreVtafinal.MontoPagar = FormatNumber(Contado(), Cd)
        ' Nothing is taken on credit here, so the cash-sale amount equals the full counted total.
        CierreVtafinal.Contado = CierreVtafinal.MontoPagar
        CierreVtafinal.Ok = True
        Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Close()
    End Sub

    Private Sub Arqueo_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' F10 confirms through the same path as the button. Escape only closes and does not
            ' set CierreVtafinal.Ok.
            Case Keys.F10 : Button1.PerformClick()
            Case Keys.Escape : Close()
        End Select
    End Sub

    ''' <summary>
    ''' Any edit in the seven boxes recomputes the running total in TextBox8.
    ''' </summary>
    Private Sub Importes_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged, TextBox2.TextChanged, TextBox3.TextChanged, TextBox4.TextChanged, TextBox5.TextChanged, TextBox6.TextChanged, TextBox7.TextChanged
        TextBox8.Text = FormatNumber(Contado(), Cd)
    End Sub

    Private Sub Importes_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress, TextBox2.KeyPress, TextBox3.KeyPress, TextBox4.KeyPress, TextBox5.KeyPress, TextBox6.KeyPress, TextBox7.KeyPress
        ' Key handling for all seven amount boxes goes to the shared SepDec helpers.
        SepDec(e, sender)
    End Sub

    Private Sub Importes_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyUp, TextBox2.KeyUp, TextBox3.KeyUp, TextBox4.KeyUp, TextBox5.KeyUp, TextBox6.KeyUp, TextBox7.KeyUp
        SepDecVacios(e, sender, Cd)
    End Sub

    ''' <summary>
    ''' When a box loses focus, its text is rewritten as a number with Cd decimals, and non-numeric
    ''' text becomes 0.
    ''' </summary>
    Private Sub Importes_LostFocus(sender As Object, e As EventArgs) Handles TextBox1.LostFocus, TextBox2.LostFocus, TextBox3.LostFocus, TextBox4.LostFocus, TextBox5.LostFocus, TextBox6.LostFocus, TextBox7.LostFocus
        sender.Text = FormatNumber(Importe(sender), Cd)
    End Sub
End Class
