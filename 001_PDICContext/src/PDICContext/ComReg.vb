' COM registration hooks: registering adds both the file and folder context-menu handlers to the
' shell, and unregistering delegates to each handler's own UnRegister.
Imports System.Runtime.InteropServices

Namespace PDICContext
Public Class ComReg
    <ComRegisterFunction()> Shared Sub Register(ByVal t As Type)
        LogicNP.EZShellExtensions.ContextMenuExtension.RegisterExtension(GetType(PDICFiles))
        LogicNP.EZShellExtensions.ContextMenuExtension.RegisterExtension(GetType(PDICFolder))
    End Sub

    <ComUnregisterFunction()> _
    Shared Sub UnRegister(ByVal t As Type)
        PDICFiles.UnRegister(GetType(PDICFiles))
        PDICFolder.UnRegister(GetType(PDICFolder))
    End Sub
End Class
End Namespace
