Namespace Cylaza.Mediware.CAS.Core

    Public Class MenuBLL

        Public Function GetModuleName(ByVal ModuleCode As String) As DataTable
            Return DataAccess.GetDataTable("SELECT MODL_NAME FROM Module WHERE MODL_CODE = @p0", ModuleCode)
        End Function

        ''' <summary>
        ''' The user's menu rows of the module whose MenuKind is MenuKind ("MM" side menu, "TM" top
        ''' menu) and whose MenuType is one of the comma-separated MenuTypes, grouped by
        ''' MenuGroupId.
        ''' </summary>
        Public Function GetUserMenuData(ByVal HoCode As String, ByVal UserCode As String, ByVal UserName As String, ByVal ModuleCode As String, ByVal MenuTypes As String, ByVal MenuKind As String) As DataTable
            Dim Values As New List(Of Object) From {UserCode, ModuleCode, MenuKind}
            Dim TypeParameters As New List(Of String)
            For Each MenuType In MenuTypes.Split(","c)
                TypeParameters.Add("@p" & Values.Count)
                Values.Add(MenuType.Trim)
            Next
            Return DataAccess.GetDataTable("SELECT m.MenuId, m.MenuName, m.MenuUrl, m.MenuGroupId, m.MenuGroup, m.ReportCode, m.Module, m.WMC_TOOLBUTTON" _
                & " FROM Menu m JOIN UserMenu u ON u.MenuId = m.MenuId" _
                & " WHERE u.USER_CODE = @p0 AND m.Module = @p1 AND m.MenuKind = @p2 AND m.MenuType IN (" & String.Join(", ", TypeParameters) & ")" _
                & " ORDER BY m.MenuGroupId, m.MenuId", Values.ToArray)
        End Function

    End Class

End Namespace
