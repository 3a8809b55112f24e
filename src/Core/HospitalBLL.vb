Namespace Cylaza.Mediware.CAS.Core

    Public Class HospitalBLL

        Public Function Retrieve(ByVal objCriteria As Criteria) As List(Of HospitalDto)
            Dim Hospitals As New List(Of HospitalDto)
            For Each drHospital As DataRow In DataAccess.GetDataTable("SELECT * FROM Hospital" & objCriteria.WhereClause, objCriteria.Values.ToArray).Rows
                ' Columns are read by name and converted to each property's type on assignment, so
                ' CentralHospital becomes a Boolean and UserLoginValidityIntervel an Integer.
                Hospitals.Add(New HospitalDto With {
                    .HospitalName = drHospital("HospitalName"),
                    .HospitalAddress1 = drHospital("HospitalAddress1"),
                    .HospitalAddress2 = drHospital("HospitalAddress2"),
                    .HospitalAddress3 = drHospital("HospitalAddress3"),
                    .HospitalAddress4 = drHospital("HospitalAddress4"),
                    .CentralHospital = drHospital("CentralHospital"),
                    .UserLoginValidityIntervel = drHospital("UserLoginValidityIntervel")})
            Next
            Return Hospitals
        End Function

    End Class

    Public Class MultiHospitalBLL

        ''' <summary>MultiHospitalName and MultiAddress1..4 of the matching MultiHospital rows.</summary>
        Public Function RetrieveAsDt(ByVal objCriteria As Criteria) As DataTable
            ' Conditions must name MultiHospital's own columns, such as MHC_DESC, because MySQL
            ' does not accept the MultiHospitalName alias in a WHERE clause.
            Return DataAccess.GetDataTable("SELECT MHC_DESC AS MultiHospitalName, MultiAddress1, MultiAddress2, MultiAddress3, MultiAddress4 FROM MultiHospital" _
                & objCriteria.WhereClause, objCriteria.Values.ToArray)
        End Function

    End Class

    Public Class DoctorBLL
    End Class

    Public Class SpecialityBLL
    End Class

End Namespace
