Option Compare Text
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Management
Imports System.Data.Sql
Imports Newtonsoft.Json
Imports System.Web
Partial Public Class Movimientos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Controls that Limpiar resets. They are declared WithEvents so that Handles clauses in the
    ''' class can bind their events.
    ''' </summary>
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox32 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox28 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox29 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox30 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox27 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox43 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox42 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox34 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox35 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox26 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Puts the form back to its empty state. Every price, stock and discount box shows zero, and
    ''' TextBox15 and TextBox16 take the session's login and company. Then the six warehouse
    ''' selectors are reloaded in a fixed order. Each selector excludes the warehouses already
    ''' chosen in the selectors filled before it, and each is followed by a movement combo built
    ''' from that selector's current choice.
    ''' </summary>
    Public Sub Limpiar()
        Try
            TextBox1.Text = "" 'codigo           
            TextBox9.Text = "" 'detallet          
            ' FormatNumber uses the current culture, so zero shows as "0.00" or "0,00" depending
            ' on the machine. Quantities here keep two decimals, while the money boxes below use
            ' Cd decimals.
            TextBox17.Text = FormatNumber(0, 2)  'existencia
            TextBox18.Text = FormatNumber(0, 2)  'minimo
            TextBox43.Text = FormatNumber(0, 2)  'maximo
            TextBox42.Text = FormatNumber(0, 2)  'unidades x paquete
            TextBox23.Text = FormatNumber(0, 2)  'iva
            TextBox24.Text = FormatNumber(0, 2)  'satfe
            TextBox28.Text = FormatNumber(0, Cd) 'pcosto
            TextBox29.Text = FormatNumber(0, Cd)  'Utilidad
            TextBox30.Text = FormatNumber(0, Cd)  'pventa
            TextBox34.Text = FormatNumber(0, Cd)  'bSactual
            TextBox35.Text = FormatNumber(0, Cd)     'preferencial
            TextBox27.Text = FormatNumber(0, Cd) 'bactacpromonew
            TextBox22.Text = FormatNumber(0, Cd)
            TextBox26.Text = FormatNumber(0, Cd)
            TextBox25.Text = FormatNumber(0, Cd)     'preferencial   
            TextBox31.Text = FormatNumber(0, Cd)  'prof1
            TextBox32.Text = FormatNumber(0, Cd)  'prof2
            TextBox33.Text = FormatNumber(0, Cd)   'prof3
            TextBox8.Text = ""
            Label26.Text = "Impto."
            ' GroupBox5 starts disabled, and nothing in this method enables it again.
            GroupBox5.Enabled = False
            ' Login and company come from the session object, so every reset shows the current
            ' user rather than leaving these boxes empty.
            TextBox15.Text = UserActual.Login
            TextBox16.Text = UserActual.IdCompany

            ' This block assigns some boxes a second time, and the later value is the one left on
            ' screen. TextBox23 and TextBox24 end with Cd decimals instead of two, and TextBox8
            ' ends as a formatted zero instead of an empty string.
            TextBox21.Text = FormatNumber(0, Cd)  'existAlm
            TextBox23.Text = FormatNumber(0, Cd)   'iva
            TextBox22.Text = FormatNumber(0, Cd)   'descuento
            TextBox8.Text = FormatNumber(0, Cd)   'descuento
            TextBox36.Text = FormatNumber(0, Cd)   'provAlm
            TextBox39.Text = FormatNumber(0, Cd)   'bactAlm
            TextBox45.Text = FormatNumber(0, Cd)   'bactAlm
            TextBox31.Text = FormatNumber(0, Cd)  'prof1        
            TextBox32.Text = FormatNumber(0, Cd)  'prof2
            TextBox33.Text = FormatNumber(0, Cd)   'prof3

            TextBox37.Text = FormatNumber(0, Cd)   'bactAlm1
            TextBox40.Text = FormatNumber(0, Cd)   'bactAlm2
            TextBox46.Text = FormatNumber(0, Cd)   'bactAlm3
            TextBox26.Text = FormatNumber(0, Cd)   'descuento
            TextBox25.Text = FormatNumber(0, Cd)   'descuento
            TextBox24.Text = FormatNumber(0, Cd)   'descuento
            TextBox20.Text = FormatNumber(0, Cd)   'Descuento
            TextBox38.Text = FormatNumber(0, Cd)   'precio normal
            TextBox41.Text = FormatNumber(0, Cd)   'descuento
            Button2.Focus()
            ' First warehouse list: the Id and name of every warehouse of the current company. The
            ' request travels as one string in which only correorep is escaped; the tabla, campos
            ' and where parts go as written.
            LlenarCombos(ComboBox2, TextBox2, "submit=registroxSC&correo=" & Uri.EscapeDataString(Comercio.correorep) & "&tabla=MelmeTecAlmacen a&campos=IdAlm as Id,Nombre&where=where idcompany=" & Comercio.Id.ToString(), "")
            ' The choice defaults to the station's sale warehouse. The requests that follow read
            ' ComboBox2.Text and SelectedValue, so this call must run before them.
            CboValorDB(ComboBox2, Comercio.AlmacenVentaEstacion)
            LlenarCombos(ComboBox12, TextBox2, "todos=ENTRADA EN " & Uri.EscapeDataString(ComboBox2.Text) & "&todos2=SALIDA DESDE " + Uri.EscapeDataString(ComboBox2.Text) & "&submit=registroxSC&correo=" & Uri.EscapeDataString(Comercio.correorep) & "&tabla=MelmeTecAlmacen a&campos=IdAlm as Id,concat('MOVER A -> ',Nombre) as Nombre&where=where idcompany=" & Comercio.Id.ToString() & " and IdAlm<>" & If(ComboBox2.SelectedValue = Nothing, "0", ComboBox2.SelectedValue.ToString), "")
            ' The movement combo is set to value 0, not to a warehouse Id.
            CboValorDb(ComboBox12, 0)
            '___________________________________________________Traslado A              

            LlenarCombos(ComboBox3, TextBox2, "submit=registroxSC&correo=" & Uri.EscapeDataString(Comercio.correorep) & "&tabla=MelmeTecAlmacen a&campos=IdAlm as Id,Nombre&where=where idcompany=" & Comercio.Id.ToString() & " and IdAlm<>" & If(ComboBox2.SelectedValue = Nothing, "0", ComboBox2.SelectedValue.ToString), "")
            CboValorDB(ComboBox3, Comercio.AlmacenVentaEstacion)
            ' Same movement pattern, keyed on ComboBox3's text and value.
            LlenarCombos(ComboBox10, TextBox2, "todos=ENTRADA EN " & Uri.EscapeDataString(ComboBox3.Text) & "&todos2=SALIDA DESDE " + Uri.EscapeDataString(ComboBox3.Text) & "&submit=registroxSC&correo=" & Uri.EscapeDataString(Comercio.correorep) & "&tabla=MelmeTecAlmacen a&campos=IdAlm as Id,concat('MOVER A -> ',Nombre) as Nombre&where=where idcompany=" & Comercio.Id.ToString() & " and IdAlm<>" & If(ComboBox3.SelectedValue = Nothing, "0", ComboBox3.SelectedValue.ToString), "")
            CboValorDb(ComboBox10, 0)
            '___________________________________________________________________

            LlenarCombos(ComboBox4, TextBox2, "submit=registroxSC&correo=" & Uri.EscapeDataString(Comercio.correorep) & "&tabla=MelmeTecAlmacen a&campos=IdAlm as Id,Nombre&where=where idcompany=" & Comercio.Id.ToString() & " and IdAlm<>" & If(ComboBox2.SelectedValue = Nothing, "0", ComboBox2.SelectedValue.ToString) & " and IdAlm<>" & If(ComboBox3.SelectedValue = Nothing, "0", ComboBox3.SelectedValue.ToString) & "", "")
            CboValorDB(ComboBox4, Comercio.AlmacenVentaEstacion)
            LlenarCombos(ComboBox11, TextBox2, "todos=ENTRADA EN " & Uri.EscapeDataString(ComboBox4.Text) & "&todos2=SALIDA DESDE " + Uri.EscapeDataString(ComboBox4.Text) & "&submit=registroxSC&correo=" & Uri.EscapeDataString(Comercio.correorep) & "&tabla=MelmeTecAlmacen a&campos=IdAlm as Id,concat('MOVER A -> ',Nombre) as Nombre&where=where idcompany=" & Comercio.Id.ToString() & " and IdAlm<>" & If(ComboBox4.SelectedValue = Nothing, "0", ComboBox4.SelectedValue.ToString), "")
            CboValorDB(ComboBox11, 0)
            '________________________________________________________

            LlenarCombos(ComboBox1, TextBox2, "submit=registroxSC&correo=" & Uri.EscapeDataString(Comercio.correorep) & "&tabla=MelmeTecAlmacen a&campos=IdAlm as Id,Nombre&where=where idcompany=" & Comercio.Id.ToString() & " and IdAlm<>" & If(ComboBox2.SelectedValue Is Nothing, "0", ComboBox2.SelectedValue.ToString) & " and IdAlm<>" & If(ComboBox3.SelectedValue Is Nothing, "0", ComboBox3.SelectedValue.ToString) & " and IdAlm<>" & If(ComboBox4.SelectedValue Is Nothing, "0", ComboBox4.SelectedValue.ToString) & "", "")
            CboValorDB(ComboBox1, Comercio.AlmacenVentaEstacion)
            LlenarCombos(ComboBox9, TextBox2, "todos=ENTRADA EN " & Uri.EscapeDataString(ComboBox1.Text) & "&todos2=SALIDA DESDE " + Uri.EscapeDataString(ComboBox1.Text) & "&submit=registroxSC&correo=" & Uri.EscapeDataString(Comercio.correorep) & "&tabla=MelmeTecAlmacen a&campos=IdAlm as Id,concat('MOVER A -> ',Nombre) as Nombre&where=where idcompany=" & Comercio.Id.ToString() & " and IdAlm<>" & If(ComboBox1.SelectedValue = Nothing, "0", ComboBox1.SelectedValue.ToString), "")
            CboValorDb(ComboBox9, 0)
            '______________________________________________________________________________________

            LlenarCombos(ComboBox5, TextBox2, "submit=registroxSC&correo=" & Uri.EscapeDataString(Comercio.correorep) & "&tabla=MelmeTecAlmacen a&campos=IdAlm as Id,Nombre&where=where idcompany=" & Comercio.Id.ToString() & " and IdAlm<>" & If(ComboBox2.SelectedValue Is Nothing, "0", ComboBox2.SelectedValue.ToString) & " and IdAlm<>" & If(ComboBox3.SelectedValue Is Nothing, "0", ComboBox3.SelectedValue.ToString) & " and IdAlm<>" & If(ComboBox4.SelectedValue Is Nothing, "0", ComboBox4.SelectedValue.ToString) & " and IdAlm<>" & If(ComboBox1.SelectedValue Is Nothing, "0", ComboBox1.SelectedValue.ToString) & "", "")
            CboValorDB(ComboBox5, Comercio.AlmacenVentaEstacion)
            LlenarCombos(ComboBox8, TextBox2, "todos=ENTRADA EN " & Uri.EscapeDataString(ComboBox5.Text) & "&todos2=SALIDA DESDE " + Uri.EscapeDataString(ComboBox5.Text) & "&submit=registroxSC&correo=" & Uri.EscapeDataString(Comercio.correorep) & "&tabla=MelmeTecAlmacen a&campos=IdAlm as Id,concat('MOVER A -> ',Nombre) as Nombre&where=where idcompany=" & Comercio.Id.ToString() & " and IdAlm<>" & If(ComboBox5.SelectedValue = Nothing, "0", ComboBox5.SelectedValue.ToString), "")
            CboValorDB(ComboBox8, 0)
            ' Sixth list: it leaves out all five earlier choices. If the company has fewer
            ' warehouses than there are selectors, this list and the ones before it can come back
            ' with no rows.
            LlenarCombos(ComboBox6, TextBox2, "submit=registroxSC&correo=" & Uri.EscapeDataString(Comercio.correorep) & "&tabla=MelmeTecAlmacen a&campos=IdAlm as Id,Nombre&where=where idcompany=" & Comercio.Id.ToString() & " and IdAlm<>" & If(ComboBox2.SelectedValue Is Nothing, "0", ComboBox2.SelectedValue.ToString) & " and IdAlm<>" & If(ComboBox3.SelectedValue Is Nothing, "0", ComboBox3.SelectedValue.ToString) & " and IdAlm<>" & If(ComboBox4.SelectedValue Is Nothing, "0", ComboBox4.SelectedValue.ToString) & " and IdAlm<>" & If(ComboBox1.SelectedValue Is Nothing, "0", ComboBox1.SelectedValue.ToString) & " and IdAlm<>" & If(ComboBox5.SelectedValue Is Nothing, "0", ComboBox5.SelectedValue.ToString) & "", "")
            CboValorDB(ComboBox6, Comercio.AlmacenVentaEstacion)
            ' The movement combos pair with the selectors as ComboBox12 with 2, 10 with 3, 11 with
            ' 4, 9 with 1, 8 with 5 and 7 with 6. A change to the request pattern has to be
            ' repeated in all six pairs.
            LlenarCombos(ComboBox7, TextBox2, "todos=ENTRADA EN " & Uri.EscapeDataString(ComboBox6.Text) & "&todos2=SALIDA DESDE " + Uri.EscapeDataString(ComboBox6.Text) & "&submit=registroxSC&correo=" & Uri.EscapeDataString(Comercio.correorep) & "&tabla=MelmeTecAlmacen a&campos=IdAlm as Id,concat('MOVER A -> ',Nombre) as Nombre&where=where idcompany=" & Comercio.Id.ToString() & " and IdAlm<>" & If(ComboBox6.SelectedValue = Nothing, "0", ComboBox6.SelectedValue.ToString), "")
            CboValorDb(ComboBox7, 0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
