' Stand-in for rtaGlassEffectsLib, a Windows glass-frame (DWM) effect library that can't be had
' here. It paints the form's top band of TopBarSize pixels in one plain colour behind the label
' and the logo, and nothing more.
Imports System.Drawing
Imports System.Windows.Forms

Namespace rtaGlassEffectsLib

    Public Class rtaGlassEffect
        Public Property TopBarSize As Integer

        Public Sub ShowEffect(ByVal form As Form, ByVal label As Label, ByVal logo As PictureBox)
            AddHandler form.Paint, Sub(sender, e) e.Graphics.FillRectangle(SystemBrushes.GradientActiveCaption, 0, 0, form.ClientSize.Width, TopBarSize)
            form.Invalidate()
        End Sub
    End Class

End Namespace
