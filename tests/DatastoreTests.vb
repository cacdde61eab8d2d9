Imports System.Windows.Forms

''' <summary>The datastore's jobs as its page starts them.</summary>
Public Class DatastoreTests
    Implements IDisposable

    Private ReadOnly frm As frmDatastore
    Private ReadOnly uc As ucDatastore
    Private ReadOnly ds As ucDSdownload

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with the form shown afresh
    ''' and the download page open. Dispose closes the form again.
    ''' </summary>
    Public Sub New()
        fileProgramma()
        frm = MICRO_RTU_PC_CONFIGURATOR.My.MyProject.Forms.frmDatastore
        frm.Show()
        uc = frm.Controls.OfType(Of ucDatastore)().Single()
        ' The second button of the start page opens ucDSdownload, which is then taken as the
        ' current page.
        MainWindowTests.paginaAttuale(uc).Controls(0).Controls.OfType(Of Button)().ElementAt(1).PerformClick()
        ds = CType(MainWindowTests.paginaAttuale(uc), ucDSdownload)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frm.Close()
    End Sub

    Private Sub seleziona(ByVal p As clsProgetto)
        ' The selection is saved to the program's ini file, and init reloads the page from it, so
        ' the jobs started below work on p.
        Call New clsINI_Datastore(mFrmMain.inifile).save_progetto_selezionato(p.filename)
        ds.init()
    End Sub

    Private Sub attendi(ByVal th As clsDSth)
        ' Polls for up to 90 seconds while the form keeps processing its message queue, so the
        ' job's updates to the page are handled. The last DoEvents handles any left before the
        ' assert.
        Dim fine = DateTime.Now.AddSeconds(90)
        While Not th.isFermo() AndAlso DateTime.Now < fine
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Application.DoEvents()
        Assert.True(th.isFermo())
    End Sub

    <Fact>
    Public Sub RemoteDownloadFillsTheDatabase()
        Dim p = nuovoProgetto(1)
        seleziona(p)
        Dim th As New clsDSth(ds, 0, False)
        th.startRemoto()
        attendi(th)
        Assert.Equal(MICRO_RTU_PC_CONFIGURATOR.My.Resources.DS_Ok, ds.lvStazioni.Items(0).SubItems(1).Text)
        Assert.Equal(10, conta(p, "PC_MINUTI"))
        Assert.Equal(4, conta(p, "PC_GIORNI", "FONTE = 'DATI'"))
        Assert.Equal(32, conta(p, "PC_CAMPIONI"))
        Assert.Equal(MICRO_RTU_PC_CONFIGURATOR.My.Resources.DS_noAvvertimenti, uc.ToolStripAvvertimenti.Text)
    End Sub

    <Fact>
    Public Sub FailedDownloadMarksTheStationAndRaisesAWarning()
        Dim p = nuovoProgetto(1)
        ' A port that does not exist makes the download fail. The project is saved again because
        ' seleziona passes only its file name.
        p.modemPortn = "/dev/ttyNONE99"
        Assert.True(p.save(p.filename, "it"))
        seleziona(p)
        Dim th As New clsDSth(ds, 0, False)
        th.startRemoto()
        attendi(th)
        Assert.Equal(MICRO_RTU_PC_CONFIGURATOR.My.Resources.DS_Errore, ds.lvStazioni.Items(0).SubItems(1).Text)
        Assert.Equal(MICRO_RTU_PC_CONFIGURATOR.My.Resources.DS_Avvertimenti, uc.ToolStripAvvertimenti.Text)
        Assert.Equal(0, conta(p, "PC_MINUTI"))
        ' The reset button clears the pending warning shown in the status strip.
        ds.btnAzzeraSegnalazioniPendenti.PerformClick()
        Assert.Equal(MICRO_RTU_PC_CONFIGURATOR.My.Resources.DS_noAvvertimenti, uc.ToolStripAvvertimenti.Text)
    End Sub

    <Fact>
    Public Sub SmsJobStoresGoodMessagesAndKeepsTheOthers()
        Dim p = nuovoProgetto(1)
        seleziona(p)
        ' Two blocks of twelve values are expected to give two day rows of type 42. The plain text
        ' line becomes an unhandled SMS.
        Dim giorno = "000001" & "42" & "151226" & "3" & "3" & DataLayerTests.blocco(2000) & DataLayerTests.blocco(1000)
        File.WriteAllLines(Inbox, New String() {giorno, "testo qualsiasi"})
        Dim th As New clsDSth(ds)
        th.startGestioneSMS()
        attendi(th)
        Assert.Equal(MICRO_RTU_PC_CONFIGURATOR.My.Resources.DS_Ok, ds.txtDsStatoSMS.Text)
        Assert.Equal(2, conta(p, "PC_GIORNI", "FONTE = 'SMS' AND TIPO = 42"))
        Assert.Equal(1, conta(p, "SMS_NON_GESTITI", "MESSAGGIO = 'testo qualsiasi'"))
        ' The job empties the inbox, though blank lines may remain.
        Assert.Empty(File.ReadAllLines(Inbox).Where(Function(r) r <> ""))
    End Sub

    <Fact>
    Public Sub ManualSmsReadLeavesARunningOneAlone()
        Dim p = nuovoProgetto(1)
        seleziona(p)
        ' thDS is private, so reflection reads the job the button started.
        Dim campo = GetType(ucDSdownload).GetField("thDS", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ds.btnAvviaManSMS.PerformClick()
        Dim th = CType(campo.GetValue(ds), clsDSth)
        ' A second click while the job still runs must leave the same job in place.
        ds.btnAvviaManSMS.PerformClick()
        Assert.Same(th, campo.GetValue(ds))
        attendi(th)
    End Sub

    <Fact>
    Public Sub AutomaticStartWithoutItsProjectStaysStopped()
        Dim p = nuovoProgetto(1)
        seleziona(p)
        ' Deleting the file after selection leaves a selected project that cannot be loaded.
        File.Delete(p.filename)
        ds.btnAvviaAut.PerformClick()
        ' Start stays enabled and Stop disabled, as when nothing runs.
        Assert.True(ds.btnAvviaAut.Enabled)
        Assert.False(ds.btnFerma.Enabled)
        Assert.StartsWith(MICRO_RTU_PC_CONFIGURATOR.My.Resources.Errore, ds.txtDsStato.Text)
    End Sub

    <Fact>
    Public Sub SchedulerPicksAStationOnlyInItsWindowAndOnce()
        Dim p = nuovoProgetto(2)
        Dim ora = DateTime.Now
        ' Station 0 is due 30 minutes from now and station 1 was due a minute ago, so only station
        ' 1 is in its window.
        CType(CType(p.stazioni(0), clsRTUds).cfg.mCfg, clsRTUcfgPC).oraAcc = ora.AddMinutes(30)
        CType(CType(p.stazioni(1), clsRTUds).cfg.mCfg, clsRTUcfgPC).oraAcc = ora.AddMinutes(-1)
        ' Windows are not scheduled across midnight.
        If ora.TimeOfDay > New TimeSpan(23, 28, 0) OrElse ora.TimeOfDay < New TimeSpan(0, 2, 0) Then Return
        ' The bounds match the offsets: after 23:28 the time 30 minutes ahead lands at or near
        ' midnight, and before 00:02 the time one minute back does.
        Dim s As New clsSchedulerDS(p)
        Assert.True(s.init())
        Dim ind As Integer = -9
        Assert.True(s.prossimaStazione(ind))
        Assert.Equal(1, ind)
        ' Asked again, the scheduler does not pick station 1 a second time, and station 0 is still
        ' outside its window.
        Assert.False(s.prossimaStazione(ind))
        Assert.Equal(0, ind)
        Assert.False(s.prossimaStazione(ind))
    End Sub
End Class
