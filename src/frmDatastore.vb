''' <summary>
''' The main window: it hosts one ucDatastore (status toolbar, pages and log pane), shows the
''' program's messages and plays the sounds its pages ask for.
''' </summary>
Public Class frmDatastore
    Inherits System.Windows.Forms.Form

    ''' <summary>The application INI, next to the exe; read by the datastore worker threads too.</summary>
    Public inifile As String
    Private WithEvents ucDS As ucDatastore
    Private WithEvents menuPrincipale As MenuStrip
    Private WithEvents mnuLog As ToolStripMenuItem

    Public Sub New()
        mFrmMain = Me
        inifile = IO.Path.Combine(Application.StartupPath, "MICRO_RTU_PC_CONFIGURATOR.ini")
        InitializeComponent()
        Dim lingua As String = New clsINI_Datastore(inifile).load_language()
        ucDS.setMainForm(Me)
        ucDS.setCult(If(lingua = "", "it", lingua))
    End Sub

    Private Sub InitializeComponent()
        ucDS = New ucDatastore()
        menuPrincipale = New MenuStrip()
        mnuLog = New ToolStripMenuItem("Log")
        mnuLog.CheckOnClick = True
        menuPrincipale.Items.Add(New ToolStripMenuItem("Visualizza", Nothing, mnuLog))
        ucDS.Dock = DockStyle.Fill
        Controls.Add(ucDS)
        Controls.Add(menuPrincipale)
        MainMenuStrip = menuPrincipale
        Text = "MICRO RTU PC CONFIGURATOR"
        ClientSize = New Size(1250, 880)
        StartPosition = FormStartPosition.CenterScreen
    End Sub

    Private Sub mnuLog_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles mnuLog.CheckedChanged
        ucDS.loggerVisibile(mnuLog.Checked)
    End Sub

    ''' <summary>Shows msg modally; True when the user confirms it.</summary>
    Public Function mostraMsg(ByVal msg As String, ByVal modo As Integer) As Boolean
        Using f As New frmVisualizzaMessaggio(msg, modo)
            Return f.ShowDialog(Me) = DialogResult.OK
        End Using
    End Function

    Public Sub addLog(ByVal msg As String)
        ucDS.addLog(msg)
    End Sub

    Public Sub addLog(ByVal ts As DateTime, ByVal msg As String)
        ucDS.addLog(ts, msg)
    End Sub

    Private Sub ucDS_Suona() Handles ucDS.Suona
        suona(ucDS.fileDaSuonare())
    End Sub

    Private Sub ucDS_SuonaDS() Handles ucDS.SuonaDS
        suona(ucDS.fileDaSuonareDS())
    End Sub

    ''' <summary>Plays a wave file; a missing file or sound device is only logged.</summary>
    Private Sub suona(ByVal file As String)
        Try
            If String.IsNullOrEmpty(file) OrElse Not IO.File.Exists(file) Then Return
            Dim p As New System.Media.SoundPlayer(file)
            p.Play()
        Catch ex As Exception
            mLog.addLog(ex.Message)
        End Try
    End Sub
End Class
