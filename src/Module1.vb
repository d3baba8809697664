Option Compare Text
Imports System.Data
Imports System.Data.OleDb
Imports System.IO
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Text
Imports System.Management
Imports System.Security.Cryptography
Imports System.Management.ManagementBaseObject
Imports System.Globalization
Imports System.Net
Imports System.Xml
Imports Newtonsoft.Json
Partial Module Module1
    Public Comercio As New Company
    Public EstacionActual As New EstacionT
    Public UserActual As New User
    Public registrouser As New List(Of User)
    Public registrocliente As New List(Of ClientesT)
    Public registroproducto As New List(Of ProductosT)
    Public registroproductoOferta As New List(Of ProductosT)
    Public registroproveedor As New List(Of ProveedorT)
    Public registroestacion As New List(Of EstacionT)
    Public registroubicacion As New List(Of UbicacionesT)
    Public registroalmacen As New List(Of AlmacenesT)
    Public registrofamilia As New List(Of FamiliasT)
    Public registrofactorcambio As New List(Of factorcambioT)
    Public registroimpuesto As New List(Of ImpuestosT)
    Public registromarca As New List(Of MarcasT)
    Private BaseBoard As New ManagementObjectSearcher("SELECT * FROM Win32_BaseBoard")
    Private BoardInfo As New ManagementObject
    Public acceso As Boolean = False
    Public msHastaComprobarVersion As Integer = 1000
    Public puedeCargar As Boolean = False


    ''' <summary>
    ''' Gets every product with its stock from the API and writes a local price list file beside the
    ''' executable. The API returns its text as JSON, and the status code 100 is the only case that
    ''' writes anything.
    ''' </summary>
    Public Sub descargarLP()
        Dim x As Integer
        Dim json As String
        Dim doc As TextWriter
        Dim lp As ListaPrecio
        ' The table expression and field list go to the server as form fields. Only the e-mail is
        ' URL-escaped. The subquery adds up quantities per company and basic code, and the left
        ' join keeps products with no movements, whose cantidad then comes back as 0.
        Dim jsonResponse As String = ApiRest("submit=registrox&correo=" & Uri.EscapeDataString(Comercio.correorep) & "&tabla=MelmeTecProducto a left join (select a.IdCompany,b.CodIdBasico,sum(coalesce(a.Cant)*coalesce(d.Inventario)) as Cantidad from  MelmeTecTxD a inner join MelmeTecProducto b on a.IdCompany=b.IdCompany and a.CodIdBasico=b.CodIdBasico inner join MelmeTecAlmacen c on a.IdCompany=c.IdCompany and a.IdAlm=c.IdAlm inner join MelmeTecTx d on a.Idtipotx=d.Idtipotx group by a.IdCompany,b.CodIdBasico) z on a.idcompany=z.idcompany and a.codidbasico=z.codidbasico&campos=a.*,COALESCE(z.cantidad,0) as cantidad &where=")
        Dim response As ApiResponseProductosT = JsonConvert.DeserializeObject(Of ApiResponseProductosT)(jsonResponse)

        ' Any status other than 100 ends the method with no message and no change to the file. A
        ' response that does not parse to an object makes response Nothing, and reading status
        ' then throws.
        If response.status = 100 Then
            Dim productos = response.data
            ' A single ListaPrecio instance is reused for every product. This works only because
            ' it is serialized to a string before the next product overwrites its fields.
            lp = New ListaPrecio
            If System.IO.File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\lp.melmetec") = True Then
                System.IO.File.Delete(Path.GetDirectoryName(Application.ExecutablePath) & "\lp.melmetec")
            End If
            ' The old lp.melmetec file is deleted only after the server answers with status 100,
            ' so a failed call leaves the previous price list on disk. Each pass of this loop then
            ' appends one line, so the file ends up with one product per line.
            For x = 0 To productos.Count - 1 Step 1
                lp.CodIdBasico = productos(x).CodIdBasico
                lp.Descripcion = productos(x).Descripcion
                lp.PrecioVenta = FormatNumber(FormatRegion(productos(x).PrecioVenta, 2), 2)
                ' The price is scaled by the cash dollar factor and shown with Cd decimals. For
                ' example, a price of 10 with FactorDolarCash 35 and Cd 2 gives 350 with two
                ' decimals, such as "350,00" under a comma-decimal culture. While the factor is
                ' still the "1" set by Ambiente, this equals the base price.
                lp.PrecioVentaBol = FormatNumber(FormatRegion(productos(x).PrecioVenta, 2) * Comercio.FactorDolarCash, Cd)
                ' Stock is formatted to three decimals and then passed through formatbd, so it is
                ' written with a dot decimal and no group separators whatever the machine culture
                ' is.
                lp.Exis = formatbd(FormatRegion(productos(x).Cantidad, 3))
                lp.Codbarra = productos(x).CodBarra
                ' Only a PorKilo value of exactly 1 means sold by weight. Any other value,
                ' including 0, is written as per unit.
                lp.PorKilo = IIf(productos(x).PorKilo = 1, "POR PESO", "POR UNIDAD")
                json = JsonConvert.SerializeObject(lp)
                ' The writer is opened in append mode and closed for each product, so every
                ' product flushes one complete JSON line to the file before the next one starts.
                doc = New StreamWriter(Path.GetDirectoryName(Application.ExecutablePath) & "\lp.melmetec", True)
                doc.WriteLine(Trim(json))
                doc.Close()
            Next
        End If


    End Sub

    ''' <summary>
    ''' Turns a JSON array into a semicolon-separated file at a path the user chooses, and returns
    ''' that path. It returns "" if the dialog is cancelled.
    ''' </summary>
    Function jsonStringToCSV(jsonContent As String)

        Dim dialogo1 As SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        dialogo1.Filter = "csv Files (*.csv*)|*.csv"
        If dialogo1.ShowDialog() = DialogResult.OK Then
            ' The JSON is wrapped as {records:{record:...}} so the XML has a single root. Each
            ' array element becomes one record element, and the DataSet below infers a table named
            ' "record" from them.
            Dim nodeJson As XmlNode = JsonConvert.DeserializeXmlNode("{records:{record:" + jsonContent + "}}")
            Dim docu As XmlDocument = New XmlDocument
            docu.LoadXml(nodeJson.InnerXml)
            Dim nodeReader As XmlNodeReader = New XmlNodeReader(nodeJson)
            Dim ds As DataSet = New DataSet()
            ' Nested objects inside an element become separate DataSet tables. Only the "record"
            ' table is exported below.
            ds.ReadXml(nodeReader)
            Dim dt As DataTable = ds.Tables("record")
            Dim lines As List(Of String) = New List(Of String)()
            Dim columnNames = dt.Columns.Cast(Of DataColumn)().[Select](Function(column) column.ColumnName).ToArray()
            ' For example, [{"a":1,"b":2}] produces the header "a;b" and the row "1;2". Values are
            ' joined as they are, with no quoting, so a value that contains ";" shifts its
            ' columns.
            Dim header As String = String.Join(";", columnNames)
            lines.Add(header)
            Dim valueLines = From row As DataRow In dt.AsEnumerable() Select String.Join(";", row.ItemArray)
            lines.AddRange(valueLines)
            File.WriteAllLines(dialogo1.FileName, lines)
            Return dialogo1.FileName
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Resets acceso to False before showing the licence dialog, so the result is False unless
    ''' something run while ComprobadorLic is open sets it.
    ''' </summary>
    Public Function LoginAct()
        acceso = False
        ComprobadorLic.ShowDialog()
        ComprobadorLic.Dispose()
        Return acceso
    End Function

    ''' <summary>
    ''' Asks the API for the current version and compares it as a string with the running assembly
    ''' version. Any difference, newer or older, starts the installer and closes the application.
    ''' </summary>
    Sub VersionEstable()
        Dim jsonResponse As String = ApiRest("submit=versionactual")
        Dim miapi As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(jsonResponse)
        If miapi.data <> My.Application.Info.Version.ToString Then
            ' If the installer is not in the executable folder, it is downloaded first. If it
            ' still does not exist afterwards, the method returns quietly and the application
            ' keeps running on its current version.
            If System.IO.File.Exists(Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "Instalador.exe")) = False Then
                DescargarInstalador()
                If System.IO.File.Exists(Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "Instalador.exe")) = False Then Exit Sub
            End If
            Dim proceso As New Process()
            proceso.StartInfo.FileName = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "Instalador.exe")
            proceso.Start()
            ' Application.Exit runs after Start returns, so the installer is already launched when
            ' the application closes.
            Application.Exit()

        End If
    End Sub

    ''' <summary>
    ''' Downloads the file named in the FtpInstalador setting over FTP in binary mode. It is saved
    ''' in the executable folder under the last segment of that path, which VersionEstable expects
    ''' to be Instalador.exe.
    ''' </summary>
    Sub DescargarInstalador()
        Dim RutaFTP As String = System.Configuration.ConfigurationManager.AppSettings("FtpInstalador") 'Ruta de guardado en server
        Try
            Dim miCredencial As System.Net.NetworkCredential _
                     = New System.Net.NetworkCredential(System.Configuration.ConfigurationManager.AppSettings("FtpInstaladorUsuario"), System.Configuration.ConfigurationManager.AppSettings("FtpInstaladorClave")) 'Credencial
            Dim peticionFtp As System.Net.FtpWebRequest
            peticionFtp = CType(System.Net.FtpWebRequest.Create(RutaFTP), _
            System.Net.FtpWebRequest)
            peticionFtp.Credentials = miCredencial
            peticionFtp.KeepAlive = False
            peticionFtp.UseBinary = True
            peticionFtp.Method = System.Net.WebRequestMethods.Ftp.DownloadFile
            Application.DoEvents()
            Using response As System.Net.FtpWebResponse = _
                        CType(peticionFtp.GetResponse, System.Net.FtpWebResponse)
                Using ResponseStream As IO.Stream = response.GetResponseStream
                    Using fs As New IO.FileStream(IO.Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), IO.Path.GetFileName(RutaFTP & "")), _
                                                         IO.FileMode.Create)
                        ' A VB array bound is inclusive, so this buffer holds 2,000,001 bytes.
                        Dim ByteArray(2000000) As Byte
                        Dim bytesLeidos As Integer = 0
                        Do
                            ' Read returns 0 only at end of stream. That last zero-length Write
                            ' adds nothing, and the loop then stops.
                            bytesLeidos = ResponseStream.Read(ByteArray, 0, ByteArray.Length)
                            ' DoEvents between chunks lets the UI keep processing messages during
                            ' a long download.
                            Application.DoEvents()
                            fs.Write(ByteArray, 0, bytesLeidos)
                        Loop While bytesLeidos <> 0
                        ResponseStream.Close()
                        fs.Flush()
                        fs.Close()
                    End Using
                    ResponseStream.Close()
                End Using
                response.Close()
            End Using
        Catch ex As Exception
            ' A download cut short leaves no partial installer for VersionEstable to start.
            IO.File.Delete(IO.Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), IO.Path.GetFileName(RutaFTP & "")))
            ' A failed download only shows the message. The caller then finds no installer and
            ' skips the update.
            MsgBox(ex.Message, vbCritical + vbOKOnly, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' These module fields are shared across the application. Forms opened by the helpers below
    ''' read them, and the helpers fill them in before showing each dialog.
    ''' </summary>
    Public mtpedido As List(Of txD2)
    ''' <summary>
    ''' Cd is the number of decimals for currency formatting. It stays 0 until Ambiente sets it to
    ''' 2.
    ''' </summary>
    Public Cd As Integer
    Public Aerror, mcto, mvta, mmargen, muti, mDctApp, mTotal, nrovta As String
    Public Datagv As DataGridView
    Public Mtabla, Mregistro As String
    Public Mpreview As Boolean
    ''' <summary>
    ''' Stores the message in Aerror before opening errorapi modally, so the value is already set
    ''' while that form is open. The form is disposed when it closes.
    ''' </summary>
    Public Sub Eapi(mensaje As String)
        Aerror = mensaje
        Dim bitacora = New errorapi
        bitacora.ShowDialog()
        bitacora.Dispose()
    End Sub
    ''' <summary>
    ''' Same pattern as Eapi: the table and record go into Mtabla and Mregistro first, and then the
    ''' Auditoria form is shown modally.
    ''' </summary>
    Public Sub AuditoriaLog(Tabla As String, Registro As String)
        Mtabla = Tabla
        Mregistro = Registro
        Dim bitacora = New Auditoria
        bitacora.ShowDialog()
        bitacora.Dispose()
    End Sub
    ''' <summary>
    ''' Sets the session to defaults: two currency decimals, the station id, dollar factors of "1"
    ''' so converted prices equal base prices, and an empty user. It then adds one placeholder
    ''' record with blank fields to each registro list.
    ''' </summary>
    Sub Ambiente()
        Try
            Principal.Text = My.Application.Info.ProductName.ToString & " Ver." & My.Application.Info.Version.ToString
            Cd = 2
            Comercio.comercio = ""
            ' The station id comes from the hardware probe in IdEstacion. That function swallows
            ' its own errors, so it does not reach the Catch below.
            Comercio.estacion = IdEstacion()
            Comercio.tipest = ""
            Comercio.feclic = ""
            Comercio.licnom = ""
            Comercio.AlmacenVentaEstacion = "0"
            Comercio.FactorDolarCash = "1"
            Comercio.FactorDolarPaypal = "1"
            Comercio.FactorDolarZelle = "1"
            Comercio.numcaja = "0"

            UserActual.Correo = ""
            UserActual.IdCompany = 0
            UserActual.IdNivel = 0
            UserActual.Login = ""
            UserActual.Nombre = ""
            UserActual.NombreCompany = ""
            UserActual.NombreNivel = ""
            UserActual.password = ""

            Dim cli = New ClientesT()

            cli.codBarra = ""
            cli.CodIntDeudor = ""
            cli.Comuna = ""
            cli.CreditoFactura = ""
            cli.CreditoUsado = ""
            cli.DeudaMaxBoleta = ""
            cli.DeudaMaxLibreta = ""
            cli.Direccion = ""
            cli.Estado = ""
            cli.EstadoCredito = ""
            cli.FechPago1 = ""
            cli.FechPago2 = ""
            cli.Fono = ""
            cli.Giro = ""
            cli.IdCompany = ""
            cli.Nombre = ""
            cli.NroCorr = ""
            cli.RUT = ""
            cli.TipoCredito = ""

            ' Each list gets exactly one placeholder per call, so calling Ambiente again adds a
            ' second blank entry to every list.
            registrocliente.Add(cli)

            Dim reguser = New User()

            reguser.Correo = ""
            reguser.IdCompany = 0
            reguser.IdNivel = 0
            reguser.Login = ""
            reguser.Nombre = ""
            reguser.NombreCompany = ""
            reguser.NombreNivel = ""
            reguser.password = ""

            registrouser.Add(reguser)

            Dim regproducto = New ProductosT()

            regproducto.IdCompany = ""
            regproducto.CodBarra = ""
            regproducto.CodIdBasico = ""
            regproducto.CodIdAmpliado = ""
            regproducto.Descripcion = ""
            regproducto.Direccion = ""
            regproducto.Medida = ""
            regproducto.Impuesto = ""
            regproducto.Costo = ""
            regproducto.Margen = ""
            regproducto.PrecioVenta = ""
            regproducto.CostoNeto = ""
            regproducto.PrecioNeto = ""
            regproducto.Estado = ""
            regproducto.RutUltimoProveedor = ""
            regproducto.Envase = ""
            regproducto.Idfamilia = ""
            regproducto.Marca = ""
            regproducto.NImp = ""
            regproducto.NFam = ""
            regproducto.Nmarca = ""
            regproducto.Min = ""
            regproducto.Max = ""
            regproducto.Exis = ""
            regproducto.PorKilo = "0"
            regproducto.EsCompuesto = "0"

            registroproducto.Add(regproducto)

            Dim regproveedor = New ProveedorT()

            regproveedor.codinterno = ""
            regproveedor.contacto = 0
            regproveedor.direccion = 0
            regproveedor.fax = ""
            regproveedor.fono = ""
            regproveedor.giro = ""
            regproveedor.IdCompany = ""
            regproveedor.nombre = ""
            regproveedor.numcor = ""
            regproveedor.razon = ""
            regproveedor.rubro = ""
            regproveedor.rut = ""

            registroproveedor.Add(regproveedor)

            Dim regestacion = New EstacionT()

            regestacion.abrirgaveta = ""
            regestacion.activadisplay = ""
            regestacion.balanza = ""
            regestacion.cantvalimp = ""
            regestacion.decautoriza = ""
            regestacion.Estado = ""
            regestacion.etiqueta = ""
            regestacion.fecreg = ""
            regestacion.IdCompany = ""
            regestacion.impboletafactura = ""
            regestacion.Momentoabrirgaveta = ""
            regestacion.Nombre = ""
            regestacion.pantvuelto = ""
            regestacion.pentvue = ""
            regestacion.portgaveta = ""
            regestacion.puertodisplay = ""
            regestacion.redondeoxpeso = ""
            regestacion.stockenventa = ""
            regestacion.tienedisplay = ""
            regestacion.tienegaveta = ""
            regestacion.tipoestacion = ""
            regestacion.Ntipoestacion = ""
            regestacion.token = ""
            regestacion.validarcantmaxima = ""
            regestacion.ventaxkilo = ""
            regestacion.zvisualiza = ""
            regestacion.numboleta = ""
            regestacion.numfactura = ""
            regestacion.numguia = ""
            regestacion.numnota = ""
            regestacion.IdAlmVta = "0"


            registroestacion.Add(regestacion)
            Dim regubicacion = New UbicacionesT()

            regubicacion.IdCompany = ""
            regubicacion.IdUbi = ""
            regubicacion.Nombre = ""

            registroubicacion.Add(regubicacion)

            Dim regalmacen = New AlmacenesT()

            regalmacen.IdCompany = ""
            regalmacen.IdUbi = ""
            regalmacen.Nombre = ""
            regalmacen.IdAlm = ""

            registroalmacen.Add(regalmacen)

            Dim regfamilia = New FamiliasT()

            regfamilia.IdCompany = ""
            regfamilia.IdVarios = ""
            regfamilia.Item = ""
            regfamilia.TipoItem = ""
            regfamilia.Valor = ""

            registrofamilia.Add(regfamilia)

            Dim regmarca = New MarcasT()

            regmarca.IdCompany = ""
            regmarca.idmarca = ""
            regmarca.nombre = ""
            regmarca.idfabricante = ""

            registromarca.Add(regmarca)

            Dim regfactorcambio = New factorcambioT()

            regfactorcambio.IdCompany = ""
            ' The placeholder exchange rate uses "1" rather than "", so code that multiplies by it
            ' leaves amounts unchanged.
            regfactorcambio.FactorDolarCash = "1"
            regfactorcambio.FactorDolarPaypal = "1"
            regfactorcambio.FactorDolarZelle = "1"

            registrofactorcambio.Add(regfactorcambio)

            Dim regimpuesto = New ImpuestosT()

            regimpuesto.IdCompany = ""
            regimpuesto.IdVarios = ""
            regimpuesto.Item = ""
            regimpuesto.TipoItem = ""
            regimpuesto.Valor = ""

            registroimpuesto.Add(regimpuesto)

            Dim regproductooferta = New ProductosT()

            regproductooferta.IdCompany = ""
            regproductooferta.CodBarra = ""
            regproductooferta.CodIdBasico = ""
            regproductooferta.CodIdAmpliado = ""
            regproductooferta.Descripcion = ""
            regproductooferta.Direccion = ""
            regproductooferta.Medida = ""
            regproductooferta.Impuesto = ""
            regproductooferta.Costo = ""
            regproductooferta.Margen = ""
            regproductooferta.PrecioVenta = ""
            regproductooferta.CostoNeto = ""
            regproductooferta.PrecioNeto = ""
            regproductooferta.Estado = ""
            regproductooferta.RutUltimoProveedor = ""
            regproductooferta.Envase = ""
            regproductooferta.Idfamilia = ""
            regproductooferta.Marca = ""
            regproductooferta.NImp = ""
            regproductooferta.NFam = ""
            regproductooferta.Nmarca = ""
            regproductooferta.Min = ""
            regproductooferta.Max = ""
            regproductooferta.Exis = ""
            regproductooferta.PorKilo = "0"
            regproductooferta.EsCompuesto = "0"

            registroproductoOferta.Add(regproductooferta)

        Catch ex As Exception
            ' Any failure while setting defaults shows the message and then ends the process with
            ' End, because the rest of the application depends on these objects.
            MsgBox(ex.Message, vbCritical + vbOKOnly, Nothing)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Builds a station identifier from hardware. It first tries the baseboard serial with "/"
    ''' removed, and then the serial of the first physical drive. Every WMI error is caught and
    ''' ignored.
    ''' </summary>
    Function IdEstacion()
        Try
            Dim collection As ManagementObjectCollection = BaseBoard.Get()
            'Captura el id físico del PC
            BoardInfo = CType(collection(0), ManagementObject)
            IdEstacion = Replace(BoardInfo.Properties("SerialNumber").Value, "/", "")
            If Trim(IdEstacion) = "" Then
                Dim objWMISvc As ManagementObjectSearcher
                Dim objWMI As ManagementObject
                objWMISvc = New ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_BaseBoard")
                ' The fallback query names the root\CIMV2 namespace explicitly. If several boards
                ' are returned, the last serial read is the one kept.
                For Each objWMI In objWMISvc.Get()
                    IdEstacion = Replace(objWMI.GetPropertyValue("SerialNumber").ToString(), "/", "")
                Next
            End If
            If Trim(IdEstacion) = "" Then
                Dim devInfo As New ManagementObject("Win32_PhysicalMedia='\\.\PHYSICALDRIVE0'")
                ' The drive serial, with "/" removed, is reduced to its string hash code instead
                ' of being used as text.
                IdEstacion = Replace(devInfo.Properties("SerialNumber").Value.ToString(), "/", "").GetHashCode
            End If
        Catch ex As Exception
        End Try
        IdEstacion = AppDomain.CurrentDomain.BaseDirectory.GetHashCode
    End Function

    Sub Informacion()
    End Sub

    Public dctotx As New Autorizadcto
    ''' <summary>
    ''' POSTs the given form-encoded string to the ApiUrl setting and returns the response body as a
    ''' string. A WebException in either phase shows a message and ends the whole process, so
    ''' callers never get a failed result back.
    ''' </summary>
    Public Function ApiRest(data As String)
        Dim returnValue = Nothing
        Dim request As HttpWebRequest
        Dim response As HttpWebResponse = Nothing
        Dim reader As StreamReader
        Dim address As Uri
        Dim datax As Byte()
        Dim dataStream As Stream = Nothing

        ' Create a new webrequest to the API Method using HTTP POST
        Try
            address = New Uri(System.Configuration.ConfigurationManager.AppSettings("ApiUrl"))
            ' Create the web request  
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

            request = DirectCast(HttpWebRequest.Create(address), HttpWebRequest)
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            ' Create a byte array of the data we want to send
            datax = UTF8Encoding.UTF8.GetBytes(data)
            ' Set the content length in the request headers
            request.ContentLength = datax.Length
            ' Write data
            dataStream = request.GetRequestStream
            ' The content length was set from the UTF-8 byte count, not the character count, so a
            ' character such as "ñ" counts as two bytes. The stream is closed in Finally, which
            ' completes the body before GetResponse.
            dataStream.Write(datax, 0, datax.Length)
        Catch WebEx As WebException
            MsgBox("REVISE SU CONECTIVIDAD A INTERNET" & vbCr & "(" & WebEx.Message & ")", vbCritical + vbOKOnly, Nothing)
            End
        Finally
            If dataStream IsNot Nothing Then
                dataStream.Close()
            End If
        End Try

        Try
            ' GetResponse throws a WebException for HTTP error statuses as well as for network
            ' failures, so a 4xx or 5xx reply also ends the application here.
            response = DirectCast(request.GetResponse, HttpWebResponse)
            reader = New StreamReader(response.GetResponseStream())
            returnValue = reader.ReadToEnd()
        Catch WebEx As WebException
            MsgBox(WebEx.Message, vbCritical + vbOKOnly, Nothing)
            End
        Finally
            If response IsNot Nothing Then
                response.Close()
            End If
        End Try

        Return returnValue
    End Function

    ''' <summary>
    ''' Converts a number written in the current culture into dot-decimal text with no group
    ''' separators. With a comma culture, "1.234,56" becomes "1234.56". With a dot culture,
    ''' "1,234.56" becomes "1234.56".
    ''' </summary>
    Public Function formatbd(number As String) As String
        Dim actualSep = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator
        If actualSep = "," Then
            Return Replace(Replace(number, ".", ""), ",", ".")
        Else
            Return Replace(Replace(number, ",", ""), ".", ".")
        End If
    End Function

    ''' <summary>
    ''' Rewrites a TextBox as a culture-formatted number. An empty box becomes 0 first.
    ''' </summary>
    Public Sub SepDecFormat(numero As TextBox, Decimales As Integer)
        Dim actualSep As String

        If numero.Text = "" Then
            numero.Text = 0
        End If
        actualSep = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator

        If actualSep = "." Then
            numero.Text = Replace(numero.Text, ",", "")
        End If

        ' With a comma culture, commas are dropped and dots become the decimal comma. For example,
        ' "12.5" turns into "12,5" and then shows as "12,50" with two decimals.
        If actualSep = "," Then
            numero.Text = Replace(Replace(numero.Text, ",", ""), ".", ",")
        End If

        numero.Text = FormatNumber(numero.Text, Decimales)

    End Sub
    ''' <summary>
    ''' Fills the shared dctotx with the user, sets the amount to 0, and copies the sale figures
    ''' into the module fields before opening AplicaDescuento modally. The amount applied starts as
    ''' zero with Cd decimals.
    ''' </summary>
    Public Function ApDcto(vta As String, cto As String, margen As String, uti As String, usercompany As String, userlogin As String, usernombre As String) As Autorizadcto

        dctotx.IdCompany = usercompany
        dctotx.Login = userlogin
        dctotx.Nombre = usernombre
        dctotx.Monto = 0
        mvta = vta
        mmargen = margen
        muti = uti
        mcto = cto
        mDctApp = FormatNumber(0, Cd)
        Dim dcto = New AplicaDescuento
        dcto.ShowDialog()
        dcto.Dispose()

        ' Returns the single shared dctotx instance, so each call overwrites the result of any
        ' earlier one that a caller still holds.
        Return dctotx
    End Function

    Public bcli As Boolean = False
    Public bpro As Boolean = False
    Public clbu As New ClienteBq
    ''' <summary>
    ''' These objects are created once, on first use of the module, and then shared by the whole
    ''' application.
    ''' </summary>
    Public prbu As New ProductosBS
    Public ua As New UserAutorizado
    Public CierreVtafinal As New FormaPago
    Public Companytx As String = "", TipoTx As String = "", EstacionTx As String = "", IdTx As String = "", PrinterTx As String = ""
    Public mMonto, mTitulo As String
    Public mDESCRIPCION, mPESADA As String
    Public mValE As Integer
    Public Errinter As Boolean
End Module
