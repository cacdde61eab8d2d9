Public Class DratefenTabPage
    Inherits TabPage
    Public Sub New()
        MyBase.New()
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        ' This is to catch WM_ERASEBKGND and make the control ignore it
        ' so it does not erase the background (and thus it won't flicker)
        Me.SetStyle(ControlStyles.EnableNotifyMessage, True)
    End Sub

    Protected Overrides Sub OnNotifyMessage(ByVal m As Message)
        ' &H14 is WM_ERASEBKGND; only that message is kept from the base notification, every
        ' other message passes through.
        If m.Msg <> &H14 Then
            MyBase.OnNotifyMessage(m)
        End If
    End Sub
End Class
