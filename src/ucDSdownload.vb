''' <summary>
''' Runs downloads from the stations of a chosen project file, with one row per station in
''' lvStazioni, and keeps in stato whether the process has no project, is stopped, follows the
''' scheduler or runs one manual download. The project path comes from a file dialog or from the INI
''' store in init, and is saved back there. Each time rows, the sound file or a run are needed, it
''' is reloaded through clsProgetto. The work itself runs in a clsDSth worker, which reports back
''' through the *Thread methods; these use Invoke to reach the UI thread. TimerSec shows the clock
''' and, in automatic mode, starts scheduled stations and a once-per-minute SMS read while no worker
''' is busy; Timer1 watches manual runs, and host forms follow progress through the public events.
''' </summary>
Public Class ucDSdownload


    Public cult As String
    ''' <summary>
    ''' Used by addLogDs to forward log lines and by btnAvviaMan_Click to place the manual dialog
    ''' over the main window; the log calls do nothing while it is Nothing.
    ''' </summary>
    Public frmMain As frmDatastore

    Public Sub setCult(ByVal c As String)
        cult = c
    End Sub

    Public Sub setMainForm(ByRef c As frmDatastore)
        frmMain = c
    End Sub

    Private logAtt As New Controlli.clsLog(100)
    Private logSegnalazioniPendenti As New Controlli.clsLog(100)

    ''' <summary>
    ''' Set True by any error report (setStatoSMS, setStatoDs, setStazioneStato with ErroreDownload)
    ''' and cleared only by the reset button, so setAvviato can keep that button enabled across
    ''' start and stop.
    ''' </summary>
    Private newlogsSegnalazioniPendenti As Boolean
    ''' <summary>
    ''' Most recently started worker, replaced on every start; while Nothing, the busy checks in
    ''' TimerSec_Tick and btnAvviaManSMS_Click treat the process as idle.
    ''' </summary>
    Private thDS As clsDSth

    Private progettoSelezionato As String

    ''' <summary>
    ''' Only avviaAutomatico assigns this field; every other method loads its own local clsProgetto
    ''' from progettoSelezionato.
    ''' </summary>
    Private prj As clsProgetto

    Private stato As Integer

    ''' <summary>
    ''' Built by avviaAutomatico from the loaded project and queried by TimerSec_Tick only while
    ''' stato is AvvioAutomatico.
    ''' </summary>
    Private sched As clsSchedulerDS

    ''' <summary>
    ''' Minute of the last automatic SMS read, compared with the clock so that at most one read
    ''' starts per minute change.
    ''' </summary>
    Private lastMinuto As Integer

    Private Enum statoDSdwn
        NessunProgetto = 0 'NON E' STATO SELEZIONATO NESSUN PROGETTO. IL BOTTONE PUO' ESSERE SOLO PREMUTO PER CAMBIARE DA "FERMO" A "SELEZIONA PROGETTO"
        Fermo = 1 ' IL PROGRAMMA DI DOWNLOAD E' STATO AVVIATO. SI PUO' SCEGLIERE SE AVVIARE IN "AUTOMATICO" OPPURE IN "MANUALE" OPPURE "SELEZIONA IL PROGETTO DA CARICARE"
        AvvioAutomatico = 2 'IL PROGRAMMA DI DOWNLOAD E' STATO AVVIATO IN MODO AUTOMATICO. VIENE FATTO IL DOWNLOAD SECONDO LO SCHEDULER
        AvvioManuale = 3
    End Enum

    Private Sub ucDSdownload_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

    Public Event Esci()
    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        RaiseEvent Esci()
    End Sub

    ''' <summary>
    ''' Sets the buttons for running (b True) or stopped (b False), saves the flag to the INI file
    ''' and raises Avviato or Fermo. While stopped, manual start is enabled only if a station row is
    ''' selected, because btnAvviaMan_Click reads SelectedIndices(0).
    ''' </summary>
    Private Sub setAvviato(ByVal b As Boolean)
        btnAvviaAut.Enabled = Not b
        ' Keeps the reset button tied to pending reports, independent of b.
        If newlogsSegnalazioniPendenti Then
            btnAzzeraSegnalazioniPendenti.Enabled = True
        Else
            btnAzzeraSegnalazioniPendenti.Enabled = False
        End If
        If b Then
            btnAvviaMan.Enabled = False
        Else
            If lvStazioni.SelectedIndices.Count > 0 Then
                btnAvviaMan.Enabled = Not b
            Else
                btnAvviaMan.Enabled = b
            End If
        End If
        btnFerma.Enabled = b
        btnSelPrj.Enabled = Not b
        If b Then
            Dim sv As New clsINI_Datastore(modGlobal.mFrmMain.inifile)
            sv.save_Avviato(True)
            RaiseEvent Avviato()
        Else
            Dim sv As New clsINI_Datastore(modGlobal.mFrmMain.inifile)
            sv.save_Avviato(False)
            RaiseEvent Fermo()
        End If

    End Sub

    ''' <summary>
    ''' Used when no project is chosen: only project selection stays enabled, and hosts are told the
    ''' project changed.
    ''' </summary>
    Private Sub setNOprogetto()
        btnAvviaAut.Enabled = False
        btnAvviaMan.Enabled = False
        btnFerma.Enabled = False
        btnSelPrj.Enabled = True

        btnSMSnonGestiti.Enabled = False

        RaiseEvent CambioProgetto()
    End Sub

    ''' <summary>
    ''' A confirmed choice is saved as the current project, stops the process and rebuilds the
    ''' station rows from the new file. A cancelled dialog leaves everything as it was.
    ''' </summary>
    Private Sub btnSelPrj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelPrj.Click
        Dim fopen As New OpenFileDialog
        fopen.CheckFileExists = True
        fopen.Filter = "MICRO_RTU_PC_CONFIGURATOR (*.prjdspc)|*.prjdspc"
        fopen.Multiselect = False
        fopen.Title = My.Resources.CFG_caricaProgetto
        If fopen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            progettoSelezionato = fopen.FileName
            Dim sv As New clsINI_Datastore(modGlobal.mFrmMain.inifile)
            sv.save_progetto_selezionato(progettoSelezionato)
            stato = statoDSdwn.Fermo
            setAvviato(False)
            inserireStazioni()
            btnSMSnonGestiti.Enabled = True
            RaiseEvent CambioProgetto()
        End If

    End Sub

    ''' <summary>
    ''' Builds "name - description" from the file name without extension and the project's
    ''' descrizione, so "C:\p\plant.prjdspc" with description "North" gives "plant - North"; returns
    ''' "" when the file fails to load.
    ''' </summary>
    Public Function getProgettoSelezionato() As String
        Dim str As String = System.IO.Path.GetFileNameWithoutExtension(progettoSelezionato)
        Dim prj As New clsProgetto
        If prj.load(progettoSelezionato) Then
            str = str & " - " & prj.descrizione
            Return str
        End If
        Return ""
    End Function

    Public Event AzzeraSegnalazioniPendenti()
    ''' <summary>
    ''' Only clears the pending flag and disables the button; the rows and status boxes keep their
    ''' colours.
    ''' </summary>
    Private Sub btnAzzeraSegnalazioniPendenti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAzzeraSegnalazioniPendenti.Click
        newlogsSegnalazioniPendenti = False
        btnAzzeraSegnalazioniPendenti.Enabled = False
        RaiseEvent AzzeraSegnalazioniPendenti()
    End Sub
    '
    '   DISEGNA
    '
    Private Sub disegna()

        If pnlBack.Parent IsNot Nothing Then
            Dim w, h As Integer
            w = pnlBack.Parent.Size.Width - pnlBack.Size.Width
            ' "/" yields a Double that is stored back in an Integer, so an odd difference is
            ' rounded rather than truncated.
            w = w / 2
            If w < 0 Then w = 0
            h = pnlBack.Parent.Size.Height - pnlBack.Size.Height
            h = h / 2
            If h < 0 Then h = 0
            pnlBack.Location = New Point(w, h)
        End If

    End Sub

    Private Sub ucDSdownload_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout
        disegna()
    End Sub

    Private Sub ucDSdownload_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        disegna()
    End Sub

    ''' <summary>
    ''' The project is reloaded so the dialog sees the current file. The dialog's answer chooses a
    ''' remote or local run and whether SMS are read, and it acts on the first selected station.
    ''' </summary>
    Private Sub btnAvviaMan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAvviaMan.Click
        Dim prj As New clsProgetto
        If prj.load(progettoSelezionato) Then
            Dim dlog As New frmDownloadManuale(prj, frmMain.Location, frmMain.Size)
            If dlog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If dlog.downloadRemoto Then
                    avviaManualeRemoto(lvStazioni.SelectedIndices(0), dlog.letturaSMS)
                Else
                    avviaManualeLocale(lvStazioni.SelectedIndices(0), dlog.letturaSMS)
                End If
            End If
            dlog.Dispose()
        End If

    End Sub

    Private Sub btnAvviaAut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAvviaAut.Click
        avviaAutomatico()
    End Sub

    ''' <summary>
    ''' Buttons are switched and the flag is saved before the project loads; the fallback below
    ''' reverts both if loading or scheduler start fails.
    ''' </summary>
    Private Sub avviaAutomatico()

        ' AvvioAutomatico makes TimerSec_Tick query the scheduler every second.
        stato = statoDSdwn.AvvioAutomatico
        setAvviato(True)

        prj = New clsProgetto
        If prj.load(progettoSelezionato) Then
            sched = New clsSchedulerDS(prj)
            ' A False from init means the scheduler could not start, and the error path below is
            ' taken.
            If sched.init Then
                Exit Sub
            End If
        End If
        ' The project did not load or the scheduler did not start, so nothing is scheduled.
        stato = statoDSdwn.Fermo
        setAvviato(False)
        setStatoDs(True, My.Resources.CFG_erroreCaricaProgetto)

    End Sub

    Private Sub avviaManuale(ByVal ind As Integer, ByVal lettSMS As Boolean)
        setAvviato(True)
        thDS = New clsDSth(Me, ind, lettSMS)
        thDS.startManuale()
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Timer1 is started after the worker so its tick can poll isFermo and restore the stopped
    ''' buttons.
    ''' </summary>
    Private Sub avviaManualeLocale(ByVal ind As Integer, ByVal lettSMS As Boolean)
        ' TimerSec_Tick schedules nothing in this state.
        stato = statoDSdwn.AvvioManuale
        setAvviato(True)
        thDS = New clsDSth(Me, ind, lettSMS)
        thDS.startLocale()
        Timer1.Start()
    End Sub

    Private Sub avviaManualeRemoto(ByVal ind As Integer, ByVal lettSMS As Boolean)
        stato = statoDSdwn.AvvioManuale
        setAvviato(True)
        thDS = New clsDSth(Me, ind, lettSMS)
        thDS.startRemoto()
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Unlike the manual variants, this sets no state, buttons or Timer1; TimerSec_Tick itself
    ''' waits for isFermo before scheduling more.
    ''' </summary>
    Private Sub avviaAutomaticoRemoto(ByVal ind As Integer)
        thDS = New clsDSth(Me, ind, False)
        thDS.startRemoto()
    End Sub

    ''' <summary>
    ''' Starts a worker for SMS handling only, with no station index.
    ''' </summary>
    Private Sub avviaAutomaticoLetturaSMS()
        thDS = New clsDSth(Me)
        thDS.startGestioneSMS()
    End Sub

    Public Sub New()
        MyBase.New()

        ' Aggiungere qualsiasi codice di inizializzazione dopo la chiamata a InitializeComponent().
        InitializeComponent()
        ' The clock ticks from construction on. stato is NessunProgetto until a project is chosen, so nothing
        ' is scheduled before that.
        TimerSec.Start()

    End Sub

    ''' <summary>
    ''' Restores the saved project. Without one, the list is emptied and only project selection is
    ''' offered. Otherwise the rows are rebuilt in the stopped state with both status boxes reset to
    ''' OK. In both cases hosts are told to clear pending reports and refresh the project.
    ''' </summary>
    Public Sub init()

        Dim sv As New clsINI_Datastore(modGlobal.mFrmMain.inifile)
        progettoSelezionato = sv.load_progetto_selezionato
        If progettoSelezionato = "" Then
            stato = statoDSdwn.NessunProgetto
            setNOprogetto()
            lvStazioni.Items.Clear()
            setStatoDs(False, "")
        Else
            stato = statoDSdwn.Fermo
            setAvviato(False)
            inserireStazioni()
            setStatoSMS(False)
            setStatoDs(False, "")
        End If
        RaiseEvent AzzeraSegnalazioniPendenti()
        RaiseEvent CambioProgetto()
    End Sub

    Private Delegate Sub setStatoSMSDelegate(ByVal b As Boolean)
    ''' <summary>
    ''' Called from the worker; Invoke blocks the worker until setStatoSMS has run on the UI thread.
    ''' </summary>
    Public Sub setStatoSMSThread(ByVal b As Boolean)
        If Me.InvokeRequired Then
            Dim d As New setStatoSMSDelegate(AddressOf setStatoSMS)
            Me.Invoke(d, New Object() {b})
        Else
            setStatoSMS(b)
        End If
    End Sub

    ''' <summary>
    ''' b True marks the SMS status as an error and raises a pending report; False only resets the
    ''' box to OK and leaves pending reports in place.
    ''' </summary>
    Private Sub setStatoSMS(ByVal b As Boolean)
        If b Then
            txtDsStatoSMS.Text = My.Resources.Errore
            txtDsStatoSMS.BackColor = Color.Red
            newlogsSegnalazioniPendenti = True
            btnAzzeraSegnalazioniPendenti.Enabled = True
            RaiseEvent NuoveSegnalazioniPendenti()
        Else
            txtDsStatoSMS.Text = My.Resources.DS_Ok
            txtDsStatoSMS.BackColor = Color.LightGreen
        End If
    End Sub

    Private Delegate Sub setStatoDsDelegate(ByVal b As Boolean, ByVal msg As String)

    Public Sub setStatoDsThread(ByVal b As Boolean, ByVal msg As String)
        If Me.InvokeRequired Then
            Dim d As New setStatoDsDelegate(AddressOf setStatoDs)
            Me.Invoke(d, New Object() {b, msg})
        Else
            setStatoDs(b, msg)
        End If
    End Sub

    ''' <summary>
    ''' Same scheme as setStatoSMS for the download status box, with msg appended to the error text.
    ''' </summary>
    Private Sub setStatoDs(ByVal b As Boolean, ByVal msg As String)

        If b Then
            txtDsStato.Text = My.Resources.Errore & " : " & msg
            txtDsStato.BackColor = Color.Red
            newlogsSegnalazioniPendenti = True
            btnAzzeraSegnalazioniPendenti.Enabled = True
            RaiseEvent NuoveSegnalazioniPendenti()
        Else
            txtDsStato.Text = My.Resources.DS_Ok
            txtDsStato.BackColor = Color.LightGreen
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds one row per project station, in project order, so a row index equals a station
    ''' index in clsDSth calls. Sub-item 1 holds enabled or disabled, sub-item 2 the acquisition
    ''' time as HH:mm, and sub-item 3 the last message. If the project fails to load, the list stays
    ''' empty.
    ''' </summary>
    Private Sub inserireStazioni()
        lvStazioni.Items.Clear()
        Dim prj As New clsProgetto
        If prj.load(progettoSelezionato) Then
            For i As Integer = 0 To prj.stazioni.Count - 1
                Dim RTU As clsRTUds = prj.stazioni.Item(i)
                Dim pv As String = ""
                Dim cfg As clsRTUcfgPC = RTU.cfg.mCfg
                pv = Format(cfg.oraAcc, "HH:mm")

                Dim lvi As New ListViewItem
                Dim lvs As ListViewItem.ListViewSubItem

                lvi.Text = RTU.nome
                ' Needed so each sub-item's own BackColor is drawn.
                lvi.UseItemStyleForSubItems = False
                lvs = New ListViewItem.ListViewSubItem(lvi, My.Resources.DS_Ok)
                If RTU.abilitatoDownload Then
                    lvs.Text = My.Resources.DS_Abilitato
                    lvs.BackColor = Color.LightGreen
                Else
                    lvs.Text = My.Resources.DS_Disabilitato
                    lvs.BackColor = Color.LightGray
                End If

                Dim lvs1 As New ListViewItem.ListViewSubItem(lvi, pv)
                Dim lvs2 As New ListViewItem.ListViewSubItem(lvi, "")
                lvs2.BackColor = Color.LightGreen


                lvi.SubItems.Add(lvs)
                lvi.SubItems.Add(lvs1)
                lvi.SubItems.Add(lvs2)
                lvStazioni.Items.Add(lvi)
            Next
        End If
    End Sub

    Public Enum statoDSstazione
        Abilitata = 0
        NonAbilitata = 1
        OkDownload = 2
        ErroreDownload = 3
    End Enum

    Private Delegate Sub setStazioneStatoDelegate(ByVal ind As Integer, ByVal st As statoDSstazione, ByVal msg As String)

    Public Sub setStazioneStatoThread(ByVal ind As Integer, ByVal st As statoDSstazione, ByVal msg As String)
        If Me.InvokeRequired Then
            Dim d As New setStazioneStatoDelegate(AddressOf setStazioneStato)
            Me.Invoke(d, New Object() {ind, st, msg})
        Else
            setStazioneStato(ind, st, msg)
        End If
    End Sub

    ''' <summary>
    ''' ind must be a valid row index, since the list is indexed directly. Only ErroreDownload
    ''' raises a pending report; the other states only recolour columns 1 and 3.
    ''' </summary>
    Private Sub setStazioneStato(ByVal ind As Integer, ByVal st As statoDSstazione, ByVal msg As String)

        If st = statoDSstazione.Abilitata Then
            lvStazioni.Items(ind).SubItems(1).Text = My.Resources.DS_Abilitato
            lvStazioni.Items(ind).SubItems(1).BackColor = Color.LightGray
            lvStazioni.Items(ind).SubItems(3).Text = ""
            lvStazioni.Items(ind).SubItems(3).BackColor = Color.White

        ElseIf st = statoDSstazione.ErroreDownload Then
            lvStazioni.Items(ind).SubItems(1).Text = My.Resources.DS_Errore
            lvStazioni.Items(ind).SubItems(1).BackColor = Color.Red
            lvStazioni.Items(ind).SubItems(3).Text = msg
            lvStazioni.Items(ind).SubItems(3).BackColor = Color.Red
            newlogsSegnalazioniPendenti = True
            btnAzzeraSegnalazioniPendenti.Enabled = True
            RaiseEvent NuoveSegnalazioniPendenti()
        ElseIf st = statoDSstazione.NonAbilitata Then
            lvStazioni.Items(ind).SubItems(1).Text = My.Resources.DS_Disabilitato
            lvStazioni.Items(ind).SubItems(1).BackColor = Color.DarkGray
            lvStazioni.Items(ind).SubItems(3).Text = ""
            lvStazioni.Items(ind).SubItems(3).BackColor = Color.DarkGray
        ElseIf st = statoDSstazione.OkDownload Then
            lvStazioni.Items(ind).SubItems(1).Text = My.Resources.DS_Ok
            lvStazioni.Items(ind).SubItems(1).BackColor = Color.LightGreen
            lvStazioni.Items(ind).SubItems(3).Text = msg
            lvStazioni.Items(ind).SubItems(3).BackColor = Color.LightGreen
        End If

    End Sub

    ''' <summary>
    ''' Polls a manual run; Timer1 stops itself once the worker reports stopped, and the stopped
    ''' buttons come back.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If thDS.isFermo Then
            Timer1.Stop()
            setAvviato(False)
        End If

    End Sub

    ''' <summary>
    ''' The clock is always updated. If a worker is still running, nothing else happens on this
    ''' tick.
    ''' </summary>
    Private Sub TimerSec_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSec.Tick
        Dim nw As DateTime = Now
        txtDsDataOra.Text = Format(nw, "dd/MM/yyyy HH:mm:ss")

        If thDS IsNot Nothing Then
            If Not thDS.isFermo Then
                Exit Sub
            End If
        End If

        If stato = statoDSdwn.AvvioAutomatico Then
            Dim idx As Integer
            ' A True result starts a remote download of the returned station. Otherwise an idx
            ' other than -1 makes that station's time cell alternate between LightBlue and White
            ' on each tick, so it blinks until its turn.
            If sched.prossimaStazione(idx) Then
                ' qui deve avviare stazione singola
                avviaAutomaticoRemoto(idx)
            Else
                If idx <> -1 Then
                    If lvStazioni.Items(idx).SubItems(2).BackColor = Color.LightBlue Then
                        lvStazioni.Items(idx).SubItems(2).BackColor = Color.White
                    Else
                        lvStazioni.Items(idx).SubItems(2).BackColor = Color.LightBlue
                    End If
                End If
            End If
            ' Checked again because a station may have been started just above, and the SMS read
            ' must wait for it to finish.
            If thDS IsNot Nothing Then
                If Not thDS.isFermo Then
                    Exit Sub
                End If
            End If
            ' lastMinuto changes only when a read actually starts. If the minute turns while a
            ' worker is busy, the read still happens on the first idle tick within that minute.
            If lastMinuto <> nw.Minute Then
                lastMinuto = nw.Minute
                avviaAutomaticoLetturaSMS()
            End If
        End If

    End Sub

    Private Sub lvStazioni_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvStazioni.SelectedIndexChanged
        If lvStazioni.SelectedIndices.Count > 0 Then
            btnAvviaMan.Enabled = True
        Else
            btnAvviaMan.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Log lines from the worker reach frmMain on the UI thread through this overload and its
    ''' timestamped twin below.
    ''' </summary>
    Public Sub addLogDsThread(ByVal msg As String)
        If Me.InvokeRequired Then
            Dim d As New addLogDsDelegate(AddressOf addLogDs)
            Me.Invoke(d, New Object() {msg})
        Else
            addLogDs(msg)
        End If
    End Sub

    Private Delegate Sub addLogDsDelegate(ByVal msg As String)
    Private Delegate Sub addLogDsDelegate2(ByVal ts As DateTime, ByVal msg As String)
    Public Sub addLogDsThread(ByVal ts As DateTime, ByVal msg As String)
        If Me.InvokeRequired Then
            Dim d As New addLogDsDelegate2(AddressOf addLogDs)
            Me.Invoke(d, New Object() {ts, msg})
        Else
            addLogDs(ts, msg)
        End If
    End Sub

    Private Sub addLogDs(ByVal msg As String)
        If frmMain IsNot Nothing Then frmMain.addLog(msg)
    End Sub

    Private Sub addLogDs(ByVal ts As DateTime, ByVal msg As String)
        If frmMain IsNot Nothing Then frmMain.addLog(ts, msg)
    End Sub

    ''' <summary>
    ''' Raises Suona on the UI thread so handlers can play the SMS sound.
    ''' </summary>
    Public Sub suonoSMSThread()
        If Me.InvokeRequired Then
            Dim d As New suonoSMSDelegate(AddressOf suonoSMS)
            Me.Invoke(d)
        Else
            suonoSMS()
        End If
    End Sub
    Private Delegate Sub suonoSMSDelegate()
    Public Event Suona()
    Private Sub suonoSMS()
        RaiseEvent Suona()
    End Sub

    ''' <summary>
    ''' Returns the project's soundSMS, or "" if the project fails to load.
    ''' </summary>
    Public Function getFileSuonoSMS() As String
        Dim pr As New clsProgetto
        If pr.load(progettoSelezionato) Then
            Return pr.soundSMS
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Asks the worker to stop without waiting for it. The state and buttons turn to stopped at
    ''' once, and every time cell returns to White so no blinking is left.
    ''' </summary>
    Private Sub btnFerma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFerma.Click
        If thDS IsNot Nothing Then
            thDS.ferma()
        End If
        stato = statoDSdwn.Fermo
        setAvviato(False)
        For i As Integer = 0 To lvStazioni.Items.Count - 1
            lvStazioni.Items(i).SubItems(2).BackColor = Color.White
        Next
    End Sub


    Public Event Avviato()
    Public Event Fermo()
    Public Event NuoveSegnalazioniPendenti()
    Public Event CambioProgetto()

    ''' <summary>
    ''' The log window is opened modally for the current project path and disposed once it closes.
    ''' </summary>
    Private Sub btnSMSnonGestiti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSMSnonGestiti.Click
        Dim log As New frmSMSnonGestiti(progettoSelezionato)
        log.ShowDialog()
        log.Dispose()

    End Sub

    ''' <summary>
    ''' This starts an SMS read without changing button state or starting Timer1. TimerSec_Tick's
    ''' busy check keeps scheduled work out while it runs, and the same check here leaves a
    ''' running worker alone.
    ''' </summary>
    Private Sub btnAvviaManSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAvviaManSMS.Click
        If thDS IsNot Nothing AndAlso Not thDS.isFermo Then Exit Sub
        Dim pr As New clsProgetto
        If pr.load(progettoSelezionato) Then
            avviaAutomaticoLetturaSMS()
        End If

    End Sub
End Class
