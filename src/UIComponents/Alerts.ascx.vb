''' <summary>
''' Code-behind of ~/UIComponents/Alerts.ascx: starts the master page's StartAlerts script, which keeps
''' the session alive and locks the page after PingInterval idle minutes.
''' </summary>
Public Class Alerts
    Inherits System.Web.UI.UserControl

    Public Property CurrentModule As String
    ''' <summary>Idle minutes before the page locks.</summary>
    Public Property PingInterval As Integer

    Protected Overrides Sub Render(ByVal writer As System.Web.UI.HtmlTextWriter)
        writer.Write("<script type=""text/javascript"">StartAlerts(" & PingInterval & ");</script>")
    End Sub

End Class
