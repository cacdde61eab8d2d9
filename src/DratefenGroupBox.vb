' A GroupBox that paints through an optimized double buffer and passes every notified message
' except &H14 on to the base handler.
Option Explicit On 

Imports System.Windows.Forms

Public Class DratefenGroupBox
    Inherits GroupBox

    Public Sub New()
        MyBase.New()

        SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
        ' Without this style the framework never calls OnNotifyMessage.
        SetStyle(ControlStyles.EnableNotifyMessage, True)
    End Sub
    Protected Overrides Sub OnNotifyMessage(ByVal m As Message)

        If m.Msg <> &H14 Then
            MyBase.OnNotifyMessage(m)
        End If
   
    End Sub
   
  
End Class
