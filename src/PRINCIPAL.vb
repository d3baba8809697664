' Main MDI form. On load it prepares the environment, starts a refresh timer and requires a
' successful login, ending the program if login fails, then opens a form chosen by the station
' type. Each timer tick copies shared state from Comercio and UserActual into status labels,
' toggles menuDios buttons according to whether a cash register is open, and periodically calls
' VersionEstable.
Option Compare Text
Public Class Principal

Sub cargarPublicidad()
End Sub
    Private Sub Principal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cargarPublicidad()

        Ambiente()
        ' The timer starts before the login check, so the status labels are already refreshing
        ' while login runs.
        Timer1.Start()


        If LoginAct() = False Then
            End
        Else
            ' The 400 and 420 branches use ShowDialog, which blocks the rest of Load until that
            ' form closes. Any other type falls through to menuDios.
            If EstacionActual.tipoestacion = 500 Then
                ImpComanda.MdiParent = Me
                ImpComanda.Show()



            ElseIf EstacionActual.tipoestacion = 400 Then

                Dim frm = New EtqCompras

                frm.ShowDialog()
            ElseIf EstacionActual.tipoestacion = 420 Then

                Dim frm = New EtqProdExt

                frm.ShowDialog()
          

            Else
                menuDios.MdiParent = Me
                 menuDios.Show()


            End If


        End If


    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        lblComercio.Text = Comercio.comercio
        lblEstacion.Text = Comercio.estacion
        lblTipoEstacion.Text = Comercio.tipest

        ' Each rate is formatted with two decimals, so 36.5 shows as "36.50".
        Divisalbl.Text = (Comercio.MonedaS & ">" & FormatNumber(Comercio.FactorDolarCash, 2) & " " & Comercio.Moneda3 & ">" & FormatNumber(Comercio.FactorDolarPaypal, 2) & " " & Comercio.Moneda4 & ">" & FormatNumber(Comercio.FactorDolarZelle, 2))

        ' CajaActual 0 is shown as closed. Each button gets the opposite enabled state in the
        ' other branch, and Caja is closed again on every tick while it stays 0.
        If Comercio.CajaActual = 0 Then
            CjaStatus.Text = "CAJA CERRADA"
            menuDios.Button36.Enabled = True
            menuDios.Button45.Enabled = False
            menuDios.Button44.Enabled = False
            menuDios.Button39.Enabled = False
            menuDios.Button12.Enabled = False
            menuDios.Button34.Enabled = False
            menuDios.Button37.Enabled = False
            menuDios.Button60.Enabled = True
            menuDios.Button67.Enabled = False
            menuDios.Button68.Enabled = False
            Caja.Close()
        Else
            CjaStatus.Text = "CAJA ABIERTA Nro. " & Comercio.CajaActual
            menuDios.Button36.Enabled = False
            menuDios.Button45.Enabled = True
            menuDios.Button44.Enabled = True
            menuDios.Button39.Enabled = True
            menuDios.Button12.Enabled = True
            menuDios.Button34.Enabled = True
            menuDios.Button37.Enabled = True
            menuDios.Button60.Enabled = False
            menuDios.Button67.Enabled = True
            menuDios.Button68.Enabled = True


        End If

        LblVence.Text = Comercio.feclic

        Licencia.Text = Comercio.licnom

        NomUser.Text = UserActual.Nombre
        TipoUser.Text = UserActual.NombreNivel
        Time.Text = Now

        ' Counts down by 1000 per tick. The timer is disabled during VersionEstable so no tick
        ' re-enters it, and the countdown then restarts at 60000.
        msHastaComprobarVersion -= 1000
        If msHastaComprobarVersion <= 0 Then
            Timer1.Enabled = False
            VersionEstable()
            Timer1.Enabled = True
            msHastaComprobarVersion = 60000
            Try
            Catch

            End Try
        End If

    End Sub

End Class
