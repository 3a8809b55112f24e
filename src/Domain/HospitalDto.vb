Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' One row of the Hospital table: the hospital this installation runs for.
    ''' </summary>
    Public Class HospitalDto
        Public Property HospitalName As String
        Public Property HospitalAddress1 As String
        Public Property HospitalAddress2 As String
        Public Property HospitalAddress3 As String
        Public Property HospitalAddress4 As String
        Public Property CentralHospital As Boolean
        ''' <summary>Minutes a user may stay idle before the page locks.</summary>
        Public Property UserLoginValidityIntervel As Integer
    End Class

    Public Class DoctorDto
    End Class

    Public Class SpecialityDto
    End Class

    ''' <summary>
    ''' A button of the ToolBar user control.
    ''' </summary>
    Public Class ToolBarButton
        Public Property ButtonCaption As String
        Public Property ButtonUrl As String
        Public Property ButtonId As String
        Public Property ButtonTooltip As String
    End Class

End Namespace
