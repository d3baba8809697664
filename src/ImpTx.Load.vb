Option Compare Text
Imports System.Drawing.Printing
Imports Newtonsoft.Json
Partial Public Class ImpTx
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Prepares the reprint form from the shared values TipoTx, EstacionTx and IdTx. When PrinterTx
    ''' is empty, it sets the printer and copy count by document type and may print and close at
    ''' once. Otherwise it goes straight to PrintRawDirect.
    ''' </summary>
    Private Sub ImpTx_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
      


        ' The empty where clause adds no filter, so every station row the service returns is
        ' listed in DataGridView4.
        Dim resp As String = ApiRest("submit=registrox&correo=" & Comercio.correorep & "&tabla=MelmeTecCompanyEstacion a &campos=a.*&where=")
        Dim respEst = JsonConvert.DeserializeObject(Of ApiResponseEst)(resp)


        If respEst.status = 100 Then

            DataGridView4.DataSource = respEst.data


        Else

            DataGridView4.DataSource = Nothing


        End If


        LlenarCombos(ComboBox1, TextBox2, "todos=<SELECCIONE>&submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecTx a" _
& "&campos=Idtipotx as Id,Titulo as Nombre&where=", "")
        LlenarCombos(ComboBox2, TextBox2, "todos=<SELECCIONE>&submit=registroxSC&correo=" & Comercio.correorep & "&tabla=MelmeTecCompanyEstacion a" _
& "&campos=Token as Id, Etiqueta as Nombre&where=where Idcompany=" & Comercio.Id.ToString, "")

        ' The presets are applied after both lists are filled.
        CboValorDB(ComboBox1, TipoTx)
        CboValorDB(ComboBox2, EstacionTx)
        TextBox17.Text = IdTx



        If PrinterTx = "" Then
            ' Document types are grouped by printer: 1, 2, 3 and 15 use the invoice printer, 4 to
            ' 6 the cash printer, 7 to 10 the inventory printer, and 11 and 22 the counter
            ' printer, each with its own copy count. SIN ASIGNAR and VISTA PREVIA leave the
            ' printer name as it was, and other types change neither printer nor copies. Option
            ' Compare Text makes these comparisons case-insensitive.
            Select Case ComboBox1.SelectedItem.ID

                Case 1, 2, 3, 15
                    If Not EstacionActual.impboletafactura = "SIN ASIGNAR" And Not EstacionActual.impboletafactura = "VISTA PREVIA" Then
                        HojaImpresion.PrinterSettings.PrinterName = EstacionActual.impboletafactura
                    End If
                    Copies1.Value = EstacionActual.cantvalimp
                Case 4, 5, 6
                    If Not EstacionActual.impmovcaja = "SIN ASIGNAR" And Not EstacionActual.impmovcaja = "VISTA PREVIA" Then
                        HojaImpresion.PrinterSettings.PrinterName = EstacionActual.impmovcaja
                    End If
                    Copies1.Value = EstacionActual.cantcajaalimp
                Case 7, 8, 9, 10
                    If Not EstacionActual.impinventario = "SIN ASIGNAR" And Not EstacionActual.impinventario = "VISTA PREVIA" Then
                        HojaImpresion.PrinterSettings.PrinterName = EstacionActual.impinventario
                    End If
                    Copies1.Value = EstacionActual.cantinvalimp

                Case 11, 22
                    If Not EstacionActual.impmeson = "SIN ASIGNAR" And Not EstacionActual.impmeson = "VISTA PREVIA" Then
                        HojaImpresion.PrinterSettings.PrinterName = EstacionActual.impmeson
                    End If

                    Copies1.Value = EstacionActual.cantguiamesonpedidoalimp

            End Select

            ' A non-empty Companytx with Mpreview off selects the automatic path, keyed on TipoTx
            ' rather than the combo. For each group, an unassigned or empty printer closes the
            ' form and VISTA PREVIA leaves it open. A named printer is set with its copies,
            ' CheckBox1 is cleared, llenarGridDocu runs and the form closes.
            If Not Companytx = "" Then

                If Not Mpreview Then

                    Select Case TipoTx
                        Case 1, 2, 3, 15

                            ' Here an empty setting also counts as unassigned, unlike in the
                            ' Select above.
                            If EstacionActual.impboletafactura = "SIN ASIGNAR" Or EstacionActual.impboletafactura = "" Then : Me.Close() : Exit Sub : End If

                            If EstacionActual.impboletafactura <> "VISTA PREVIA" Then
                                HojaImpresion.PrinterSettings.PrinterName = EstacionActual.impboletafactura
                                Copies1.Value = EstacionActual.cantvalimp

                                CheckBox1.Checked = False
                                llenarGridDocu()

                                Me.Close()

                            End If


                        Case 4, 5, 6

                            ' Cash documents follow the same steps with impmovcaja and
                            ' cantcajaalimp.
                            If EstacionActual.impmovcaja = "SIN ASIGNAR" Or EstacionActual.impmovcaja = "" Then : Me.Close() : Exit Sub : End If

                            If EstacionActual.impmovcaja <> "VISTA PREVIA" Then
                                HojaImpresion.PrinterSettings.PrinterName = EstacionActual.impmovcaja
                                Copies1.Value = EstacionActual.cantcajaalimp

                                CheckBox1.Checked = False
                                llenarGridDocu()

                                Me.Close()

                            End If
                        Case 7, 8, 9, 10

                            ' Inventory documents follow the same steps with impinventario and
                            ' cantinvalimp.
                            If EstacionActual.impinventario = "SIN ASIGNAR" Or EstacionActual.impinventario = "" Then : Me.Close() : Exit Sub : End If

                            If EstacionActual.impinventario <> "VISTA PREVIA" Then
                                HojaImpresion.PrinterSettings.PrinterName = EstacionActual.impinventario
                                Copies1.Value = EstacionActual.cantinvalimp

                                CheckBox1.Checked = False
                                llenarGridDocu()

                                Me.Close()

                            End If

                        Case 11, 22

                            ' Counter documents follow the same steps with impmeson and
                            ' cantguiamesonpedidoalimp.
                            If EstacionActual.impmeson = "SIN ASIGNAR" Or EstacionActual.impmeson = "" Then : Me.Close() : Exit Sub : End If

                            If EstacionActual.impmeson <> "VISTA PREVIA" Then
                                HojaImpresion.PrinterSettings.PrinterName = EstacionActual.impmeson
                                Copies1.Value = EstacionActual.cantguiamesonpedidoalimp

                                CheckBox1.Checked = False
                                llenarGridDocu()

                                Me.Close()

                            End If

                    End Select

                End If
            End If
        Else
            ' PrintRawDirect looks the document up with TextBox17 and the two combos set above,
            ' and can close the form.
            PrintRawDirect()
        End If
    End Sub

    ''' <summary>
    ''' Returns True and has no other effect.
    ''' </summary>
    Function aaa()
        Return True
    End Function
End Class
