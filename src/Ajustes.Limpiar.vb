Option Compare Text

Partial Public Class Ajustes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the Ajustes form to a blank state and reloads its warehouse selectors. Limpiar
    ''' empties two text boxes and writes zero into the numeric boxes. It restores the Label26
    ''' caption, disables GroupBox5, shows the current user's login and company, and moves focus to
    ''' Button2. It then fills six combo boxes in a fixed chain from the MelmeTecAlmacen table for
    ''' the current company. Each list leaves out the warehouses already selected in the combos
    ''' filled before it, and each combo is then handed Comercio.AlmacenVentaEstacion through
    ''' CboValorDB.
    ''' </summary>
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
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

    ''' <summary>
    ''' Every value written is a fixed zero, a fixed caption or a value from UserActual and
    ''' Comercio. The combo lists are queried again on every call.
    ''' </summary>
    Sub Limpiar()
        TextBox1.Text = ""
        TextBox9.Text = ""
        ' FormatNumber(0, 2) gives zero with two decimals, such as "0.00" where the culture uses a
        ' dot. Most boxes below use Cd decimals instead, so if Cd were 3 they would show "0.000".
        TextBox17.Text = FormatNumber(0, 2)
        TextBox18.Text = FormatNumber(0, 2)
        TextBox43.Text = FormatNumber(0, 2)
        TextBox42.Text = FormatNumber(0, 2)

        ' TextBox23 and TextBox24 do not keep this two-decimal text, because later statements in
        ' this method write FormatNumber(0, Cd) into both. Their final format follows Cd.
        TextBox23.Text = FormatNumber(0, 2)
        TextBox24.Text = FormatNumber(0, 2)

        TextBox28.Text = FormatNumber(0, Cd)
        TextBox29.Text = FormatNumber(0, Cd)
        TextBox30.Text = FormatNumber(0, Cd)
        TextBox34.Text = FormatNumber(0, Cd)
        TextBox35.Text = FormatNumber(0, Cd)

        TextBox27.Text = FormatNumber(0, Cd)

        TextBox22.Text = FormatNumber(0, Cd)
        TextBox26.Text = FormatNumber(0, Cd)

        TextBox25.Text = FormatNumber(0, Cd)

        TextBox31.Text = FormatNumber(0, Cd)
        TextBox32.Text = FormatNumber(0, Cd)
        TextBox33.Text = FormatNumber(0, Cd)

        TextBox37.Text = FormatNumber(0, Cd)
        TextBox40.Text = FormatNumber(0, Cd)
        TextBox46.Text = FormatNumber(0, Cd)
        TextBox33.Text = FormatNumber(0, Cd)

        TextBox36.Text = FormatNumber(0, Cd)
        TextBox38.Text = FormatNumber(0, Cd)
        TextBox41.Text = FormatNumber(0, Cd)

        TextBox20.Text = FormatNumber(0, Cd)

        TextBox23.Text = FormatNumber(0, Cd)
        TextBox22.Text = FormatNumber(0, Cd)

        TextBox8.Text = FormatNumber(0, Cd)

        TextBox36.Text = FormatNumber(0, Cd)
        TextBox39.Text = FormatNumber(0, Cd)
        TextBox45.Text = FormatNumber(0, Cd)

        TextBox31.Text = FormatNumber(0, Cd)
        TextBox32.Text = FormatNumber(0, Cd)

        TextBox8.Text = FormatNumber(0, Cd)
        TextBox36.Text = FormatNumber(0, Cd)
        TextBox39.Text = FormatNumber(0, Cd)
        TextBox45.Text = FormatNumber(0, Cd)

        Label26.Text = "Impto."


        GroupBox5.Enabled = False

        ' The login and company id come from UserActual, so these boxes show whoever is signed in
        ' at the moment Limpiar runs.
        TextBox15.Text = UserActual.Login
        TextBox16.Text = UserActual.IdCompany


        ' Several boxes are assigned more than once in this method, and the last assignment
        ' decides the text left in them. All of these later zeros use Cd decimals.
        TextBox21.Text = FormatNumber(0, Cd)
        TextBox23.Text = FormatNumber(0, Cd)

        TextBox22.Text = FormatNumber(0, Cd)

        TextBox8.Text = FormatNumber(0, Cd)
        TextBox36.Text = FormatNumber(0, Cd)
        TextBox39.Text = FormatNumber(0, Cd)
        TextBox45.Text = FormatNumber(0, Cd)

        TextBox31.Text = FormatNumber(0, Cd)
        TextBox32.Text = FormatNumber(0, Cd)
        TextBox33.Text = FormatNumber(0, Cd)
        TextBox37.Text = FormatNumber(0, Cd)
        TextBox40.Text = FormatNumber(0, Cd)
        TextBox46.Text = FormatNumber(0, Cd)

        TextBox26.Text = FormatNumber(0, Cd)
        TextBox25.Text = FormatNumber(0, Cd)
        TextBox24.Text = FormatNumber(0, Cd)
        TextBox20.Text = FormatNumber(0, Cd)
        TextBox38.Text = FormatNumber(0, Cd)
        TextBox41.Text = FormatNumber(0, Cd)

        TextBox23.Text = FormatNumber(0, Cd)
        TextBox22.Text = FormatNumber(0, Cd)

        TextBox8.Text = FormatNumber(0, Cd)
        TextBox36.Text = FormatNumber(0, Cd)
        TextBox34.Text = FormatNumber(0, Cd)

        TextBox45.Text = FormatNumber(0, Cd)

        Button2.Focus()
        ' The request is key=value pairs joined by &. It names submit=registroxSC,
        ' Comercio.correorep, the table MelmeTecAlmacen with alias a, and the columns IdAlm as Id
        ' and Nombre. Its where clause is limited to Comercio.Id. ComboBox2 is filled first and
        ' excludes nothing.
        LlenarCombos(ComboBox2, TextBox2, "submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecAlmacen a&campos=IdAlm as Id,Nombre&where=where idcompany=" & Comercio.Id.ToString, "")
        CboValorDB(ComboBox2, Comercio.AlmacenVentaEstacion)

        ' Each later combo reads the SelectedValue of the combos filled before it, after
        ' CboValorDB has run on them, so the fill-then-select order must be kept. For example, if
        ' ComboBox2 ends on IdAlm 3, the clause becomes "where idcompany=<Id> and IdAlm<>3". With
        ' no selection, the clause uses IdAlm<>0.
        LlenarCombos(ComboBox3, TextBox2, "submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecAlmacen a&campos=IdAlm as Id,Nombre&where=where idcompany=" & Comercio.Id.ToString & " and IdAlm<>" & If(ComboBox2.SelectedValue = Nothing, "0", ComboBox2.SelectedValue.ToString), "")
        ' Every combo is offered the same Comercio.AlmacenVentaEstacion. If an earlier combo ends
        ' up holding that warehouse, the lists queried after it leave that IdAlm out.
        CboValorDB(ComboBox3, Comercio.AlmacenVentaEstacion)

        ' With ComboBox2 on 3 and ComboBox3 on 5, ComboBox4's clause ends in "and IdAlm<>3 and
        ' IdAlm<>5".
        LlenarCombos(ComboBox4, TextBox2, "submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecAlmacen a&campos=IdAlm as Id,Nombre&where=where idcompany=" & Comercio.Id.ToString & " and IdAlm<>" & If(ComboBox2.SelectedValue = Nothing, "0", ComboBox2.SelectedValue.ToString) & " and IdAlm<>" & If(ComboBox3.SelectedValue = Nothing, "0", ComboBox3.SelectedValue.ToString), "")
        CboValorDB(ComboBox4, Comercio.AlmacenVentaEstacion)

        ' ComboBox1 is filled fourth, not first, and excludes the selections of ComboBox2,
        ' ComboBox3 and ComboBox4.
        LlenarCombos(ComboBox1, TextBox2, "submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecAlmacen a&campos=IdAlm as Id,Nombre&where=where idcompany=" & Comercio.Id.ToString & " and IdAlm<>" & If(ComboBox2.SelectedValue Is Nothing, "0", ComboBox2.SelectedValue.ToString) & " and IdAlm<>" & If(ComboBox3.SelectedValue Is Nothing, "0", ComboBox3.SelectedValue.ToString) & " and IdAlm<>" & If(ComboBox4.SelectedValue Is Nothing, "0", ComboBox4.SelectedValue.ToString), "")
        CboValorDB(ComboBox1, Comercio.AlmacenVentaEstacion)

        LlenarCombos(ComboBox5, TextBox2, "submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecAlmacen a&campos=IdAlm as Id,Nombre&where=where idcompany=" & Comercio.Id.ToString & " and IdAlm<>" & If(ComboBox2.SelectedValue Is Nothing, "0", ComboBox2.SelectedValue.ToString) & " and IdAlm<>" & If(ComboBox3.SelectedValue Is Nothing, "0", ComboBox3.SelectedValue.ToString) & " and IdAlm<>" & If(ComboBox4.SelectedValue Is Nothing, "0", ComboBox4.SelectedValue.ToString) & " and IdAlm<>" & If(ComboBox1.SelectedValue Is Nothing, "0", ComboBox1.SelectedValue.ToString), "")
        CboValorDB(ComboBox5, Comercio.AlmacenVentaEstacion)

        ' ComboBox6 comes last and carries five exclusions, one for each combo filled earlier. A
        ' new combo inserted into this chain would need its SelectedValue appended to every query
        ' that follows it.
        LlenarCombos(ComboBox6, TextBox2, "submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecAlmacen a&campos=IdAlm as Id,Nombre&where=where idcompany=" & Comercio.Id.ToString & " and IdAlm<>" & If(ComboBox2.SelectedValue Is Nothing, "0", ComboBox2.SelectedValue.ToString) & " and IdAlm<>" & If(ComboBox3.SelectedValue Is Nothing, "0", ComboBox3.SelectedValue.ToString) & " and IdAlm<>" & If(ComboBox4.SelectedValue Is Nothing, "0", ComboBox4.SelectedValue.ToString) & " and IdAlm<>" & If(ComboBox1.SelectedValue Is Nothing, "0", ComboBox1.SelectedValue.ToString) & " and IdAlm<>" & If(ComboBox5.SelectedValue Is Nothing, "0", ComboBox5.SelectedValue.ToString), "")
        CboValorDB(ComboBox6, Comercio.AlmacenVentaEstacion)

    End Sub

End Class
