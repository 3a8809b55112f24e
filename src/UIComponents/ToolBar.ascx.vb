''' <summary>
''' Code-behind of ~/UIComponents/ToolBar.ascx.
''' </summary>
Public Class UIComponents_ToolBar
    Inherits System.Web.UI.UserControl

    Public Property Autohide As Boolean
    Public Property ShowCaption As Boolean
    Public Property ToolButtonList As List(Of ToolBarButton)

End Class
