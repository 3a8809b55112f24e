''' <summary>
''' The login form, ~/Login.ashx (registered in web.config). A right user code and password fill the
''' session (UserCode, UserName, UserRealName, Designation and HoCode, the user's own hospital or "")
''' and open the Indent home page; otherwise the form comes again with a message.
''' </summary>
Public Class Login
    Implements IHttpHandler, SessionState.IRequiresSessionState

    Private Const FormHtml As String = "<!DOCTYPE html>" & vbCrLf &
        "<html><head><meta charset=""utf-8"" /><title>Login</title></head><body>" & vbCrLf &
        "<form method=""post"" action=""Login.ashx"">" & vbCrLf &
        "<p id=""lblMessage"">{0}</p>" & vbCrLf &
        "<p>User Code <input type=""text"" name=""UserCode"" value=""{1}"" /></p>" & vbCrLf &
        "<p>Password <input type=""password"" name=""Password"" /></p>" & vbCrLf &
        "<p><input type=""submit"" value=""Login"" /></p>" & vbCrLf &
        "</form></body></html>"

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return False
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        ' With ?Lock=1 (the master page's lock panel) the password is checked for the session's user
        ' and only "OK" or the message is answered; a GET just keeps the session alive.
        Dim Lock = context.Request.QueryString("Lock") IsNot Nothing
        Dim UserCode = IIf(Lock, context.Session("UserCode"), context.Request.Form("UserCode"))
        Dim Password = context.Request.Form("Password")
        Dim Message = ""
        If context.Request.HttpMethod = "POST" Then
            If String.IsNullOrEmpty(UserCode) OrElse String.IsNullOrEmpty(Password) Then
                Message = IIf(Lock, "Enter the password.", "Enter the user code and the password.")
            Else
                Dim dtUser = DataAccess.GetDataTable("SELECT USER_CODE AS UserCode, USER_NAME AS UserName, USER_REALNAME AS UserRealName," _
                    & " DESIGNATION AS Designation, MH_CODE AS HoCode FROM Users WHERE USER_CODE = @p0 AND USER_PASSWORD = @p1", UserCode, Password)
                If dtUser.Rows.Count > 0 AndAlso Lock Then
                    context.Response.Write("OK")
                    Return
                ElseIf dtUser.Rows.Count > 0 Then
                    For Each Column As DataColumn In dtUser.Columns
                        context.Session(Column.ColumnName) = dtUser.Rows(0)(Column)
                    Next
                    context.Response.Redirect("~/Indent/Default.aspx")
                End If
                Message = "Invalid user code or password."
            End If
        End If
        If Lock Then
            context.Response.Write(Message)
            Return
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write(String.Format(FormHtml, Message, HttpUtility.HtmlAttributeEncode(UserCode)))
    End Sub

End Class
