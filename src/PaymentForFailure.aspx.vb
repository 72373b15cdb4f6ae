' On first load, reads a Base64 "data" request value, decodes it as UTF-8 JSON into an error
' object, and shows that object's message in the failure label. Postbacks skip this, and any
' decoding or parsing exception is logged instead of shown.
Imports System
Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Newtonsoft.Json
Imports System.Text
Imports Cylaza.Sysatro.RestAPI
Imports System.Web.UI.HtmlControls
Imports System.Reflection

Public Class PaymentForFailure
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected WithEvents Head1 As Global.System.Web.UI.HtmlControls.HtmlHead

    Protected WithEvents lblTransactionfailure As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    Protected WithEvents frmPayNow As Global.System.Web.UI.HtmlControls.HtmlForm

    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' The Request indexer searches the query string, form, cookies and server variables in
            ' turn.
            Dim data As String = Request("data")
            ' Missing or blank values skip decoding entirely, leaving the label as the markup sets
            ' it.
            If Not IsNothing(data) AndAlso data.Trim().Length <> 0 Then
                Try
                    ' Invalid Base64 throws FormatException here, which the catch below handles.
                    Dim base64EncodedBytes As Byte() = System.Convert.FromBase64String(data)
                    Dim decodedString As String = Encoding.UTF8.GetString(base64EncodedBytes)
                    ' A JSON body of null yields Nothing, so the next line throws and is logged
                    ' too.
                    Dim objErrorInfo As PatientAPI.ErrorInfo = JsonConvert.DeserializeObject(Of PatientAPI.ErrorInfo)(decodedString)
                    lblTransactionfailure.InnerText = objErrorInfo.message ' Get Error from Payment Gateway in string Format need UI to display the error message to User
                Catch ex As Exception
                    Dim objFunc As New GenFunction
                    ' The user sees no message, while the log gets the method name, error text and
                    ' raw URL.
                    objFunc.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
                End Try
            End If

        End If

    End Sub

End Class
