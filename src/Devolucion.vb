Option Compare Text

Partial Public Class Devolucion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lines of the looked-up document appear here: llenarGridDocu binds it to the txD2 rows from
    ''' the detail query. Its columns 6 to 11 are hidden, so only the first six properties of txD2
    ''' show.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Holds the raw JSON text of the latest ApiRest call; every query in this class overwrites it
    ''' before deserializing.
    ''' </summary>
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Its trimmed text names the local file read by LlenarGrid and deleted by Button6_Click_1:
    ''' &lt;executable folder&gt;\&lt;text&gt;.melmetec.
    ''' </summary>
    Friend WithEvents VtaActual As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Holds the document subtotal. It is the base for the discount request in dcto and the
    ''' denominator of the discount ratio in LlenarGrid.
    ''' </summary>
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Holds the sign flag, 1 or -1. devolverprod toggles it, LlenarGrid resets it to 1, and
    ''' Timer1_Tick colours TextBox20 from it.
    ''' </summary>
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox26 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents TextBox27 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Finds the largest CodIdBasico in MelmeTecProducto through ApiRest and returns one more; a
    ''' stored maximum of 41 gives 42. The return type is undeclared, so callers get a number on
    ''' success and the string "1" when the status is not 100 or no row comes back.
    ''' </summary>
    Public Function NewID()
        Me.TextBox2.Text = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecProducto a&campos=Max(a.CodIdBasico) as CodIdBasico " & "&where=")
        Dim alldata As ApiResponseProductosT = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ApiResponseProductosT)(Me.TextBox2.Text)
        If alldata.status = 100 Then
            Dim data As List(Of ProductosT) = alldata.data
            If data.Count > 0 Then
                Return data.Item(0).CodIdBasico + 1
            Else
                Return "1"
            End If
        Else
            Return "1"
        End If

    End Function


    ''' <summary>
    ''' Flips TextBox14 between 1 and -1 and records in TextBox15/TextBox16 who allowed it. A user
    ''' with AutorizaDvta = "1" flips it directly. Anyone else must pass AuUser, and if that is not
    ''' OK nothing changes except focus. Any value other than 1 becomes 1.
    ''' </summary>
    Sub devolverprod()
        If UserActual.AutorizaDvta = "1" Then
            If Me.TextBox14.Text = 1 Then
                Me.TextBox14.Text = -1

            Else
                Me.TextBox14.Text = 1

            End If
            Me.TextBox15.Text = UserActual.Login
            Me.TextBox16.Text = UserActual.IdCompany
        Else

            ' AuUser supplies a second user's identity for the named permission; its Login and
            ' IdCompany replace the current user's as the authorizer.
            Dim usuarioaut As UserAutorizado = AuUser("AutorizaDvta")
            If usuarioaut.OK = True Then

                If Me.TextBox14.Text = 1 Then
                    Me.TextBox14.Text = -1

                Else
                    Me.TextBox14.Text = 1

                End If
                Me.TextBox15.Text = usuarioaut.Login
                Me.TextBox16.Text = usuarioaut.IdCompany
            End If
        End If
        Me.TextBox1.Focus()

    End Sub
    ''' <summary>
    ''' Rebuilds DataGridView3 and the summary boxes from the local .melmetec file. Each non-blank
    ''' line is one JSON object. The lines are joined into a single "{ Ventas: [...] }" document,
    ''' and Json.NET accepts the unquoted key. Nothing happens at all unless puedeCargar is true.
    ''' </summary>
    Sub LlenarGrid()
        If puedeCargar Then
            If IO.File.Exists(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & Me.VtaActual.Text.Trim & ".melmetec") Then
                Dim line As String = ""
                Dim json As String = "{ Ventas: ["
                ' Leer todas las líneas almacenadas hasta ahora
                Dim reader As New System.IO.StreamReader(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & Me.VtaActual.Text.Trim & ".melmetec")
                Dim index As Integer = 0
                Do
                    line = reader.ReadLine()
                    ' Blank lines are skipped, and index counts only the kept lines, so commas go
                    ' between objects only. The lines A, blank, B give "{ Ventas: [A,B]}".
                    If Not line Is Nothing And line <> "" Then
                        index = index + 1
                        If index = 1 Then
                            json = json & line
                        Else
                            json = json & "," & line
                        End If
                    End If
                Loop Until line Is Nothing
                json = json & "]}"
                ' The reader is closed before binding, so Button6_Click_1 can delete the file
                ' later.
                reader.Close()
                Dim ventas As CajaVentaT
                ventas = Newtonsoft.Json.JsonConvert.DeserializeObject(Of CajaVentaT)(json)
                Dim vtas As List(Of CajaVenta) = ventas.Ventas
                Me.DataGridView3.DataSource = vtas
            Else
                ' With no file, the grid is cleared, and the row count below is zero, so the zero
                ' branch sets every total.
                Me.DataGridView3.DataSource = Nothing
            End If

            Me.TextBox20.Focus()
            ' Each reload restores the positive sign and makes the current user the authorizer,
            ' undoing any earlier devolverprod toggle.
            Me.TextBox14.Text = 1
            Me.TextBox15.Text = UserActual.Login
            Me.TextBox16.Text = UserActual.IdCompany
            If Me.DataGridView3.RowCount > 0 Then
                ' The fixed column indexes depend on the property order of CajaVenta: 0 to 5 are
                ' shown and 6 to 11 hidden. Reordering that type shifts widths, alignments and
                ' visibility.
                Me.DataGridView3.Columns(0).Width = 70
                Me.DataGridView3.Columns(1).Width = 200
                Me.DataGridView3.Columns(2).Width = 70
                Me.DataGridView3.Columns(3).Width = 70
                Me.DataGridView3.Columns(4).Width = 70
                Me.DataGridView3.Columns(5).Width = 70
                Me.DataGridView3.Columns.Item(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.DataGridView3.Columns.Item(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.DataGridView3.Columns.Item(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                Me.DataGridView3.Columns.Item(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopRight
                Me.DataGridView3.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.DataGridView3.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.DataGridView3.Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Me.DataGridView3.Columns.Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.DataGridView3.Columns(6).Visible = False
                Me.DataGridView3.Columns(7).Visible = False
                Me.DataGridView3.Columns(8).Visible = False
                Me.DataGridView3.Columns(9).Visible = False
                Me.DataGridView3.Columns(10).Visible = False
                Me.DataGridView3.Columns(11).Visible = False
                Dim SumaTotal As Double
                Dim sumacosto As Double
                ' Column 5 of each row is added into SumaTotal and column 7 into sumacosto. A row
                ' whose column-7 value is negative is painted DeepPink, and other rows are reset
                ' to white.
                For Each row As DataGridViewRow In DataGridView3.Rows
                    SumaTotal += FormatRegion(row.Cells(5).Value, Cd)
                    sumacosto += FormatRegion(row.Cells(7).Value, Cd)
                    If FormatRegion(row.Cells(7).Value, Cd) < 0 Then
                        row.DefaultCellStyle.BackColor = Color.DeepPink
                    Else
                        row.DefaultCellStyle.BackColor = Color.White
                    End If
                Next

                ' The totals are written as formatted text and then read back with CDbl, so
                ' FormatNumber output must parse in the current culture.
                Me.TextBox26.Text = FormatNumber(SumaTotal.ToString, Cd)
                Me.TextBox23.Text = FormatNumber(sumacosto.ToString, Cd)
                ' TextBox22 is the margin, total minus cost. TextBox21 is that margin as a
                ' percentage of cost, forced to 0 when cost is 0. A total of 150 and a cost of 100
                ' give 50 and 50.00.
                Me.TextBox22.Text = FormatNumber(CDbl(Me.TextBox26.Text) - CDbl(Me.TextBox23.Text), Cd)
                Me.TextBox21.Text = IIf(CDbl(Me.TextBox23.Text) = 0, FormatNumber("0", 2), FormatNumber(CDbl(Me.TextBox22.Text) / CDbl(Me.TextBox23.Text) * 100, 2))
                ' The document's discount ratio (TextBox4 / TextBox3) is applied to the grid total
                ' in TextBox25, and TextBox24 gets the remainder. A subtotal of 200, a discount of
                ' 20 and a grid total of 150 give 15 and 135.
                Me.TextBox25.Text = FormatNumber(CDbl(Me.TextBox4.Text) / CDbl(Me.TextBox3.Text) * CDbl(Me.TextBox26.Text), Cd)
                Me.TextBox24.Text = FormatNumber(CDbl(Me.TextBox26.Text) - CDbl(Me.TextBox25.Text), Cd)

                ' In both branches the discount authorizer's login, name and company (TextBox6, 7,
                ' 13) are copied into TextBox9, TextBox8 and TextBox1.
                Me.TextBox9.Text = Me.TextBox6.Text
                Me.TextBox8.Text = Me.TextBox7.Text
                Me.TextBox1.Text = Me.TextBox13.Text
            Else
                ' An empty grid zeroes the six summary boxes, so no division is attempted.
                Me.TextBox26.Text = FormatNumber(0, Cd)
                Me.TextBox25.Text = FormatNumber(0, Cd)
                Me.TextBox24.Text = FormatNumber(0, Cd)
                Me.TextBox23.Text = FormatNumber(0, Cd)
                Me.TextBox22.Text = FormatNumber(0, Cd)
                Me.TextBox21.Text = FormatNumber(0, Cd)

                Me.TextBox9.Text = Me.TextBox6.Text
                Me.TextBox8.Text = Me.TextBox7.Text
                Me.TextBox1.Text = Me.TextBox13.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills both combos with a "&lt;SELECCIONE&gt;" entry plus rows from the API, using TextBox2
    ''' as the response buffer. ComboBox2 is limited to MelmeTecTx rows with caja=1.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LlenarCombos(Me.ComboBox1, Me.TextBox2, "todos=<SELECCIONE>&submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecEstacion a&campos=token as Id,etiqueta as Nombre&where=", "")
        LlenarCombos(Me.ComboBox2, Me.TextBox2, "todos=<SELECCIONE>&submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecTx a&campos=Idtipotx as Id, Titulo as Nombre&where=and caja=1", "")
    End Sub

    ''' <summary>
    ''' On every tick, TextBox20 is repainted from the sign flag: white on black for 1, and white on
    ''' red for anything else, such as the -1 from devolverprod.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Me.TextBox14.Text = 1 Then
            Me.TextBox20.BackColor = Color.White
            Me.TextBox20.ForeColor = Color.Black
        Else
            Me.TextBox20.BackColor = Color.Red
            Me.TextBox20.ForeColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' After a Yes confirmation the local .melmetec file is deleted if present. LlenarGrid then
    ''' reloads, which empties DataGridView3 and zeroes the totals when puedeCargar is true.
    ''' </summary>
    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MsgBox("DESEA VACIAR ESTA TRANSACCION", vbCritical + vbYesNo) = vbYes Then

            If IO.File.Exists(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & Me.VtaActual.Text.Trim & ".melmetec") Then
                System.IO.File.Delete(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & Me.VtaActual.Text.Trim & ".melmetec")
            End If
            System.Media.SystemSounds.Hand.Play()
            LlenarGrid()
        End If

    End Sub

    ''' <summary>
    ''' Keeps TextBox5 equal to TextBox3 minus TextBox4, reading an empty box as 0; 200 and 20 give
    ''' 180. It fires on every change of TextBox4, including those made by dcto and llenarGridDocu.
    ''' </summary>
    Private Sub TextBox4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        Me.TextBox5.Text = FormatNumber(CDbl(IIf(Me.TextBox3.Text = "", "0", Me.TextBox3.Text)) - CDbl(IIf(Me.TextBox4.Text = "", "0", Me.TextBox4.Text)), Cd)
    End Sub

    ''' <summary>
    ''' TextBox5 hands focus to TextBox20 at once, so the computed total is never left in focus for
    ''' editing.
    ''' </summary>
    Private Sub TextBox5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.GotFocus
        Me.TextBox20.Focus()

    End Sub

    ''' <summary>
    ''' Asks ApDcto for a discount on the subtotal, but only when TextBox3 is above 0. A user with
    ''' AutorizaDcto = "1" is passed as the authorizer; anyone else needs an AuUser approval, or
    ''' nothing changes.
    ''' </summary>
    Sub dcto()
        If CDbl(Me.TextBox3.Text) > 0 Then
            Dim autD As Autorizadcto
            If UserActual.AutorizaDcto = "1" Then

                autD = ApDcto(Me.TextBox3.Text, Me.TextBox10.Text, TextBox12.Text, TextBox11.Text, UserActual.IdCompany, UserActual.Login, UserActual.Nombre)
                ' A positive Monto stores the amount with the authorizer's login, name and
                ' company. Otherwise the amount is still written but the authorizer boxes are
                ' cleared, so no authorizer stays attached to a zero discount. Either write to
                ' TextBox4 recomputes TextBox5.
                If autD.Monto > 0 Then
                    Me.TextBox4.Text = autD.Monto

                    Me.TextBox6.Text = autD.Login
                    Me.TextBox7.Text = autD.Nombre
                    Me.TextBox13.Text = autD.IdCompany
                Else
                    Me.TextBox4.Text = autD.Monto
                    Me.TextBox6.Text = ""
                    Me.TextBox7.Text = ""
                    Me.TextBox13.Text = ""
                End If


                Me.TextBox1.Focus()

            Else


                Dim usuarioaut As UserAutorizado = AuUser("AutorizaDcto")
                If usuarioaut.OK = True Then

                    autD = ApDcto(Me.TextBox3.Text, Me.TextBox10.Text, TextBox12.Text, TextBox11.Text, usuarioaut.IdCompany, usuarioaut.Login, usuarioaut.Nombre)
                    If autD.Monto > 0 Then
                        Me.TextBox4.Text = autD.Monto

                        Me.TextBox6.Text = autD.Login
                        Me.TextBox7.Text = autD.Nombre
                        Me.TextBox13.Text = autD.IdCompany
                    Else
                        Me.TextBox4.Text = autD.Monto
                        Me.TextBox6.Text = ""
                        Me.TextBox7.Text = ""
                        Me.TextBox13.Text = ""
                    End If
                End If
                Me.TextBox1.Focus()

            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads a saved document with three ApiRest queries. The first reads the header (MelmeTecTxC
    ''' plus the discount authorizer's name), the second reads its lines into DataGridView1, and the
    ''' third reads, into DataGridView4, documents that name this one as their parent. ComboBox1
    ''' supplies Idtipotx and ComboBox2 supplies IdEstacion. Success locks the lookup controls and
    ''' unlocks the working ones; a status other than 100 does the reverse. Any exception is shown
    ''' in a message box and leaves the controls unchanged.
    ''' </summary>
    Public Sub llenarGridDocu()
        Try
            ' Escaping keeps characters like & or = inside the number from splitting the query
            ' string; "12&3" is sent as "12%263".
            Dim idDoc As String = Uri.EscapeDataString(Me.TextBox17.Text.Trim)
            Me.TextBox2.Text = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecTxC a left join MelmeTecUsers b on a.IdUserAutDcto=b.Login and a.IdCompanyUserAutDcto=b.IdCompany" & "&campos=a.*,b.Nombre as NombreUserAut" & "&where=and Idtipotx='" & Me.ComboBox1.SelectedItem.ID.ToString & "' and Idtx=@idtx and IdEstacion='" & Me.ComboBox2.SelectedItem.id.ToString & "'&@idtx=" & idDoc)
            Dim alldata As ApiResponseTXc = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ApiResponseTXc)(Me.TextBox2.Text)
            If alldata.status = 100 Then
                Dim data As List(Of TXcB) = alldata.data
                ' Only the first header row is used, and at least one row is expected when the
                ' status is 100. Setting TextBox4 recomputes TextBox5, but the next line then
                ' overwrites it with the stored Total.
                Me.TextBox3.Text = FormatRegion(data.Item(0).SubTotal, Cd)
                Me.TextBox4.Text = FormatRegion(data.Item(0).Dcto, Cd)
                Me.TextBox5.Text = FormatRegion(data.Item(0).Total, Cd)
                Me.TextBox6.Text = data.Item(0).IdUserAutDcto
                Me.TextBox13.Text = data.Item(0).IdCompanyUserAutDcto
                Me.TextBox7.Text = data.Item(0).NombreUserAut
                ' TextBox27 takes the header's tasa value as sent.
                Me.TextBox27.Text = data.Item(0).tasa
                ' The aliases and the constant 0 columns give each row the field names the txD2
                ' type expects. The grid's column order comes from that type, not from this list.
                Me.TextBox2.Text = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecTxD a" & "&campos=CodIdBasico,Descripcion as Producto,Precio,Dcto,Cant,Total,0 as Stock,Costo,Margen,0 as IdFamilia, LoginAut as Login, IdCompanyUserAut as IdCompanyAut,Seriales " & "&where=and Idtipotx=" & Me.ComboBox1.SelectedItem.ID.ToString & " and Idtx=@idtx and IdEstacion='" & Me.ComboBox2.SelectedItem.id.ToString & "'&@idtx=" & idDoc)
                Dim allDataD As ApiResponseTXd = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ApiResponseTXd)(Me.TextBox2.Text)
                Dim dataD As List(Of txD2) = allDataD.data

                Me.DataGridView1.DataSource = dataD
                Me.DataGridView1.Columns(0).Width = 70
                Me.DataGridView1.Columns(1).Width = 200
                Me.DataGridView1.Columns(2).Width = 70
                Me.DataGridView1.Columns(3).Width = 70
                Me.DataGridView1.Columns(4).Width = 70
                Me.DataGridView1.Columns(5).Width = 70

                Me.DataGridView1.Columns.Item(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.DataGridView1.Columns.Item(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.DataGridView1.Columns.Item(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                Me.DataGridView1.Columns.Item(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopRight

                '-- contenido de las celdas 
                Me.DataGridView1.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.DataGridView1.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.DataGridView1.Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Me.DataGridView1.Columns.Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


                Me.DataGridView1.Columns(6).Visible = False
                Me.DataGridView1.Columns(7).Visible = False
                Me.DataGridView1.Columns(8).Visible = False
                Me.DataGridView1.Columns(9).Visible = False
                Me.DataGridView1.Columns(10).Visible = False
                Me.DataGridView1.Columns(11).Visible = False


                ' Each row of this query is a line of a document whose Idtipotxpadre, Idtxpadre
                ' and Idestacionpadre point at the loaded document. Trx is a label built from the
                ' station, the transaction title and number, the server date as dd/mm/yyyy with a
                ' 12-hour time, and the user's name.
                Me.TextBox2.Text = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecTxD a inner join MelmeTecTxC b on a.IdCompany=b.IdCompany and a.Idtipotx=b.Idtipotx and a.idtx=b.idtx and a.Idestacion=b.IdEstacion inner join MelmeTecCompanyEstacion c on b.IdEstacion= c.token inner join MelmeTecTx d on b.idtipotx=d.Idtipotx inner join MelmeTecUsers e on b.IdUser=e.login and b.idCompanyUser=e.idCompany" & "&campos=concat(c.etiqueta,'(',d.TitCto,':',b.Idtx,') - ',DATE_FORMAT(b.Fectxserver,'%d/%m/%Y %h:%i:%s %p'),' - ',e.nombre) As Trx,a.CodIdBasico,a.Descripcion as Producto,a.Cant,a.Seriales " & "&where=and b.Idtipotxpadre=" & Me.ComboBox1.SelectedItem.ID.ToString & " and b.Idtxpadre=@idtx and b.Idestacionpadre='" & Me.ComboBox2.SelectedItem.id.ToString & "'&@idtx=" & idDoc)

                Dim alldataTD As ApiResponseTXdDevo = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ApiResponseTXdDevo)(Me.TextBox2.Text)

                Dim dataTD As List(Of txD2Ant) = alldataTD.data
                Me.DataGridView4.DataSource = dataTD

                ' Widths are set only when rows exist, because a document with no child documents
                ' may bind a list with no rows.
                If Me.DataGridView4.RowCount > 0 Then
                    Me.DataGridView4.Columns(0).Width = 300
                    Me.DataGridView4.Columns(1).Width = 70
                    Me.DataGridView4.Columns(2).Width = 200
                    Me.DataGridView4.Columns(3).Width = 70
                End If




                ' After a successful load the document key can no longer be edited, and the action
                ' controls become usable. The else branch restores the opposite state.
                Me.TextBox17.Enabled = False
                Me.ComboBox1.Enabled = False
                Me.ComboBox2.Enabled = False
                Me.Button17.Enabled = False
                Me.ComboBox10.Enabled = True
                Me.GroupBox3.Enabled = True
                Me.Button6.Enabled = True
                Me.Button15.Enabled = True
                Me.Button2.Enabled = True
                Me.Button4.Enabled = True
                Me.Button3.Enabled = True
                Me.Button8.Enabled = True
                Me.Button5.Enabled = True
                Me.Button7.Enabled = True
                Me.TextBox20.Focus()
            Else
                ' A failed lookup clears all three grids, so lines from an earlier document do not
                ' stay on screen.
                MsgBox("DOCUMENTO NO ENCONTRADO")
                Me.DataGridView1.DataSource = Nothing
                Me.DataGridView3.DataSource = Nothing
                Me.DataGridView4.DataSource = Nothing
                Me.TextBox17.Enabled = True
                Me.ComboBox1.Enabled = True
                Me.ComboBox2.Enabled = True
                Me.Button17.Enabled = True
                Me.ComboBox10.Enabled = False
                Me.GroupBox3.Enabled = False
                Me.Button6.Enabled = False
                Me.Button15.Enabled = False
                Me.Button2.Enabled = False
                Me.Button4.Enabled = False
                Me.Button3.Enabled = False
                Me.Button8.Enabled = False
                Me.Button5.Enabled = False
                Me.Button7.Enabled = False
                Me.TextBox17.Focus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Button17 is the only trigger shown for the document lookup.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        llenarGridDocu()

    End Sub

End Class
