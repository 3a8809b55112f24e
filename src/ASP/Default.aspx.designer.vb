Namespace ASP

    <CompilerGlobalScope()>
    Public Class indent_default_aspx
        Inherits Global.System.Web.UI.Page
        Implements Global.System.Web.SessionState.IRequiresSessionState

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/Indent/Default.aspx"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As indent_default_aspx)
            __ctrl.MasterPageFile = "~/Indent/IndentHome.master"
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
        End Sub
    End Class
End Namespace
