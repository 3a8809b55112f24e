''' <summary>
''' Code-behind of ~/UIComponents/Alerts.ascx.
''' </summary>
Public Class Alerts
    Inherits System.Web.UI.UserControl

    Public Property CurrentModule As String
    ''' <summary>Idle minutes before the page locks.</summary>
    Public Property PingInterval As Integer

End Class
