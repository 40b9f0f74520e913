''' <summary>
''' A PictureBox that draws its image with a chosen interpolation mode: the property stores the
''' mode, and each paint copies it onto the Graphics before the base class draws. The constructor
''' starts it at Default, matching the designer default.
''' </summary>
Public Class PixelBox
    Inherits PictureBox

    Public Sub New()
        MyBase.New
        InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.Default
    End Sub
    Private _InterpolationMode As System.Drawing.Drawing2D.InterpolationMode
    <System.ComponentModel.Category("Behavior"), System.ComponentModel.DefaultValue(System.Drawing.Drawing2D.InterpolationMode.Default)> _
        Public Property InterpolationMode() As System.Drawing.Drawing2D.InterpolationMode
        Get
            Return _InterpolationMode
        End Get
        Set(ByVal value As System.Drawing.Drawing2D.InterpolationMode)
            ' The setter does not trigger a repaint, so a new mode shows only on the next paint.
            _InterpolationMode = value
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
        ' This must come before MyBase.OnPaint, because the base class draws the image during that
        ' call.
        pe.Graphics.InterpolationMode = InterpolationMode
        MyBase.OnPaint(pe)
    End Sub

End Class
