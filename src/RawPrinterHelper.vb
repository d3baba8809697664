Public Class RawPrinterHelper
    ' Sends the text unchanged, one byte per character (NUL and control codes included), to the
    ' named print queue as a raw job through the system's lp command.
    Public Shared Function SendStringToPrinter(ByVal szPrinterName As String, ByVal szString As String) As Boolean
        Dim bytes As Byte() = System.Text.Encoding.GetEncoding(28591).GetBytes(szString)
        Dim info As New ProcessStartInfo("lp", "-d """ & szPrinterName & """ -o raw")
        info.UseShellExecute = False
        info.RedirectStandardInput = True
        Using proceso As Process = Process.Start(info)
            proceso.StandardInput.BaseStream.Write(bytes, 0, bytes.Length)
            proceso.StandardInput.Close()
            proceso.WaitForExit()
            Return proceso.ExitCode = 0
        End Using
    End Function
End Class
