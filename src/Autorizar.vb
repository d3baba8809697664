''' <summary>
''' Looks up the login and password through ApiRest. If the matched user's property named by ua.Aut
''' holds "1", it fills ua with that user's details and closes.
''' </summary>
Public Class Autorizar

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim usuarios As ApiResponseUsers = JsonConvert.DeserializeObject(Of ApiResponseUsers)(ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecUsers a&campos=a.*&where=and a.login=@login and a.password=@clave&@login=" & Uri.EscapeDataString(TextBox1.Text.Trim) & "&@clave=" & Uri.EscapeDataString(TextBox2.Text)))
        ' CallByName reads whichever property ua.Aut names, and only the first returned row is
        ' checked. AndAlso keeps data(0) from being read when the status is not 100.
        If usuarios.status = 100 AndAlso CStr(CallByName(usuarios.data(0), ua.Aut, CallType.Get)) = "1" Then
            ua.OK = True
            ua.Login = usuarios.data(0).Login
            ua.IdCompany = usuarios.data(0).IdCompany
            ua.Nombre = usuarios.data(0).Nombre
            Close()
        Else
            MsgBox("USUARIO NO AUTORIZADO", vbCritical + vbOKOnly, Nothing)
            ' The password is cleared on failure, and the login is kept for another try.
            TextBox2.Text = ""
            TextBox1.Focus()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Close()
    End Sub
End Class
