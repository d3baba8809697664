' ApiServer: the stand-in for the MelmeTec program's backend, the HTTP API that ApiRest
' (src/Module1.vb) posts to.
' This file: start-up, the HttpListener loop, the verb dispatch and the reply envelope.

''' <summary>One reply: always HTTP 200 with {status, status_message, data}.</summary>
Friend Class Reply
    Public Const Ok As Integer = 100          ' rows found, or the write succeeded
    Public Const NoRows As Integer = 101      ' the query ran and gave no rows
    Public Const DbError As Integer = 102     ' the database refused the statement
    Public Const BadRequest As Integer = 103  ' unknown verb, company or transaction type, bad JSON
    Public Const Refused As Integer = 104     ' the licence answer

    Public ReadOnly Status As Integer
    Public ReadOnly Message As String
    Public ReadOnly Data As JToken

    Public Sub New(status As Integer, message As String, Optional data As JToken = Nothing)
        Me.Status = status
        Me.Message = message
        Me.Data = data
    End Sub

    Public Function ToJson() As String
        Dim o As New JObject From {
            {"status", Status},
            {"status_message", Message},
            {"data", If(Data, JValue.CreateNull())}
        }
        Return o.ToString(Formatting.None)
    End Function
End Class

''' <summary>A request the stand-in refuses before touching the database (status 103).</summary>
Friend Class BadRequestException
    Inherits Exception
    Public Sub New(message As String)
        MyBase.New(message)
    End Sub
End Class

Module Program

    Friend ReadOnly Property Setting(key As String, fallback As String) As String
        Get
            Dim v = ConfigurationManager.AppSettings(key)
            Return If(String.IsNullOrEmpty(v), fallback, v)
        End Get
    End Property

    Sub Main(args As String())
        ' "--token DIR": the station token of a program installed in DIR, i.e. its
        ' IdEstacion() = AppDomain.CurrentDomain.BaseDirectory.GetHashCode (run under the same mono).
        If args.Length = 2 AndAlso args(0) = "--token" Then
            Dim dir = If(args(1).EndsWith("/") OrElse args(1).EndsWith("\"), args(1), args(1) & "/")
            Console.WriteLine(dir.GetHashCode())
            Return
        End If
        Dim prefix = Setting("Prefix", "http://127.0.0.1:8089/")
        Dim listener As New HttpListener()
        listener.Prefixes.Add(prefix)
        listener.Start()
        Console.WriteLine("ApiServer (stand-in backend) listening on {0}, version {1}", prefix, Setting("Version", "1.0.0.0"))
        Do
            Dim ctx = listener.GetContext()
            ThreadPool.QueueUserWorkItem(Sub(state) Serve(ctx))
        Loop
    End Sub

    Private Sub Serve(ctx As HttpListenerContext)
        Dim reply As Reply
        Dim verb As String = ""
        Try
            Dim body As String
            Using reader As New StreamReader(ctx.Request.InputStream, New UTF8Encoding(False))
                body = reader.ReadToEnd()
            End Using
            Dim form = FormBody.Parse(body)
            verb = form.Item("submit")
            reply = Dispatch(verb, form)
        Catch ex As BadRequestException
            reply = New Reply(Reply.BadRequest, ex.Message)
        Catch ex As MySql.Data.MySqlClient.MySqlException
            reply = New Reply(Reply.DbError, If(ex.InnerException Is Nothing, ex.Message, ex.Message & " " & ex.InnerException.Message))
            If ex.InnerException IsNot Nothing Then Console.WriteLine(ex.ToString())
        Catch ex As Exception
            reply = New Reply(Reply.DbError, ex.GetType().Name & ": " & ex.Message) : Console.WriteLine(ex.ToString())
        End Try
        Try
            Dim bytes = New UTF8Encoding(False).GetBytes(reply.ToJson())
            ctx.Response.StatusCode = 200
            ctx.Response.ContentType = "application/json; charset=utf-8"
            ctx.Response.ContentLength64 = bytes.Length
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.OutputStream.Close()
        Catch ex As Exception
            Console.WriteLine("reply not sent: " & ex.Message)
        End Try
        Console.WriteLine("{0:yyyy-MM-dd HH:mm:ss} {1} -> {2}{3}", DateTime.Now, If(verb = "", "(no submit)", verb), reply.Status,
                          If(reply.Status = Reply.Ok, "", " " & reply.Message))
    End Sub

    ''' <summary>The row of MelmeTecVersion (scripts/backend.sh version X), else the setting Version.</summary>
    Private Function PublishedVersion() As String
        Using cn = Db.Open()
            Dim rows = Db.Rows(cn, "SELECT Version FROM MelmeTecVersion LIMIT 1")
            Return If(rows.Count = 0, Setting("Version", "1.0.0.0"), rows(0)("Version").ToString())
        End Using
    End Function

    Private Function Dispatch(verb As String, form As FormBody) As Reply
        Select Case verb
            Case "registrox" : Return Queries.Select(form, scoped:=True)
            Case "registroxSC" : Return Queries.Select(form, scoped:=False)
            Case "sqltransaccion" : Return Queries.Execute(form)
            Case "CAJADIVISA" : Return Queries.CajaDivisa(form)
            Case "versionactual" : Return New Reply(Reply.Ok, "version publicada", New JValue(PublishedVersion()))
            Case "licencia" : Return Licence.Answer(form)
            Case "tx" : Return Transactions.Save(form)
            Case "migrarcomerciopro" : Return Import.Upsert(form)
            Case Else
                Throw New BadRequestException("verbo desconocido: submit='" & verb & "'")
        End Select
    End Function

End Module
