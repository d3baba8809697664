' The updater: Principal's version check (VersionEstable, DescargarInstalador) and the Instalador
' program, over the FTP server of scripts/ftp.sh. VersionEstable ends the application once it starts
' the installer, so there the program runs as its own process, from an install folder of its own.
Public Class UpdaterTests

    ''' <summary>The version folder that scripts/ftp.sh serves.</summary>
    Private Shared ReadOnly Version As String = IO.Path.Combine(If(Environment.GetEnvironmentVariable("MELMETEC_FTP_RUN"), "/tmp/melmetec-ftp"), "raiz", "public_html", "version")

    ''' <summary>A Principal that another job left open would run its own version check while a test here waits.</summary>
    Public Sub New()
        Global.MelmeTec.My.MyProject.Forms.Principal = Nothing
    End Sub

    <Fact>
    Public Sub VersionEstable_FetchesAndStartsInstaladorWhichBringsTheNewVersion()
        Backend("reset")
        Backend("version", "2.0.0.0")
        Dim carpeta = Instalacion()
        Dim novedad = IO.Path.Combine(Version, "novedad.txt")
        IO.File.WriteAllText(novedad, "version 2.0.0.0 " & Guid.NewGuid().ToString())
        Try
            Using programa = Arrancar(carpeta)
                Assert.True(programa.WaitForExit(120000))
            End Using
            Assert.Equal(IO.File.ReadAllBytes(IO.Path.Combine(Version, "Instalador.exe")), IO.File.ReadAllBytes(IO.Path.Combine(carpeta, "Instalador.exe")))
            ' On a slow machine Instalador may be done before MelmeTec has exited; novedad.txt, which
            ' only Instalador brings, shows below that it ran.
            Dim fin = Now.AddSeconds(120)
            While Procesos(IO.Path.Combine(carpeta, "Instalador.exe")).Count > 0 AndAlso Now < fin
                Threading.Thread.Sleep(200)
            End While
            Assert.Empty(Procesos(IO.Path.Combine(carpeta, "Instalador.exe")))
            For Each archivo In IO.Directory.GetFiles(Version).Where(Function(a) IO.Path.GetFileName(a) <> "Instalador.exe")
                Assert.Equal(IO.File.ReadAllBytes(archivo), IO.File.ReadAllBytes(IO.Path.Combine(carpeta, IO.Path.GetFileName(archivo))))
            Next
        Finally
            IO.File.Delete(novedad)
            For Each pid In Procesos(IO.Path.Combine(carpeta, "Instalador.exe"))
                Diagnostics.Process.GetProcessById(pid).Kill()
            Next
            IO.Directory.Delete(carpeta, True)
        End Try
    End Sub

    <Fact>
    Public Sub VersionEstable_DownloadsNothingWhileTheVersionsAreEqual()
        Backend("reset")
        Dim carpeta = Instalacion()
        Try
            Using programa = Arrancar(carpeta)
                ' The first check runs about a second after the start; the program goes on.
                Assert.False(programa.WaitForExit(6000))
                programa.Kill()
                programa.WaitForExit()
            End Using
            Assert.False(IO.File.Exists(IO.Path.Combine(carpeta, "Instalador.exe")))
        Finally
            IO.Directory.Delete(carpeta, True)
        End Try
    End Sub

    <Fact>
    Public Sub VersionEstable_TellsAndStartsNothingWhenTheInstallerDownloadFails()
        Backend("reset")
        Backend("version", "2.0.0.0")
        Dim instalador = IO.Path.Combine(Version, "Instalador.exe")
        Dim destino = IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "Instalador.exe")
        Assert.False(IO.File.Exists(destino))
        IO.File.Move(instalador, instalador & ".fuera")
        Try
            Using dialogos As New Dialogos()
                VersionEstable()
                Assert.Single(dialogos.Mensajes)
            End Using
            Assert.False(IO.File.Exists(destino))
        Finally
            IO.File.Move(instalador & ".fuera", instalador)
        End Try
    End Sub

    <Fact>
    Public Sub Instalador_TellsAndClosesWhenTheFtpServerIsStopped()
        Dim instalador As Form = Activator.CreateInstance(Reflection.Assembly.LoadFrom(IO.Path.Combine(Raiz, "src", "bin", "Debug", "Instalador.exe")).GetType("MelmeTec.Instalador"))
        Ftp("stop")
        Try
            Using dialogos As New Dialogos()
                instalador.Show()
                Dim fin = Now.AddSeconds(30)
                While Not instalador.IsDisposed AndAlso Now < fin
                    Esperar(100)
                End While
                Assert.True(instalador.IsDisposed)
                Assert.Single(dialogos.Mensajes)
            End Using
        Finally
            Ftp("start")
        End Try
    End Sub

    ''' <summary>scripts/ftp.sh start or stop.</summary>
    Private Sub Ftp(orden As String)
        Using proceso = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("bash", "scripts/ftp.sh " & orden) With {.WorkingDirectory = Raiz, .UseShellExecute = False})
            proceso.WaitForExit()
            Assert.Equal(0, proceso.ExitCode)
        End Using
    End Sub

    ''' <summary>A copy of the built program's folder without Instalador.exe.</summary>
    Private Function Instalacion() As String
        Dim carpeta = IO.Path.Combine(IO.Path.GetTempPath(), "melmetec-instalacion-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(carpeta)
        For Each archivo In IO.Directory.GetFiles(IO.Path.Combine(Raiz, "src", "bin", "Debug"))
            If IO.Path.GetFileName(archivo) <> "Instalador.exe" Then IO.File.Copy(archivo, IO.Path.Combine(carpeta, IO.Path.GetFileName(archivo)))
        Next
        Return carpeta
    End Function

    ''' <summary>MelmeTec.exe of the folder under mono, as the start script runs it.</summary>
    Private Function Arrancar(carpeta As String) As Diagnostics.Process
        Dim info As New Diagnostics.ProcessStartInfo("mono", IO.Path.Combine(carpeta, "MelmeTec.exe"))
        info.WorkingDirectory = carpeta
        info.UseShellExecute = False
        Return Diagnostics.Process.Start(info)
    End Function

    ''' <summary>The ids of the running processes whose command line names the file.</summary>
    Private Function Procesos(archivo As String) As List(Of Integer)
        Dim pids As New List(Of Integer)
        For Each d In IO.Directory.GetDirectories("/proc")
            Dim pid As Integer
            Try
                If Integer.TryParse(IO.Path.GetFileName(d), pid) AndAlso IO.File.ReadAllText(d & "/cmdline").Contains(archivo) Then pids.Add(pid)
            Catch ex As IO.IOException
            End Try
        Next
        Return pids
    End Function
End Class
