''' <summary>
''' Code-behind of ~/UIComponents/ToolBar.ascx: a link for each button of ToolButtonList, with its
''' caption when ShowCaption is set; with Autohide the bar stays hidden until pointed at.
''' </summary>
Public Class UIComponents_ToolBar
    Inherits System.Web.UI.UserControl

    Public Property Autohide As Boolean
    Public Property ShowCaption As Boolean
    Public Property ToolButtonList As List(Of ToolBarButton)

    Protected Overrides Sub Render(ByVal writer As System.Web.UI.HtmlTextWriter)
        writer.Write("<div id='" & ClientID & "' class='ToolBar" & IIf(Autohide, " AutoHide", "") & "'>")
        If ToolButtonList IsNot Nothing Then
            For Each Button In ToolButtonList
                writer.Write("<a id='ToolButton" & HttpUtility.HtmlAttributeEncode(Button.ButtonId) & "' href='" & HttpUtility.HtmlAttributeEncode(Button.ButtonUrl) _
                    & "' title='" & HttpUtility.HtmlAttributeEncode(Button.ButtonTooltip) & "' class='ToolButton'>" _
                    & IIf(ShowCaption, HttpUtility.HtmlEncode(Button.ButtonCaption), "") & "</a>")
            Next
        End If
        writer.Write("</div>")
    End Sub

End Class
