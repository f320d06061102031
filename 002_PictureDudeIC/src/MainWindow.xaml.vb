Imports System.Windows.Input

''' <summary>
''' The file list, the edit steps, the target folder and the file format side by side. While a
''' dialog of the edit steps is open, the cursor waits.
''' </summary>
Class MainWindow

    Private Sub EditControl1_SetBusy() Handles EditControl1.SetBusy
        Mouse.OverrideCursor = Cursors.Wait
    End Sub

    Private Sub EditControl1_SetReady() Handles EditControl1.SetReady
        Mouse.OverrideCursor = Nothing
    End Sub
End Class
