Option Compare Text

Partial Public Class Ajustes
    Inherits System.Windows.Forms.Form

    Private Sub TextBox40_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox40.TextChanged
        If TextBox40.Text = "" Then
            TextBox40.Text = 0
        End If
        ' Assigning Text raises TextChanged again. The nested pass gives the same string, which
        ' raises no further event, so it stops there. For example, "12.5" becomes "12.500".
        TextBox40.Text = FormatNumber(TextBox40.Text, 3)

        If TextBox39.Text = "" Then
            TextBox39.Text = 0
        End If
        ' For example, 12.500 minus 3.000 shows "9.500".
        TextBox38.Text = FormatNumber(CDbl(TextBox40.Text) - CDbl(TextBox39.Text), 3)
        totalst()
    End Sub

    Private Sub TextBox46_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox46.TextChanged
        If TextBox46.Text = "" Then
            TextBox46.Text = 0
        End If
        ' The re-entry here ends the same way as in TextBox40_TextChanged.
        TextBox46.Text = FormatNumber(TextBox46.Text, 3)

        If TextBox45.Text = "" Then
            TextBox45.Text = 0
        End If
        TextBox41.Text = FormatNumber(CDbl(TextBox46.Text) - CDbl(TextBox45.Text), 3)
        totalst()
    End Sub

End Class
