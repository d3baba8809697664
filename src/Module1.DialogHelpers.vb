' Wraps the program's modal dialogs in plain functions and adds number and combo-box helpers for
' its forms. Each dialog function first resets a module-level variable such as CierreVtafinal,
' prbu, clbu, ua or mMonto. It then opens the form with ShowDialog, disposes it, and returns
' whatever that shared variable holds after the form closes. The shared variable is the only
' channel back to the caller, so the reset must come before the dialog opens. Option Compare Text
' makes the string equality tests in this file case-insensitive.
Option Compare Text
Imports System.Web
Imports System.Data.SqlClient
Imports System.Math
Imports System.Drawing.Printing
Imports Newtonsoft.Json
Imports System.Net.Mail
Imports System.Management


Partial Module Module1
    ''' <summary>
    ''' Zeroes every payment bucket using Cd decimals and puts the whole MontoaCobrar in both
    ''' MontoPagar and Contado. It copies the tax breakdown in, shows Cobro and returns the shared
    ''' CierreVtafinal. Ok stays False unless the Cobro form changes it, which lets the caller tell
    ''' a completed payment from a closed dialog.
    ''' </summary>
    Public Function CierreVta(ByVal MontoaCobrar As String, Optional ByVal excento As String = "0.00", Optional ByVal imponible As String = "0.00", Optional ByVal impuesto As String = "0.00", Optional ByVal total As String = "0.00", Optional ByVal tx As String = "", Optional ByVal tasax As String = "1") As FormaPago
        CierreVtafinal.MontoPagar = MontoaCobrar.ToString
        CierreVtafinal.Contado = MontoaCobrar.ToString
        CierreVtafinal.Credito = FormatNumber(0, Cd)
        CierreVtafinal.Efectivo = FormatNumber(0, Cd)
        CierreVtafinal.Tarjeta = FormatNumber(0, Cd)
        CierreVtafinal.TarjetaD = ""
        CierreVtafinal.Cheque = FormatNumber(0, Cd)
        CierreVtafinal.ChequeD = ""
        CierreVtafinal.Tipo01 = FormatNumber(0, Cd)
        CierreVtafinal.Tipo01D = ""
        CierreVtafinal.Tipo02 = FormatNumber(0, Cd)
        CierreVtafinal.Tipo02D = ""
        CierreVtafinal.Tipo03 = FormatNumber(0, Cd)
        CierreVtafinal.Tipo03D = ""
        CierreVtafinal.Tipo04 = FormatNumber(0, Cd)
        CierreVtafinal.Tipo04D = ""
        CierreVtafinal.Ok = False
        CierreVtafinal.IdResponsable = ""
        CierreVtafinal.Descrip = ""
        CierreVtafinal.IdCompanyUser = UserActual.IdCompany
        CierreVtafinal.Login = UserActual.Login
        CierreVtafinal.excento = excento
        CierreVtafinal.Imponible = imponible
        CierreVtafinal.impuesto = impuesto
        CierreVtafinal.total = total
        CierreVtafinal.tx = tx
        CierreVtafinal.tasax = tasax
        Dim cob As New Cobro
        ' ShowDialog is modal, so the Return below runs only after Cobro has closed.
        cob.ShowDialog()
        cob.Dispose()
        Return CierreVtafinal
    End Function

    ''' <summary>
    ''' Passes the transaction keys to ImpTx through shared variables and blanks them once the
    ''' dialog closes, so a later caller does not inherit them. It returns True whatever happens
    ''' inside the form.
    ''' </summary>
    Public Function PrintTx(ByVal Ctx As String, ByVal Ttx As String, ByVal Etx As String, ByVal Itx As String, Optional ByVal Preview As Boolean = False, Optional ByVal Printer As String = "") As Boolean
        Companytx = Ctx
        TipoTx = Ttx
        EstacionTx = Etx
        IdTx = Itx
        Mpreview = Preview
        PrinterTx = Printer
        Dim frm As New ImpTx
        frm.ShowDialog()
        frm.Dispose()
        Companytx = ""
        TipoTx = ""
        EstacionTx = ""
        PrinterTx = ""
        IdTx = ""
        Return True
    End Function

    ''' <summary>
    ''' mPESADA is reset to "0" so that closing Pesada without a reading yields "0.000". The value
    ''' is divided by 1000 and shown with three decimals, for example 1250 becomes 1.250.
    ''' </summary>
    Public Function PedirPeso() As String
        mPESADA = "0"
        Dim pe As New Pesada
        pe.ShowDialog()
        pe.Dispose()
        Return FormatNumber(mPESADA / 1000, 3)
    End Function

    ''' <summary>
    ''' Reuses the Pesada form for amount entry, seeding mMonto, mTitulo and mDESCRIPCION. It reads
    ''' mMonto back, clears mMonto and mTitulo, and passes the result through formatbd.
    ''' </summary>
    Public Function PedirMonto(Optional ByVal monto As String = "0", Optional ByVal Titulo As String = "", Optional ByVal Desc As String = "") As String
        mMonto = monto
        mTitulo = Titulo
        mDESCRIPCION = Desc
        Dim pe As New Pesada
        pe.ShowDialog()
        pe.Dispose()
        Dim r As String = mMonto
        mMonto = ""
        mTitulo = ""
        Return formatbd(r)
    End Function

    Public Function Tpedido() As List(Of txD2)
        ' A new list on each call keeps items from a previous pick out of this result.
        mtpedido = New List(Of txD2)
        Dim frm As New Mesontraer
        frm.ShowDialog()
        frm.Dispose()
        Return mtpedido
    End Function

    ''' <summary>
    ''' Resets the same payment fields as CierreVta, with a zero amount due, and then opens Arqueo.
    ''' The tax fields are not touched here.
    ''' </summary>
    Public Function ArqueoYA() As FormaPago
        CierreVtafinal.MontoPagar = FormatNumber(0, Cd)
        CierreVtafinal.Contado = FormatNumber(0, Cd)
        CierreVtafinal.Credito = FormatNumber(0, Cd)
        CierreVtafinal.Efectivo = FormatNumber(0, Cd)
        CierreVtafinal.Tarjeta = FormatNumber(0, Cd)
        CierreVtafinal.TarjetaD = ""
        CierreVtafinal.Cheque = FormatNumber(0, Cd)
        CierreVtafinal.ChequeD = ""
        CierreVtafinal.Tipo01 = FormatNumber(0, Cd)
        CierreVtafinal.Tipo01D = ""
        CierreVtafinal.Tipo02 = FormatNumber(0, Cd)
        CierreVtafinal.Tipo02D = ""
        CierreVtafinal.Tipo03 = FormatNumber(0, Cd)
        CierreVtafinal.Tipo03D = ""
        CierreVtafinal.Tipo04 = FormatNumber(0, Cd)
        CierreVtafinal.Tipo04D = ""
        CierreVtafinal.Ok = False
        CierreVtafinal.IdResponsable = ""
        CierreVtafinal.Descrip = ""
        CierreVtafinal.IdCompanyUser = UserActual.IdCompany
        CierreVtafinal.Login = UserActual.Login

        Dim frm As New Arqueo
        frm.ShowDialog()
        frm.Dispose()
        Return CierreVtafinal
    End Function


    ''' <summary>
    ''' Normalises a typed number to the current culture before formatting it. With a "." separator,
    ''' commas are dropped as grouping marks, so "1,234.5" becomes "1234.5". With a "," separator,
    ''' commas are dropped and periods turn into commas, so "1234.5" becomes "1234,5".
    ''' </summary>
    Public Function FormatRegion(ByVal numero As String, ByVal Decimales As Integer)
        Dim dsx As String = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator
        If dsx = "." Then
            numero = Replace(numero, ",", "", 1, -1, CompareMethod.Text)
        End If
        If dsx = "," Then
            numero = Replace(numero, ",", "", 1, -1, CompareMethod.Text)
            numero = Replace(numero, ".", ",", 1, -1, CompareMethod.Text)
        End If
        numero = FormatNumber(numero, Decimales)
        Return numero
    End Function

    ''' <summary>
    ''' Runs on key events to keep a numeric box parseable. A text that begins with the separator
    ''' gets a leading zero, for example ".5" becomes "0.5", and the caret moves to the end.
    ''' </summary>
    Public Sub SepDecVacios(ByVal e As KeyEventArgs, ByVal numero As TextBox, ByVal Decimales As Integer)
        Dim dsx As String = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator
        ' An empty box becomes a formatted zero, fully selected so the next key replaces it.
        If Len(numero.Text.Trim) = 0 Then
            numero.Text = FormatNumber("0", Decimales)
            numero.SelectAll()
        End If
        If numero.Text.Trim.StartsWith(dsx) Then
            numero.Text = "0" + numero.Text
            numero.SelectionStart = numero.Text.Length
        End If
    End Sub

    ''' <summary>
    ''' Filters KeyPress input to digits, control keys and one decimal separator. A typed "," or "."
    ''' is first rewritten to the culture's separator, so both keys work under any culture.
    ''' </summary>
    Public Sub SepDec(ByVal e As KeyPressEventArgs, ByVal numero As TextBox)
        Dim dsx As String = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator
        If e.KeyChar.ToString = "," And e.KeyChar.ToString() <> dsx Then
            e.KeyChar = dsx
        End If
        If e.KeyChar.ToString = "." And e.KeyChar.ToString() <> dsx Then
            e.KeyChar = dsx
        End If
        ' The existing separators are counted so that a second one is rejected by setting Handled,
        ' which discards the keystroke.
        Dim cantidad As Integer = cuantos(numero.Text, dsx)
        ' aquí sólo permite introducir números.
        If cantidad > 0 And e.KeyChar = dsx Then ' solo permite 1 punto
            e.Handled = True
        Else
            e.Handled = Not IsNumeric(e.KeyChar) And Not Char.IsControl(e.KeyChar) And e.KeyChar.ToString() <> dsx
        End If


    End Sub
    ''' <summary>
    ''' Returns how many times the one-character string occurs in cadena, and 0 for an empty string.
    ''' Under Option Compare Text the match ignores case.
    ''' </summary>
    Public Function cuantos(ByVal cadena As String, ByVal caracter As String) As Integer
        Dim veces As Integer
        Dim i As Integer
        Dim ch As String
        For i = 1 To Len(cadena)
            ch = Mid(cadena, i, 1)
            'signifca desde la posicion 1 hasta el final de la cadena de uno en uno
            If ch = caracter Then ' es el caracter buscado
                veces = veces + 1 ' acumula el contador de apariciones
            End If
        Next
        Return veces
    End Function

    ''' <summary>
    ''' Sends sentencia through ApiRest and leaves the raw JSON in the response box. Status 100
    ''' binds r.data with Id as value and Nombre as display text. Any other status unbinds the
    ''' combo.
    ''' </summary>
    Public Sub LlenarCombos(ByRef Combo As ComboBox, ByRef response As TextBox, ByVal sentencia As String, Optional ByVal idDefecto As String = "")
        response.Text = ApiRest(sentencia)
        Dim r As ApiResponseCombos = JsonConvert.DeserializeObject(Of ApiResponseCombos)(response.Text)
        If r.status = 100 Then ' resultado listado
            Combo.ValueMember = "Id"
            Combo.DisplayMember = "Nombre"
            Combo.DataSource = r.data
        Else
            Combo.DataSource = Nothing
        End If
    End Sub

    ''' <summary>
    ''' bcli is True only while Clientes is open. The form fills clbu, which starts with an empty
    ''' RUT and Nombre.
    ''' </summary>
    Public Function ClienteBuscar() As ClienteBq
        clbu.RUT = ""
        clbu.Nombre = ""
        bcli = True
        Dim fr As New Clientes
        fr.ShowDialog()
        fr.Dispose()
        bcli = False
        Return clbu
    End Function

    ''' <summary>
    ''' Preloads the search text into prbu.Producto and passes ValE through mValE. bpro marks that
    ''' bprod is open for a lookup.
    ''' </summary>
    Public Function ProductoBuscar(Optional ByVal busqueda As String = "", Optional ByVal ValE As Integer = 0) As ProductosBS
        prbu.CodigoBarra = ""
        prbu.CodigoInterno = ""
        prbu.Id = ""
        prbu.Producto = busqueda
        mValE = ValE
        bpro = True
        Dim pro As New bprod
        pro.ShowDialog()
        pro.Dispose()
        bpro = False
        Return prbu
    End Function

    ''' <summary>
    ''' Same lookup with no search text. mValE keeps whatever value the last call set.
    ''' </summary>
    Public Function ProductoBuscarOferta() As ProductosBS
        prbu.CodigoBarra = ""
        prbu.CodigoInterno = ""
        prbu.Id = ""
        prbu.Producto = ""
        bpro = True
        Dim pro As New bprod
        pro.ShowDialog()
        pro.Dispose()
        bpro = False
        Return prbu
    End Function
    ''' <summary>
    ''' ua.OK starts False, so a denial or a closed Autorizar form returns OK False. Aut tells the
    ''' form which authorization is being requested.
    ''' </summary>
    Public Function AuUser(ByVal CualAutorizacion As String) As UserAutorizado
        ua.OK = False
        ua.IdCompany = ""
        ua.Login = ""
        ua.Nombre = ""
        ua.Aut = CualAutorizacion
        Dim frm As New Autorizar
        frm.ShowDialog()
        frm.Dispose()
        Return ua
    End Function
    ''' <summary>
    ''' Compares each item's Id by late binding and shows its Nombre. If several items match, the
    ''' last one wins. If none match, Text stays unchanged.
    ''' </summary>
    Public Sub CboValorDB(ByRef Cbo As ComboBox, ByVal ValorDB As String)
        Dim itmCurrent As Object
        For Each itmCurrent In Cbo.Items
            If itmCurrent.Id = ValorDB Then
                Cbo.Text = itmCurrent.Nombre
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same selection rule as CboValorDB, applied to ListItem entries by Value and Text.
    ''' </summary>
    Public Sub CboValorList(ByRef Cbo As ComboBox, ByVal ValorDB As String)
        Dim itmCurrent As ListItem
        For Each itmCurrent In Cbo.Items
            If itmCurrent.Value = ValorDB Then
                Cbo.Text = itmCurrent.Text
            End If
        Next
    End Sub

    ''' <summary>
    ''' Forms are centred on the primary screen's working area and other controls inside their
    ''' parent's client area. Integer division keeps the position whole, for example (1080 - 400) \
    ''' 2 = 340.
    ''' </summary>
    Public Sub Centrar(ByVal Objeto As Object)

        Dim Formulario As Form
        Dim ctl As Control

        If TypeOf Objeto Is Form Then
            Formulario = Objeto
            Dim PS As Rectangle = Screen.PrimaryScreen.WorkingArea
            Formulario.Top = (PS.Height - Formulario.Height) \ 2
            Formulario.Left = (PS.Width - Formulario.Width) \ 2
        Else
            ctl = Objeto
            With ctl
                .Top = (.Parent.ClientSize.Height - ctl.Height) \ 2
                .Left = (.Parent.ClientSize.Width - ctl.Width) \ 2
            End With
        End If

    End Sub

    ''' <summary>
    ''' Holds the amount and identity tied to an authorization as strings.
    ''' </summary>
    Public Class Autorizadcto
        Public Property Monto As String
        Public Property IdCompany As String
        Public Property Login As String
        Public Property Nombre As String
    End Class

    ''' <summary>
    ''' Holds a comanda detail line with every field stored as a string, so callers must convert
    ''' quantities and prices themselves.
    ''' </summary>
    Public Class Comandasdet
        Public Property Autorizado As String
        Public Property Cantidad As String
        Public Property CodIdBasico As String
        Public Property Comanda As String
        Public Property Costo As String
        Public Property CostoNeto As String
        Public Property Descripcion As String
        Public Property DivCuenta As String
        Public Property eliminar As String
        Public Property Estado As String
        Public Property fecha As String
        Public Property IdComanda As String
        Public Property IdComandaUlt As String
        Public Property Impuesto As String
        Public Property Medida As String
        Public Property Mesa As String
        Public Property MImpuesto As String
        Public Property MontoDescuento As String
        Public Property Nota As String
        Public Property Pago As String
        Public Property PorcentajeDescuento As String
        Public Property PrecioN As String
        Public Property PrecioVenta As String
        Public Property User As String
    End Class


End Module
