' Stand-in for the DotNetBar control library: the PanelEx header panel, with the style members that
' the forms set. It paints a gradient band with a single-line border in colours of an active caption bar.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace DevComponents.DotNetBar

Public Class PanelEx
    Inherits Panel

    Public Property AntiAlias As Boolean
    Public ReadOnly Property Style As New PanelStyle

    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        If AntiAlias Then e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        Using brush As New LinearGradientBrush(ClientRectangle, Style.BackColor1.Color, Style.BackColor2.Color, Style.GradientAngle)
            e.Graphics.FillRectangle(brush, ClientRectangle)
        End Using
        If Style.Border = eBorderType.SingleLine Then
            Using pen As New Pen(Style.BorderColor.Color)
                e.Graphics.DrawRectangle(pen, 0, 0, Width - 1, Height - 1)
            End Using
        End If
    End Sub
End Class

Public Class PanelStyle
    Public Property Alignment As StringAlignment
    Public ReadOnly Property BackColor1 As New SchemeColor
    Public ReadOnly Property BackColor2 As New SchemeColor
    Public ReadOnly Property BorderColor As New SchemeColor
    Public ReadOnly Property ForeColor As New SchemeColor
    Public Property Border As eBorderType
    Public Property GradientAngle As Integer
End Class

''' <summary>A colour taken from a part of the colour scheme.</summary>
Public Class SchemeColor
    Public Property ColorSchemePart As eColorSchemePart

    Friend ReadOnly Property Color As Color
        Get
            Select Case ColorSchemePart
                Case eColorSchemePart.PanelBackground : Return SystemColors.ActiveCaption
                Case eColorSchemePart.PanelBackground2 : Return SystemColors.GradientActiveCaption
                Case eColorSchemePart.PanelBorder : Return SystemColors.ActiveBorder
                Case Else : Return SystemColors.ActiveCaptionText
            End Select
        End Get
    End Property
End Class

Public Enum eColorSchemePart
    PanelBackground
    PanelBackground2
    PanelBorder
    PanelText
End Enum

''' <summary>No border is 0, the default.</summary>
Public Enum eBorderType
    SingleLine = 1
End Enum

End Namespace
