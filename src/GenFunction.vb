Imports System.IO

Public Class GenFunction

    ' Appends one entry to App_Data/Log.txt under the site's root, which ASP.NET doesn't serve.
    Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal source As String, ByVal details As String)
        Dim folder As String = Path.Combine(System.Web.HttpRuntime.AppDomainAppPath, "App_Data")
        Directory.CreateDirectory(folder)
        File.AppendAllText(Path.Combine(folder, "Log.txt"),
            DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & vbCrLf &
            ex.ToString() & vbCrLf & source & " " & details & vbCrLf & vbCrLf)
    End Sub

End Class
