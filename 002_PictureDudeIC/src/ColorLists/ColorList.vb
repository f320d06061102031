' Builds a list of WPF colors, one for each public property of the Colors class, filled once in
' the constructor through reflection.
Imports PictureDudeIC
Imports System.Drawing.Color
Imports System.Windows.Media.Color
Imports System.Windows.Media

Namespace Global.ColorLists
Class ColorList
    Public Property theColorsList As List(Of Color)

    Public Sub New()
        theColorsList = New List(Of Color)

        Dim theProps() As Reflection.PropertyInfo
        Dim theType As Type = GetType(Colors)
        theProps = theType.GetProperties
        For Each prop As Reflection.PropertyInfo In theProps
            ' ColorConverter parses each property name, such as Red, into its matching color
            ' value.
            theColorsList.Add(ColorConverter.ConvertFromString(prop.Name))
        Next

    End Sub
End Class
End Namespace
