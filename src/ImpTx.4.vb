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

End Class
