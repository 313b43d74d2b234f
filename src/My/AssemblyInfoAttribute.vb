' Declares an attribute that takes a string but never stores it.
Namespace My

Public Class AssemblyInfoAttribute
            Inherits Attribute

    ''' <summary>
    ''' The string argument is discarded.
    ''' </summary>
    Public Sub New(ByVal str As String)
    End Sub
End Class
End Namespace
