Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class mobileapp_paymentforfailure_aspx
        Inherits Global.PaymentForFailure

        Private Shared __initialized As Boolean
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/MobileApp/PaymentForFailure.aspx"
            If Not __initialized Then
                Dim dependencies As String() = New String(1) {}
                dependencies(0) = "~/MobileApp/PaymentForFailure.aspx"
                dependencies(1) = "~/MobileApp/PaymentForFailure.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlMeta
            Dim meta As New HtmlMeta()
            meta.Name = "viewport"
            meta.Content = "width=device-width, initial-scale=1.0"
            Return meta
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim title As New HtmlTitle()
            Dim accessor As IParserAccessor = DirectCast(title, IParserAccessor)
            accessor.AddParsedSubObject(New LiteralControl("Payment For Mobile App"))
            Return title
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "css/Style.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            Dim head As New HtmlHead("head")
            Me.Head1 = head
            head.ID = "Head1"
            Dim meta As HtmlMeta = Me.__BuildControl__control2()
            Dim accessor As IParserAccessor = DirectCast(head, IParserAccessor)
            accessor.AddParsedSubObject(meta)
            Dim title As HtmlTitle = Me.__BuildControl__control3()
            accessor.AddParsedSubObject(title)
            Dim link As HtmlLink = Me.__BuildControl__control4()
            accessor.AddParsedSubObject(link)
            accessor.AddParsedSubObject(New LiteralControl(vbCrLf & " <style>" & vbCrLf & "</style>" & vbCrLf & "    "))
            Return head
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblTransactionfailure() As HtmlGenericControl
            Dim label As New HtmlGenericControl("label")
            Me.lblTransactionfailure = label
            label.ID = "lblTransactionfailure"
            Return label
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlfrmPayNow() As HtmlForm
            Dim form As New HtmlForm()
            Me.frmPayNow = form
            form.ID = "frmPayNow"
            Dim accessor As IParserAccessor = DirectCast(form, IParserAccessor)
            accessor.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""header"">" & vbCrLf & "<h1 id=""heading"" >PAYMENT</h1>" & vbCrLf & "</div>" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "<div id=""content"">" & vbCrLf & vbCrLf & "<div class=""article"">" & vbCrLf & "<h2>Payment Failed</h2>" & vbCrLf & "<div id=""payment"">" & vbCrLf & " "))
            Dim label As HtmlGenericControl = Me.__BuildControllblTransactionfailure()
            accessor.AddParsedSubObject(label)
            accessor.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "      </div>" & vbCrLf & vbCrLf & "<div id=""footer"">" & vbCrLf & "<p id=""copyRight"">&copy; 2019 .All rights reserved.</p>" & vbCrLf & "</div>" & vbCrLf & vbCrLf & "    "))
            Return form
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As mobileapp_paymentforfailure_aspx)
            Me.InitializeCulture()
            Dim accessor As IParserAccessor = DirectCast(__ctrl, IParserAccessor)
            accessor.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            Dim head As HtmlHead = Me.__BuildControlHead1()
            accessor.AddParsedSubObject(head)
            accessor.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            Dim form As HtmlForm = Me.__BuildControlfrmPayNow()
            accessor.AddParsedSubObject(form)
            accessor.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1241120681
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
