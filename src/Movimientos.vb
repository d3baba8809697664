Option Compare Text
Imports Newtonsoft.Json
Partial Public Class Movimientos
    Inherits System.Windows.Forms.Form

    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents VtaActual As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox41 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox45 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox46 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox38 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox39 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox40 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox36 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox37 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox11 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox12 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button

    ''' <summary>
    ''' Enables or disables the entry box and the grid together, so the user cannot type into one
    ''' while the other is locked.
    ''' </summary>
    Sub Botones(a As Boolean)
        TextBox1.Enabled = a
        DataGridView1.Enabled = a
    End Sub
    ''' <summary>
    ''' Asks the API for the largest CodIdBasico in the product table and returns the next number;
    ''' for example, a maximum of 41 gives 42. If the status is not 100 or no row comes back, it
    ''' returns "1". The function has no declared type, so it returns either a number or the string
    ''' "1". The raw response is left in TextBox2, which is also used as a buffer by cobrofinal.
    ''' </summary>
    Public Function NewID()
        TextBox2.Text = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecProducto a&campos=Max(a.CodIdBasico) as CodIdBasico &where=")
        Dim items As ApiResponseProductosT = JsonConvert.DeserializeObject(Of ApiResponseProductosT)(TextBox2.Text)
        If items.status = 100 Then
            If items.data.Count > 0 Then
                Return items.data(0).CodIdBasico + 1
            Else
                Return "1"
            End If
        Else
            Return "1"
        End If

    End Function
    ''' <summary>
    ''' Flips TextBox14 between 1 and -1 and records in TextBox15/TextBox16 who allowed it. Any
    ''' value other than 1 becomes 1, so 1 gives -1 and -1 gives back 1. A user with AutorizaDvta
    ''' "1" authorises themselves. Otherwise AuUser must return OK, or nothing changes at all. Focus
    ''' goes back to TextBox1 in every case, so F8 can be pressed again.
    ''' </summary>
    Sub devolverprod()


        If UserActual.AutorizaDvta = "1" Then
            If TextBox14.Text = 1 Then
                TextBox14.Text = -1
            Else
                TextBox14.Text = 1
            End If
            TextBox15.Text = UserActual.Login
            TextBox16.Text = UserActual.IdCompany
        Else
            Dim xuser As UserAutorizado = AuUser("AutorizaDvta")
            If xuser.OK Then
                If TextBox14.Text = 1 Then
                    TextBox14.Text = -1
                Else
                    TextBox14.Text = 1
                End If
                TextBox15.Text = xuser.Login
                TextBox16.Text = xuser.IdCompany
            End If
        End If
        TextBox1.Focus()

    End Sub
    ''' <summary>
    ''' Rebuilds the grid and the totals from a file named after the trimmed VtaActual text, kept
    ''' next to the executable. It does nothing until Movimientos_Load has set puedeCargar.
    ''' </summary>
    Sub LlenarGrid()
        If puedeCargar Then
            If System.IO.File.Exists(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec") Then

                Dim r As String = ""
                ' Each non-empty line of the file is taken as one JSON object and joined with
                ' commas inside a Ventas array. For example, lines {a} and {b} give "{ Ventas:
                ' [{a},{b}]}". Blank lines are skipped and not counted, so no stray commas appear.
                Dim json As String = "{ Ventas: ["
                Dim sr = New IO.StreamReader(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                Dim cant As Integer = 0

                Do
                    r = sr.ReadLine()
                    If Not r Is Nothing And r <> "" Then
                        cant = cant + 1
                        If cant = 1 Then
                            json = json & r
                        Else
                            json = json & "," & r
                        End If

                    End If
                Loop Until r Is Nothing
                ' With no non-empty lines, the text becomes "{ Ventas: []}", which gives an empty
                ' list and a grid with zero rows.
                json = json & "]}"
                sr.Close()

                Dim informe As ComprasT = JsonConvert.DeserializeObject(Of ComprasT)(json)

                DataGridView1.DataSource = informe.Ventas
            Else
                DataGridView1.DataSource = Nothing

            End If
            ' Layout uses fixed column positions up to 16, so the bound item type must keep at
            ' least 17 properties in this order. Columns 6 and 9 through 15 are hidden, but they
            ' are still in the data source.
            If DataGridView1.RowCount > 0 Then
                DataGridView1.Columns(0).Width = 70
                DataGridView1.Columns(1).Width = 200
                DataGridView1.Columns(2).Width = 70

                DataGridView1.Columns(3).Width = 70
                DataGridView1.Columns(4).Width = 70
                DataGridView1.Columns(5).Width = 70
                DataGridView1.Columns(8).Width = 70
                DataGridView1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(16).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(6).Visible = False
                DataGridView1.Columns(9).Visible = False
                DataGridView1.Columns(10).Visible = False
                DataGridView1.Columns(11).Visible = False
                DataGridView1.Columns(12).Visible = False
                DataGridView1.Columns(13).Visible = False
                DataGridView1.Columns(14).Visible = False
                DataGridView1.Columns(15).Visible = False


            End If

            ' Every reload resets the sign in TextBox14 to 1 and sets the current user as the one
            ' who allowed it, undoing any F8 toggle from before.
            TextBox14.Text = 1
            TextBox15.Text = UserActual.Login
            TextBox16.Text = UserActual.IdCompany
            If DataGridView1.RowCount > 0 Then
                Dim sumaCosto As Double = 0
                Dim sumaTotal As Double = 0

                Dim icolactual As Integer
                icolactual = DataGridView1.CurrentCell.ColumnIndex
                'CodProducto()	Descripcion()	Precio	Cantidad	SubTotal	Iva	Ivasubtotal	Descuento	Total	Costo	Costosub	NoLista	BultosAct	BultosCambio	Obserb0vas	CodIdBasico	Id

                For Each row As DataGridViewRow In DataGridView1.Rows
                    ' The grand total comes from column 8 and the cost from column 2. CDbl is used
                    ' on each cell, so an empty or non-numeric value there throws.
                    sumaTotal = sumaTotal + CDbl(row.Cells(8).Value)
                    sumaCosto = sumaCosto + CDbl(row.Cells(2).Value)

                    ' Rows with a negative value in column 2 are shaded pink, and all others are
                    ' set back to white, because rows keep their style between reloads.
                    If CDbl(row.Cells(2).Value) < 0 Then
                        row.DefaultCellStyle.BackColor = Color.DeepPink
                    Else
                        row.DefaultCellStyle.BackColor = Color.White
                    End If

                Next

                ' Totals are written formatted and then read back with CDbl, so the margin uses
                ' the rounded figures. For example, a total of 150 and a cost of 100 give a margin
                ' of 50 and a margin percentage of 50 / 100 * 100 = 50.00. A zero cost gives 0.00
                ' instead of a division by zero.
                TextBox3.Text = FormatNumber(sumaTotal.ToString, Cd)
                TextBox10.Text = FormatNumber(sumaCosto.ToString, Cd)
                TextBox11.Text = FormatNumber((CDbl(TextBox3.Text) - CDbl(TextBox10.Text)), Cd)
                TextBox12.Text = IIf(CDbl(TextBox10.Text) = 0, FormatNumber("0", 2), FormatNumber(CDbl(TextBox11.Text) / CDbl(TextBox10.Text) * 100, 2))


                ' Each reload drops any discount, so the net in TextBox5 equals the total, and the
                ' discount authoriser fields are cleared.
                TextBox4.Text = FormatNumber(0, Cd)
                TextBox5.Text = FormatNumber(CDbl(TextBox3.Text) - CDbl(TextBox4.Text), Cd)
                TextBox6.Text = ""
                TextBox7.Text = ""
                TextBox13.Text = ""
            Else
                ' An empty grid shows zero in every amount field and clears the authoriser fields.
                TextBox3.Text = FormatNumber(0, Cd)
                TextBox4.Text = FormatNumber(0, Cd)
                TextBox5.Text = FormatNumber(0, Cd)
                TextBox10.Text = FormatNumber(0, Cd)
                TextBox11.Text = FormatNumber(0, Cd)
                TextBox12.Text = FormatNumber(0, Cd)
                TextBox6.Text = ""
                TextBox7.Text = ""
                TextBox13.Text = ""

            End If
        End If

    End Sub

    Private Sub DataGridView1_CellContextMenuStripChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContextMenuStripChanged

    End Sub

    Private Sub DataGridView1_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.RowEnter

    End Sub

    ''' <summary>
    ''' F9 opens the discount, F10 saves the document, and F8 flips the sign. These keys only work
    ''' while TextBox1 has focus, which is why those methods put focus back there.
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        Select Case e.KeyCode

            Case Keys.F9
                dcto()
            Case Keys.F10
                cobrofinal()
            Case Keys.F8
                devolverprod()
        End Select

    End Sub
    ''' <summary>
    ''' puedeCargar must be set before LlenarGrid, or that method's guard skips the whole load.
    ''' </summary>
    Private Sub Movimientos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        puedeCargar = True
        LlenarGrid()
        Limpiar()
    End Sub

    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged
        ' Runs whenever TextBox4 changes, including when dcto or LlenarGrid sets it, and keeps the
        ' net equal to the total minus the discount. An empty box counts as "0", and the strings
        ' are turned into numbers by implicit conversion. For example, 150 - 15 gives 135.
        TextBox5.Text = FormatNumber(IIf(TextBox3.Text = "", "0", TextBox3.Text) - IIf(TextBox4.Text = "", "0", TextBox4.Text), Cd)
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Close()
    End Sub

    ''' <summary>
    ''' Only works when the total in TextBox3 is above zero. It passes the total, cost, margin
    ''' percentage and margin amount, in that order, together with the identity of whoever
    ''' authorises.
    ''' </summary>
    Public Sub dcto()
        If TextBox3.Text > 0 Then
            Dim au As Autorizadcto
            ' A user with AutorizaDcto "1" authorises their own discount. Otherwise AuUser must
            ' return OK, or the discount and its authoriser stay as they were.
            If UserActual.AutorizaDcto = "1" Then
                au = ApDcto(TextBox3.Text, TextBox10.Text, TextBox12.Text, TextBox11.Text, UserActual.IdCompany, UserActual.Login, UserActual.Nombre)
                ' A positive amount records who authorised it in TextBox6/TextBox7/TextBox13. A
                ' zero or negative amount is still written to TextBox4, but the authoriser is
                ' cleared, so cobrofinal sends an empty authoriser.
                If au.Monto > 0 Then
                    TextBox4.Text = au.Monto
                    TextBox6.Text = au.Login
                    TextBox7.Text = au.Nombre
                    TextBox13.Text = au.IdCompany
                Else
                    TextBox4.Text = au.Monto
                    TextBox6.Text = ""
                    TextBox7.Text = ""
                    TextBox13.Text = ""
                End If
                TextBox1.Focus()
            Else
                Dim us As UserAutorizado = AuUser("AutorizaDcto")
                If us.OK Then
                    au = ApDcto(TextBox3.Text, TextBox10.Text, TextBox12.Text, TextBox11.Text, us.IdCompany, us.Login, us.Nombre)
                    If au.Monto > 0 Then
                        TextBox4.Text = au.Monto
                        TextBox6.Text = au.Login
                        TextBox7.Text = au.Nombre
                        TextBox13.Text = au.IdCompany
                    Else
                        TextBox4.Text = au.Monto
                        TextBox6.Text = ""
                        TextBox7.Text = ""
                        TextBox13.Text = ""
                    End If
                End If
                TextBox1.Focus()
            End If
        End If
    End Sub

    Public Sub cobrofinal()
        ' A transfer writes -x and +x at the same cost, so a valid document can total 0.
        If DataGridView1.RowCount > 0 Then
            ' Builds the document header with transaction type "9", and uses VtaActual as the
            ' document id.
            Dim cb As New txC
            cb.IdCompany = Comercio.Id
            cb.IdEstacion = Comercio.estacion
            cb.Idtipotx = "9"
            cb.Idtx = VtaActual.Text
            cb.IdUser = UserActual.Login
            cb.IdUserAutDcto = TextBox6.Text
            cb.Costo = formatbd(TextBox10.Text)
            cb.Margen = formatbd(TextBox11.Text)
            cb.MargenDcto = formatbd(TextBox12.Text)
            cb.Dcto = formatbd(TextBox4.Text)
            ' The discount percentage is the discount divided by the total, times 100, rounded to
            ' 2 places. For example, 15 / 150 * 100 = 10.00. A zero total gives 0 instead of
            ' dividing.
            cb.DctoAplicado = formatbd(FormatNumber(If(CDbl(TextBox3.Text) = 0, 0, TextBox4.Text / TextBox3.Text * 100), 2))
            cb.SubTotal = formatbd(TextBox3.Text)
            cb.Total = formatbd(TextBox5.Text)
            ' The timestamp is built from the parts of Now without zero padding, so single-digit
            ' months, days, hours, minutes and seconds stay one digit long.
            cb.Fectxclient = Now.Year.ToString + "-" + Now.Month.ToString + "-" + Now.Day.ToString + " " + Now.Hour.ToString + ":" + Now.Minute.ToString + ":" + Now.Second.ToString
            cb.Items = DataGridView1.RowCount.ToString
            ' The whole net amount is booked as cash and as collected, with credit set to zero.
            cb.Contado = formatbd(TextBox5.Text)
            cb.Credito = formatbd(0)
            cb.Cobrado = formatbd(TextBox5.Text)
            cb.AutDctoIdCompany = TextBox13.Text
            cb.AutDctoLogin = TextBox6.Text
            cb.IdCompanyUser = UserActual.IdCompany
            cb.IdtipotxPadre = 0
            cb.IdtxPadre = 0
            cb.IdEstacionPadre = 0
            ' Origin and destination warehouse are the same station warehouse, and every parent
            ' reference is 0.
            cb.IdAlmO = Comercio.AlmacenVentaEstacion
            cb.IdAlmD = Comercio.AlmacenVentaEstacion
            cb.motivo = ""
            cb.DAmpliado = ""
            cb.IdBen = ""
            cb.Referencia = ""

            Dim jsoncb As String = JsonConvert.SerializeObject(cb)
            ' The detail is the bound list as read from the file, not the cells on screen, so
            ' hidden columns are sent too.
            Dim jdet As String = JsonConvert.SerializeObject(DataGridView1.DataSource)
            Dim jfp As String = ""

            ' Each JSON part is percent-escaped so that "&" or "=" inside it cannot break the form
            ' fields. The detail uses WebUtility.UrlEncode, which writes spaces as "+", while the
            ' other parts use Uri.EscapeDataString. The raw reply lands in TextBox2.
            TextBox2.Text = ApiRest("submit=tx&correo=" + Comercio.correorep + "&idcompanyuser=" + UserActual.IdCompany.ToString + "&login=" + Uri.EscapeDataString(UserActual.Login) + "&cabecera=" + Uri.EscapeDataString(jsoncb) + "&detalle=" + System.Net.WebUtility.UrlEncode(jdet) + "&fpago=" + Uri.EscapeDataString(jfp))

            Dim resp As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(TextBox2.Text)
            ' Status 100 is success, as in NewID. Deleting the local file makes the next
            ' LlenarGrid find nothing, so the grid and totals are emptied.
            If resp.status = 100 Then
                If IO.File.Exists(IO.Path.GetDirectoryName(Application.ExecutablePath) + "\" + VtaActual.Text.Trim + ".melmetec") Then
                    IO.File.Delete(IO.Path.GetDirectoryName(Application.ExecutablePath) + "\" + VtaActual.Text.Trim + ".melmetec")
                End If

                System.Media.SystemSounds.Hand.Play()
                LlenarGrid()
                Limpiar()
            Else
                ' On failure the raw reply is shown and the local file is kept, so the same
                ' document can be sent again.
                MsgBox("Error Al Guardar" + vbCr + TextBox2.Text, MsgBoxStyle.Information)
                Button2.Focus()
            End If
        End If
        ' Focus moves to Button2 after every call, including when the grid is empty and nothing
        ' was sent.
        Button2.Focus()
    End Sub
End Class
