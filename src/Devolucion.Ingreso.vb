Option Compare Text
Imports Newtonsoft.Json
Imports System.IO

Partial Public Class Devolucion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This is the code entry box. "+" opens the product search and puts the chosen id in the box;
    ''' Enter looks the product up and, if the checks pass, writes one line into the pending file.
    ''' The sign in TextBox14 decides the check. With 1, the product must still have quantity left
    ''' to return against the origin document; with any other value, it must already be held in this
    ''' return.
    ''' </summary>
    Private Sub TextBox20_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox20.KeyPress
        If e.KeyChar = "+" Then
            ' Marking the key handled keeps the "+" out of the box before the search result
            ' replaces its text.
            e.Handled = True
            Dim d As ProductosBS = ProductoBuscar("", 0)
            TextBox20.Text = d.Id
            TextBox18.Text = d.Producto
            TextBox20.Focus()
        End If
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            ' Enter handling runs inside Try, so a failed request, an empty result or an
            ' unconvertible value ends in a message box rather than an unhandled error.
            Try
                e.Handled = True
                Dim login As String = UserActual.Login
                Dim idcompanyaut As String = UserActual.IdCompany
                ' One query matches the entry three ways: as the basic code padded to ten digits,
                ' as the extended code padded to four, or as the barcode as typed. Entering "45"
                ' searches "0000000045", "0045" and "45". PadLeft never shortens, so longer
                ' entries pass unchanged, and only result(0) is used afterwards.
                TextBox2.Text = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecProducto a&campos=*&where=and (codidbasico=@basico or codidampliado=@ampliado or codbarra=@barra)&@basico=" & Uri.EscapeDataString(Me.TextBox20.Text.PadLeft(10, "0")) & "&@ampliado=" & Uri.EscapeDataString(Me.TextBox20.Text.PadLeft(4, "0")) & "&@barra=" & Uri.EscapeDataString(Me.TextBox20.Text.Trim()))
                Dim json As ApiResponseProductosT = JsonConvert.DeserializeObject(Of ApiResponseProductosT)(TextBox2.Text)
                If (json.status = 100) Then
                    Dim esvalido As Boolean = True
                    Dim result As List(Of ProductosT) = json.data
                    Dim Cant As Decimal = 0
                    Dim CantDev As Decimal = 0
                    Dim CantP As Decimal = 0
                    ' Comparing TextBox14.Text with 1 converts the text to a number. Button1
                    ' toggles it between 1 and -1, and Button2 and Button4 reset it to 1.
                    If TextBox14.Text = 1 Then
                        For Each fila As DataGridViewRow In DataGridView1.Rows
                            If Val(fila.Cells(0).Value) = result(0).CodIdBasico Then
                                Cant = Cant + FormatRegion(fila.Cells(4).Value, 3)
                            End If
                        Next
                        If DataGridView4.RowCount > 0 Then
                            For Each fila4 As DataGridViewRow In DataGridView4.Rows
                                If Val(fila4.Cells(1).Value) = result(0).CodIdBasico Then
                                    CantDev = CantDev + FormatRegion(fila4.Cells(3).Value, 3)
                                End If
                            Next
                        End If
                        ' This is the same rule as in Button2_Click. Sold in DataGridView1 minus
                        ' earlier returns in DataGridView4 must be positive. After subtracting
                        ' what this return already holds in DataGridView3, something must still be
                        ' left, and each failing limit gets its own message.
                        If (Cant - CantDev) > 0 Then
                            For Each fila3 As DataGridViewRow In DataGridView3.Rows
                                If Val(fila3.Cells(0).Value) = result(0).CodIdBasico Then
                                    CantP = CantP + FormatRegion(fila3.Cells(4).Value, 3)
                                End If
                            Next
                            If (Cant - CantDev - CantP) > 0 Then
                                esvalido = True
                            Else
                                MsgBox("PRODUCTO YA DEVUELTA LA CANTIDAD MAXIMA EN ESTA DEVOLUCION")
                                esvalido = False
                                TextBox20.Focus()
                            End If
                        Else
                            MsgBox("PRODUCTO NO EXISTE EN EL DOCUMENTO o YA FUE DEVUELTO EN UNA DEVOLUCION ANTERIORMENTE")
                            esvalido = False
                            TextBox20.Focus()
                        End If
                    Else
                        ' When taking a product out, only DataGridView3 is summed. CantDev and
                        ' CantP stay 0, so Cant alone is the quantity this return holds.
                        For Each fila As DataGridViewRow In DataGridView3.Rows
                            If Val(fila.Cells(0).Value) = result(0).CodIdBasico Then
                                Cant = Cant + FormatRegion(fila.Cells(4).Value, 3)
                            End If
                        Next
                        If Cant > 0 Then
                            esvalido = True
                        Else
                            MsgBox("PRODUCTO YA NO HAY MAS EN ESTA DEVOLUCION PARA DEVOLVER")
                            esvalido = False
                            TextBox20.Focus()
                        End If
                    End If
                    If (esvalido) Then
                        Dim PesoKilo As String
                        ' PorKilo "1" marks a weighed product whose quantity comes from PedirPeso.
                        ' Any other product counts as one unit per Enter.
                        If result(0).PorKilo = "1" Then
                            PesoKilo = PedirPeso()
                            ' Never more weight than is left to return, or, when taking out, than this return holds.
                            If PesoKilo > Cant - CantDev - CantP Then
                                MsgBox("PRODUCTO YA DEVUELTA LA CANTIDAD MAXIMA EN ESTA DEVOLUCION")
                                PesoKilo = 0
                            End If
                        Else
                            PesoKilo = "1"
                        End If
                        ' A PesoKilo of 0 means rejected: nothing is written and the box keeps its
                        ' text.
                        If PesoKilo <> 0 Then
                            Dim VarJson As CajaVenta
                            VarJson = New CajaVenta
                            VarJson.CodIdBasico = result(0).CodIdBasico
                            VarJson.Producto = result(0).Descripcion
                            VarJson.Precio = formatbd(FormatRegion(result(0).PrecioVenta, Cd))
                            VarJson.Dcto = 0
                            ' "Devolver / Quitar" (TextBox14 = -1) takes the product out of this return.
                            VarJson.Cant = formatbd(PesoKilo * TextBox14.Text)
                            ' Total and Costo use the catalog PrecioVenta and Costo, not the
                            ' prices on the origin document line, scaled by quantity and sign. A
                            ' price of 12.50 with 2 kg while taking out gives Cant -2 and Total
                            ' -25.00. Dcto is always 0 on this path, and Seriales is not set.
                            VarJson.Total = formatbd(FormatRegion((result(0).PrecioVenta * PesoKilo * TextBox14.Text), Cd))
                            VarJson.Stock = formatbd(FormatRegion((result(0).Exis), Cd))
                            VarJson.Costo = formatbd(FormatRegion((result(0).Costo * PesoKilo * TextBox14.Text), Cd))
                            VarJson.IdFamilia = result(0).Idfamilia
                            VarJson.Login = login
                            VarJson.IdcompanyAut = idcompanyaut
                            VarJson.Margen = formatbd(FormatRegion((result(0).Margen), 2))
                            Dim estring As String = JsonConvert.SerializeObject(VarJson)
                            ' The pending file gets the same newest-first rewrite as in
                            ' Button2_Click: read the old content, write the new line, then append
                            ' the old content trimmed.
                            Dim Existe As Boolean = System.IO.File.Exists(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                            Dim Texto As Object
                            If Existe Then
                                Dim sr As New StreamReader(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                                Texto = sr.ReadToEnd()
                                sr.Close()
                            End If
                            Dim sw As New StreamWriter(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                            sw.WriteLine(estring)
                            sw.Close()
                            If Existe Then
                                sw = New StreamWriter(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                                sw.WriteLine(Trim(Texto))
                                sw.Close()
                            End If
                            TextBox19.Text = result(0).PrecioVenta
                            TextBox18.Text = result(0).Descripcion
                            System.Media.SystemSounds.Hand.Play()
                            TextBox20.Text = ""
                            TextBox20.Focus()
                            ' Green marks a successful add or removal, and red below marks a code
                            ' that was not found. Each colour stays until the next result.
                            TextBox18.BackColor = Color.Green
                            TextBox18.ForeColor = Color.White
                            TextBox19.BackColor = Color.Green
                            TextBox19.ForeColor = Color.White
                            LlenarGrid()
                        End If
                    End If
                Else
                    System.Media.SystemSounds.Exclamation.Play()
                    TextBox19.Text = "ATENCION"
                    TextBox18.Text = "PRODUCTO NO ENCONTRADO"
                    TextBox18.BackColor = Color.Red
                    TextBox18.ForeColor = Color.White
                    TextBox19.BackColor = Color.Red
                    TextBox19.ForeColor = Color.White
                    TextBox20.Focus()
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
    Private Sub TextBox20_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox20.TextChanged

    End Sub
    ''' <summary>
    ''' Enter in TextBox17 calls llenarGridDocu, the same call F9 makes.
    ''' </summary>
    Private Sub TextBox17_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox17.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            llenarGridDocu()
        End If
    End Sub

    Private Sub TextBox17_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox17.TextChanged

    End Sub
    ''' <summary>
    ''' After confirmation, deleting the pending file empties this return, and LlenarGrid then
    ''' refreshes the display.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If MsgBox("DESEA VACIAR ESTA TRANSACCION", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Nothing) = MsgBoxResult.Yes Then
            Dim Existe As Boolean = System.IO.File.Exists(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
            If Existe Then
                System.IO.File.Delete(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
            End If
            System.Media.SystemSounds.Hand.Play()
            LlenarGrid()
        End If
    End Sub
    ''' <summary>
    ''' Button1 toggles the sign between 1 (add) and -1 (take out), and any value other than 1
    ''' becomes 1. It also records the current user's login and company in TextBox15 and TextBox16.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBox14.Text = 1 Then
            TextBox14.Text = -1
        Else
            TextBox14.Text = 1
        End If
        TextBox15.Text = UserActual.Login
        TextBox16.Text = UserActual.IdCompany

        TextBox20.Focus()
    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        llenarnuevo()
    End Sub
    ''' <summary>
    ''' Resets the form for a new return. The grids are unbound, and only the document-selection
    ''' controls and Button17 stay enabled. The action buttons are disabled, including Button7, so
    ''' F8 is ignored until Button7 is enabled again. The pending file is deleted so no lines carry
    ''' over.
    ''' </summary>
    Sub llenarnuevo()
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
        TextBox17.Focus()

        ' Unlike Load, the type list here comes from types with caja='1' and starts with
        ' <SELECCIONE>. The warehouse list is not filtered by company, and the store's warehouse
        ' is then preselected.
        LlenarCombos(ComboBox1, TextBox2, "todos=<SELECCIONE>&submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecTx a&campos=Idtipotx as Id,Titulo as Nombre&where=where caja='1'", "")
        LlenarCombos(ComboBox2, TextBox2, "todos=<SELECCIONE>&submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecCompanyEstacion a&campos=Token as Id, Etiqueta as Nombre&where=where Idcompany=" & Comercio.Id.ToString, "")
        LlenarCombos(ComboBox10, TextBox2, "submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecAlmacen a&campos=IdAlm as Id,Nombre&where=", "")
        CboValorDB(ComboBox10, Comercio.AlmacenVentaEstacion)
        TextBox17.Text = ""

        Dim Existe As Boolean = System.IO.File.Exists(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
        If Existe Then
            System.IO.File.Delete(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
        End If
        System.Media.SystemSounds.Hand.Play()
        LlenarGrid()
    End Sub
    ''' <summary>
    ''' Returns the whole remaining quantity of the row selected in DataGridView1 as a single line,
    ''' using the same remaining-quantity rule as Button2_Click. A current row is required, and when
    ''' nothing is left the method does nothing and shows no message.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            Dim login As String = UserActual.Login
            Dim idcompanyaut As String = UserActual.IdCompany
            TextBox14.Text = 1
            ' Apostrophes in the code are doubled so the value stays inside its quoted literal in
            ' the where clause.
            TextBox2.Text = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecProducto a&campos=*&where=and codidbasico='" & Me.DataGridView1.CurrentRow.Cells(0).Value.ToString().Replace("'", "''") & "'")
            Dim json As ApiResponseProductosT = JsonConvert.DeserializeObject(Of ApiResponseProductosT)(TextBox2.Text)
            If (json.status = 100) Then
                Dim esvalido As Boolean = True
                Dim result As List(Of ProductosT) = json.data
                Dim Cant As Decimal = 0
                Dim CantDev As Decimal = 0
                Dim CantP As Decimal = 0
                For Each fila As DataGridViewRow In DataGridView1.Rows
                    If Val(fila.Cells(0).Value) = result(0).CodIdBasico Then
                        Cant = Cant + fila.Cells(4).Value
                    End If
                Next
                If DataGridView4.RowCount > 0 Then
                    For Each fila4 As DataGridViewRow In DataGridView4.Rows
                        If Val(fila4.Cells(1).Value) = result(0).CodIdBasico Then
                            CantDev = CantDev + fila4.Cells(3).Value
                        End If
                    Next
                End If
                If (Cant - CantDev) > 0 Then
                    For Each fila3 As DataGridViewRow In DataGridView3.Rows
                        If Val(fila3.Cells(0).Value) = result(0).CodIdBasico Then
                            CantP = CantP + fila3.Cells(4).Value
                        End If
                    Next
                    If (Cant - CantDev - CantP) > 0 Then
                        esvalido = True
                    Else
                        esvalido = False
                    End If
                Else
                    esvalido = False
                End If

                If (esvalido) Then
                    Dim VarJson As CajaVenta
                    VarJson = New CajaVenta
                    VarJson.CodIdBasico = Me.DataGridView1.CurrentRow.Cells(0).Value
                    VarJson.Producto = Me.DataGridView1.CurrentRow.Cells(1).Value
                    VarJson.Precio = Me.DataGridView1.CurrentRow.Cells(2).Value
                    VarJson.Dcto = Me.DataGridView1.CurrentRow.Cells(3).Value
                    ' The full remainder goes into one line, not one line per unit as
                    ' Button2_Click writes.
                    VarJson.Cant = Cant - CantDev - CantP
                    ' Total and Costo are prorated from the row: a row of 3 units totalling 30
                    ' with 2 remaining gives 30 * 2 / 3 = 20.
                    VarJson.Total = Me.DataGridView1.CurrentRow.Cells(5).Value * VarJson.Cant / Me.DataGridView1.CurrentRow.Cells(4).Value
                    VarJson.Stock = Me.DataGridView1.CurrentRow.Cells(6).Value
                    VarJson.Costo = Me.DataGridView1.CurrentRow.Cells(7).Value * VarJson.Cant / Me.DataGridView1.CurrentRow.Cells(4).Value
                    VarJson.IdFamilia = Me.DataGridView1.CurrentRow.Cells(9).Value
                    VarJson.Login = login
                    VarJson.IdcompanyAut = idcompanyaut
                    VarJson.Margen = Me.DataGridView1.CurrentRow.Cells(8).Value
                    VarJson.Seriales = Me.DataGridView1.CurrentRow.Cells(12).Value
                    Dim estring As String = JsonConvert.SerializeObject(VarJson)
                    Dim Existe As Boolean = System.IO.File.Exists(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec")
                    Dim Texto As Object
                    If Existe Then
                        Dim sr As New StreamReader(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        Texto = sr.ReadToEnd()
                        sr.Close()
                    End If
                    Dim sw As New StreamWriter(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", False)
                    sw.WriteLine(estring)
                    sw.Close()
                    If Existe Then
                        sw = New StreamWriter(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & VtaActual.Text.Trim & ".melmetec", True)
                        sw.WriteLine(Trim(Texto))
                        sw.Close()
                    End If
                    TextBox19.Text = result(0).PrecioVenta
                    TextBox18.Text = result(0).Descripcion
                    LlenarGrid()
                    Application.DoEvents()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
