' What every test that reaches the backend shares: the stand-in's reference rows, a session loaded
' through the login member (behind the licence check), and the answers to the modal dialogs a job opens.

Friend Module Sesion
    Public Const Correo As String = "demo@melmetec.test"

    ''' <summary>The repository's root (tests/bin/Debug/ is three levels below it).</summary>
    Public ReadOnly Raiz As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", ".."))

    Public Sub Backend(ByVal ParamArray argumentos As String())
        Dim info As New ProcessStartInfo("bash", "scripts/backend.sh " & String.Join(" ", argumentos))
        info.WorkingDirectory = Raiz
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using proceso As Process = Process.Start(info)
            proceso.StandardOutput.ReadToEnd()
            proceso.WaitForExit()
            Assert.Equal(0, proceso.ExitCode)
        End Using
    End Sub

    ''' <summary>Back to the reference rows, this program's folder registered as a station of the type.</summary>
    Public Sub Reiniciar(Optional ByVal tipoestacion As String = "100")
        Backend("reset")
        Ambiente()
        Backend("station", Comercio.estacion, tipoestacion)
    End Sub

    ''' <summary>Reference rows and a session of the user, as the login member loads it.</summary>
    Public Sub Entrar(Optional ByVal login As String = "admin", Optional ByVal clave As String = "admin", Optional ByVal tipoestacion As String = "100")
        Reiniciar(tipoestacion)
        Using dialogo As New ComprobadorLic()
            Assert.True(dialogo.Ingresar(Correo, login, clave))
        End Using
    End Sub

    ''' <summary>Rows of the backend for a query of the program's own shape (registroxSC); the values
    ''' go as the parameters @p0, @p1...</summary>
    Public Function Filas(ByVal tabla As String, ByVal campos As String, ByVal where As String, ByVal ParamArray valores As Object()) As Newtonsoft.Json.Linq.JArray
        Dim parametros As String = String.Concat(valores.Select(Function(v, i) "&@p" & i & "=" & Uri.EscapeDataString(CStr(v))))
        Dim respuesta = Newtonsoft.Json.Linq.JObject.Parse(ApiRest("submit=registroxSC&correo=" & Correo & "&tabla=" & tabla & "&campos=" & campos & "&where=" & where & parametros))
        If respuesta("status").ToString <> "100" Then Return New Newtonsoft.Json.Linq.JArray()
        Return CType(respuesta("data"), Newtonsoft.Json.Linq.JArray)
    End Function
End Module

''' <summary>
''' Answers the modal dialogs a job opens, as a user would: a UI timer keeps ticking inside the
''' dialog's own message loop, finds the dialog and acts on it. A message box is answered with the
''' next queued result (its first button when none is queued; a button is found by its result or,
''' as Mono's Yes/No buttons carry none, by its caption) and its text is kept in Mensajes.
''' </summary>
Friend Class Dialogos
    Implements IDisposable

    Private ReadOnly reloj As New System.Windows.Forms.Timer With {.Interval = 100}
    Private ReadOnly acciones As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    Private ReadOnly atendidos As New HashSet(Of Form)
    Public ReadOnly Respuestas As New Queue(Of DialogResult)
    Public ReadOnly Mensajes As New List(Of String)

    Public Sub New()
        AddHandler reloj.Tick, AddressOf Revisar
        reloj.Start()
    End Sub

    ''' <summary>The next dialog of type T that opens is handed to the action, once.</summary>
    Public Sub Al(Of T As Form)(ByVal accion As Action(Of T))
        acciones.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) accion(CType(f, T))))
    End Sub

    Private Sub Revisar(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Not f.Modal OrElse atendidos.Contains(f) Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                atendidos.Add(f)
                Mensajes.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                Dim botones = CType(f.GetType().GetField("buttons", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), Button())
                Dim respuesta As DialogResult = If(Respuestas.Count > 0, Respuestas.Dequeue(), botones.First(Function(b) b IsNot Nothing).DialogResult)
                botones.First(Function(b) b IsNot Nothing AndAlso (b.DialogResult = respuesta OrElse b.Text.Replace("&", "") = respuesta.ToString())).PerformClick()
                Continue For
            End If
            For Each accion In acciones
                If accion.Key.IsInstanceOfType(f) Then
                    atendidos.Add(f)
                    acciones.Remove(accion)
                    ' Posted, not run inside this tick: a dialog that the action opens gets ticks of its own.
                    Dim hacer As Action(Of Form) = accion.Value
                    f.BeginInvoke(New MethodInvoker(Sub() hacer(f)))
                    Exit For
                End If
            Next
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        reloj.Stop()
        reloj.Dispose()
    End Sub
End Class


Friend Module Espera
    ''' <summary>Lets the program's timers and events run for a while, as time passes for a user.</summary>
    Public Sub Esperar(ByVal milisegundos As Integer)
        Dim fin As Date = Now.AddMilliseconds(milisegundos)
        While Now < fin
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>Types a search into the product search and waits, as a user waits for the list, until
    ''' the search for that text has run (bprod's Tic goes back to -1).</summary>
    Public Sub Buscar(ByVal f As bprod, ByVal texto As String)
        f.TextBox1.Text = texto
        Dim fin As Date = Now.AddSeconds(30)
        Do
            Esperar(100)
        Loop Until f.Tic.Text = "-1" OrElse Now > fin
    End Sub
End Module
