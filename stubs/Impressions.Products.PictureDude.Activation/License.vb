' Stand-in for Impressions.Products.PictureDude.Activation, the maker's licensing. It always
' refuses: there is no licence and no key, and no feature is enabled.
Public Enum ProductFeatureCodes
    idOpenFile
    idOpenFolder
End Enum

Public Class License

    Public Shared Function IsLicensed() As Boolean
        Return False
    End Function

    Public Shared Function LicenseKey() As String
        Return ""
    End Function

    Public Shared Function IsFeatureEnabled(ByVal feature As ProductFeatureCodes) As Boolean
        Return False
    End Function
End Class
