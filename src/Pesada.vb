' Shows a small input dialog that reads shared values set before it opens (mMonto, mTitulo,
' mDESCRIPCION) and writes the user's entry back into mPESADA, mMonto and mDESCRIPCION before
' closing. Load fills the boxes and picks the image, Enter in either box commits, and Escape
' clears the outputs. Option Compare Text makes the title test ignore case, so "precio nuevo" also
' matches.
Option Compare Text

Public Class Pesada

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown


        If e.KeyCode = Keys.Enter Then
            ' Enter stores the text twice: rounded to whole units in mPESADA and with Cd decimals
            ' in mMonto. Text that FormatNumber cannot read as a number throws here.
            mPESADA = FormatNumber(TextBox1.Text, 0)
            mMonto = FormatNumber(TextBox1.Text, Cd)
            mDESCRIPCION = TextBox2.Text
            Close()
        End If

        If e.KeyCode = Keys.Escape Then
            ' Escape leaves zero in both numbers and an empty description for the caller to read.
            mPESADA = 0
            mMonto = 0
            mDESCRIPCION = ""
            Close()
        End If


    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        SepDec(e, TextBox1)
    End Sub

    Private Sub TextBox1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyUp
        ' Cd is the same decimal count that Enter uses when it stores mMonto.
        SepDecVacios(e, TextBox1, Cd)
    End Sub

    Private Sub Pesada_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' With an empty mMonto, the pictures and TextBox1 keep their designer settings.
        If mMonto <> "" Then

            If mTitulo = "PRECIO NUEVO" Then
                PictureBox1.Visible = False
                PictureBox2.Visible = True
            Else

                PictureBox1.Visible = True
                PictureBox2.Visible = False

            End If


            TextBox1.Text = mMonto
            TextBox2.Text = Trim(mDESCRIPCION)

            ' A blank description overrides the preset amount: for mMonto "12.50" and mDESCRIPCION
            ' "  ", the box shows 0, the description box is hidden and the form shrinks to 162
            ' high.
            If TextBox2.Text = "" Then
                TextBox1.Text = 0
                TextBox2.Visible = False
                mDESCRIPCION = ""
                Height = 162

            End If


        End If

        ' The title is applied whether or not mMonto was set.
        If mTitulo <> "" Then
            Text = "FAVOR INTRODUCIR"
            Label2.Text = mTitulo
        End If


    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Same commit as Enter in TextBox1, still reading the number from TextBox1.
            mPESADA = FormatNumber(TextBox1.Text, 0)
            mMonto = FormatNumber(TextBox1.Text, Cd)
            mDESCRIPCION = TextBox2.Text
            Close()
        End If

        If e.KeyCode = Keys.Escape Then
            mPESADA = 0
            mMonto = 0
            mDESCRIPCION = ""
            Close()
        End If
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub
End Class
