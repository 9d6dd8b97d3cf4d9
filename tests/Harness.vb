Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection

''' <summary>
''' Runs a test body inside the program as its user starts it. Under Mono, Application.StartupPath
''' follows the process's first argument, so each body gets a new process started from a fresh
''' temporary copy of the build: its data folder is that copy, never the test host's folder. There a
''' new application domain runs EDC3.exe itself (My.Application and its main form), the body runs
''' on the main form's first idle moment, and the program ends when the main form closes.
''' </summary>
Public Module Harness

    'parent side: run the body in a new program and fail with what it reported
    Public Sub RunInProgram(ByVal body As Action(Of Form1), Optional ByVal config As String = Nothing)
        Dim dir As String = Path.Combine(Path.GetTempPath(), "EDC3-" & Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Try
            For Each f As String In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
                File.Copy(f, Path.Combine(dir, Path.GetFileName(f)))
            Next
            If config IsNot Nothing Then File.WriteAllText(Path.Combine(dir, "EDC3.config"), config)
            Dim start As New ProcessStartInfo("mono", """" & Path.Combine(dir, "EDC3.Tests.exe") & """ " & _
                body.Method.DeclaringType.FullName & " " & body.Method.Name)
            start.UseShellExecute = False
            start.RedirectStandardError = True
            Dim child As Process = Process.Start(start)
            'a program that does not end when its main form closes is killed and fails
            If Not child.WaitForExit(120000) Then child.Kill()
            child.WaitForExit()
            Assert.True(child.ExitCode = 0, child.StandardError.ReadToEnd())
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    'child side: start EDC3.exe in a new domain and run the body named by the arguments in it
    Public Function Main(ByVal args As String()) As Integer
        Dim domain As AppDomain = AppDomain.CreateDomain("EDC3")
        domain.SetData("body", args)
        domain.DoCallBack(AddressOf HookIdle)
        domain.ExecuteAssembly(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EDC3.exe"))
        If domain.GetData("failure") IsNot Nothing Then Console.Error.WriteLine(domain.GetData("failure"))
        Return If(domain.GetData("passed") Is Nothing, 1, 0)
    End Function

    Private Sub HookIdle()
        AddHandler Application.Idle, AddressOf RunBody
    End Sub

    Private Sub RunBody(ByVal sender As Object, ByVal e As EventArgs)
        RemoveHandler Application.Idle, AddressOf RunBody
        Dim args As String() = AppDomain.CurrentDomain.GetData("body")
        Dim main As Form1 = Global.EDC3.My.MyProject.Forms.Form1
        Try
            GetType(Harness).Assembly.GetType(args(0)).GetMethod(args(1)).Invoke(Nothing, New Object() {main})
            AppDomain.CurrentDomain.SetData("passed", True)
        Catch ex As TargetInvocationException
            AppDomain.CurrentDomain.SetData("failure", ex.InnerException.ToString)
        End Try
        If Not main.IsDisposed Then main.Close()
    End Sub

    'pump the program's messages until the condition holds or the seconds pass
    Public Function Pump(ByVal seconds As Double, Optional ByVal condition As Func(Of Boolean) = Nothing) As Boolean
        Dim until As Date = Date.Now.AddSeconds(seconds)
        Do While Date.Now < until
            Application.DoEvents()
            If condition IsNot Nothing AndAlso condition() Then Return True
            Threading.Thread.Sleep(10)
        Loop
        Return False
    End Function

    'when a modal dialog opens, hand it to the handler, which closes it; stop the poll to stop waiting
    Public Function OnDialog(ByVal handle As Action(Of Form)) As Timer
        Dim poll As New Timer With {.Interval = 50}
        AddHandler poll.Tick, Sub()
                                  Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal)
                                  If dialog IsNot Nothing Then
                                      poll.Stop()
                                      handle(dialog)
                                  End If
                              End Sub
        poll.Start()
        Return poll
    End Function
End Module

''' <summary>
''' The data sites for a test: serves the given pages on 127.0.0.1 at a free port, 404 for the rest.
''' </summary>
Public Class TestSite
    Implements IDisposable
    Private ReadOnly listener As New HttpListener
    Public ReadOnly Url As String
    Public ReadOnly Pages As New Dictionary(Of String, String)

    Public Sub New()
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Url = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/"
        probe.Stop()
        listener.Prefixes.Add(Url)
        listener.Start()
        listener.BeginGetContext(AddressOf Answer, Nothing)
    End Sub

    Private Sub Answer(ByVal result As IAsyncResult)
        Dim context As HttpListenerContext
        Try
            context = listener.EndGetContext(result)
        Catch ex As Exception
            Return 'closed
        End Try
        listener.BeginGetContext(AddressOf Answer, Nothing)
        Dim page As String = Nothing
        If Pages.TryGetValue(context.Request.Url.AbsolutePath.TrimStart("/"c), page) Then
            Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(page)
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
        Else
            context.Response.StatusCode = 404
        End If
        context.Response.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Close()
    End Sub
End Class
