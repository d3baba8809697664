Option Compare Text

Partial Public Class Ajustes
    Inherits System.Windows.Forms.Form

    ' The counted boxes of the fourth to sixth slots take keys as TextBox31 does: digits and one
    ' decimal separator, and an emptied box turns into a selected zero.
    Private Sub TextBox40_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox37.KeyPress, TextBox40.KeyPress, TextBox46.KeyPress
        SepDec(e, sender)
    End Sub

    Private Sub TextBox40_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox37.KeyUp, TextBox40.KeyUp, TextBox46.KeyUp
        SepDecVacios(e, sender, 3)
    End Sub

    Private Sub TextBox40_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox40.LostFocus
        If TextBox40.Text = "" Then
            TextBox40.Text = 0
        End If
        ' Formatted once the box is left, so typing keeps its caret. For example, "12.5" becomes
        ' "12.500".
        TextBox40.Text = FormatNumber(TextBox40.Text, 3)

        If TextBox39.Text = "" Then
            TextBox39.Text = 0
        End If
        ' For example, 12.500 minus 3.000 shows "9.500".
        TextBox38.Text = FormatNumber(CDbl(TextBox40.Text) - CDbl(TextBox39.Text), 3)
        totalst()
    End Sub

    Private Sub TextBox46_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox46.LostFocus
        If TextBox46.Text = "" Then
            TextBox46.Text = 0
        End If
        TextBox46.Text = FormatNumber(TextBox46.Text, 3)

        If TextBox45.Text = "" Then
            TextBox45.Text = 0
        End If
        TextBox41.Text = FormatNumber(CDbl(TextBox46.Text) - CDbl(TextBox45.Text), 3)
        totalst()
    End Sub

End Class
