Namespace ASP

    <CompilerGlobalScope()>
    Public Class uicomponents_alerts_ascx
        Inherits Global.Alerts

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/UIComponents/Alerts.ascx"
        End Sub
    End Class
End Namespace
