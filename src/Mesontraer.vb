''' <summary>
''' Lets the user pick a transaction type and a station from service-filled combos, enter a document
''' id, and load that document's lines. The lines are appended to the shared mtpedido list, which
''' Tpedido replaces with a new list before showing this form and returns after it closes. Closing
''' without a match leaves that list empty.
''' </summary>
Public Class Mesontraer

    Private Sub Mesontraer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LlenarCombos(ComboBox1, TextBox2, "submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecTx a&campos=Idtipotx as Id,Titulo as Nombre&where=where Idtipotx in (11,22)", "")
        ' Both combos share TextBox2 for the raw reply, so this load overwrites the first one's
        ' text.
        LlenarCombos(ComboBox2, TextBox2, "submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecCompanyEstacion a&campos=a.token as Id,a.etiqueta as Nombre&where=", "")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Both combos need a selected item, since Id is read late-bound from SelectedItem.
        Me.TextBox2.Text = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecTxD a inner Join MelmeTecProducto b on a.idCompany=b.IdCompany and a.CodIdBasico=b.CodIdBasico inner join PosUpvarios c on a.Impuesto = c.Idvarios and c.TipoItem=0 and a.IdCompany=c.IdCompany &campos=a.CodIdBasico,a.Descripcion as Producto,a.Precio,a.Dcto,a.Cant,a.Total,0 as Stock,a.Costo,a.Margen,0 as IdFamilia, a.LoginAut as Login, a.IdCompanyUserAut as IdCompanyAut, a.Seriales,b.CodBarra,c.VALOR*100 as Impuesto,MontoImpuesto,a.tasa,a.seriales as serial,b.Medida,CantP1 &where=and a.Idtipotx=@tipo and a.Idtx=@idtx and a.IdEstacion=@estacion" &
            "&@tipo=" & ComboBox1.SelectedItem.Id.ToString & "&@idtx=" & Uri.EscapeDataString(TextBox1.Text.Trim) & "&@estacion=" & Uri.EscapeDataString(ComboBox2.SelectedItem.Id.ToString))
        Dim lineas As ApiResponseTXd = JsonConvert.DeserializeObject(Of ApiResponseTXd)(Me.TextBox2.Text)
        ' Status 100 means a list came back, as in LlenarCombos. Any other status keeps the form
        ' open for another try.
        If lineas.status = 100 Then
            mtpedido.AddRange(lineas.data)
            Me.Close()
        Else
            MsgBox("DOCUMENTO NO ENCONTRADO")
            TextBox1.Focus()
        End If
    End Sub

End Class
