' Stand-in for the commercial DevComponents DotNetBar control library (DevComponents.DotNetBar2.dll),
' which no package registry serves. It holds only the types and members that the two updaters' forms
' use, and shows them on the plain WinForms controls it builds on: a panel draws its markup text as
' readable lines, a label its text, a progress bar its value.
Imports System.Text.RegularExpressions

Public Enum eDotNetBarStyle
    StyleManagerControlled = 3
    Office2007 = 5
End Enum

Public Enum eColorSchemePart
    PanelBackground
    PanelBackground2
    PanelBorder
    PanelText
    BarDockedBorder = 8
End Enum

Public Enum eBorderType
    None
    SingleLine
End Enum

Public Enum eCornerType
    Square
End Enum

Public Enum eStyleTextAlignment
    Near
    Center
End Enum

Public Enum eButtonColor
    BlueWithBackground = 3
End Enum

''' <summary>A colour given either directly or as a part of the colour scheme.</summary>
Public Class StyleColor
    Public Property Color As Color = Color.Empty
    Public Property ColorSchemePart As eColorSchemePart

    Friend Function Resolve(ByVal oDefault As Color) As Color
        If Not Color.IsEmpty Then Return Color
        Select Case ColorSchemePart
            Case eColorSchemePart.PanelText
                Return SystemColors.ControlText
            Case eColorSchemePart.PanelBorder, eColorSchemePart.BarDockedBorder
                Return SystemColors.ControlDark
            Case Else
                Return oDefault
        End Select
    End Function
End Class

Public Class ItemStyle
    Public Property Alignment As StringAlignment = StringAlignment.Near
    Public Property LineAlignment As StringAlignment = StringAlignment.Near
    Public ReadOnly Property BackColor1 As New StyleColor
    Public ReadOnly Property BackColor2 As New StyleColor
    Public ReadOnly Property BorderColor As New StyleColor
    Public ReadOnly Property ForeColor As New StyleColor
    Public Property Border As eBorderType
    Public Property GradientAngle As Integer
End Class

Public Class BackgroundStyle
    Public Property CornerType As eCornerType
    Public Property TextAlignment As eStyleTextAlignment
End Class

Friend Module Markup
    ''' <summary>Turns the markup text into plain lines: a line break per &lt;br/&gt;, other tags left out.</summary>
    Friend Function ToPlainText(ByVal sMarkup As String) As String
        Dim sText As String = Regex.Replace(If(sMarkup, ""), "<br\s*/?>", vbCrLf, RegexOptions.IgnoreCase)
        Return Regex.Replace(sText, "<[^>]*>", "").TrimStart(ControlChars.Cr, ControlChars.Lf)
    End Function
End Module

Public Class Office2007Form
    Inherits Form
End Class

Public Class PanelEx
    Inherits Panel

    Public Property CanvasColor As Color
    Public Property ColorSchemeStyle As eDotNetBarStyle
    Public ReadOnly Property Style As New ItemStyle
    Private iTextHeight As Integer

    Public Sub New()
        DoubleBuffered = True
        ResizeRedraw = True
    End Sub

    ''' <summary>A scrolling panel grows its scroll area to hold every line.</summary>
    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        If AutoScroll AndAlso IsHandleCreated Then
            Using oGraphics As Graphics = CreateGraphics()
                iTextHeight = CInt(Math.Ceiling(oGraphics.MeasureString(ToPlainText(Text), Font, ClientSize.Width).Height))
                If iTextHeight > AutoScrollMinSize.Height Then AutoScrollMinSize = New Size(AutoScrollMinSize.Width, iTextHeight)
            End Using
            ShowNewest()
        End If
        Invalidate()
    End Sub

    Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
        MyBase.OnVisibleChanged(e)
        If AutoScroll Then ShowNewest()
    End Sub

    ''' <summary>Scrolls so that the newest line is the last in view, or to the top while the text fits.</summary>
    Private Sub ShowNewest()
        AutoScrollPosition = New Point(0, Math.Max(0, iTextHeight - ClientSize.Height))
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim oBounds As New Rectangle(AutoScrollPosition, New Size(Math.Max(ClientSize.Width, AutoScrollMinSize.Width), Math.Max(ClientSize.Height, AutoScrollMinSize.Height)))
        Using oBack As New SolidBrush(Style.BackColor1.Resolve(SystemColors.Control))
            e.Graphics.FillRectangle(oBack, ClientRectangle)
        End Using
        Using oFore As New SolidBrush(Style.ForeColor.Resolve(SystemColors.ControlText))
            Using oFormat As New StringFormat With {.Alignment = Style.Alignment, .LineAlignment = Style.LineAlignment}
                e.Graphics.DrawString(ToPlainText(Text), Font, oFore, oBounds, oFormat)
            End Using
        End Using
        If Style.Border = eBorderType.SingleLine Then
            Using oPen As New Pen(Style.BorderColor.Resolve(SystemColors.ControlDark))
                e.Graphics.DrawRectangle(oPen, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
            End Using
        End If
        MyBase.OnPaint(e)
    End Sub
End Class

Public Class LabelX
    Inherits Control

    Public ReadOnly Property BackgroundStyle As New BackgroundStyle

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        TextRenderer.DrawText(e.Graphics, ToPlainText(Text), Font, ClientRectangle, ForeColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
        MyBase.OnPaint(e)
    End Sub
End Class

Public Class ButtonX
    Inherits Button

    Public Property ColorTable As eButtonColor
    Public Property Style As eDotNetBarStyle
End Class

Namespace Controls
    Public Class ProgressBarX
        Inherits ProgressBar

        Public ReadOnly Property BackgroundStyle As New BackgroundStyle
    End Class

    Public Class ReflectionImage
        Inherits PictureBox

        Public ReadOnly Property BackgroundStyle As New BackgroundStyle
    End Class
End Namespace
