''' <summary>
''' The program's message box: a message, an error, or a question that the user confirms with OK
''' or refuses with Annulla.
''' </summary>
Public Class frmVisualizzaMessaggio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These are the values compared with modo. Any other value behaves like ModoMessaggio: an OK
    ''' button only and the Messaggio title.
    ''' </summary>
    Public Const ModoMessaggio As Integer = 0
    Public Const ModoErrore As Integer = 1
    Public Const ModoRichiesta As Integer = 2

    Public Sub New(ByVal msg As String, ByVal modo As Integer)
        Dim testo As New Label With {.Text = msg, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter,
                                     .Font = New Font("Tahoma", 10.0!)}
        Dim pulsanti As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 40, .FlowDirection = FlowDirection.RightToLeft}
        Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
        ' Only a question gets Annulla. Otherwise Esc is bound to OK, so closing a message or
        ' error with Esc still returns DialogResult.OK.
        If modo = ModoRichiesta Then
            Dim annulla As New Button With {.Text = "Annulla", .DialogResult = DialogResult.Cancel}
            pulsanti.Controls.Add(annulla)
            CancelButton = annulla
        Else
            CancelButton = ok
        End If
        ' Added after Annulla, so in the right-to-left flow OK sits to the left of Annulla.
        pulsanti.Controls.Add(ok)
        AcceptButton = ok
        Controls.Add(testo)
        Controls.Add(pulsanti)
        Text = If(modo = ModoErrore, My.Resources.Errore, My.Resources.Messaggio)
        If modo = ModoErrore Then testo.ForeColor = Color.DarkRed
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(420, 160)
    End Sub
End Class
