''' <summary>
''' ~/Indent/SetOutlet.ashx (registered in web.config): the outlet chosen in the "Select Outlet" dialog
''' becomes the session's outlet (IndentOutletCode) and its hospital the session's hospital (HoCode).
''' </summary>
Public Class SetOutlet
    Implements IHttpHandler, SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return False
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        context.Session("HoCode") = context.Request("HoCode")
        context.Session("IndentOutletCode") = context.Request("OutletCode")
    End Sub

End Class
