' Finds the converter's install folder in the registry, trying the native key first and then the
' Wow6432Node view, and builds the per-user templates folder under My Documents.
Imports Microsoft.Win32

Public Class Helper

    Friend Shared Function GetInstallDir() As String
        Try
            Dim oKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\SampleVendor\Picture Dude Image Converter", False)
            Dim sInstallDir As String
            If Not oKey Is Nothing Then
                sInstallDir = oKey.GetValue("APPDir")
            Else
                oKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\SampleVendor\Picture Dude Image Converter", False)
                sInstallDir = oKey.GetValue("APPDir")
            End If
            oKey.Close()
            Return sInstallDir
        Catch ex As Exception
            Return ""
        End Try
    End Function
    Friend Shared Function GetAppDir() As String
        Return My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Picture Dude Templates\"
    End Function
End Class
