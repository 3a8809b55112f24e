''' <summary>
''' Product details that the pages show, from the appSettings of web.config.
''' </summary>
Public Class AssemblyInfo

    Public Shared Function GetProductLogo() As String
        Return ConfigurationManager.AppSettings("ProductLogo")
    End Function

    ''' <summary>The licence type, written as the footer's class.</summary>
    Public Shared Function GetLicenseType() As String
        Return ConfigurationManager.AppSettings("LicenseType")
    End Function

    Public Shared Function GetApplicationFooterNote() As String
        Return ConfigurationManager.AppSettings("FooterNote")
    End Function

End Class
