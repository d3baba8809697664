Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Partial Public Class ImpTx
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every click calls PrintRawDirect again; repeated clicks are not blocked.
    ''' </summary>
    Private Sub Button1_Click_2(sender As Object, e As EventArgs) Handles Button1.Click
        ' Runs on the UI thread, so the form waits until it returns.
        PrintRawDirect()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        seleccionadatestacion()
    End Sub

    ' The document that llenarGridDocu loaded, drawn in the 40 columns of the raw text receipt.
    Private Sub HojaImpresion_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles HojaImpresion.PrintPage
        ' A monospaced font is used so the space padding of Columnas lines values up. The font is
        ' disposed at the end of the handler.
        Dim Letra As New Font("Courier New", 8, FontStyle.Bold)
        Dim lMaxCol As Integer = 40
        Dim y As Single = 0
        ' Each call draws one line at the current y and moves y down by the font height.
        ' Everything goes on one page, since HasMorePages is not set.
        Dim Linea = Sub(texto As String)
                        e.Graphics.DrawString(texto, Letra, Brushes.Black, 0, y)
                        y += Letra.GetHeight(e.Graphics)
                    End Sub
        ' Pads the value on the left to fill 40 columns after the title. For example, "TOTAL" and
        ' "1,234.50" get 27 spaces, and a title of 40 or more characters gets none.
        Dim Columnas = Function(CTitle As String, CVal As String) CTitle & CVal.PadLeft(Math.Max(lMaxCol - Len(CTitle), 0))
        Dim Monto = Sub(CTitle As String, valor As String)
                        ' Only a value that is exactly "0" is skipped, so "0.00" would still
                        ' print.
                        If valor <> "0" Then Linea(Columnas(CTitle, FormatRegion(valor, Cd)))
                    End Sub
        ' Reads header row 0 by column name or position with double quotes removed, so the header
        ' grid must hold at least one row.
        Dim Cab = Function(celda As Object) Replace(DataGridView2.Rows(0).Cells(celda).Value.ToString, """", "")

        Linea(Comercio.comercio)
        For Each p In TextBox3.Text.Split("|")
            If p <> "" Then Linea(p)
        Next
        Linea(ComboBox1.Text)
        Linea(TextBox1.Text.Trim & TextBox17.Text.PadLeft(8, "0"))
        Linea("FECHA: " & Cab(4))
        Linea("OPERADOR: " & Cab("NombreUser"))
        ' Here the client name comes before the R.T.N., and no address lines are printed.
        If Cab("IdBen") <> "" Then
            Linea("CLIENTE: " & Cab("DAmpliado").ToUpper)
            Linea("R.T.N. CLIENTE: " & Cab("IdBen").ToUpper)
        End If
        Linea(Cab(14) & " ITEM(S)")
        Linea(Columnas("CANTxP.UNIT-%DCTO", "VALOR"))
        Linea(StrDup(lMaxCol, "-"))
        For Each registro As DataGridViewRow In DataGridView1.Rows
            Linea(registro.Cells(1).Value.ToString)
            ' Zero-quantity lines print only their description. The comparison is late-bound on
            ' the cell value.
            If registro.Cells(4).Value <> 0 Then
                Linea(Columnas(registro.Cells(4).Value.ToString & " x " & FormatRegion(registro.Cells(2).Value.ToString, Cd) & IIf(registro.Cells(3).Value.ToString <> "0", "-" & registro.Cells(3).Value.ToString & "%", ""), FormatRegion(registro.Cells(5).Value, Cd)))
            End If
        Next
        Linea(StrDup(lMaxCol, "-"))
        Monto("EXENTO", Cab("EXCENTO"))
        Monto("MONTO NETO", Cab("imponible"))
        Monto("IVA 15%", Cab("impuesto"))
        Monto("SUBTOTAL", Cab("totalimp"))
        Monto("- DESCUENTO", Cab("Dcto"))
        Monto("TOTAL", Cab("Total"))
        Monto("CREDITO", Cab(17))
        Monto("CONTADO", Cab(16))
        If DataGridView3.RowCount > 0 Then
            Linea(StrDup(lMaxCol, "-"))
            ' Payment cells 10-23: amounts under their labels, each of 12-22 followed by its reference.
            Dim Titulos() As String = {Comercio.LitEfectivo, "VUELTO", Comercio.LitTarjeta, "", Comercio.LitCheque, "", Comercio.LitO01, "", Comercio.LitO02, "", Comercio.LitO03, "", Comercio.LitO04, ""}
            For c As Integer = 10 To 23
                Dim valor As String = Replace(DataGridView3.Rows(0).Cells(c).Value.ToString, """", "")
                ' Titled cells print as amounts. Each untitled cell is a reference, printed only
                ' when it is non-empty and the amount before it is not "0". For example, c = 13
                ' has title "" and is checked against cell 12.
                If Titulos(c - 10) <> "" Then
                    Monto(Titulos(c - 10), valor)
                ElseIf valor <> "" And Replace(DataGridView3.Rows(0).Cells(c - 1).Value.ToString, """", "") <> "0" Then
                    Linea("Ref." & valor)
                End If
            Next
        End If
        Linea(StrDup(lMaxCol, "-"))
        For Each p In TextBox4.Text.Split("|")
            If p <> "" Then Linea(p)
        Next
        Letra.Dispose()
    End Sub

End Class
