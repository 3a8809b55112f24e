Namespace ASP

    <CompilerGlobalScope()>
    Public Class uicomponents_toolbar_ascx
        Inherits Global.UIComponents_ToolBar

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/UIComponents/ToolBar.ascx"
        End Sub
    End Class
End Namespace
