Option Strict On
Option Explicit On

Imports System.Resources

Namespace A
''' <summary>
''' Without an AttributeUsage, this applies to any target, once each.
''' </summary>
Public Class AssemblyInfoAttribute
    Inherits Attribute
    ''' <summary>
    ''' Each use must pass one string argument.
    ''' </summary>
    Public Sub New(ByVal str As String)
    End Sub
End Class
End Namespace
