Namespace Cylaza.Sysatro.RestAPI
    Public Class PatientAPI

        ' The error object that the payment gateway sends, Base64 JSON, to the failure page.
        Public Class ErrorInfo
            Public Property message As String
        End Class

    End Class
End Namespace
