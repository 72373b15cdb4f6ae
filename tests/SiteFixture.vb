Imports System.IO
Imports System.Net.Http

' Starts the site with start.sh on a port of its own and stops its whole process tree at the end.
Public Class SiteFixture
    Implements IDisposable

    ''' <summary>
    ''' Four levels up from the test output folder is the folder holding start.sh and src.
    ''' </summary>
    Public ReadOnly Root As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "../../../.."))
    Public ReadOnly Client As New HttpClient() With {.BaseAddress = New Uri("http://127.0.0.1:8190/")}
    Private ReadOnly site As Process

    Public Sub New()
        ' The port passed to start.sh must match the client's base address.
        site = Process.Start(New ProcessStartInfo("bash", "start.sh 8190") With {.WorkingDirectory = Root})
        Dim deadline As DateTime = DateTime.Now.AddMinutes(3)
        ' Polls every half second until the page answers, the script exits or three minutes pass.
        Do Until site.HasExited OrElse DateTime.Now > deadline
            Try
                ' While the site starts, refused connections surface from .Result as
                ' AggregateException, which is swallowed so the loop retries.
                If Client.GetAsync("MobileApp/PaymentForFailure.aspx").Result.IsSuccessStatusCode Then Return
            Catch ex As AggregateException
            End Try
            Threading.Thread.Sleep(500)
        Loop
        ' A throwing constructor leaves no instance to dispose, so the process is stopped here
        ' first.
        Dispose()
        Throw New Exception("The site did not answer on port 8190")
    End Sub

    Public Function LogText() As String
        Dim log As String = Path.Combine(Root, "src/App_Data/Log.txt")
        ' Returns an empty string before any entry exists, so tests taking its length work from
        ' the start.
        Return If(File.Exists(log), File.ReadAllText(log), "")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kill(True) also ends the processes start.sh launched, so none outlive the tests.
        If Not site.HasExited Then site.Kill(True)
    End Sub

End Class
