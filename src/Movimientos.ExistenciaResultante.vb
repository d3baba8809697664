' Computes six resulting stock quantities on the form, each from a starting-quantity box, a
' movement-quantity box and a selector combo whose SelectedValue picks the rule. A value of 0 adds
' the movement, -1 subtracts it, and any other value leaves the result equal to the starting
' quantity. Every result is written with three decimals, and each group is handled independently
' of the others.
Option Compare Text
Imports MySql.Data.MySqlClient
Partial Public Class Movimientos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every quantity box read here must hold text that CDbl can parse, otherwise the conversion
    ''' throws before the result boxes are updated.
    ''' </summary>
    Sub calcular2()
        Select Case ComboBox12.SelectedValue
            Case 0
                ' For an incoming movement the result is start plus movement, e.g. 10 and 2.5 give
                ' 12.500.
                TextBox26.Text = FormatNumber(CDbl(TextBox23.Text) + CDbl(TextBox31.Text), 3)
            ' For an outgoing movement the movement is first capped at the starting quantity, so
            ' the result cannot go negative. For example, start 10 and movement 15 rewrite the
            ' movement box to 10 and give 0.000.
            Case -1
                If CDbl(TextBox23.Text) < CDbl(TextBox31.Text) Then
                    TextBox31.Text = TextBox23.Text
                End If
                TextBox26.Text = FormatNumber(CDbl(TextBox23.Text) - CDbl(TextBox31.Text), 3)

            ' Any other selector value applies the same cap to the movement box, but the result
            ' simply repeats the starting quantity unchanged.
            Case Else
                If CDbl(TextBox23.Text) < CDbl(TextBox31.Text) Then
                    TextBox31.Text = TextBox23.Text
                End If
                TextBox26.Text = FormatNumber(CDbl(TextBox23.Text), 3)

        End Select

        ' The remaining five blocks repeat the same three rules for the other combo and box
        ' groups.
        Select Case ComboBox10.SelectedValue
            Case 0
                TextBox25.Text = FormatNumber(CDbl(TextBox22.Text) + CDbl(TextBox32.Text), 3)
            Case -1
                If CDbl(TextBox22.Text) < CDbl(TextBox32.Text) Then
                    TextBox32.Text = TextBox22.Text
                End If
                TextBox25.Text = FormatNumber(CDbl(TextBox22.Text) - CDbl(TextBox32.Text), 3)
            Case Else
                If CDbl(TextBox22.Text) < CDbl(TextBox32.Text) Then
                    TextBox32.Text = TextBox22.Text
                End If
                TextBox25.Text = FormatNumber(CDbl(TextBox22.Text), 3)
        End Select

        Select Case ComboBox11.SelectedValue
            Case 0
                TextBox24.Text = FormatNumber(CDbl(TextBox8.Text) + CDbl(TextBox33.Text), 3)
            Case -1
                If CDbl(TextBox8.Text) < CDbl(TextBox33.Text) Then
                    TextBox33.Text = TextBox8.Text
                End If
                TextBox24.Text = FormatNumber(CDbl(TextBox8.Text) - CDbl(TextBox33.Text), 3)
            Case Else
                If CDbl(TextBox8.Text) < CDbl(TextBox33.Text) Then
                    TextBox33.Text = TextBox8.Text
                End If
                TextBox24.Text = FormatNumber(CDbl(TextBox8.Text), 3)

        End Select


        Select Case ComboBox9.SelectedValue
            Case 0
                TextBox20.Text = FormatNumber(CDbl(TextBox36.Text) + CDbl(TextBox37.Text), 3)
            Case -1
                If CDbl(TextBox36.Text) < CDbl(TextBox37.Text) Then
                    TextBox37.Text = TextBox36.Text
                End If
                TextBox20.Text = FormatNumber(CDbl(TextBox36.Text) - CDbl(TextBox37.Text), 3)
            Case Else
                If CDbl(TextBox36.Text) < CDbl(TextBox37.Text) Then
                    TextBox37.Text = TextBox36.Text
                End If
                TextBox20.Text = FormatNumber(CDbl(TextBox36.Text), 3)
        End Select

        Select Case ComboBox8.SelectedValue
            Case 0
                TextBox38.Text = FormatNumber(CDbl(TextBox39.Text) + CDbl(TextBox40.Text), 3)
            Case -1
                If CDbl(TextBox39.Text) < CDbl(TextBox40.Text) Then
                    TextBox40.Text = TextBox39.Text
                End If
                TextBox38.Text = FormatNumber(CDbl(TextBox39.Text) - CDbl(TextBox40.Text), 3)
            Case Else
                If CDbl(TextBox39.Text) < CDbl(TextBox40.Text) Then
                    TextBox40.Text = TextBox39.Text
                End If
                TextBox38.Text = FormatNumber(CDbl(TextBox39.Text), 3)
        End Select

        Select Case ComboBox7.SelectedValue
            Case 0
                TextBox41.Text = FormatNumber(CDbl(TextBox45.Text) + CDbl(TextBox46.Text), 3)
            Case -1
                If CDbl(TextBox45.Text) < CDbl(TextBox46.Text) Then
                    TextBox46.Text = TextBox45.Text
                End If
                TextBox41.Text = FormatNumber(CDbl(TextBox45.Text) - CDbl(TextBox46.Text), 3)
            Case Else
                If CDbl(TextBox45.Text) < CDbl(TextBox46.Text) Then
                    TextBox46.Text = TextBox45.Text
                End If
                TextBox41.Text = FormatNumber(CDbl(TextBox45.Text), 3)
        End Select
    End Sub

    ''' <summary>
    ''' Capping the movement in calcular2 rewrites TextBox31, which raises this TextChanged event,
    ''' and the handler does nothing in response.
    ''' </summary>
    Private Sub TextBox31_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox31.TextChanged

    End Sub
End Class
