''' <summary>
''' The log pane: one line a message with its time, the newest line kept in view.
''' </summary>
Public Class ucDsLogger
    Inherits System.Windows.Forms.UserControl

    Private Const maxRighe As Integer = 1000
    Private ReadOnly lista As New ListBox With {.Dock = DockStyle.Fill, .HorizontalScrollbar = True,
                                                .Font = New Font(FontFamily.GenericMonospace, 8.25!)}

    Public Sub New()
        Controls.Add(lista)
    End Sub

    Public Sub addLog(ByVal msg As String)
        addLog(DateTime.Now, msg)
    End Sub

    Public Sub addLog(ByVal ts As DateTime, ByVal msg As String)
        If lista.Items.Count >= maxRighe Then lista.Items.RemoveAt(0)
        lista.Items.Add(Format(ts, "dd/MM/yyyy HH:mm:ss") & "  " & msg)
        lista.TopIndex = lista.Items.Count - 1
    End Sub
End Class
