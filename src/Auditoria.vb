''' <summary>
''' Copies the shared values Mtabla and Mregistro into its two text boxes when the form loads.
''' </summary>
Public Class Auditoria

    Private Sub Auditoria_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        TextBox1.Text = Mtabla
        TextBox2.Text = Mregistro

    End Sub

End Class
