''' <summary>
''' A menu form whose buttons open other screens, each handler passing a new form instance to Abrir,
''' which shows it as a child of this form's own MDI parent. Button36 instead advances the station's
''' cash register number. It adds one to Comercio.numcaja (for example "4" becomes "5") and sends a
''' parameterized update of CajaActual and numcaja, scoped by company Id and token, through ApiRest.
''' It then stores the new number in Comercio only when the response status is 100; any other status
''' shows status_message and leaves the local values unchanged.
''' </summary>
Public Class menuDios

    Private Sub Abrir(ByVal pantalla As Form)
        pantalla.MdiParent = Me.MdiParent
        pantalla.Show()
    End Sub

    Private Sub Button36_Click(sender As Object, e As EventArgs) Handles Button36.Click
        Dim caja As String = (CInt(Comercio.numcaja) + 1).ToString
        Dim miapi As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(ApiRest("submit=sqltransaccion&SERVER_NAME=" & UserActual.IdCompany & "&sql=update MelmeTecCompanyEstacion set CajaActual=@caja, numcaja=@caja where IdCompany=@IdCompany and token=@token&@caja=" & caja & "&@IdCompany=" & Comercio.Id & "&@token=" & Comercio.token))
        If miapi.status = 100 Then
            Comercio.numcaja = caja
            Comercio.CajaActual = caja
        Else
            MsgBox(miapi.status_message, vbCritical + vbOKOnly, Nothing)
        End If
    End Sub

    Private Sub Button60_Click(sender As Object, e As EventArgs) Handles Button60.Click
        Abrir(New ImportComercioPro)
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Abrir(New CajaCierre)
    End Sub

    Private Sub Button34_Click(sender As Object, e As EventArgs) Handles Button34.Click
        Abrir(New EntSalcaja)
    End Sub

    Private Sub Button37_Click(sender As Object, e As EventArgs) Handles Button37.Click
        Abrir(New Devolucion)
    End Sub

    Private Sub Button39_Click(sender As Object, e As EventArgs) Handles Button39.Click
        Abrir(New Compras)
    End Sub

    Private Sub Button44_Click(sender As Object, e As EventArgs) Handles Button44.Click
        Abrir(New Ajustes)
    End Sub

    Private Sub Button45_Click(sender As Object, e As EventArgs) Handles Button45.Click
        Abrir(New Movimientos)
    End Sub

    Private Sub Button67_Click(sender As Object, e As EventArgs) Handles Button67.Click
        Abrir(New EstadoResultado)
    End Sub

    Private Sub Button68_Click(sender As Object, e As EventArgs) Handles Button68.Click
        Abrir(New InvMov)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Abrir(New CambioPrecio)
    End Sub
End Class
