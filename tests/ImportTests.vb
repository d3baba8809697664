' ImportComercioPro: migrating a ComercioPro database (tests/comerciopro.sh makes it) into the company.

Public Class ImportTests

    ''' <summary>The source database afresh, in the shape of a version, and the form as menuDios opens it.</summary>
    Private Function Abrir(ByVal version As String, Optional ByVal clave As String = "comerciopro") As ImportComercioPro
        ' Each test rebuilds the source database in the given version's shape. Standard output is
        ' redirected and read to the end before waiting, so a full pipe cannot block the script.
        Dim info As New ProcessStartInfo("bash", "tests/comerciopro.sh " & version) With {
            .WorkingDirectory = Raiz, .UseShellExecute = False, .RedirectStandardOutput = True}
        Using proceso As Process = Process.Start(info)
            proceso.StandardOutput.ReadToEnd()
            proceso.WaitForExit()
            ' A failing script stops the test before any form is opened.
            Assert.Equal(0, proceso.ExitCode)
        End Using
        Entrar()
        ' menuDios is the default form instance, so Cerrar must close and dispose that same
        ' instance for the next test to get a new one.
        Dim menu = Global.MelmeTec.My.MyProject.Forms.menuDios
        menu.Show()
        ' Button60 opens the import form, which is then found among the open forms. Single fails
        ' if none or more than one is open.
        menu.Button60.PerformClick()
        Dim f = Application.OpenForms.OfType(Of ImportComercioPro)().Single()
        ' Host, then the two user fields, then the password. clave defaults to the password the
        ' script sets up.
        f.login.Text = "127.0.0.1"
        f.TextBox1.Text = "comerciopro"
        f.TextBox2.Text = "comerciopro"
        f.TextBox3.Text = clave
        Return f
    End Function

    Private Sub Cerrar(ByVal f As ImportComercioPro)
        f.Close()
        Global.MelmeTec.My.MyProject.Forms.menuDios.Close()
        Global.MelmeTec.My.MyProject.Forms.menuDios.Dispose()
    End Sub

    Private Function Texto(ByVal filas As Newtonsoft.Json.Linq.JArray) As String
        ' Each row becomes its values joined by spaces, and rows are joined by semicolons. Rows
        ' {1,A} and {2,B} give "1 A;2 B".
        Return String.Join(";", filas.Select(Function(fila) String.Join(" ", CType(fila, Newtonsoft.Json.Linq.JObject).Properties().Select(Function(p) p.Value.ToString()))))
    End Function

    <Fact>
    Public Sub Conectar_FillsTheGridsAndOffersMigrar()
        Dim f = Abrir("21B")
        ' The radio button selects the source version, and Button8 connects.
        f.RadioButton1.Checked = True
        f.Button8.PerformClick()
        ' TextBox5 shows 3, matching the three products in Migrar's expected data.
        Assert.Equal("3", f.TextBox5.Text)
        Assert.True(f.GroupBox2.Visible)
        Assert.True(f.Button1.Visible)
        Assert.Contains("SE SUSTITUIRAN", f.Label21.Text)
        Cerrar(f)
    End Sub

    <Theory>
    <InlineData(1, "21B", "0 SIN MARCA;1 Colún;2 Andina")>
    <InlineData(2, "19", "0 SIN MARCA")>
    <InlineData(3, "21A", "0 SIN MARCA")>
    Public Sub Migrar_LeavesTheCompanyWithTheSourcesData(ByVal radio As Integer, ByVal version As String, ByVal marcas As String)
        Dim f = Abrir(version)
        ' Radio buttons are found by number: 1, 2 and 3 go with versions 21B, 19 and 21A in the
        ' data rows.
        CType(f.Controls.Find("RadioButton" & radio, True).Single(), RadioButton).Checked = True
        f.Button8.PerformClick()
        Using d As New Dialogos()
            f.Button1.PerformClick()
            ' A second migration replaces the first: the stock is loaded once.
            f.Button1.PerformClick()
            ' Each run ends with "Proceso culminado", so two such messages show both runs
            ' finished.
            Assert.Equal(2, d.Mensajes.Where(Function(m) m = "Proceso culminado").Count)
        End Using
        ' Products keep their codes, family and weight flag. Only the cheese is sold by weight.
        Assert.Equal("0000000101 BEBIDA COLA 2L 3 0;0000000102 LECHE ENTERA 1L 4 0;0000000103 QUESO MANTECOSO 4 1",
                     Texto(Filas("MelmeTecProducto a", "a.CodIdBasico,a.Descripcion,a.Idfamilia,a.PorKilo", "where a.IdCompany=@p0 order by a.CodIdBasico", 1)))
        Assert.Equal("0 0 Exento 0;1 0 IVA 0.19;2 0 Exento 0;0 2 General 0;3 2 Bebidas 0;4 2 Lácteos 0",
                     Texto(Filas("PosUpvarios a", "a.IdVarios,a.TipoItem,a.Item,a.Valor", "where a.IdCompany=@p0 order by a.TipoItem,a.IdVarios", 1)))
        ' Only version 21B brings brands. The other versions leave just brand 0.
        Assert.Equal(marcas, Texto(Filas("PosUpc_marcas a", "a.idmarca,a.nombre", "where a.IdCompany=@p0 order by a.idmarca", 1)))
        Assert.Equal("12345678-9 JUAN PÉREZ;76543210-K COMERCIAL SUR & CIA LTDA",
                     Texto(Filas("PosUpclientes a", "a.RUT,a.Nombre", "where a.IdCompany=@p0 order by a.RUT", 1)))
        ' Stock per warehouse is summed as quantity times each document type's Inventario factor.
        ' A doubled load would show 24 instead of 12 for the first line.
        Assert.Equal("1 0000000101 12;1 0000000102 6;1 0000000103 2.5;2 0000000101 48;2 0000000103 10",
                     Texto(Filas("MelmeTecTxD a inner join MelmeTecTx d on a.Idtipotx=d.Idtipotx", "a.IdAlm,a.CodIdBasico,sum(a.Cant*d.Inventario)",
                                 "where a.IdCompany=@p0 group by a.IdAlm,a.CodIdBasico order by a.IdAlm,a.CodIdBasico", 1)))
        Cerrar(f)
    End Sub

    ''' <summary>A page of products that cannot be read stops the migration with its error.</summary>
    <Fact>
    Public Sub Migrar_WhenAPageCannotBeRead_ShowsTheErrorAndNotSuccess()
        Dim f = Abrir("21B")
        f.RadioButton1.Checked = True
        f.Button8.PerformClick()
        ' The password is changed after a successful connection, so connecting succeeds and only
        ' the reading during the migration is refused.
        f.TextBox3.Text = "otra"
        Using d As New Dialogos()
            f.Button1.PerformClick()
            Assert.DoesNotContain("Proceso culminado", d.Mensajes)
            ' The server's refusal reaches the user as the last message.
            Assert.Contains("Access denied", d.Mensajes.Last())
        End Using
        Cerrar(f)
    End Sub

    <Fact>
    Public Sub Conectar_WithoutVersionOrWithAWrongPassword_ShowsTheErrorAndNoMigrar()
        ' The wrong password is set from the start, so any connection attempt is refused.
        Dim f = Abrir("21B", clave:="otra")
        Using d As New Dialogos()
            ' No version is selected yet, so the first press only asks for one. The second press,
            ' with a version, reaches the server and is refused.
            f.Button8.PerformClick()
            f.RadioButton2.Checked = True
            f.Button8.PerformClick()
            Assert.Equal(2, d.Mensajes.Count)
            Assert.Equal("Seleccione Version de Base de Datos Comercio Pro", d.Mensajes(0))
            Assert.Contains("Access denied", d.Mensajes(1))
        End Using
        ' A failed connection keeps the migration section and its button hidden.
        Assert.False(f.GroupBox2.Visible)
        Assert.False(f.Button1.Visible)
        Cerrar(f)
    End Sub

    <Fact>
    Public Sub Conectar_ADatabaseOfAnotherVersion_IsNotCompatible()
        ' A version 19 database is opened as 21B. The table it lacks is named in Label6, and
        ' migration is not offered.
        Dim f = Abrir("19")
        f.RadioButton1.Checked = True
        f.Button8.PerformClick()
        Assert.Contains("C_Marcas", f.Label6.Text)
        Assert.Contains("NO ES COMPATIBLE", f.Label21.Text)
        Assert.False(f.Button1.Visible)
        Cerrar(f)
    End Sub
End Class
