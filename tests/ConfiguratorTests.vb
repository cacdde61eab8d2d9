Imports System.Reflection
Imports System.Windows.Forms

''' <summary>The configurator's jobs, driven through its page controls as a user would.</summary>
Public Class ConfiguratorTests
    Implements IDisposable

    Private ReadOnly frm As frmDatastore
    Private ReadOnly cfg As ucProgetto
    Private ReadOnly visti As New List(Of String)
    Private ReadOnly conferma As Timer

    Public Sub New()
        fileProgramma()
        frm = MICRO_RTU_PC_CONFIGURATOR.My.MyProject.Forms.frmDatastore
        frm.Show()
        Dim uc = frm.Controls.OfType(Of ucDatastore)().Single()
        MainWindowTests.paginaAttuale(uc).Controls(0).Controls.OfType(Of Button)().First().PerformClick()
        cfg = CType(MainWindowTests.paginaAttuale(uc), ucProgetto)
        conferma = MainWindowTests.confermaMessaggi(visti)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        conferma.Dispose()
        frm.Close()
    End Sub

    Private Function stato() As Integer
        Return CInt(GetType(ucProgetto).GetField("stato", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(cfg))
    End Function

    ''' <summary>What "Carica progetto" does once its file dialog has given the file.</summary>
    Private Sub apriProgetto(ByVal filename As String)
        Dim t = GetType(ucProgetto)
        Dim prj = CType(t.GetField("prj", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(cfg), clsProgetto)
        Assert.True(prj.load(filename))
        t.GetMethod("copyFromPrj", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cfg, Nothing)
        t.GetMethod("setStato", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cfg, New Object() {CInt(ucProgetto.StatiUI.PaginaStazioni)})
    End Sub

    Private Sub scegliStazione(ByVal i As Integer)
        cfg.lvStazioni.Items(i).Selected = True
        Application.DoEvents()
    End Sub

    ''' <summary>The project opened, a station (the first unless told) edited, and Avanti pressed up to pagina.</summary>
    Private Sub modificaStazione(ByVal filename As String, ByVal pagina As ucProgetto.StatiUI, Optional ByVal stazione As Integer = 0)
        apriProgetto(filename)
        scegliStazione(stazione)
        cfg.btnStazioneEdit.PerformClick()
        While stato() <> pagina
            cfg.btnAvanti.PerformClick()
        End While
    End Sub

    <Fact>
    Public Sub ProjectAndStationAreMadeThroughThePages()
        Dim dir = nuovaCartella()
        cfg.btnNuovoPrj.PerformClick()
        cfg.txtWorkingDir.Text = dir
        cfg.txtNomeProgetto.Text = "Impianto"
        cfg.txtDescrizioneProgetto.Text = "Acquedotto"
        Dim pagine As New List(Of Integer)
        While cfg.btnAvanti.Enabled
            cfg.btnAvanti.PerformClick()
            pagine.Add(stato())
        End While
        Assert.Equal(New Integer() {2, 3, 4, 27, 5, 6}, pagine)
        cfg.cmbLocalePortaSeriale.Items.Add(LinkRTU)
        cfg.cmbLocalePortaSeriale.SelectedItem = LinkRTU
        cfg.btnSalva.PerformClick()
        Dim p As New clsProgetto
        Assert.True(p.load(IO.Path.Combine(dir, "Impianto.prjdspc")))
        Assert.Equal("Acquedotto", p.descrizione)
        Assert.Equal(LinkRTU, p.serialeLocalePortn)

        cfg.btnStazioneAggiungi.PerformClick()
        cfg.txtStazioneNome.Text = "Pozzo"
        cfg.txtStazioneCodRTU.Text = "12"
        pagine.Clear()
        While cfg.btnAvanti.Enabled
            cfg.btnAvanti.PerformClick()
            pagine.Add(stato())
        End While
        Assert.Equal(New Integer() {11, 20, 12, 13, 14, 16, 17, 23, 24, 25, 26, 15}, pagine)
        cfg.btnSalva.PerformClick()
        Assert.Empty(visti.Where(Function(m) m <> MICRO_RTU_PC_CONFIGURATOR.My.Resources.CFG_salvareStazioneQ AndAlso m <> MICRO_RTU_PC_CONFIGURATOR.My.Resources.CFG_salvareProgettoQ))
        Assert.True(p.load(p.filename))
        Assert.Equal("Pozzo", Assert.Single(p.stazioni.Cast(Of clsRTUds)()).nome)
        Assert.Equal("12", CType(CType(p.stazioni(0), clsRTUds).cfg.mCfg, clsRTUcfgPC).codRTU)

        ' A second station with the same name is refused.
        cfg.btnStazioneAggiungi.PerformClick()
        cfg.txtStazioneNome.Text = "Pozzo"
        cfg.btnSalva.PerformClick()
        Assert.Contains(MICRO_RTU_PC_CONFIGURATOR.My.Resources.CFG_nomeStazioneDuplicato, visti)
        Assert.True(p.load(p.filename))
        Assert.Equal(1, p.stazioni.Count)

        ' Edited under a new name, then removed.
        apriProgetto(p.filename)
        scegliStazione(0)
        cfg.btnStazioneEdit.PerformClick()
        cfg.txtStazioneNome.Text = "Sorgente"
        cfg.btnSalva.PerformClick()
        Assert.True(p.load(p.filename))
        Assert.Equal("Sorgente", CType(Assert.Single(p.stazioni), clsRTUds).nome)
        Assert.False(File.Exists(IO.Path.Combine(dir, "Pozzo.urtupc")))
        apriProgetto(p.filename)
        scegliStazione(0)
        cfg.btnStazioneRimuovi.PerformClick()
        Assert.Equal(0, cfg.lvStazioni.Items.Count)
    End Sub

    <Fact>
    Public Sub LocalStationJobsReachTheRtu()
        Dim p = nuovoProgetto(1)
        apriProgetto(p.filename)
        scegliStazione(0)
        cfg.btnStazioneImpostaDataOra.PerformClick()
        cfg.dataStazioneModifica.Value = New DateTime(2030, 1, 2)
        cfg.oraStazioneModifica.Value = New DateTime(2000, 1, 1, 3, 4, 5)
        cfg.btnStazioneInviaLocaleDataOra.PerformClick()
        cfg.dataStazioneModifica.Value = New DateTime(2020, 1, 1)
        cfg.btnStazioneLeggiLocaleDataOra.PerformClick()
        Assert.Equal(New DateTime(2030, 1, 2), cfg.dataStazioneModifica.Value.Date)
        cfg.btnStazioneSyncLocaleDataOra.PerformClick()
        cfg.btnIndietro.PerformClick()

        scegliStazione(0)
        cfg.btnStazioneInvia.PerformClick()
        cfg.btnStazioneInviaLocaleCFGcompleta.PerformClick()
        cfg.btnIndietro.PerformClick()
        scegliStazione(0)
        cfg.btnStazioneLeggi.PerformClick()
        cfg.btnStazioneLeggiLocaleCFGcompleta.PerformClick()
        cfg.btnIndietro.PerformClick()

        scegliStazione(0)
        cfg.btnStazioneAzzera.PerformClick()
        Assert.Contains(MICRO_RTU_PC_CONFIGURATOR.My.Resources.CFG_okAzzera, visti)

        scegliStazione(0)
        cfg.btnStazioneInviaComandi.PerformClick()
        cfg.btnStazioneInviaLocCmdFR.PerformClick()
        cfg.btnIndietro.PerformClick()

        scegliStazione(0)
        cfg.btnStazioneTest.PerformClick()
        cfg.btnStazioneTestLocale.PerformClick()
        cfg.btnStazioneTestGPavvia.PerformClick()
        Assert.Equal("1890.12", cfg.txtStazioneTestPCversFirmware.Text)
        Assert.Equal("0", cfg.txtStazioneTestPCgiorniFunz.Text)
        cfg.btnStazioneTestGPferma.PerformClick()
        Assert.Empty(visti.Where(Function(m) m <> MICRO_RTU_PC_CONFIGURATOR.My.Resources.CFG_okAzzera))

        Assert.Equal(110, registroRTU(3000))
        Assert.Equal(CInt(CType(CType(p.stazioni(0), clsRTUds).cfg.mCfg, clsRTUcfgPC).codRTU), registroRTU(1000))
    End Sub

    ''' <summary>One holding register of the stand-in RTU, read over the local link.</summary>
    Private Shared Function registroRTU(ByVal indirizzo As Integer) As Integer
        Dim s = apri(LinkRTU, 300)
        Try
            Dim m As New Controlli.clsModbus
            m.Modbus_setSerial(s)
            Return m.Read_Holding_Registers(indirizzo, 1)(0)
        Finally
            s.Serial_Close()
        End Try
    End Function

    <Fact>
    Public Sub DatastoreMailboxPageIsAProjectPage()
        Dim p = nuovoProgetto(0)
        apriProgetto(p.filename)
        cfg.btnIndietro.PerformClick()
        cfg.btnIndietro.PerformClick()
        Assert.Equal(ucProgetto.StatiUI.PaginaPOP3ds, CType(stato(), ucProgetto.StatiUI))
        cfg.txtPOP3emailAddr.Text = "datastore@example.org"
        cfg.btnSalva.PerformClick()
        Assert.Equal(New String() {MICRO_RTU_PC_CONFIGURATOR.My.Resources.CFG_salvareProgettoQ}, visti)
        Assert.True(p.load(p.filename))
        Assert.Equal("datastore@example.org", p.pop3addr)
        cfg.btnHome.PerformClick()
        Assert.Equal(ucProgetto.StatiUI.PaginaWorkDir, CType(stato(), ucProgetto.StatiUI))
    End Sub

    <Fact>
    Public Sub MailRecipientsSurviveSaveAndReload()
        Dim p = nuovoProgetto(1)
        p.pop3addr = "datastore@example.org"
        Assert.True(p.save(p.filename, "it"))
        modificaStazione(p.filename, ucProgetto.StatiUI.PaginaStazioneModemSMTP)
        cfg.chkSMTPinvio.Checked = True
        cfg.txtSMTP_to.Text = "uno@example.org;due@example.org"
        cfg.btnStazioneAddEmailDS.PerformClick()
        cfg.btnSalva.PerformClick()
        modificaStazione(p.filename, ucProgetto.StatiUI.PaginaStazioneModemSMTP)
        Assert.Equal("uno@example.org,due@example.org,datastore@example.org", cfg.txtSMTP_to.Text)
    End Sub

    <Fact>
    Public Sub EachRowActsOnTheStationItNames()
        Dim p = nuovoProgetto(0)
        Dim dir = IO.Path.GetDirectoryName(p.filename)
        p.addStazionePath(salvaStazione(dir, "Zulu", "5"))
        p.addStazionePath(salvaStazione(dir, "Alfa", "6"))
        p.addStazionePath(salvaStazione(dir, "Mike", "7"))
        Assert.True(p.save(p.filename, "it"))
        apriProgetto(p.filename)
        cfg.lvStazioni.Items.Cast(Of ListViewItem)().Single(Function(r) r.Text = "Mike").Selected = True
        Application.DoEvents()
        cfg.btnStazioneInvia.PerformClick()
        cfg.btnStazioneInviaLocaleCFGcompleta.PerformClick()
        Assert.Empty(visti)
        Assert.Equal(7, registroRTU(1000))
    End Sub

    <Fact>
    Public Sub NextStationShowsItsOwnRecordRange()
        Dim p = nuovoProgetto(2)
        clsINI.INIWrite(p.stazioniPath(1), "CONFIGURAZIONE DOWNLOAD FILE 1 PC", "RECORD INIZIALE", "20")
        clsINI.INIWrite(p.stazioniPath(1), "CONFIGURAZIONE DOWNLOAD FILE 1 PC", "RECORD FINALE", "30")
        modificaStazione(p.filename, ucProgetto.StatiUI.PaginaStazioneGenerale)
        Assert.Equal(9D, cfg.numStazionePCFile1RecStop.Value)
        modificaStazione(p.filename, ucProgetto.StatiUI.PaginaStazioneGenerale, 1)
        Assert.Equal(20D, cfg.numStazionePCFile1RecStart.Value)
        Assert.Equal(30D, cfg.numStazionePCFile1RecStop.Value)
    End Sub

    <Fact>
    Public Sub StationRenamedAsAnotherIsRefused()
        Dim p = nuovoProgetto(2)
        modificaStazione(p.filename, ucProgetto.StatiUI.PaginaStazioneGenerale)
        cfg.txtStazioneNome.Text = "ST2"
        cfg.btnSalva.PerformClick()
        Assert.Contains(MICRO_RTU_PC_CONFIGURATOR.My.Resources.CFG_nomeStazioneDuplicato, visti)
        Dim r As New clsRTUds
        Assert.True(r.load(p.stazioniPath(1)))
        Assert.Equal("2", CType(r.cfg.mCfg, clsRTUcfgPC).codRTU)
    End Sub

    ''' <summary>A key pressed on a control, handed on as the message loop hands it.</summary>
    Private Shared Sub premi(ByVal c As Control, ByVal tasto As Keys)
        Dim wndProc = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' WM_KEYDOWN, WM_CHAR (only a key that types a character) and WM_KEYUP.
        Dim messaggi = If(tasto = Keys.Return, New Integer() {&H100, &H102, &H101}, New Integer() {&H100, &H101})
        For Each msg In messaggi
            Dim m = Message.Create(c.Handle, msg, New IntPtr(tasto), IntPtr.Zero)
            If Not c.PreProcessMessage(m) Then wndProc.Invoke(c, New Object() {m})
        Next
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub ScaleChosenWithTheKeyboardIsSavedWithTheStation()
        Dim p = nuovoProgetto(1)
        modificaStazione(p.filename, ucProgetto.StatiUI.PaginaStazioneAIN1)
        cfg.cmbStazioneAIN1fs.Focus()
        premi(cfg.cmbStazioneAIN1fs, Keys.Down)
        premi(cfg.cmbStazioneAIN1fs, Keys.Return)
        Assert.Equal(1, cfg.cmbStazioneAIN1fs.SelectedIndex)
        cfg.btnSalva.PerformClick()
        Assert.DoesNotContain(MICRO_RTU_PC_CONFIGURATOR.My.Resources.CFG_erroreSalvareStazione, visti)
        modificaStazione(p.filename, ucProgetto.StatiUI.PaginaStazioneAIN1)
        Assert.Equal(1, cfg.cmbStazioneAIN1fs.SelectedIndex)
    End Sub

    <Fact>
    Public Sub RemoteDateAndSmsCommandsGoThroughTheModem()
        If File.Exists(Outbox) Then File.Delete(Outbox)
        Dim p = nuovoProgetto(1)
        apriProgetto(p.filename)
        scegliStazione(0)
        cfg.btnStazioneImpostaDataOra.PerformClick()
        cfg.btnStazioneLeggiRemotoDataOra.PerformClick()
        Assert.Empty(visti)
        cfg.btnIndietro.PerformClick()

        scegliStazione(0)
        cfg.btnStazioneInviaComandiSMS.PerformClick()
        cfg.btnStazioneInvioSMScfgAcc.PerformClick()
        cfg.btnStazioneInvioSMSsoglie.PerformClick()
        cfg.btnStazioneInvioSMSgiorno.PerformClick()
        cfg.btnStazioneInvioSMSminuto.PerformClick()
        cfg.btnStazioneInvioSMSdata.PerformClick()
        Assert.Empty(visti)
        Dim inviati = File.ReadAllLines(Outbox)
        Assert.Equal(5, inviati.Length)
        Assert.All(inviati, Sub(r) Assert.StartsWith("+393331" & vbTab, r))
    End Sub

    Private Sub esegui(ByVal metodo As String)
        GetType(ucProgetto).GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cfg, Nothing)
    End Sub

    <Fact>
    Public Sub FtpAddressIsSplitAndRebuilt()
        cfg.txtFTP_address.Text = "ftp://dati:segreta@ftp.example.org:2121/rtu/in"
        esegui("estraiDatiPercorsoFTP")
        Assert.Equal(New String() {"ftp.example.org", "dati", "segreta", "2121", "rtu/in"},
                     New String() {cfg.txtFTP_server.Text, cfg.txtFTP_user.Text, cfg.txtFTP_psw.Text, cfg.txtFTP_tcpPort.Text, cfg.txtFTP_path.Text})
        cfg.txtFTP_tcpPort.Text = "21"
        Assert.Equal("ftp://dati:segreta@ftp.example.org:21/rtu/in", cfg.txtFTP_address.Text)
        cfg.txtFTP_address.Text = "ftp.example.org/in"
        esegui("estraiDatiPercorsoFTP")
        Assert.Equal(New String() {"ftp.example.org", "", "", "", "in"},
                     New String() {cfg.txtFTP_server.Text, cfg.txtFTP_user.Text, cfg.txtFTP_psw.Text, cfg.txtFTP_tcpPort.Text, cfg.txtFTP_path.Text})
        cfg.txtFTP_user.Text = "anonimo"
        Assert.Equal("ftp://anonimo@ftp.example.org/in", cfg.txtFTP_address.Text)
    End Sub

    <Fact>
    Public Sub OperatorsFillTheirFieldsFromTheApplicationIni()
        cfg.txtGPRS_APN.Text = ""
        esegui("setPaginaStazioneModemGPRS")
        Assert.Equal(New String() {MICRO_RTU_PC_CONFIGURATOR.My.Resources.CFG_nessunOperatore, "Operatore A", "Operatore B"},
                     cfg.cmbOperatoreGPRS.Items.Cast(Of String)().ToArray())
        Assert.Equal(0, cfg.cmbOperatoreGPRS.SelectedIndex)
        Assert.Equal("", cfg.txtGPRS_APN.Text)
        cfg.cmbOperatoreGPRS.SelectedIndex = 2
        Assert.Equal(New String() {"web.operatore-b", "192.0.2.11", "192.0.2.12", "smtp.operatore-b.example"},
                     New String() {cfg.txtGPRS_APN.Text, cfg.txtGPRS_dns1.Text, cfg.txtGPRS_dns2.Text, cfg.txtSMTP_server.Text})
        cfg.cmbOperatoreGPRS.SelectedIndex = 0
        Assert.Equal("web.operatore-b", cfg.txtGPRS_APN.Text)
        esegui("setPaginaStazioneModemGPRS")
        Assert.Equal(2, cfg.cmbOperatoreGPRS.SelectedIndex)
        esegui("setPaginaStazioneModemGSM")
        cfg.cmbOperatoreTelefonico.SelectedIndex = 1
        Assert.Equal("+39", cfg.txtStazioneModemCentroServiziPrefisso.Text)
        Assert.Equal("3000000001", cfg.txtStazioneModemCentroServiziNumTel.Text)
    End Sub

    <Fact>
    Public Sub EveryPageLinksBackAndItsButtonsFollowThePageMap()
        Dim t = GetType(ucProgetto)
        Dim mappa = CType(t.GetField("MappaPagine", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(cfg), Integer(,))
        Dim setup = CType(t.GetField("PaginaSetup", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(cfg), Object(,))
        Assert.Equal([Enum].GetValues(GetType(ucProgetto.StatiUI)).Length, mappa.GetLength(0))
        For k As Integer = 0 To mappa.GetLength(0) - 1
            Assert.Equal(k, mappa(k, 0))
            Assert.Equal(k, CInt(setup(k, 0)))
            Assert.Equal(mappa(k, 1) <> -1, CBool(setup(k, 1)))
            Assert.Equal(mappa(k, 2) <> -1, CBool(setup(k, 2)))
            If mappa(k, 1) <> -1 Then Assert.Equal(k, mappa(mappa(k, 1), 2))
        Next
    End Sub
End Class
