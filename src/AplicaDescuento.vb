''' <summary>
''' Lets the user give a discount either as an amount or as a percentage of the sale in mvta,
''' keeping the two boxes in step. On accept it writes the amount to dctotx.Monto and the percentage
''' back to mDctApp.
''' </summary>
Public Class AplicaDescuento

    Private Sub AplicaDescuento_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Text = FormatNumber(mvta, Cd)
        TextBox2.Text = FormatNumber(mcto, Cd)
        TextBox3.Text = FormatNumber(mmargen, 2)
        TextBox4.Text = FormatNumber(muti, Cd)
        TextBox5.Text = FormatNumber(0, Cd)
        TextBox6.Text = mDctApp
    End Sub

    Private Sub TextBox5_TextChanged(sender As Object, e As EventArgs) Handles TextBox5.TextChanged
        ' Only the box that has focus pushes its value across, so writing into TextBox6 does not
        ' start the reverse conversion. For example, 1500 on a sale of 10000 gives 15.00.
        If TextBox5.Focused And IsNumeric(TextBox5.Text) Then TextBox6.Text = FormatNumber(TextBox5.Text / mvta * 100, 2)
    End Sub

    Private Sub TextBox6_TextChanged(sender As Object, e As EventArgs) Handles TextBox6.TextChanged
        If TextBox6.Focused And IsNumeric(TextBox6.Text) Then TextBox5.Text = FormatNumber(mvta * TextBox6.Text / 100, Cd)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim monto As Double = If(IsNumeric(TextBox5.Text), CDbl(TextBox5.Text), 0)
        If monto > CDbl(mvta) Then
            MsgBox("EL DESCUENTO NO PUEDE SUPERAR LA VENTA", vbCritical + vbOKOnly, Nothing)
            TextBox5.Focus()
        Else
            dctotx.Monto = FormatNumber(monto, Cd)
            mDctApp = FormatNumber(monto / mvta * 100, 2)
            Close()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Close()
    End Sub
End Class
