''' <summary>
''' An indicator of the live test page: a lamp, green when on and grey when off, with its text.
''' </summary>
Public Class ucIndicatoreDigitale
    Inherits System.Windows.Forms.UserControl

    Private acceso As Boolean
    Private testo As String = ""
    Public ColoreOn As Color = Color.LimeGreen
    Public ColoreOff As Color = Color.DarkGray

    Public Sub New()
        DoubleBuffered = True
        Size = New Size(80, 24)
    End Sub

    Public Property textOnOff As String
        Get
            Return testo
        End Get
        Set(ByVal value As String)
            testo = value
            Invalidate()
        End Set
    End Property

    Public Sub setOnOff(ByVal b As Boolean)
        acceso = b
        Invalidate()
    End Sub

    ''' <summary>A digital input: the text shows the input's level, 1 or 0, as well.</summary>
    Public Sub setDigitalOnOff(ByVal b As Boolean)
        testo = If(b, "1", "0")
        setOnOff(b)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim d As Integer = Math.Max(4, Height - 6)
        Using b As New SolidBrush(If(acceso, ColoreOn, ColoreOff))
            e.Graphics.FillEllipse(b, 3, 3, d, d)
        End Using
        TextRenderer.DrawText(e.Graphics, testo, Font, New Rectangle(d + 8, 0, Width - d - 8, Height), ForeColor,
                              TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
    End Sub
End Class
