Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Net.Sockets
Imports Xunit

' Starts the page with the project's start script on a free port, and stops it after the tests.
Public Class PageFixture
    Implements IDisposable

    Public Shared ReadOnly Root As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "../../../.."))
    Public ReadOnly Url As String
    Private ReadOnly Server As Process

    Public Sub New()
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()

        Dim start As New ProcessStartInfo("bash", "start.sh") With {.WorkingDirectory = Root, .RedirectStandardOutput = True}
        start.Environment("PORT") = port.ToString()
        Server = Process.Start(start)
        Url = Server.StandardOutput.ReadLine()

        ' The first request waits for Mono to load the application.
        Using client As New HttpClient()
            For attempt As Integer = 1 To 120
                Try
                    If client.GetAsync(Url).Result.StatusCode = HttpStatusCode.OK Then Return
                Catch ex As AggregateException
                End Try
                Threading.Thread.Sleep(1000)
            Next
        End Using
        Throw New TimeoutException("The page did not start at " & Url)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The start script stops what it started, and removes its temp folder, on SIGTERM.
        Process.Start("kill", Server.Id.ToString()).WaitForExit()
        Server.WaitForExit()
    End Sub
End Class

<CollectionDefinition("page")>
Public Class PageCollection
    Implements ICollectionFixture(Of PageFixture)
End Class
