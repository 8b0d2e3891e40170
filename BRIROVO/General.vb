Namespace Utility

    Partial Public Class General
        ''' <summary>
        ''' True when str equals one of values.
        ''' </summary>
        Public Shared Function InStrings(ByVal str As String, ByVal ParamArray values() As String) As Boolean
            Return Array.IndexOf(values, str) >= 0
        End Function
    End Class

End Namespace

Namespace UIControl

    ''' <summary>
    ''' Paints the menu item under the mouse in the given colour.
    ''' </summary>
    Public Class CMSMouseOverColorRenderer
        Inherits ToolStripProfessionalRenderer
        Private _color As Color

        Public Sub New(ByVal color As Color)
            _color = color
        End Sub

        Protected Overrides Sub OnRenderMenuItemBackground(ByVal e As ToolStripItemRenderEventArgs)
            If e.Item.Selected AndAlso e.Item.Enabled Then
                Using b As New SolidBrush(_color)
                    e.Graphics.FillRectangle(b, New Rectangle(Point.Empty, e.Item.Size))
                End Using
            Else
                MyBase.OnRenderMenuItemBackground(e)
            End If
        End Sub
    End Class

End Namespace
