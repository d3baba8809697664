''' <summary>
''' On load, copies the Aerror value into TextBox1 for display.
''' </summary>
Public Class errorapi

    Private Sub errorapi_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        TextBox1.Text = Aerror

    End Sub

End Class
