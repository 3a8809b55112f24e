Namespace Cylaza.Mediware.CAS.Core

    Public Class GenFunction

        ''' <summary>
        ''' A request without a logged-in user goes to the login form.
        ''' </summary>
        Public Sub CheckSession()
            If HttpContext.Current.Session("UserCode") Is Nothing Then
                HttpContext.Current.Response.Redirect("~/Login.ashx")
            End If
        End Sub

        ''' <summary>
        ''' Appends the message and the exception to the log file named by the LogFile setting.
        ''' The last two arguments are not written.
        ''' </summary>
        Public Sub AddToLogFile(ByVal Message As String, ByVal ex As Exception, ByVal Source As String, ByVal Remarks As String)
            Dim LogFile = Hosting.HostingEnvironment.MapPath(ConfigurationManager.AppSettings("LogFile"))
            File.AppendAllText(LogFile, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & Message & vbCrLf & ex.ToString & vbCrLf)
        End Sub

    End Class

End Namespace
