Imports System.Text
Imports Xunit

Public Class PaymentForFailureTests
    Implements IClassFixture(Of SiteFixture)

    ''' <summary>
    ''' The exact markup the page renders when it shows no gateway message; the failure tests match
    ''' against it.
    ''' </summary>
    Private Const EmptyLabel As String = "<label id=""lblTransactionfailure""></label>"
    Private ReadOnly site As SiteFixture

    Public Sub New(ByVal site As SiteFixture)
        Me.site = site
    End Sub

    ''' <summary>
    ''' Builds the data parameter the way the gateway sends it: UTF-8 bytes, then Base64, then
    ''' URL-escaped so the '+', '/' and '=' characters survive the query string.
    ''' </summary>
    Private Shared Function Encode(ByVal json As String) As String
        Return Uri.EscapeDataString(Convert.ToBase64String(Encoding.UTF8.GetBytes(json)))
    End Function

    Private Function Page(ByVal data As String) As String
        ' .Result blocks until the body arrives, and a non-success status makes GetStringAsync
        ' throw, so an error page fails the test.
        Return site.Client.GetStringAsync("MobileApp/PaymentForFailure.aspx?data=" & data).Result
    End Function

    <Fact>
    Public Sub ShowsTheGatewayMessageHtmlEncodedWithItsStylesheet()
        Dim html As String = Page(Encode("{""message"":""Card <b>declined</b>""}"))
        ' The tags in the message come back as entities, which shows the page writes the message
        ' HTML-encoded.
        Assert.Contains("<label id=""lblTransactionfailure"">Card &lt;b&gt;declined&lt;/b&gt;</label>", html)
        Assert.Contains("href=""css/Style.css""", html)
        ' Requests the stylesheet itself, so the test fails if the link doesn't resolve relative
        ' to MobileApp.
        Assert.True(site.Client.GetAsync("MobileApp/css/Style.css").Result.IsSuccessStatusCode)
    End Sub

    <Theory>
    <InlineData("!!!")>
    <InlineData("ew%3D%3D")>
    <InlineData("bnVsbA%3D%3D")>
    Public Sub LogsDataThatCannotBeDecoded(ByVal data As String)
        Dim before As String = site.LogText()
        Assert.Contains(EmptyLabel, Page(data))
        ' The log is only appended to, so the text after the earlier length is exactly this
        ' request's entry.
        Dim entry As String = site.LogText().Substring(before.Length)
        Assert.Contains("Method : Page_Load", entry)
        Assert.Contains("/MobileApp/PaymentForFailure.aspx?data=" & data, entry)
    End Sub

    <Fact>
    Public Sub WhitespaceDataShowsNoMessageAndLogsNothing()
        Dim before As String = site.LogText()
        ' Two escaped spaces give whitespace-only data, which the page treats as having no
        ' message.
        Assert.Contains(EmptyLabel, Page("%20%20"))
        ' Unchanged log text means the request appended nothing.
        Assert.Equal(before, site.LogText())
    End Sub

End Class
