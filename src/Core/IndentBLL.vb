Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Hospitals (MultiHospital) and their outlets, and which of them a user may work in. A user
    ''' has an outlet through a UserOutlet row for a module; the hospitals of a user are those of
    ''' the user's outlets. The trailing Filter arguments are not used by this module.
    ''' </summary>
    Public Class IndentBLL

        Public Function GetMultiHospitalList(ByVal MhCode As String, ByVal UserCode As String, ByVal Filter As String) As DataTable
            Return DataAccess.GetDataTable("SELECT MH_CODE, MHC_DESC FROM MultiHospital ORDER BY MHC_DESC")
        End Function

        Public Function GetUserMultiHospitalList(ByVal UserCode As String, ByVal MhCode As String, ByVal Filter As String) As DataTable
            Return DataAccess.GetDataTable("SELECT DISTINCT m.MH_CODE, m.MHC_DESC FROM MultiHospital m" _
                & " JOIN Outlet o ON o.MH_CODE = m.MH_CODE JOIN UserOutlet u ON u.OU_CODE = o.OU_CODE" _
                & " WHERE u.USER_CODE = @p0 ORDER BY m.MHC_DESC", UserCode)
        End Function

        Public Function GetOutletList(ByVal MhCode As String, ByVal UserCode As String, ByVal Filter As String) As DataTable
            Return DataAccess.GetDataTable("SELECT DISTINCT o.OU_CODE, o.OUC_DESC FROM Outlet o" _
                & " JOIN UserOutlet u ON u.OU_CODE = o.OU_CODE" _
                & " WHERE o.MH_CODE = @p0 AND u.USER_CODE = @p1 ORDER BY o.OUC_DESC", MhCode, UserCode)
        End Function

        ''' <summary>The outlet's row when it is marked for the user in the module, else no row.</summary>
        Public Function GetMarkedOulets(ByVal UserCode As String, ByVal OutletCode As String, ByVal MhCode As String, ByVal ModuleCode As String, ByVal Filter As String) As DataTable
            Return DataAccess.GetDataTable("SELECT o.OU_CODE, o.OUC_DESC FROM Outlet o" _
                & " JOIN UserOutlet u ON u.OU_CODE = o.OU_CODE" _
                & " WHERE u.USER_CODE = @p0 AND o.OU_CODE = @p1 AND o.MH_CODE = @p2 AND u.MODL_CODE = @p3", UserCode, OutletCode, MhCode, ModuleCode)
        End Function

    End Class

End Namespace
