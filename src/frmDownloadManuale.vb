''' <summary>
''' Asks how to download the chosen station by hand: over the local serial cable or remotely with
''' a GSM call, and whether the modem's SMS are read afterwards. Centred over the main window.
''' </summary>
Public Class frmDownloadManuale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' rbLocale starts checked, so a choice is made even if the user touches nothing. The two radio
    ''' buttons share the scelte panel, so checking one unchecks the other.
    ''' </summary>
    Friend ReadOnly rbLocale As New RadioButton With {.Text = "Locale (cavo seriale)", .Checked = True, .AutoSize = True}
    Friend ReadOnly rbRemoto As New RadioButton With {.Text = "Remoto (chiamata GSM)", .AutoSize = True}
    Friend ReadOnly chkSMS As New CheckBox With {.Text = "Leggi anche gli SMS", .AutoSize = True}

    Public Sub New(ByVal prj As clsProgetto, ByVal location As Point, ByVal size As Size)
        Text = "Download manuale - " & IO.Path.GetFileNameWithoutExtension(prj.filename)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        ClientSize = New Size(320, 150)
        StartPosition = FormStartPosition.Manual
        ' Centres the dialog over the rectangle given by location and size, using the outer Width
        ' and Height that follow from ClientSize. For example, size 1250 wide and a Width of 336
        ' put the left edge at location.X + 457, using integer division.
        Me.Location = New Point(location.X + (size.Width - Width) \ 2, location.Y + (size.Height - Height) \ 2)
        Dim scelte As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .Padding = New Padding(10)}
        scelte.Controls.AddRange(New Control() {rbLocale, rbRemoto, chkSMS})
        ' A right-to-left flow puts the first control added, Annulla, at the right edge and OK to
        ' its left.
        Dim pulsanti As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 40, .FlowDirection = FlowDirection.RightToLeft}
        Dim annulla As New Button With {.Text = "Annulla", .DialogResult = DialogResult.Cancel}
        Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
        pulsanti.Controls.AddRange(New Control() {annulla, ok})
        ' Enter chooses OK and Esc chooses Annulla. The caller reads downloadRemoto and letturaSMS
        ' after ShowDialog; downloadRemoto False means the local cable.
        AcceptButton = ok
        CancelButton = annulla
        Controls.Add(scelte)
        Controls.Add(pulsanti)
    End Sub

    Public ReadOnly Property downloadRemoto As Boolean
        Get
            Return rbRemoto.Checked
        End Get
    End Property

    Public ReadOnly Property letturaSMS As Boolean
        Get
            Return chkSMS.Checked
        End Get
    End Property
End Class
