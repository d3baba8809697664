' Start and login: the licence check, the login member, the main menu and opening the register.
Public Class LoginTests

    <Fact>
    Public Sub Ingresar_LoadsTheSessionOfAReferenceUser()
        ' Entrar logs in as the admin user of the test data.
        Entrar()
        Assert.True(acceso)
        Assert.Equal("1", Comercio.Id)
        ' After login the station's id also serves as its token.
        Assert.Equal(Comercio.estacion, Comercio.token)
        ' No register is open yet, shown as caja 0.
        Assert.Equal("0", Comercio.CajaActual)
        Assert.Equal("EFECTIVO", Comercio.LitEfectivo)
        Assert.Equal("100", EstacionActual.tipoestacion)
        Assert.Equal("admin", UserActual.Login)
    End Sub

    <Fact>
    Public Sub Ingresar_RefusesAWrongPassword()
        ' Reiniciar clears the session, so acceptance cannot carry over from an earlier test.
        Reiniciar()
        Using dialogos As New Dialogos(), dialogo As New ComprobadorLic()
            ' A refusal returns False, leaves acceptance off and shows exactly one message.
            Assert.False(dialogo.Ingresar(Correo, "admin", "otra"))
            Assert.False(acceso)
            Assert.Equal({"USUARIO O CLAVE INCORRECTOS"}, dialogos.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub LoginAct_EndsWithoutAccessWhenTheLicenceIsRefused()
        Reiniciar()
        Using dialogos As New Dialogos()
            ' The handler fills and submits the dialog. The licence check then refuses, and
            ' LoginAct returns False.
            dialogos.Al(Of ComprobadorLic)(Sub(dialogo)
                                               dialogo.TextBoxCorreo.Text = Correo
                                               dialogo.TextBoxLogin.Text = "admin"
                                               dialogo.TextBoxClave.Text = "admin"
                                               dialogo.ButtonIngresar.PerformClick()
                                           End Sub)
            Assert.False(LoginAct())
            Assert.Equal(1, dialogos.Mensajes.Count)
            Assert.Contains("licencia", dialogos.Mensajes(0), StringComparison.OrdinalIgnoreCase)
            ' No user is kept after the licence is refused.
            Assert.Equal("", UserActual.Login)
        End Using
    End Sub

    <Fact>
    Public Sub AbrirCaja_OpensTheRegisterAndItsScreens()
        Entrar()
        Dim menu = Global.MelmeTec.My.MyProject.Forms.menuDios
        Dim principal = Global.MelmeTec.My.MyProject.Forms.Principal
        menu.Show()
        ' The waits give the menu and Principal time to load their state before it is read.
        Esperar(1500)
        Assert.Equal("CAJA CERRADA", principal.CjaStatus.Text)
        ' The purchases button stays disabled while the register is closed.
        Assert.False(menu.Button39.Enabled)

        menu.Button36.PerformClick()
        Esperar(1500)

        ' Opening the register gives number 2, shown on Principal and stored on the station row.
        Assert.Equal("CAJA ABIERTA Nro. 2", principal.CjaStatus.Text)
        Assert.False(menu.Button36.Enabled)
        Assert.Equal("2", Filas("MelmeTecCompanyEstacion", "CajaActual", "where token=@p0", Comercio.estacion)(0)("CajaActual").ToString)
        menu.Button39.PerformClick()
        ' With the register open, Button39 opens Compras. Single requires exactly one to be open.
        Dim compras = Application.OpenForms.OfType(Of Compras)().Single()
        compras.Close()
        menu.Close()
        ' principal is disposed so the next test gets a new default instance.
        principal.Dispose()
    End Sub
End Class
