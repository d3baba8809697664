Option Compare Text
Imports System.Net.Security
Imports System.Security
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports Newtonsoft.Json
Public Class ImpComanda

    ''' <summary>
    ''' Accepts a server certificate only when the SSL handshake reported no policy errors at all. A
    ''' name mismatch, a missing certificate or a chain error makes it return False, and the
    ''' connection it validates is refused.
    ''' </summary>
    Function RemoteCertificateValidationCallback(ByVal sender As Object,
                                              ByVal certificate As X509Certificate,
                                              ByVal chain As X509Chain,
                                              ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
        Return sslPolicyErrors = SslPolicyErrors.None
    End Function
#Region "Rutinas Generales del Formulario"
    Public Sub ActualizaComanda()

        ApiRest("submit=sqltransaccion&SERVER_NAME=" & UserActual.IdCompany.ToString & "&sql=update MelmeTecRESComandas set estatus= 200 where IdCompany=@empresa and idubi=@ubi and IdComanda = @comanda&@empresa=" & Uri.EscapeDataString(DataGridView2.Rows(0).Cells("IdCompany").Value.ToString) & "&@ubi=" & Uri.EscapeDataString(DataGridView2.Rows(0).Cells("IdUbi").Value.ToString) & "&@comanda=" & Uri.EscapeDataString(DataGridView2.Rows(0).Cells("IdComanda").Value.ToString))

    End Sub
    ''' <summary>
    ''' Sets impfactura to 200 for the transaction in the first row of DataGridView4. Cells 3, 2 and
    ''' 4 are used as tipo, estacion and idtx, and the company comes from Comercio.Id rather than
    ''' from the grid. llenarGridTx only selects impfactura 100 or 101, so marking it 200 takes it
    ''' out of the next poll.
    ''' </summary>
    Sub ActualizaTx()
        ApiRest("submit=sqltransaccion&SERVER_NAME=" & UserActual.IdCompany.ToString & "&sql=update MelmeTecTxC set impfactura=200 where IdCompany=@empresa and Idtipotx=@tipo and Idestacion=@estacion and Idtx = @idtx&@empresa=" & Uri.EscapeDataString(Comercio.Id.ToString) & "&@tipo=" & Uri.EscapeDataString(DataGridView4.Rows(0).Cells(3).Value.ToString) & "&@estacion=" & Uri.EscapeDataString(DataGridView4.Rows(0).Cells(2).Value.ToString) & "&@idtx=" & Uri.EscapeDataString(DataGridView4.Rows(0).Cells(4).Value.ToString))

    End Sub

    ''' <summary>
    ''' Polls for one pending transaction to print on this station. It binds the result to
    ''' DataGridView4, lays out and labels the columns, prints the first row through PrintTx, then
    ''' marks it with ActualizaTx. The column indices below depend on the column order of the bound
    ''' data type. At least 19 columns are assumed, since index 18 is touched.
    ''' </summary>
    Sub llenarGridTx()
        'ACTUALIZAR DATOS------------------------------------------------------------------------------
        Dim respuesta As String

        ' Because of "order by a.Fectxclient desc limit 1", each call returns at most the newest
        ' pending transaction. That means at most one is printed per timer tick. Only the @token
        ' value is URL-escaped; the other pieces of the request are sent as written.
        respuesta = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecTxP a left Join MelmeTecTx b on a.Idtipotx=b.Idtipotx left join MelmeTecCompanyEstacion c on a.IdEstacion=c.token left join PosUpclientes d on a.IdResponsable = d.rut and a.Idcompany=d.Idcompany left join MelmeTecUsers e on a.login=e.login and a.IdcompanyUser=e.IdCompany inner join MelmeTecTxC f on a.idcompany=f.idcompany and a.idtipotx=f.idtipotx and a.idtx=f.idtx and a.idestacion=f.idestacion  &campos=e.nombre as UserName,b.TitCto as Tx,a.Idtipotx,a.IdEstacion,c.etiqueta as Estacion,a.Idtx, DATE_FORMAT(a.Fectxclient,'%d/%m/%Y %h:%i:%s %p') as Fecha, format(a.MontoPagar*b.caja,2) as Total,format(a.Contado*b.caja,2) as Contado,format(a.Credito*b.caja,2) As Credito,(a.Efectivo-a.vuelto)*b.caja as Efectivo,a.Tarjeta*b.caja as Tarjetas,a.cheque*b.caja as Cheques,a.Tipo01*b.caja as Tipo01,a.Tipo02*b.caja as Tipo02,a.Tipo03*b.caja as Tipo03,a.Tipo04*b.caja as Tipo04,a.IdResponsable,d.Nombre as NomBeneficiario&where= and c.impboletafactura=@token and f.impfactura in (100,101) order by a.Fectxclient desc limit 1&@token=" & Uri.EscapeDataString(EstacionActual.token))

        'CONVERTIR DE JSONA OBJETO-------------------------------------------------------------------------
        Dim ApiResponseTx As ApiResponseTxMovCaja = JsonConvert.DeserializeObject(Of ApiResponseTxMovCaja)(respuesta)
        ' Only status 100 is handled. With any other status the grid keeps whatever it showed
        ' before. An exception from here up is swallowed by the second Try in Timer1_Tick.
        If ApiResponseTx.status = 100 Then

            DataGridView4.DataSource = ApiResponseTx.data

            If DataGridView4.RowCount > 0 Then
                DataGridView4.Columns(0).Width = 30
                DataGridView4.Columns(1).Width = 50
                DataGridView4.Columns(1).Visible = False
                DataGridView4.Columns(2).Visible = False
                DataGridView4.Columns(3).Visible = False

                DataGridView4.Columns(4).Width = 40
                DataGridView4.Columns(5).Width = 120
                DataGridView4.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGridView4.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView4.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView4.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGridView4.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGridView4.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView4.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView4.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                ' Columns 6 to 15 all get width 80, right alignment and are hidden. Columns 6, 7
                ' and 8 are shown again further down, so those Visible = True lines must stay
                ' after this loop or they would be hidden again.
                For i As Integer = 6 To 15
                    DataGridView4.Columns(i).Width = 80
                    DataGridView4.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    DataGridView4.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    DataGridView4.Columns(i).Visible = False
                Next
                DataGridView4.Columns(16).Visible = False
                DataGridView4.Columns(17).Visible = False
                DataGridView4.Columns(18).Visible = False
                DataGridView4.Columns(6).Visible = True
                DataGridView4.Columns(7).Visible = True
                DataGridView4.Columns(8).Visible = True
                DataGridView4.Columns(16).Width = 45
                DataGridView4.Columns(16).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGridView4.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGridView4.Columns(17).Visible = False
                DataGridView4.Columns(18).Width = 30
                DataGridView4.Columns(18).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGridView4.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                ' The headers of columns 9 to 15 come from the configurable labels on Comercio
                ' instead of the field names.
                DataGridView4.Columns(9).HeaderText = Comercio.LitEfectivo
                DataGridView4.Columns(10).HeaderText = Comercio.LitCheque
                DataGridView4.Columns(11).HeaderText = Comercio.LitTarjeta
                DataGridView4.Columns(12).HeaderText = Comercio.LitO01
                DataGridView4.Columns(13).HeaderText = Comercio.LitO02
                DataGridView4.Columns(14).HeaderText = Comercio.LitO03
                DataGridView4.Columns(15).HeaderText = Comercio.LitO04
                ' Cells 3, 2 and 4 are passed in the same order ActualizaTx uses. Printing comes
                ' first: if PrintTx throws, ActualizaTx is skipped and the transaction stays at
                ' 100/101. It is then tried again on the next tick.
                PrintTx(Comercio.Id, DataGridView4.Rows(0).Cells(3).Value.ToString, DataGridView4.Rows(0).Cells(2).Value.ToString, DataGridView4.Rows(0).Cells(4).Value.ToString, False, Comercio.impboletafactura)
                ActualizaTx()
                For Each Mirow As DataGridViewRow In DataGridView4.Rows

                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fetches one comanda with Estatus=100 whose location's production warehouse equals
    ''' Comercio.AlmacenVentaEstacion. It puts the header in DataGridView2 and the item lines in
    ''' DataGridView1. It then either previews the ticket or prints it and marks the comanda 200.
    ''' With any other status it clears both grids.
    ''' </summary>
    Sub llenarGridDocu()

        'ACTUALIZAR DATOS------------------------------------------------------------------------------
        Dim respuesta As String

        respuesta = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecRESComandas a left join MelmeTecUbicacion b on a.IdCompany=b.IdCompany and a.IdUbi = b.IdUbi left join MelmeTecAlmacen c on b.IdCompany = c.IdCompany and b.AlmacenProduccion = c.IdAlm left join MelmeTecRESMesas j on a.IdCompany = j.idcompany and a.IdMesa = j.Id left join MelmeTecUsers h on j.IdCompany = h.IdCompany and j.Mesonero = h.Login&campos=a.*,j.Nombre as NomMesa,j.Mesonero,COALESCE(h.Nombre,'-') as MesNom,b.nombre  as NomUbi,b.AlmacenProduccion, coalesce(c.Nombre,'NO ASIGNADO') as NomAlmacen&where= and b.AlmacenProduccion=@almacen and a.Estatus=100 limit 1&@almacen=" & Uri.EscapeDataString(Comercio.AlmacenVentaEstacion))

        'CONVERTIR DE JSON A OBJETO-------------------------------------------------------------------------
        Dim ApiResponseComanda As ApiResponseComandas = JsonConvert.DeserializeObject(Of ApiResponseComandas)(respuesta)
        If ApiResponseComanda.status = 100 Then
            DataGridView2.DataSource = ApiResponseComanda.data
            ' Cell 5 of the header row holds the item lines as JSON, parsed into a DataTable.
            ' HojaImpresion_PrintPage reads its Cantidad, Descripcion and Nota columns. Status 100
            ' is assumed to come with at least one row, since Rows(0) is read unguarded.
            Dim dt As DataTable = JsonConvert.DeserializeObject(Of DataTable)(DataGridView2.Rows(0).Cells(5).Value.ToString)
            DataGridView1.DataSource = dt
            ' The printer is overridden only with a real printer name, not the two placeholder
            ' values, and only when not previewing. Otherwise HojaImpresion keeps whatever printer
            ' it already had.
            If EstacionActual.impmeson <> "SIN ASIGNAR" And EstacionActual.impmeson <> "VISTA PREVIA" And CheckBox1.Checked = False Then
                HojaImpresion.PrinterSettings.PrinterName = EstacionActual.impmeson
            End If
            ' Preview mode shows the ticket but never calls ActualizaComanda. The comanda
            ' therefore stays at Estatus 100 and both grids keep their data.
            If CheckBox1.Checked = True Then
                Dim frm = New PrintPreviewDialog
                frm.WindowState = FormWindowState.Maximized
                frm.Document = HojaImpresion
                frm.ShowDialog()
                frm.Dispose()
            Else
                Label1.Text = "IMPRIMIENDO COMANDA # " & DataGridView2.Rows(0).Cells("IdComanda").Value.ToString
                ' DoEvents lets the label repaint before the print loop blocks the UI thread.
                Application.DoEvents()
                ' StandardPrintController prints without the progress dialog that the default
                ' controller displays.
                HojaImpresion.PrintController = New StandardPrintController
                ' Prints Copies1.Value copies. If the value is 0 the loop does not run, yet the
                ' comanda is still marked 200 below.
                For i = 1 To Copies1.Value
                    HojaImpresion.Print()
                Next
                ' This must run before the grids are cleared, because ActualizaComanda and the
                ' label on the next line both read DataGridView2 row 0.
                ActualizaComanda()
                Label1.Text = "ESPERANDO COMANDAS | ULTIMA COMANDA IMPRESA # " & DataGridView2.Rows(0).Cells("IdComanda").Value.ToString
                Application.DoEvents()
                DataGridView1.DataSource = Nothing
                DataGridView2.DataSource = Nothing
            End If
        Else
            DataGridView1.DataSource = Nothing
            DataGridView2.DataSource = Nothing
            ' Button17 is enabled again only on this path, where no comanda was returned.
            Button17.Enabled = True

        End If
    End Sub

    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        llenarGridTx()
    End Sub


    ''' <summary>
    ''' F9 runs one comanda poll by hand, then disposes the form when Companytx is not empty. Escape
    ''' closes the form.
    ''' </summary>
    Private Sub ImpComanda_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F9
                llenarGridDocu()
                If Companytx <> "" Then
                    Me.Dispose()
                End If
            Case Keys.Escape
                Me.Close()

        End Select
    End Sub
    Sub seleccionadatestacion()
    End Sub
    Public Function aaa()
        Return True
    End Function
    ''' <summary>
    ''' Escape-prefix shared by the printer control sequences below. It is Shared, so it is already
    ''' initialised when the instance fields that concatenate it are built.
    ''' </summary>
    Public Shared sess_ESC As String = Chr(27) + "!"

    Public sess_EPSON_BOLD_ON As String = sess_ESC & Chr(16) & sess_ESC & " "
    Public sess_EPSON_BOLD_OFF As String = sess_ESC & Chr(0) & sess_ESC & Chr(0)

    Public sess_STAR_BOLD_ON As String = sess_ESC & Chr(14) & sess_ESC & Chr(15)
    Public sess_STAR_BOLD_OFF As String = sess_ESC & Chr(4) & sess_ESC & Chr(5)

    Public Shared sess_PRINT_BOLD_ON As String = sess_ESC & Chr(17)
    Public Shared sess_PRINT_BOLD_OFF As String = sess_ESC & Chr(0)
    ''' <summary>
    ''' Draws the comanda ticket on a single page, since HasMorePages is never set and anything past
    ''' the page bottom is cut off. The header comes from DataGridView2 row 0 and the items from
    ''' DataGridView1. Trace of y: name 0, location 20, MOZO 40, MESA 55, CLIENTE 70, dashes 85,
    ''' date 100, dashes 115, COMANDA 130, dashes 145, first item at 160.
    ''' </summary>
    Private Sub HojaImpresion_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles HojaImpresion.PrintPage
        Dim Letra As New Font("Courier New", 12, FontStyle.Bold)
        Dim LetraMedia As New Font("Courier New", 12, FontStyle.Bold)
        Dim i As Integer
        Dim fila As DataGridViewRow
        Dim x As Integer
        Dim y As Integer
        Dim pasoy As Integer

        '--------------------------------*

        Dim fech As String

        '--------------------------------*

        x = 0
        ' Line step in page units; the first two header lines add 5 more.
        pasoy = 15
        y = 0
        i = 0


        e.Graphics.DrawString(Comercio.comercio, LetraMedia, Brushes.Black, x, y)
        y = y + pasoy + 5
        e.Graphics.DrawString(DataGridView2.Rows(i).Cells("NomUbi").Value.ToString, LetraMedia, Brushes.Black, x, y)
        y = y + pasoy + 5

        e.Graphics.DrawString("MOZO: " & DataGridView2.Rows(i).Cells("MesNom").Value.ToString, Letra, Brushes.Black, x, y)
        y = y + pasoy

        e.Graphics.DrawString("MESA: " & DataGridView2.Rows(i).Cells("NomMesa").Value.ToString, Letra, Brushes.Black, x, y)
        y = y + pasoy

        e.Graphics.DrawString("CLIENTE: " & DataGridView2.Rows(i).Cells("NombreCliente").Value.ToString, Letra, Brushes.Black, x, y)
        y = y + pasoy
        e.Graphics.DrawString("------------------------------", Letra, Brushes.Black, x, y)

        y = y + pasoy
        ' Cell 3 holds the comanda date, possibly wrapped in double quotes. The quotes are
        ' stripped before CDate, which parses with the current culture and throws on text it
        ' cannot read. The result is reprinted as day/month/year with a 24-hour time.
        fech = Format(CDate(Replace(DataGridView2.Rows(i).Cells(3).Value.ToString, Chr(34), "")), "dd/MM/yyyy HH:mm:ss")
        e.Graphics.DrawString(fech, Letra, Brushes.Black, x, y)
        y = y + pasoy
        e.Graphics.DrawString("------------------------------", Letra, Brushes.Black, x, y)
        y = y + pasoy
        e.Graphics.DrawString("COMANDA # " & DataGridView2.Rows(i).Cells("IdComanda").Value.ToString, LetraMedia, Brushes.Black, x, y)
        y = y + pasoy
        e.Graphics.DrawString("------------------------------", Letra, Brushes.Black, x, y)
        y = y + pasoy

        ' Each item takes a "qty X " line, its description, an optional note (only when non-blank
        ' after Trim) and a "-----" separator. With pasoy 15 that is 45 units per item without a
        ' note and 60 with one.
        If DataGridView1.RowCount > 0 Then
            For Each fila In DataGridView1.Rows
                e.Graphics.DrawString(fila.Cells("Cantidad").Value.ToString & " X ", LetraMedia, Brushes.Black, x, y)
                y = y + pasoy
                e.Graphics.DrawString(fila.Cells("Descripcion").Value.ToString, Letra, Brushes.Black, x, y)
                y = y + pasoy
                If fila.Cells("Nota").Value.ToString.Trim <> "" Then
                    e.Graphics.DrawString(fila.Cells("Nota").Value.ToString, Letra, Brushes.Black, x, y)
                    y = y + pasoy
                End If
                e.Graphics.DrawString("-----", Letra, Brushes.Black, x, y)
                y = y + pasoy
            Next
        End If

        ' Both fonts are created on every PrintPage call, so they are released here rather than
        ' kept on the form.
        Letra.Dispose()
        LetraMedia.Dispose()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub


    ''' <summary>
    ''' Giving Button17 focus runs the comanda poll, while clicking it runs the transaction poll.
    ''' </summary>
    Private Sub Button17_Enter(sender As Object, e As EventArgs) Handles Button17.Enter
        llenarGridDocu()
    End Sub

    Private Sub DataGridView2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick

    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs)
        seleccionadatestacion()

    End Sub

    Private Sub TextBox17_TextChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub DataGridView2_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.RowEnter

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' Opens the Estaciones dialog modally and releases it once it closes.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dim configf As New Estaciones
        configf.ShowDialog()
        configf.Dispose()
    End Sub

    ''' <summary>
    ''' Sends PrintDocument1 to the station's impboletafactura printer; its page handler is
    ''' PrintDocument1_PrintPage.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        PrintDocument1.PrinterSettings.PrinterName = EstacionActual.impboletafactura
        PrintDocument1.Print()
    End Sub

    ''' <summary>
    ''' The timer is switched off during the work so a slow API call, a print or an open MsgBox
    ''' cannot start another tick on top of this one. The two polls sit in separate Try blocks, so a
    ''' failure in the comanda poll does not skip the transaction poll. Comanda errors are shown to
    ''' the user; transaction errors are dropped silently.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Try
            llenarGridDocu()
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Try
            llenarGridTx()
        Catch ex As Exception
        End Try
        ' Turned back on whatever the state of CheckBox1, so polling continues after every tick
        ' that reaches this line.
        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' CheckBox1 switches to preview mode: timer polling stops and Button17 appears for polling by
    ''' hand. Unchecking it reverses both.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        Timer1.Enabled = Not CheckBox1.Checked
        Button17.Visible = CheckBox1.Checked
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    ''' <summary>
    ''' GroupBox2 is re-centred through Centrar whenever the form loses focus.
    ''' </summary>
    Private Sub ImpComanda_LostFocus(sender As Object, e As EventArgs) Handles MyBase.LostFocus
        Centrar(GroupBox2)
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

    End Sub

    ''' <summary>
    ''' Users whose IdNivel is 2000 or below see the station configuration button, the
    ''' PrintDocument1 button and the copies selector. Higher values hide all three.
    ''' </summary>
    Private Sub ImpComanda_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If UserActual.IdNivel <= 2000 Then
            Button9.Visible = True
            Button1.Visible = True
            Copies1.Visible = True

        Else
            Button9.Visible = False
            Button1.Visible = False
            Copies1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Prints the business name and the station label at 9, 11, 13 and 15 point. Each line advances
    ''' y by the same 16 units (pasoy 11 + 5), whatever the font size.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim Letra8 As New Font("Courier New", 8, FontStyle.Bold)
        Dim Letra9 As New Font("Courier New", 9, FontStyle.Bold)
        Dim Letra10 As New Font("Courier New", 10, FontStyle.Bold)
        Dim Letra11 As New Font("Courier New", 11, FontStyle.Bold)
        Dim Letra12 As New Font("Courier New", 12, FontStyle.Bold)
        Dim Letra13 As New Font("Courier New", 13, FontStyle.Bold)
        Dim Letra14 As New Font("Courier New", 14, FontStyle.Bold)
        Dim Letra15 As New Font("Courier New", 15, FontStyle.Bold)
        Dim x As Integer
        Dim y As Integer
        Dim pasoy As Integer


        x = 0
        pasoy = 11
        y = 0
        e.Graphics.DrawString(Comercio.comercio, Letra9, Brushes.Black, x, y)
        y = y + pasoy + 5

        e.Graphics.DrawString(EstacionActual.etiqueta, Letra9, Brushes.Black, x, y)
        y = y + pasoy + 5

        e.Graphics.DrawString(Comercio.comercio, Letra11, Brushes.Black, x, y)
        y = y + pasoy + 5

        e.Graphics.DrawString(EstacionActual.etiqueta, Letra11, Brushes.Black, x, y)
        y = y + pasoy + 5


        e.Graphics.DrawString(Comercio.comercio, Letra13, Brushes.Black, x, y)
        y = y + pasoy + 5

        e.Graphics.DrawString(EstacionActual.etiqueta, Letra13, Brushes.Black, x, y)
        y = y + pasoy + 5


        e.Graphics.DrawString(Comercio.comercio, Letra15, Brushes.Black, x, y)
        y = y + pasoy + 5

        e.Graphics.DrawString(EstacionActual.etiqueta, Letra15, Brushes.Black, x, y)
        y = y + pasoy + 5

        e.Graphics.DrawString("-----", Letra8, Brushes.Black, x, y)
        y = y + pasoy
        ' All eight fonts are disposed, including the sizes that were never drawn with.
        For Each Letra In {Letra8, Letra9, Letra10, Letra11, Letra12, Letra13, Letra14, Letra15}
            Letra.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Builds a plain-text ticket with vbCrLf line breaks and the STAR bold on/off sequences around
    ''' two lines. It sends the string, control sequences included, to
    ''' RawPrinterHelper.SendStringToPrinter for the printer picked in the dialog. The PadRight
    ''' lines give rows of 40, 45, 42 and 48 "=" characters. Format(333333, "#,##0.00") gives
    ''' "333,333.00" under en-US culture settings.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim qParkingTickets As String = "  .: Parking System :. " + vbCrLf
        qParkingTickets += "================================" + vbCrLf
        qParkingTickets += "   GATE   OPERATOR    " + vbCrLf
        qParkingTickets += sess_STAR_BOLD_ON
        qParkingTickets += "    hhh" + vbCrLf
        qParkingTickets += "    Rp. " + Format(333333, "#,##0.00") + vbCrLf
        qParkingTickets += sess_STAR_BOLD_OFF
        qParkingTickets += "OUT : " + Format(Now, "") + vbCrLf
        qParkingTickets += "================================" + vbCrLf
        qParkingTickets += "".PadRight(40, "=") + vbCrLf
        qParkingTickets += "".PadRight(45, "=") + vbCrLf
        qParkingTickets += "".PadRight(42, "=") + vbCrLf
        qParkingTickets += "".PadRight(48, "=") + vbCrLf
        qParkingTickets += "Terima Kasih Atas Kunjungan Anda" + vbCrLf
        qParkingTickets += "" + vbCrLf
        qParkingTickets += "" + vbCrLf
        qParkingTickets += "" + vbCrLf
        qParkingTickets += "" + vbCrLf
        qParkingTickets += "" + vbCrLf
        qParkingTickets += "" + vbCrLf
        qParkingTickets += "" + vbCrLf
        qParkingTickets += "" + vbCrLf
        qParkingTickets += "_" + vbCrLf

        Dim printDialog As New PrintDialog()
        printDialog.PrinterSettings = New System.Drawing.Printing.PrinterSettings()
        ' Nothing is sent if the dialog is cancelled.
        If printDialog.ShowDialog() = DialogResult.OK Then
            RawPrinterHelper.SendStringToPrinter(printDialog.PrinterSettings.PrinterName, qParkingTickets)
        End If


    End Sub

    Private Sub DataGridView4_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView4.CellContentClick

    End Sub

    ''' <summary>
    ''' Double-clicking a row reprints that transaction through PrintTx, with the same argument
    ''' order as llenarGridTx. ActualizaTx is not called, so its impfactura value stays as it was. A
    ''' double-click on the header (RowIndex -1) is ignored.
    ''' </summary>
    Private Sub DataGridView4_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView4.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        PrintTx(Comercio.Id, DataGridView4.Rows(e.RowIndex).Cells(3).Value.ToString, DataGridView4.Rows(e.RowIndex).Cells(2).Value.ToString, DataGridView4.Rows(e.RowIndex).Cells(4).Value.ToString, False, Comercio.impboletafactura)

    End Sub
#End Region

End Class
