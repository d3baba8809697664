Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json
Public Class ImportComercioPro
    Sub llenarGridDocu()
        Dim rpt As List(Of CajaVenta)
        Dim rpt2 As List(Of CajaVenta)
        Dim respBodega As ApiResponseCajaVentaT
        Dim respSala As ApiResponseCajaVentaT
        Dim ApiResponseString As String = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecProducto a" & " &campos=a.CodIdBasico, a.Descripcion as Producto,a.PrecioVenta as Precio,0 as Dcto , coalesce(a.bodega,0) as Cant,a.PrecioVenta*coalesce(a.bodega,0) as Total,0 as Stock, a.CostoNEto as Costo,a.Margen,a.IdFamilia,'" & UserActual.Login & "' as Login,'" & UserActual.IdCompany.ToString & "' as IdcompanyAut&where=and a.bodega>0")
        respBodega = JsonConvert.DeserializeObject(Of ApiResponseCajaVentaT)(ApiResponseString)
        rpt = respBodega.data
        DataGridView1.DataSource = rpt
        'traer detalle
        ApiResponseString = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecProducto a" & " &campos=a.CodIdBasico, a.Descripcion as Producto,a.PrecioVenta as Precio,0 as Dcto , coalesce(a.sala,0) as Cant,a.PrecioVenta*coalesce(a.sala,0) as Total,0 as Stock, a.CostoNEto as Costo,a.Margen,a.IdFamilia,'" & UserActual.Login & "' as Login,'" & UserActual.IdCompany.ToString & "' as IdcompanyAut&where=and a.sala>0")
        respSala = JsonConvert.DeserializeObject(Of ApiResponseCajaVentaT)(ApiResponseString)
        rpt2 = respSala.data
        DataGridView2.DataSource = rpt2
    End Sub
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        If RadioButton1.Checked = True Or RadioButton2.Checked = True Or RadioButton3.Checked = True Then
            GroupBox1.Visible = False
            GroupBox2.Visible = False
            Try
                Errinter = False
                'importante importar primero la tabla de VARIOS
                If RadioButton1.Checked = True Then
                    llenaTabla("Varios", Varios, Label5, "IDVARIOS,CAST(TIPOITEM AS CHAR) as TIPOITEM, replace(ITEM,'&', ' y ') as ITEM,CAST(if(tipoitem=0 and valor=1,0,valor) AS CHAR) as valor")
                ElseIf RadioButton2.Checked = True Then
                    llenaTabla("Varios", Varios, Label5, "IDVARIOS,CAST(TIPOITEM AS CHAR) as TIPOITEM, replace(ITEM,'&', ' y ') as ITEM,CAST(if(tipoitem=0 and valor=1,0,valor) AS CHAR) as valor")
                ElseIf RadioButton3.Checked = True Then
                    llenaTabla("Varios", Varios, Label5, "IDVARIOS,CAST(TIPOITEM AS CHAR) as TIPOITEM, replace(ITEM,'&', ' y ') as ITEM,CAST(if(tipoitem=0 and valor=1,0,valor) AS CHAR) as valor")
                End If
                If RadioButton1.Checked = True Then
                    llenaTabla("C_Marcas", Cmarcas, Label6, "id_marca,replace(nombre,'&', ' y ') as nombre ")
                End If
                llenaTabla("Clientes", Clientes, Label7, "*")
                Dim strfiltro As String = ""
                'validar si la tabla producto tienen id de familia para aplicar el left join dependiendo de la versión
                If RadioButton1.Checked = True Then
                    llenaTabla("producto a left join (select min(IDVARIOS) as IDVARIOS, CAST(TIPOITEM AS CHAR) as TIPOITEM, upper(replace(replace(replace(replace(ITEM,'&', ' y '),'''', '`'),'""', '`'),'+','')) as ITEM, min(CAST(if(tipoitem=0 and valor=1,0,valor) AS CHAR)) as valor from varios group by TIPOITEM,upper(replace(replace(replace(replace(ITEM,'&', ' y '),'''', '`'),'""', '`'),'+',''))) b on upper(replace(a.Familia,'&', ' y '))=b.item and b.tipoitem=2 left join stock c on a.codidbasico=c.codidbasico where not(a.codidbasico is null) and a.codidbasico<>''", Producto, Label14, "upper(replace(replace(replace(replace(a.CodBarra,'&', ' y '),'''', '`'),'""', '`'),'+','')) as CodBarra, a.CodIdBasico, a.CodIdBasico as CodIdAmpliado, upper(replace(replace(replace(replace(a.Descripcion,'&', ' y '),'''', '`'),'""', '`'),'+','')) as Descripcion,upper(replace(replace(replace(replace(a.Medida,'&', ' y '),'''', '`'),'""', '`'),'+','')) as Medida, a.Impuesto, a.Costo, a.Margen, a.PrecioVenta, a.TipoActivo,a.NroRegistro, a.CostoNeto, a.PrecioNeto, if(a.estado='ACTIVO',1,0) as Estado, a.Familia, a.RutUltimoProveedor, a.Margen2, a.PrecioVenta2,a.PrecioNeto2, Upper(a.Envase) as Envase, coalesce(b.idvarios,0) as id_familia,coalesce(0,0) as id_marca,coalesce(c.minnegocio,0) as minnegocio ,coalesce(c.maxnegocio,0) as maxnegocio ,coalesce(c.actualnegocio,0) as actualnegocio ,coalesce(c.actualsala,0) as actualsala ,coalesce(c.actuabod,0) as actualbod")
                ElseIf RadioButton2.Checked = True Then
                    llenaTabla("producto a left join (select min(IDVARIOS) as IDVARIOS, CAST(TIPOITEM AS CHAR) as TIPOITEM, upper(replace(replace(replace(replace(ITEM,'&', ' y '),'''', '`'),'""', '`'),'+','')) as ITEM, min(CAST(if(tipoitem=0 and valor=1,0,valor) AS CHAR)) as valor from varios group by TIPOITEM,upper(replace(replace(replace(replace(ITEM,'&', ' y '),'''', '`'),'""', '`'),'+',''))) b on upper(replace(a.Familia,'&', ' y '))=b.item and b.tipoitem=2 left join stock c on a.codidbasico=c.codidbasico where not(a.codidbasico is null) and a.codidbasico<>'' " & strfiltro, Producto, Label14, "upper(replace(replace(replace(replace(a.CodBarra,'&', ' y '),'''', '`'),'""', '`'),'+','')) as CodBarra, a.CodIdBasico,a.CodIdBasico as CodIdAmpliado, upper(replace(replace(replace(replace(a.Descripcion,'&', ' y '),'''', '`'),'""', '`'),'+','')) as Descripcion,upper(replace(replace(replace(replace(a.Medida,'&', ' y '),'''', '`'),'""', '`'),'+','')) as Medida, a.Impuesto, a.Costo, a.Margen, a.PrecioVenta, a.TipoActivo,a.NroRegistro, a.CostoNeto, a.PrecioNeto, if(a.estado='ACTIVO',1,0) as Estado, upper(replace(replace(replace(replace(a.Familia,'&', ' y '),'''', '`'),'""', '`'),'+','')) as Familia, a.RutUltimoProveedor, a.Margen2, a.PrecioVenta2,a.PrecioNeto2, Upper(a.Envase) as Envase,coalesce(b.idvarios,0) as id_familia,coalesce(0,0) as id_marca,coalesce(c.minnegocio,0) as minnegocio ,coalesce(c.maxnegocio,0) as maxnegocio ,coalesce(c.actualnegocio,0) as actualnegocio ,coalesce(c.actualsala,0) as actualsala ,coalesce(c.actuabod,0) as actualbod")
                ElseIf RadioButton3.Checked = True Then
                    llenaTabla("producto a left join (select min(IDVARIOS) as IDVARIOS, CAST(TIPOITEM AS CHAR) as TIPOITEM, upper(replace(replace(replace(replace(ITEM,'&', ' y '),'''', '`'),'""', '`'),'+','')) as ITEM, min(CAST(if(tipoitem=0 and valor=1,0,valor) AS CHAR)) as valor from varios group by TIPOITEM,upper(replace(replace(replace(replace(ITEM,'&', ' y '),'''', '`'),'""', '`'),'+',''))) b on upper(replace(a.Familia,'&', ' y '))=b.item and b.tipoitem=2 left join stock c on a.codidbasico=c.codidbasico where not(a.codidbasico is null) and a.codidbasico<>'' " & strfiltro, Producto, Label14, "upper(replace(replace(replace(replace(a.CodBarra,'&', ' y '),'''', '`'),'""', '`'),'+','')) as CodBarra, a.CodIdBasico, a.CodIdBasico as CodIdAmpliado, upper(replace(replace(replace(replace(a.Descripcion,'&', ' y '),'''', '`'),'""', '`'),'+','')) as Descripcion,upper(replace(replace(replace(replace(a.Medida,'&', ' y '),'''', '`'),'""', '`'),'+','')) as Medida, a.Impuesto, a.Costo, a.Margen, a.PrecioVenta, a.TipoActivo,a.NroRegistro, a.CostoNeto, a.PrecioNeto, if(a.estado='ACTIVO',1,0) as Estado, upper(replace(replace(replace(replace(a.Familia,'&', ' y '),'''', '`'),'""', '`'),'+','')) as Familia, a.RutUltimoProveedor, a.Margen2, a.PrecioVenta2,a.PrecioNeto2, Upper(a.Envase) as Envase,coalesce(b.idvarios,0) as id_familia,coalesce(0,0) as id_marca,coalesce(c.minnegocio,0) as minnegocio ,coalesce(c.maxnegocio,0) as maxnegocio ,coalesce(c.actualnegocio,0) as actualnegocio ,coalesce(c.actualsala,0) as actualsala ,coalesce(c.actuabod,0) as actualbod")
                End If
                TextBox5.Text = Producto.RowCount

                Dim connstring As String
                connstring = "data source=" & login.Text & ";user=" & TextBox2.Text & ";password=" & TextBox3.Text & ";database=" & TextBox1.Text
                Dim conn As New MySqlConnection(connstring)
                Dim query As String
                'stock
                query = "SELECT codIdBasico, ActualSala as cant, 1 as Almacen FROM stock where Actualsala>0 union SELECT codIdBasico, ActuaBod as cant, 2 as Almacen FROM stock where ActuaBod>0"
                Dim da As New MySqlDataAdapter(query, conn)
                Dim dt As New DataTable()
                da.Fill(dt)
                Stock.DataSource = dt
                Label16.Text = "Stock [" + Stock.RowCount.ToString + " Registro(s)]"
                If Errinter = False Then
                    Label21.Text = "Estimado " & UserActual.Nombre & " FAVOR REALIZAR ESTE PROCESO CON PRECAUCION LOS DATOS DE [" & Comercio.comercio & "] SE SUSTITUIRAN POR ESTOS DATOS DE COMERCIOPRO."
                    GroupBox1.Visible = True
                    GroupBox2.Visible = True
                    Button1.Visible = True
                    Button1.Focus()
                Else
                    Label21.Text = "Estimado " & UserActual.Nombre & " HUBO UN ERROR ESTA BASE DE DATOS NO ES COMPATIBLE PRUEBE CON OTRA VERSION"
                    GroupBox1.Visible = True
                    GroupBox2.Visible = True
                    Button1.Visible = False
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Else
            MsgBox("Seleccione Version de Base de Datos Comercio Pro", MsgBoxStyle.Critical)
        End If
    End Sub

    Sub llenaTabla(Tabla As String, ByRef dataTab As DataGridView, ByRef Lab As Label, Optional Campos As String = "*")
        Try
            Dim connstring As String
            connstring = "data source=" & login.Text & ";user=" & TextBox2.Text & ";password=" & TextBox3.Text & ";database=" & TextBox1.Text
            Dim conn As New MySqlConnection(connstring)
            Dim query As String
            query = "select " & Campos & " from " & Tabla
            Dim da As New MySqlDataAdapter(query, conn)
            Dim dt As New DataTable()
            da.Fill(dt)
            dataTab.DataSource = dt
            Lab.Text = "[" + dataTab.RowCount.ToString + " Reg(s)] " + Tabla
        Catch
            Errinter = True
            Lab.Text = Err.Description
        End Try

    End Sub
    Sub llenaTabla2(ByRef dataTab As DataGridView, ByRef Lab As Label, Optional Campos As String = "*")
        Try
            Dim connstring As String
            connstring = "data source=" & login.Text & ";user=" & TextBox2.Text & ";password=" & TextBox3.Text & ";database=" & TextBox1.Text
            Dim conn As New MySqlConnection(connstring)
            Dim query As String
            query = Campos
            Dim da As New MySqlDataAdapter(query, conn)
            Dim dt As New DataTable()
            da.Fill(dt)
            dataTab.DataSource = dt
            Lab.Text = "[" + dataTab.RowCount.ToString + " Reg(s)] "
        Catch
            Errinter = True
            Lab.Text = Err.Description
        End Try

    End Sub
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
    Function DGV_Json(ByRef d As DataGridView) As String
        Return JsonConvert.SerializeObject(d.DataSource)
    End Function
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If MsgBox("¿ESTAS REALMENTE SEGURO? " & vbCr & "RECUERDA LOS DATOS SERAN SUSTITUIDOS" & vbCr & "EL PROCESO ES IRREVERSIBLE", vbInformation + vbYesNo, "ATENCION") = vbYes Then
            Dim des1, des2, j As String
            des1 = DGV_Json(Varios)
            'importamos 
            'tabla Varios    
            TextBox4.Text = ApiRest("submit=migrarcomerciopro&tabla=varios&correo=" & Comercio.correorep & "&data=" & System.Net.WebUtility.UrlEncode(des1))
            Label22.Text = "Importando Tabla VARIOS"
            Application.DoEvents()
            'tabla clientes  
            des1 = DGV_Json(Clientes)
            TextBox4.Text += vbCr + ApiRest("submit=migrarcomerciopro&tabla=clientes&correo=" & Comercio.correorep & "&data=" & System.Net.WebUtility.UrlEncode(des1))
            Label22.Text = "Importando Tabla CLIENTES"
            Application.DoEvents()
            'tabla Cmarcas       
            des1 = DGV_Json(Cmarcas)
            TextBox4.Text += vbCr + ApiRest("submit=migrarcomerciopro&tabla=marcas&correo=" & Comercio.correorep & "&data=" & System.Net.WebUtility.UrlEncode(des1))
            Label22.Text = "Importando Tabla MARCAS "
            Application.DoEvents()
            'tabla Prodcuctos   
            Dim limit, contfila As Integer
            'proceso para capturar los grupos
            limit = Int(CDbl(TextBox5.Text) / 50) + 1
            pb1.Value = 0
            pb1.Minimum = 0
            pb1.Maximum = limit
            Errinter = False
            For contfila = 0 To limit
                If RadioButton1.Checked = True Then
                    llenaTabla("producto a left join (select min(IDVARIOS) as IDVARIOS, CAST(TIPOITEM AS CHAR) as TIPOITEM, upper(replace(replace(replace(replace(ITEM,'&', ' y '),'''', '`'),'""', '`'),'+','')) as ITEM, min(CAST(if(tipoitem=0 and valor=1,0,valor) AS CHAR)) as valor from varios group by TIPOITEM,upper(replace(replace(replace(replace(ITEM,'&', ' y '),'''', '`'),'""', '`'),'+',''))) b on upper(replace(a.Familia,'&', ' y '))=b.item and b.tipoitem=2 left join stock c on a.codidbasico=c.codidbasico where not(a.codidbasico is null) and a.codidbasico<>'' limit " & (contfila * 50).ToString & ",50", Producto, Label14, "a.CodBarra, a.CodIdBasico, a.CodIdBasico as CodIdAmpliado, upper(replace(replace(a.Descripcion,'&', ' y '),'''', '`')) as Descripcion,upper(replace(a.Medida,'&', ' y ')) as Medida, a.Impuesto, a.Costo, a.Margen, a.PrecioVenta, a.TipoActivo,a.NroRegistro, a.CostoNeto, a.PrecioNeto, if(a.estado='ACTIVO',1,0) as Estado, a.Familia, a.RutUltimoProveedor, a.Margen2, a.PrecioVenta2,a.PrecioNeto2, Upper(a.Envase) as Envase, coalesce(b.idvarios,0) as id_familia,coalesce(0,0) as id_marca,coalesce(c.minnegocio,0) as minnegocio ,coalesce(c.maxnegocio,0) as maxnegocio ,coalesce(c.actualnegocio,0) as actualnegocio ,coalesce(c.actualsala,0) as actualsala ,coalesce(c.actuabod,0) as actualbod")
                ElseIf RadioButton2.Checked = True Then
                    llenaTabla("producto a left join (select min(IDVARIOS) as IDVARIOS, CAST(TIPOITEM AS CHAR) as TIPOITEM, upper(replace(replace(replace(replace(ITEM,'&', ' y '),'''', '`'),'""', '`'),'+','')) as ITEM, min(CAST(if(tipoitem=0 and valor=1,0,valor) AS CHAR)) as valor from varios group by TIPOITEM,upper(replace(replace(replace(replace(ITEM,'&', ' y '),'''', '`'),'""', '`'),'+',''))) b on upper(replace(a.Familia,'&', ' y '))=b.item and b.tipoitem=2 left join stock c on a.codidbasico=c.codidbasico where not(a.codidbasico is null) and a.codidbasico<>'' limit " & (contfila * 50).ToString & ",50", Producto, Label14, "replace(a.CodBarra,'+','') as CodBarra, a.CodIdBasico, a.CodIdBasico as CodIdAmpliado, upper(replace(replace(replace(replace(a.Descripcion,'&', ' y '),'''', '`'),'""', '`'),'+','')) as Descripcion,upper(replace(replace(replace(replace(a.Medida,'&', ' y '),'''', '`'),'""', '`'),'+','')) as Medida, a.Impuesto, a.Costo, a.Margen, a.PrecioVenta, a.TipoActivo,a.NroRegistro, a.CostoNeto, a.PrecioNeto, if(a.estado='ACTIVO',1,0) as Estado, upper(replace(replace(replace(replace(a.Familia,'&', ' y '),'''', '`'),'""', '`'),'+','')) as Familia, a.RutUltimoProveedor, a.Margen2, a.PrecioVenta2,a.PrecioNeto2, Upper(a.Envase) as Envase,coalesce(b.idvarios,0) as id_familia,coalesce(0,0) as id_marca,coalesce(c.minnegocio,0) as minnegocio ,coalesce(c.maxnegocio,0) as maxnegocio ,coalesce(c.actualnegocio,0) as actualnegocio ,coalesce(c.actualsala,0) as actualsala ,coalesce(c.actuabod,0) as actualbod")
                ElseIf RadioButton3.Checked = True Then
                    llenaTabla("producto a left join (select min(IDVARIOS) as IDVARIOS, CAST(TIPOITEM AS CHAR) as TIPOITEM, upper(replace(replace(replace(replace(ITEM,'&', ' y '),'''', '`'),'""', '`'),'+','')) as ITEM, min(CAST(if(tipoitem=0 and valor=1,0,valor) AS CHAR)) as valor from varios group by TIPOITEM,upper(replace(replace(replace(replace(ITEM,'&', ' y '),'''', '`'),'""', '`'),'+',''))) b on upper(replace(a.Familia,'&', ' y '))=b.item and b.tipoitem=2 left join stock c on a.codidbasico=c.codidbasico where not(a.codidbasico is null) and a.codidbasico<>'' limit " & (contfila * 50).ToString & ",50", Producto, Label14, "replace(a.CodBarra,'+','') as CodBarra, a.CodIdBasico, a.CodIdBasico as CodIdAmpliado, upper(replace(replace(replace(replace(a.Descripcion,'&', ' y '),'''', '`'),'""', '`'),'+','')) as Descripcion,upper(replace(replace(replace(replace(a.Medida,'&', ' y '),'''', '`'),'""', '`'),'+','')) as Medida, a.Impuesto, a.Costo, a.Margen, a.PrecioVenta, a.TipoActivo,a.NroRegistro, a.CostoNeto, a.PrecioNeto, if(a.estado='ACTIVO',1,0) as Estado, upper(replace(replace(replace(replace(a.Familia,'&', ' y '),'''', '`'),'""', '`'),'+','')) as Familia, a.RutUltimoProveedor, a.Margen2, a.PrecioVenta2,a.PrecioNeto2, Upper(a.Envase) as Envase,coalesce(b.idvarios,0) as id_familia,coalesce(0,0) as id_marca,coalesce(c.minnegocio,0) as minnegocio ,coalesce(c.maxnegocio,0) as maxnegocio ,coalesce(c.actualnegocio,0) as actualnegocio ,coalesce(c.actualsala,0) as actualsala ,coalesce(c.actuabod,0) as actualbod")
                End If
                If Errinter Then MsgBox(Label14.Text, MsgBoxStyle.Critical) : Exit Sub

                des2 = DGV_Json(Producto)
                TextBox4.Text = TextBox4.Text + vbCr + "(" + (contfila * 50).ToString + "/" + TextBox5.Text + ")" + vbCr + ApiRest("submit=migrarcomerciopro&tabla=producto&correo=" & Comercio.correorep & "&data=" & System.Net.WebUtility.UrlEncode(des2))
                Label22.Text = "Importando Tabla PRODUCTO (" + (contfila * 50).ToString + "/" + TextBox5.Text + ")"
                pb1.Value = contfila
                Application.DoEvents()

            Next
            'importando stock
            j = ApiRest("submit=sqltransaccion&SERVER_NAME=" + UserActual.IdCompany.ToString + "&sql=update MelmeTecProducto set PorKilo='1' where Medida='KILO' and IdCompany=" & Comercio.Id.ToString)
            Label22.Text = "Importando Tabla STOCK "
            Application.DoEvents()
            llenarGridDocu()
            Application.DoEvents()
            Dim json, json2 As String

            If DataGridView1.RowCount > 0 Then
                Dim i As New txC
                i.IdCompany = Comercio.Id
                i.IdEstacion = EstacionActual.Nombre
                i.Idtipotx = "10"
                i.Idtx = "99"
                i.IdUser = UserActual.Login
                i.IdUserAutDcto = ""
                i.Costo = formatbd("0")
                i.Margen = formatbd("0")
                i.MargenDcto = formatbd("0")
                i.Dcto = formatbd("0")
                i.DctoAplicado = formatbd(FormatNumber("0", 2))
                i.SubTotal = formatbd("0")
                i.Total = formatbd("0")
                i.Fectxclient = Now.Year.ToString + "-" + Now.Month.ToString + "-" + Now.Day.ToString + " " + Now.Hour.ToString + ":" + Now.Minute.ToString + ":" + Now.Second.ToString
                i.Items = DataGridView1.RowCount.ToString
                i.Contado = formatbd("0")
                i.Credito = formatbd("0")
                i.Cobrado = formatbd("0")
                i.AutDctoIdCompany = ""
                i.AutDctoLogin = ""
                i.IdCompanyUser = UserActual.IdCompany
                i.IdtipotxPadre = ""
                i.IdtxPadre = ""
                i.IdEstacionPadre = ""
                i.IdAlmO = 2
                i.IdAlmD = 2
                i.motivo = ""
                i.DAmpliado = ""
                i.IdBen = ""
                i.Referencia = ""
                json = JsonConvert.SerializeObject(i)
                json2 = JsonConvert.SerializeObject(DataGridView1.DataSource)
                Dim formasPago As String
                formasPago = ""
                j = ApiRest("submit=tx&correo=" & Comercio.correorep + "&idcompanyuser=" & UserActual.IdCompany.ToString & "&login=" & UserActual.Login & "&cabecera=" & json & "&detalle=" & System.Net.WebUtility.UrlEncode(json2) & "&fpago=" & formasPago)
            End If
            If DataGridView2.RowCount > 0 Then
                Dim i As New txC
                i.IdCompany = Comercio.Id
                i.IdEstacion = EstacionActual.Nombre
                i.Idtipotx = "10"
                i.Idtx = "99"
                i.IdUser = UserActual.Login
                i.IdUserAutDcto = ""
                i.Costo = formatbd("0")
                i.Margen = formatbd("0")
                i.MargenDcto = formatbd("0")
                i.Dcto = formatbd("0")
                i.DctoAplicado = formatbd(FormatNumber("0", 2))
                i.SubTotal = formatbd("0")
                i.Total = formatbd("0")
                i.Fectxclient = Now.Year.ToString + "-" + Now.Month.ToString + "-" + Now.Day.ToString + " " + Now.Hour.ToString + ":" + Now.Minute.ToString + ":" + Now.Second.ToString
                i.Items = DataGridView2.RowCount.ToString
                i.Contado = formatbd("0")
                i.Credito = formatbd("0")
                i.Cobrado = formatbd("0")
                i.AutDctoIdCompany = ""
                i.AutDctoLogin = ""
                i.IdCompanyUser = UserActual.IdCompany
                i.IdtipotxPadre = ""
                i.IdtxPadre = ""
                i.IdEstacionPadre = ""
                i.IdAlmO = 1
                i.IdAlmD = 1
                i.motivo = ""
                i.DAmpliado = ""
                i.IdBen = ""
                i.Referencia = ""
                json = JsonConvert.SerializeObject(i)
                json2 = JsonConvert.SerializeObject(DataGridView2.DataSource)
                Dim formasPago As String
                formasPago = ""
                j = ApiRest("submit=tx&correo=" & Comercio.correorep + "&idcompanyuser=" & UserActual.IdCompany.ToString & "&login=" & UserActual.Login & "&cabecera=" & json & "&detalle=" & System.Net.WebUtility.UrlEncode(json2) & "&fpago=" & formasPago)
            End If
            MsgBox("Proceso culminado", vbInformation)
        End If


    End Sub

    Private Sub ImportComercioPro_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub ImportComercioPro_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
