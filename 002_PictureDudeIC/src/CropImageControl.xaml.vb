' A WPF control that lets the user choose a crop rectangle by dragging thumbs around an inner
' grid, CropGrid, whose position comes only from the left and top of its margin, with right and
' bottom always 0. Eight edge and corner thumbs resize the grid, a mover thumb shifts it while
' clamped inside the control, and a double click raises CropMe with the rectangle converted to
' integers. The size-change handler places the grid once on the first call and re-centres it at
' 80% of the control on each later call, and myLoaded tells the two cases apart. Most handlers
' swallow exceptions, so a step that throws keeps only the changes made before it.
Imports System.Windows
Imports System.Windows.Controls

Public Partial Class CropImageControl
    Inherits UserControl

    ''' <summary>
    ''' Stays False until the first SizeChanged, so that call alone takes the first-placement
    ''' branch.
    ''' </summary>
    Protected myLoaded As Boolean = False

    ''' <summary>
    ''' Top comes before Left here, the reverse of Thickness, which takes Left then Top.
    ''' </summary>
    Event CropMe(ByVal sender As Object, ByVal e As EventArgs, ByVal Top As Integer, ByVal Left As Integer, ByVal Width As Integer, ByVal Height As Integer)

    Private Sub Thumb_TL_DragDelta(ByVal sender As Object, ByVal e As System.Windows.Controls.Primitives.DragDeltaEventArgs) Handles Thumb_TL.DragDelta
        ' Both targets come from the margin at entry, so the opposite corner stays fixed: with
        ' left 40 and width 240, a drag of +10 gives width 230 and left 50, and the right edge
        ' stays at 280.
        Dim NewTop As Double = CropGrid.Margin.Top + e.VerticalChange
        Dim NewLeft As Double = CropGrid.Margin.Left + e.HorizontalChange
        Try
            ' Each size is set before its side of the margin. Setting a negative Width or Height
            ' throws, and the catch swallows it, so that side keeps both its position and its size.
            CropGrid.Width -= e.HorizontalChange
            CropGrid.Margin = New Thickness(NewLeft, CropGrid.Margin.Top, 0, 0)
            CropGrid.Height -= e.VerticalChange
            CropGrid.Margin = New Thickness(NewLeft, NewTop, 0, 0)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The left edge and the bottom stay put: width follows the pointer on the right and height
    ''' shrinks as the top moves down. If setting Width throws, the height and top are left
    ''' unchanged.
    ''' </summary>
    Private Sub Thumb_TR_DragDelta(ByVal sender As Object, ByVal e As System.Windows.Controls.Primitives.DragDeltaEventArgs) Handles Thumb_TR.DragDelta
        Dim NewTop As Double
        Try
            NewTop = CropGrid.Margin.Top + e.VerticalChange
            CropGrid.Width += e.HorizontalChange
            CropGrid.Height -= e.VerticalChange
            CropGrid.Margin = New Thickness(CropGrid.Margin.Left, NewTop, 0, 0)
        Catch ex As Exception
            ' This ends the drag, so no further deltas arrive, and a collapsed height is reset to
            ' 10 so the grid can still be grabbed.
            Thumb_TR.ReleaseMouseCapture()
            If CropGrid.Height < 1 Then
                CropGrid.Height = 10
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The left side moves as in the top-left handler and the height grows downward, so the right
    ''' edge and the top stay fixed.
    ''' </summary>
    Private Sub Thumb_BL_DragDelta(ByVal sender As Object, ByVal e As System.Windows.Controls.Primitives.DragDeltaEventArgs) Handles Thumb_BL.DragDelta
        Dim NewLeft As Double
        Try
            NewLeft = CropGrid.Margin.Left + e.HorizontalChange
            CropGrid.Width -= e.HorizontalChange
            CropGrid.Margin = New Thickness(NewLeft, CropGrid.Margin.Top, 0, 0)
            CropGrid.Height += e.VerticalChange

        Catch ex As Exception
        End Try
    End Sub

    Private Sub Thumb_BR_DragDelta(ByVal sender As Object, ByVal e As System.Windows.Controls.Primitives.DragDeltaEventArgs) Handles Thumb_BR.DragDelta
        Try
            ' This writes back the same left and top, so the top-left corner stays anchored while
            ' the size grows.
            CropGrid.Margin = New Thickness(CropGrid.Margin.Left, CropGrid.Margin.Top, 0, 0)
            CropGrid.Width += e.HorizontalChange
            CropGrid.Height += e.VerticalChange
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Thumb_T_DragDelta(ByVal sender As Object, ByVal e As System.Windows.Controls.Primitives.DragDeltaEventArgs) Handles Thumb_T.DragDelta
        Dim NewTop As Double
        Try
            NewTop = CropGrid.Margin.Top + e.VerticalChange
            CropGrid.Height -= e.VerticalChange
            CropGrid.Margin = New Thickness(CropGrid.Margin.Left, NewTop, 0, 0)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Thumb_L_DragDelta(ByVal sender As Object, ByVal e As System.Windows.Controls.Primitives.DragDeltaEventArgs) Handles Thumb_L.DragDelta
        Dim NewLeft As Double
        Try
            NewLeft = CropGrid.Margin.Left + e.HorizontalChange
            CropGrid.Width -= e.HorizontalChange
            CropGrid.Margin = New Thickness(NewLeft, CropGrid.Margin.Top, 0, 0)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Thumb_R_DragDelta(ByVal sender As Object, ByVal e As System.Windows.Controls.Primitives.DragDeltaEventArgs) Handles Thumb_R.DragDelta
        Try
            ' The width grows only while the right edge is inside the control. Once it reaches the
            ' edge it is pulled one pixel inside: a 300-wide control with left 40 gives width 259,
            ' and the next drag can grow it again.
            If CropGrid.Margin.Left + CropGrid.Width < Me.Width Then
                CropGrid.Width += e.HorizontalChange
            Else
                CropGrid.Width = Me.Width - CropGrid.Margin.Left - 1
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Thumb_B_DragDelta(ByVal sender As Object, ByVal e As System.Windows.Controls.Primitives.DragDeltaEventArgs) Handles Thumb_B.DragDelta
        Try
            ' Same rule vertically: at the bottom edge the height becomes Me.Height minus the top
            ' minus 1.
            If CropGrid.Margin.Top + CropGrid.Height < Me.Height Then
                CropGrid.Height += e.VerticalChange
            Else
                CropGrid.Height = Me.Height - CropGrid.Margin.Top - 1
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Thumb_Mover_DragDelta(ByVal sender As Object, ByVal e As System.Windows.Controls.Primitives.DragDeltaEventArgs) Handles Thumb_Mover.DragDelta
        Dim t As Double
        Dim l As Double
        ' A grid already outside the top or left edge is not moved; the top and left are first
        ' pulled back to 0.
        If CropGrid.Margin.Top >= 0 And CropGrid.Margin.Left >= -1 Then
            Try
                t = CropGrid.Margin.Top + e.VerticalChange
                l = CropGrid.Margin.Left + e.HorizontalChange
                If t < 0 Then t = 0
                If l < 0 Then l = 0
                ' Far-side clamp: in a 300-wide control a 240-wide grid moved to left 70 would end
                ' at 310, so left becomes 60.
                If t + CropGrid.Height > Me.Height Then t = Me.Height - CropGrid.Height
                If l + CropGrid.Width > Me.Width Then l = Me.Width - CropGrid.Width
                CropGrid.Margin = New Thickness(l, t, 0, 0)
            Catch ex As Exception
                If CropGrid.Margin.Top < 0 Then CropGrid.Margin = New Thickness(CropGrid.Margin.Left, 0, 0, 0)
                If CropGrid.Margin.Left < 0 Then CropGrid.Margin = New Thickness(0, CropGrid.Margin.Top, 0, 0)
            End Try
        Else
            If CropGrid.Margin.Top < 0 Then CropGrid.Margin = New Thickness(CropGrid.Margin.Left, 0, 0, 0)
            If CropGrid.Margin.Left < 0 Then CropGrid.Margin = New Thickness(0, CropGrid.Margin.Top, 0, 0)
        End If
    End Sub

    Private Sub CropImageControl_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs) Handles Me.MouseDoubleClick
        ' CInt rounds each value to the nearest integer, with halves going to the even number, so
        ' fractional drag positions are reported as whole numbers.
        RaiseEvent CropMe(Me, e, CInt(CropGrid.Margin.Top), CInt(CropGrid.Margin.Left), CInt(CropGrid.Width), CInt(CropGrid.Height))
    End Sub

    Private Sub CropImageControl_SizeChanged(ByVal sender As Object, ByVal e As System.Windows.SizeChangedEventArgs) Handles Me.SizeChanged
        If Not myLoaded Then
            'once upon a time at load of window, set size and margin of CropGrid...
            'and althoug window not resized come on here...
            CropGrid.Margin = New Thickness(40, 40, 0, 0)
            ' The fixed 40 margin centres the 80% grid only in a 400 by 400 control, where (400 -
            ' 320) / 2 = 40.
            CropGrid.Width = Me.Width * 0.8
            CropGrid.Height = Me.Height * 0.8
            myLoaded = True
        Else
            'if we are out of view, then reposition grid in the middle
            Try
                ' The margin is half the free space around the new size. For example, a 300-wide
                ' control gives a width of 240 and a left of (300 - 240) / 2 = 30.
                CropGrid.Margin = New Thickness((Me.Width - (Me.Width * 0.8)) / 2, (Me.Height - (Me.Height * 0.8)) / 2, 0, 0)
                CropGrid.Width = Me.Width * 0.8
                CropGrid.Height = Me.Height * 0.8
            Catch ex As Exception
            End Try
        End If
    End Sub
End Class
