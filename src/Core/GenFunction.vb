Namespace Cylaza.Sysatro.CAS.Core

    Public Class GenFunction

        ' The hospital system's sign-in page; a request without a signed-in user is sent there.
        Public Const SignInUrl As String = "~/Login.aspx"

        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If context.Session("UserCode") Is Nothing Then
                context.Response.Redirect(SignInUrl & "?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl))
            End If
        End Sub

        ' Parses sText in the format sFormat (dd/MM/yyyy and the like); False where it is no such date.
        Public Function ConvertToDate(ByVal sText As String, ByRef dtValue As DateTime, ByVal sFormat As String) As Boolean
            Return DateTime.TryParseExact(sText.Trim, sFormat, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dtValue)
        End Function

        Public Sub AddToLogFile(ByVal sMessage As String, ByVal ex As Exception, ByVal sFolder As String, ByVal sFileName As String)
            Dim objAppSettings As New AppSettings
            objAppSettings.SaveTextToFile(sMessage, ex, sFolder, sFileName)
        End Sub

    End Class

End Namespace
