Imports System.IO

Namespace PCL
Public Class MyClsIcon

    ''' <summary>The width and height of the icon, in pixels.</summary>
    Public Enum IconSize
        Small = 16
    End Enum

    ''' <summary>
    ''' The icon associated with fileName, at the size asked for; when it gives none, that of
    ''' defaultFile ("" for none). Nothing when neither gives an icon.
    ''' </summary>
    Public Shared Function GetDefaultIcon(ByVal fileName As String, ByVal size As IconSize, ByVal defaultFile As String) As Icon
        For Each f As String In {fileName, defaultFile}
            If f <> "" AndAlso File.Exists(f) Then
                Using associated As Icon = Icon.ExtractAssociatedIcon(f)
                    If associated IsNot Nothing Then Return New Icon(associated, size, size)
                End Using
            End If
        Next
        Return Nothing
    End Function

End Class
End Namespace
