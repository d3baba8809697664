''' <summary>
''' Checks the station's licence for the typed email with the remote API, then logs the user in,
''' loading the shared Comercio, EstacionActual and UserActual that other forms read. The Ingresar
''' button runs the licence request first, stores feclic and licnom, and only then calls Ingresar.
''' That order matters because Ingresar falls back to the company's own values only while these are
''' empty. The form closes on any licence rejection and after a successful login, but stays open
''' after a failed login so the user can try again.
''' </summary>
Public Class ComprobadorLic

    Private Sub ButtonIngresar_Click(sender As Object, e As EventArgs) Handles ButtonIngresar.Click
        Dim correo As String = TextBoxCorreo.Text.Trim
        ' The email is URL-escaped while Comercio.estacion is sent as it is. The first row of the
        ' reply carries ok, mensaje, feclic and licnom.
        Dim licencia As ApiResponseCompany = JsonConvert.DeserializeObject(Of ApiResponseCompany)(ApiRest("submit=licencia&correo=" & Uri.EscapeDataString(correo) & "&estacion=" & Comercio.estacion))
        ' Status must be 100 and data must hold a row; otherwise the API's status_message is shown
        ' and the form closes.
        If licencia.status <> 100 Or licencia.data Is Nothing OrElse licencia.data.Count = 0 Then
            MsgBox(licencia.status_message, vbCritical + vbOKOnly, Nothing)
            Me.Close()
        ElseIf licencia.data(0).ok <> "1" Then
            MsgBox(licencia.data(0).mensaje, vbCritical + vbOKOnly, Nothing)
            Me.Close()
        Else
            Comercio.feclic = licencia.data(0).feclic
            Comercio.licnom = licencia.data(0).licnom
            If Ingresar(correo, TextBoxLogin.Text.Trim, TextBoxClave.Text) Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub ButtonSalir_Click(sender As Object, e As EventArgs) Handles ButtonSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The login, run once the licence is accepted: checks the user against MelmeTecUsers and loads
    ''' the company, this station (its token is Comercio.estacion) and the user into Comercio,
    ''' EstacionActual and UserActual. Sets acceso only on success.
    ''' </summary>
    Public Function Ingresar(ByVal correo As String, ByVal login As String, ByVal clave As String) As Boolean
        acceso = False
        ' Stored before any check, so it stays set even when login fails. Compras sends it as
        ' correo in its own requests.
        Comercio.correorep = correo
        ' Shared prefix for all three requests. The station goes as the @token parameter that the
        ' where clauses refer to, just as login and password go as escaped @login and @clave
        ' values.
        Dim consulta As String = "submit=registrox&correo=" & Uri.EscapeDataString(correo) & "&@token=" & Comercio.estacion
        Dim estaciones As ApiResponseEstacionesT = JsonConvert.DeserializeObject(Of ApiResponseEstacionesT)(ApiRest(consulta & "&tabla=MelmeTecCompanyEstacion a&campos=a.*&where=and a.token=@token"))
        If estaciones.status <> 100 Then
            MsgBox("ESTACION " & Comercio.estacion & " NO REGISTRADA" & vbCr & estaciones.status_message, vbCritical + vbOKOnly, Nothing)
            Return False
        End If
        Dim usuarios As ApiResponseUsers = JsonConvert.DeserializeObject(Of ApiResponseUsers)(ApiRest(consulta & "&tabla=MelmeTecUsers a&campos=a.*&where=and a.login=@login and a.password=@clave&@login=" & Uri.EscapeDataString(login) & "&@clave=" & Uri.EscapeDataString(clave)))
        If usuarios.status <> 100 Then
            MsgBox("USUARIO O CLAVE INCORRECTOS", vbCritical + vbOKOnly, Nothing)
            Return False
        End If
        Dim empresas As ApiResponseCompany = JsonConvert.DeserializeObject(Of ApiResponseCompany)(ApiRest(consulta & "&tabla=MelmeTecCompanyEstacion a inner join MelmeTecCompany b on b.Id=a.IdCompany&campos=b.*&where=and a.token=@token"))
        ' The first rows of the company, station and user replies are taken as the current ones.
        Dim empresa As Company = empresas.data(0)
        EstacionActual = estaciones.data(0)
        UserActual = usuarios.data(0)
        With Comercio
            .Id = empresa.Id
            .Nombre = empresa.Nombre
            .Estado = empresa.Estado
            .fecreg = empresa.fecreg
            .comercio = empresa.comercio
            .CD = empresa.CD
            .LitEfectivo = empresa.LitEfectivo
            .LitTarjeta = empresa.LitTarjeta
            .LitCheque = empresa.LitCheque
            .LitO01 = empresa.LitO01
            .LitO02 = empresa.LitO02
            .LitO03 = empresa.LitO03
            .LitO04 = empresa.LitO04
            .FormatoFactura = empresa.FormatoFactura
            .FormatoPresupuesto = empresa.FormatoPresupuesto
            .FormatoBoleta = empresa.FormatoBoleta
            .FormatoNECJA = empresa.FormatoNECJA
            .MonedaP = empresa.MonedaP
            .MonedaS = empresa.MonedaS
            .Moneda3 = empresa.Moneda3
            .Moneda4 = empresa.Moneda4
            .checkventanega = empresa.checkventanega
            ' feclic and licnom from the licence check take priority; the company's values fill
            ' them only when they are empty.
            If String.IsNullOrEmpty(.feclic) Then .feclic = empresa.feclic
            If String.IsNullOrEmpty(.licnom) Then .licnom = empresa.licnom
            .token = EstacionActual.token
            .tipest = EstacionActual.tipoestacion
            .CajaActual = EstacionActual.CajaActual
            .numcaja = EstacionActual.numcaja
            .AlmacenVentaEstacion = EstacionActual.IdAlmVta
            .impboletafactura = EstacionActual.impboletafactura
            .impmeson = EstacionActual.impmeson
            .impmovcaja = EstacionActual.impmovcaja
            .impinventario = EstacionActual.impinventario
            .FactorDolarCash = EstacionActual.FactorDolarCash
            .FactorDolarPaypal = EstacionActual.FactorDolarPaypal
            .FactorDolarZelle = EstacionActual.FactorDolarZelle
            .txVenta = EstacionActual.txVenta
            .ModificaPrecio = EstacionActual.ModificaPrecio
        End With
        ' acceso turns True only here, after all three lookups; every early return leaves the
        ' False set at the start.
        acceso = True
        Return True
    End Function
End Class
