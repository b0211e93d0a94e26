Imports System.Net
Imports System.Reflection

''' <summary>
''' What the tests share: the main window as the program starts it, answers to its dialogs, the
''' user's gestures that have no Perform method, and a local server with recorded responses.
''' </summary>
Module Helpers
    Private lastMain As frmMain

    ReadOnly Property Settings As Global.SAManualGoTo.My.MySettings
        Get
            Return Global.SAManualGoTo.My.MySettings.Default
        End Get
    End Property

    ''' <summary>
    ''' A main window as at a fresh start, with the settings at their defaults. The window before
    ''' it is hidden and its timer stopped; it is never closed, since closing ends the process.
    ''' </summary>
    Function StartMain(Optional changed As Dictionary(Of String, Object) = Nothing) As frmMain
        If lastMain IsNot Nothing Then
            lastMain.Timer1.Enabled = False
            lastMain.Hide()
        End If
        For Each p As System.Configuration.SettingsProperty In Settings.Properties
            Settings.Item(p.Name) = Convert.ChangeType(p.DefaultValue, p.PropertyType)
        Next
        If changed IsNot Nothing Then
            For Each kv In changed
                Settings.Item(kv.Key) = kv.Value
            Next
        End If
        Settings.Save()
        SA.NofStars = 0
        SA.NofObj = 0
        lastMain = New frmMain()
        lastMain.Show()
        Application.DoEvents()
        Return lastMain
    End Function

    Function TempDir(name As String) As String
        Dim d = Path.Combine(Path.GetTempPath(), "samgt-tests", name)
        If Directory.Exists(d) Then Directory.Delete(d, True)
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>Pumps the window messages until the condition holds or the time is up.</summary>
    Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 8) As Boolean
        Dim limit = Now.AddSeconds(seconds)
        Do Until condition() OrElse Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    ''' <summary>Raises a control's event as the user's gesture does, e.g. "DoubleClick".</summary>
    Sub Raise(target As Control, gesture As String, Optional args As EventArgs = Nothing)
        target.GetType().GetMethod("On" & gesture, BindingFlags.Instance Or BindingFlags.NonPublic).
            Invoke(target, {If(args, EventArgs.Empty)})
    End Sub

    ''' <summary>A recording command: a script of that name first on PATH writes its arguments to Log.</summary>
    Class FakeCommand
        Public ReadOnly Log As String

        Sub New(name As String)
            Dim d = TempDir("cmd-" & name)
            Log = Path.Combine(d, "log")
            Dim script = Path.Combine(d, name)
            File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo ""$*"" >> '" & Log & "'" & vbLf)
            Process.Start("chmod", "+x " & script).WaitForExit()
            Environment.SetEnvironmentVariable("PATH", d & ":" & Environment.GetEnvironmentVariable("PATH"))
        End Sub
    End Class

    ''' <summary>
    ''' Answers each dialog of the framework (message and input boxes) with the button named, after
    ''' typing the text given into its box, and keeps the messages it answered.
    ''' </summary>
    Class Dialogs
        Implements IDisposable
        Public ReadOnly Messages As New List(Of String)
        Private ReadOnly ticker As New Timer With {.Interval = 100}

        Sub New(button As String, Optional text As String = Nothing)
            AddHandler ticker.Tick,
                Sub()
                    For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                        If f.GetType().Assembly Is GetType(frmMain).Assembly Then Continue For
                        Dim answer = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = button)
                        If answer Is Nothing Then Continue For
                        Dim message = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                        Messages.Add(If(message Is Nothing, f.Text, CStr(message.GetValue(f))))
                        If text IsNot Nothing Then f.Controls.OfType(Of TextBox)().First().Text = text
                        answer.PerformClick()
                    Next
                End Sub
            ticker.Start()
        End Sub

        Sub Dispose() Implements IDisposable.Dispose
            ticker.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' A local web server that is also the proxy of every web request of the program, so that the
    ''' planetarium's address and SIMBAD's both reach it. Answer maps a request's path and query to
    ''' a page; Nothing gives a 404.
    ''' </summary>
    Class LocalServer
        Implements IDisposable
        Public Answer As Func(Of String, String) = Function(q) Nothing
        Public ReadOnly Port As Integer
        Private ReadOnly listener As New HttpListener()

        Sub New()
            Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
            probe.Start()
            Port = CType(probe.LocalEndpoint, IPEndPoint).Port
            probe.Stop()
            listener.Prefixes.Add("http://*:" & Port & "/")
            listener.Start()
            WebRequest.DefaultWebProxy = New WebProxy("http://localhost:" & Port)
            Dim worker As New Threading.Thread(
                Sub()
                    Do While listener.IsListening
                        Dim context As HttpListenerContext
                        Try
                            context = listener.GetContext()
                        Catch
                            Exit Do
                        End Try
                        Dim page = Answer(Uri.UnescapeDataString(context.Request.Url.PathAndQuery))
                        If page Is Nothing Then context.Response.StatusCode = 404 : page = "object name not found"
                        Dim body = Text.Encoding.UTF8.GetBytes(page)
                        context.Response.OutputStream.Write(body, 0, body.Length)
                        context.Response.Close()
                    Loop
                End Sub) With {.IsBackground = True}
            worker.Start()
        End Sub

        Shared Function Recorded(name As String) As String
            Return File.ReadAllText(Path.Combine(Application.StartupPath, "data", name))
        End Function

        Sub Dispose() Implements IDisposable.Dispose
            WebRequest.DefaultWebProxy = Nothing
            listener.Close()
        End Sub
    End Class
End Module
