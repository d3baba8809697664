' Rules of Module1 that the screens rest on: number text in the user's culture and back.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' All tests share the thread's culture. The assembly attribute runs them one at a time so a
''' culture set here cannot leak into a test running alongside.
''' </summary>
Public Class Module1Tests
    Implements IDisposable

    ''' <summary>
    ''' The culture is captured at construction. xUnit builds a new instance per test and calls
    ''' Dispose after it, so each test's culture change is undone.
    ''' </summary>
    Private ReadOnly culturaOriginal As CultureInfo = Thread.CurrentThread.CurrentCulture

    Private Shared Sub Cultura(nombre As String)
        Thread.CurrentThread.CurrentCulture = New CultureInfo(nombre)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Thread.CurrentThread.CurrentCulture = culturaOriginal
    End Sub

    <Fact>
    Public Sub FormatRegion_ReadsDotDecimalsAndWritesTheCulturesSeparators()
        Cultura("en-US")
        ' The input always uses a dot for decimals and a comma for thousands. The output uses the
        ' culture's separators, so es-ES gives 1.234,50.
        Assert.Equal("1,234.50", FormatRegion("1,234.5", 2))
        Cultura("es-ES")
        Assert.Equal("1.234,50", FormatRegion("1,234.5", 2))
    End Sub

    <Fact>
    Public Sub Formatbd_TurnsCultureTextIntoDatabaseText()
        Cultura("es-ES")
        ' Both cultures give the same dot-decimal text, with no thousands separator.
        Assert.Equal("1234.50", formatbd("1.234,50"))
        Cultura("en-US")
        Assert.Equal("1234.50", formatbd("1,234.50"))
    End Sub

    <Fact>
    Public Sub Cuantos_CountsEveryMatchIgnoringCase()
        Assert.Equal(2, cuantos("1.2.3", "."))
        ' Case is ignored, so "aAa" holds three matches of "a".
        Assert.Equal(3, cuantos("aAa", "a"))
        Assert.Equal(0, cuantos("", "."))
    End Sub

    <Fact>
    Public Sub SepDecVacios_SelectsTheZeroOfAnEmptiedBoxSoTheNextKeyReplacesIt()
        Cultura("en-US")
        Using caja As New TextBox()
            ' An empty box is filled with zero at the given number of decimals, and all of it is
            ' selected.
            SepDecVacios(Nothing, caja, 2)
            Assert.Equal({"0.00", "0.00"}, {caja.Text, caja.SelectedText})
        End Using
    End Sub

    <Fact>
    Public Sub SepDec_TypesTheLocalSeparatorOnceAndRefusesLetters()
        Cultura("es-ES")
        Using caja As New TextBox()
            caja.Text = "12"
            Dim punto As New KeyPressEventArgs("."c)
            ' A typed dot is turned into the culture's separator, a comma in es-ES, and let
            ' through.
            SepDec(punto, caja)
            Assert.Equal(","c, punto.KeyChar)
            Assert.False(punto.Handled)

            caja.Text = "12,5"
            Dim segundo As New KeyPressEventArgs(","c)
            SepDec(segundo, caja)
            ' Once a separator is present, another one is refused.
            Assert.True(segundo.Handled)

            Dim letra As New KeyPressEventArgs("x"c)
            SepDec(letra, caja)
            Assert.True(letra.Handled)
        End Using
    End Sub
End Class
