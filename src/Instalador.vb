Option Compare Text
Imports System.IO
Imports System.Net

''' <summary>
''' Fetches a set of files from an FTP server into the folder holding the running executable,
''' showing progress on the form. listarFTP reads a directory listing into listboxFiles, and
''' DescargarFichero then downloads every name in that list, so the list is the state the two share
''' and must be filled first. On the timer tick the form runs list then download once, using the
''' FtpVersion settings, and then disposes itself. The two buttons run each step by hand with the
''' FtpServidor settings and their own credentials.
''' </summary>
Public Class Instalador
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' listarFTP appends to listboxFiles without clearing it, so pressing this twice lists
        ' every name twice and the next download fetches each of them twice.
        listarFTP(System.Configuration.ConfigurationManager.AppSettings("FtpServidor"), System.Configuration.ConfigurationManager.AppSettings("FtpListaUsuario"), System.Configuration.ConfigurationManager.AppSettings("FtpListaClave"))
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        DescargarFichero(System.Configuration.ConfigurationManager.AppSettings("FtpServidor"), System.Configuration.ConfigurationManager.AppSettings("FtpDescargaUsuario"), System.Configuration.ConfigurationManager.AppSettings("FtpDescargaClave"), Path.GetDirectoryName(Application.ExecutablePath))

    End Sub

    ''' <summary>
    ''' Builds each remote URL by plain concatenation of ficFTP and the list entry, so ficFTP must
    ''' already end with "/"; the timer adds it, but Button2 passes the server setting as it stands.
    ''' </summary>
    Public Sub DescargarFichero(ByVal ficFTP As String, ByVal user As String, ByVal pass As String, ByVal dirLocal As String)
        Try
            Dim request As FtpWebRequest
            Dim credentials As NetworkCredential = New NetworkCredential(user, pass)
            Dim total As Long
            Dim archivo As String
            ' With an empty list the loop does not run and only the labels are cleared.
            For i = 0 To listboxFiles.Items.Count - 1

                archivo = ficFTP + listboxFiles.Items.Item(i).ToString
                request = FtpWebRequest.Create(archivo)
                request.Credentials = credentials
                request.KeepAlive = False
                request.UseBinary = True
                request.Method = System.Net.WebRequestMethods.Ftp.DownloadFile

                Label2.Text = "Preparando para descargar archivo"

                Label1.Text = listboxFiles.Items.Item(i).ToString

                ' Selecting the row and calling DoEvents lets the form repaint before GetResponse
                ' blocks.
                listboxFiles.SelectedIndex = i
                Application.DoEvents()

                Using response As System.Net.FtpWebResponse = CType(request.GetResponse(), System.Net.FtpWebResponse)

                    total = 0
                    Using rspStreams As System.IO.Stream = response.GetResponseStream()

                        ' FileMode.Create overwrites any local file of the same name, so earlier
                        ' copies are replaced.
                        Using fs = New System.IO.FileStream(Path.Combine(dirLocal, Path.GetFileName(archivo) & ""), IO.FileMode.Create)

                            ' VB array bounds are inclusive, so this buffer holds 20001 bytes.
                            Dim bBuffer As Byte() = New Byte(20000) {}
                            Dim iRead As Integer = 0
                            total = iRead
                            Do
                                iRead = rspStreams.Read(bBuffer, 0, bBuffer.Length)

                                ' The running total is shown in kilobytes, e.g. 40960 bytes read
                                ' gives "40.00 Kb".
                                total += iRead
                                Label2.Text =
                "Leyendo: " & FormatNumber(total / 1024, 2) & " Kb del Archivo"

                                Label1.Text = listboxFiles.Items.Item(i).ToString
                                Application.DoEvents()

                                ' On the last pass Read returns 0, so this write adds nothing and
                                ' the loop ends.
                                fs.Write(bBuffer, 0, iRead)

                            Loop Until iRead = 0
                            rspStreams.Close()

                            fs.Flush()
                            fs.Close()

                        End Using
                        rspStreams.Close()

                    End Using
                    response.Close()
                End Using

            Next
            Label2.Text = ""

            Label1.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    Public Sub listarFTP(ByVal dir As String, ByVal user As String, ByVal pass As String)

        Try
            Dim request As FtpWebRequest = WebRequest.Create(dir)
            Dim credentials As NetworkCredential = New NetworkCredential(user, pass)
            request.Credentials = credentials
            request.Method = WebRequestMethods.Ftp.ListDirectoryDetails
            ' This second assignment replaces the first, so the request returns bare names rather
            ' than detailed lines.
            request.Method = WebRequestMethods.Ftp.ListDirectory
            Using response As FtpWebResponse = request.GetResponse(), streamReader As New StreamReader(response.GetResponseStream())
                Dim lista As List(Of String) = New List(Of String)()
                While Not streamReader.EndOfStream
                    Application.DoEvents()
                    ' Removes a "version/" prefix from each returned line, matching
                    ' case-insensitively, so that only the file name is kept.
                    lista.Add(Replace(streamReader.ReadLine, "version/", "", Compare:=CompareMethod.Text))
                End While

                For Each archivo As String In lista
                    ' With Option Compare Text these comparisons ignore case, so the "." and ".."
                    ' entries and any spelling of Instalador.exe are left out of the list.
                    If archivo = "." Or archivo = ".." Or archivo = "Instalador.exe" Or archivo = "instalador.exe" Then
                    Else
                        listboxFiles.Items.Add(archivo)
                    End If

                Next
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Instalador_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    Private Sub Instalador_BackgroundImageChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.BackgroundImageChanged

    End Sub

    Private Sub Instalador_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

    End Sub

    Private Sub Instalador_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
    End Sub

    Private Sub Instalador_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes this sequence run once, even while DoEvents processes
        ' further messages.
        Timer1.Enabled = False
        Application.DoEvents()
        listarFTP(System.Configuration.ConfigurationManager.AppSettings("FtpVersion"), System.Configuration.ConfigurationManager.AppSettings("FtpVersionUsuario"), System.Configuration.ConfigurationManager.AppSettings("FtpVersionClave"))
        Application.DoEvents()
        If listboxFiles.Items.Count > 0 Then
            ' A download is attempted only when the listing produced at least one name.
            DescargarFichero(System.Configuration.ConfigurationManager.AppSettings("FtpVersion") & "/", System.Configuration.ConfigurationManager.AppSettings("FtpVersionUsuario"), System.Configuration.ConfigurationManager.AppSettings("FtpVersionClave"), Path.GetDirectoryName(Application.ExecutablePath))
        End If

        ' The form is disposed whether or not the listing and downloads succeeded, because both
        ' methods catch their own errors.
        Me.Dispose()
    End Sub
End Class
