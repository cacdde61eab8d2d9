' A Panel with the same double-buffered painting and the same &H14 notification filter as
' DratefenGroupBox.
Option Explicit On 

Imports System.Windows.Forms


Public Class DratefenPanel
    Inherits Panel

    Public Sub New()
        SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
        ' OnNotifyMessage is only called while this style is set.
        SetStyle(ControlStyles.EnableNotifyMessage, True)
    End Sub
    Protected Overrides Sub OnNotifyMessage(ByVal m As Message)

        If m.Msg <> &H14 Then
            MyBase.OnNotifyMessage(m)
        End If

    End Sub

End Class
