' Stand-in for the receipt printer's SDK (BXLAPI): the device is not here, so each call writes
' what it is given to the file named by the host program's appSettings key "BXLAPIArchivo".

Public Class BXLAPI
    Private Shared salida As StreamWriter

    Public Shared Function PrinterOpen(ByVal nInterface As Integer, ByVal szPortName As String, ByVal nBaudRate As Integer, ByVal nDataBits As Integer, ByVal nParity As Integer, ByVal nStopBits As Integer, ByVal nFlowControl As Integer) As Integer
        Try
            salida = New StreamWriter(ConfigurationManager.AppSettings("BXLAPIArchivo"), True)
            Escribir("[PrinterOpen " & nInterface & " " & szPortName & "]")
            Return 0
        Catch ex As Exception
            Return -1
        End Try
    End Function

    Public Shared Function TransactionStart() As Integer
        Return Escribir("[TransactionStart]")
    End Function

    Public Shared Function TransactionEnd(ByVal SendCompletedCheck As Boolean, ByVal Timeout As Integer) As Integer
        Return Escribir("[TransactionEnd]")
    End Function

    Public Shared Function InitializePrinter() As Integer
        Return Escribir("[InitializePrinter]")
    End Function

    Public Shared Function SetCharacterSet(ByVal Value As Integer) As Integer
        Return Escribir("[SetCharacterSet " & Value & "]")
    End Function

    Public Shared Function SetInterChrSet(ByVal Value As Integer) As Integer
        Return Escribir("[SetInterChrSet " & Value & "]")
    End Function

    Public Shared Function OpenDrawer(ByVal DrawerNumber As Integer) As Integer
        Return Escribir("[OpenDrawer " & DrawerNumber & "]")
    End Function

    ''' <summary>
    ''' Unlike the printer SDK, which applies Alignment, Attribute and TextSize to the printed text,
    ''' this stub ignores all three and writes Data raw with no bracketed marker, so the file shows
    ''' no alignment or size.
    ''' </summary>
    Public Shared Function PrintText(ByVal Data As String, ByVal Alignment As Integer, ByVal Attribute As Integer, ByVal TextSize As Integer) As Integer
        salida.Write(Data)
        Return 0
    End Function

    Public Shared Function CutPaper() As Integer
        Return Escribir("[CutPaper]")
    End Function

    Public Shared Function PaperEject(ByVal Value As Integer) As Integer
        Return Escribir("[PaperEject " & Value & "]")
    End Function

    Public Shared Function PrinterClose() As Integer
        Escribir("[PrinterClose]")
        salida.Close()
        Return 0
    End Function

    Private Shared Function Escribir(ByVal Linea As String) As Integer
        salida.WriteLine(Linea)
        Return 0
    End Function
End Class
