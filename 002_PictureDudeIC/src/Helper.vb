''' <summary>
''' Licence questions go to the activation library; a feature is only available where the licence
''' allows it.
''' </summary>
Public Class Helper

    Friend Shared Function HasLic() As Boolean
        Return License.IsLicensed()
    End Function

    Friend Shared Function GetLicKey() As String
        Return License.LicenseKey()
    End Function

    Friend Shared Function CheckTrial(ByVal feature As ProductFeatureCodes) As Boolean
        Return License.IsFeatureEnabled(feature)
    End Function

    ''' <summary>
    ''' Creates the folder and any missing parents; an existing folder is left as it is.
    ''' </summary>
    Friend Shared Sub MakeDirectory(ByVal path As String)
        IO.Directory.CreateDirectory(path)
    End Sub

    ''' <summary>
    ''' The image types that the shell extension offers its menu for. The extension includes the
    ''' dot, in any case, for example ".JPG".
    ''' </summary>
    Friend Shared Function IsSupportedFileFormat(ByVal extension As String) As Boolean
        Select Case LCase(extension)
            Case ".bmp", ".cut", ".dds", ".dib", ".emf", ".exif", ".fax", ".g3", ".gif", ".hdr", ".iff",
                 ".j2c", ".j2k", ".jpeg", ".jpg", ".koa", ".lbm", ".mng", ".pbm", ".pcd", ".pct", ".pcx",
                 ".pdf", ".pfm", ".pgm", ".pic", ".png", ".pnm", ".ppm", ".psd", ".ras", ".raw", ".sci",
                 ".tga", ".tif", ".tiff", ".wbmp", ".wmf", ".xbm"
                Return True
        End Select
        Return False
    End Function
End Class
