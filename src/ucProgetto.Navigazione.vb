' Partial class of a user control that walks the user through pages for building a project of
' remote stations and configuring each station. Navigation buttons and setStato move between
' pages, and each setPagina routine prepares its page's controls when that page is shown.
' copyFromStaz fills the station editor from a station object; ValueChanged handlers then keep
' record ranges and analog thresholds consistent while the user edits. Handlers that pick files or
' folders set changePrj to mark the project as modified, and the shared objects prj, stato and the
' two serial-port polling timers carry state between pages.
Partial Public Class ucProgetto
    Inherits UserControl

    ''' <summary>
    ''' Fills every station-editor control from rtu and its cfg.mCfg block, so the editor shows that
    ''' station before setStato opens the edit page. It also writes rtu.tipo into mcfg.tipo, which
    ''' changes the configuration object it was given. Setting control values here fires their
    ''' change handlers, so the order of assignments matters for the record ranges and thresholds.
    ''' </summary>
    Private Sub copyFromStaz(ByRef rtu As clsRTUds)
        Dim j As Integer
        txtStazioneNome.Text = rtu.nome
        stazioneNomeEdit = rtu.nome
        txtStazioneDescr.Text = rtu.descrizione
        ' Station type maps to two combo positions: ProtezioneCatodica is index 0 and any other
        ' type is index 1.
        If rtu.tipo = clsRTUds.TipoStazione.ProtezioneCatodica Then
            cmbStazioneTipo.SelectedIndex = 0
        Else
            cmbStazioneTipo.SelectedIndex = 1
        End If
        chkStazioneAbilitaDownload.Checked = rtu.abilitatoDownload
        chkStazioneSyncDate.Checked = rtu.syncDataOra

        Dim mcfg As clsRTUcfgPC = rtu.cfg.mCfg
        mcfg.tipo = rtu.tipo
        txtStazioneCodRTU.Text = mcfg.codRTU
        txtStazioneCodLoc.Text = mcfg.localita
        txtStazioneUnitaCompetente.Text = mcfg.unitaCompetente
        txtStazionePrefissoNumTel.Text = rtu.numTelefonoPrefisso
        txtStazioneNumTel.Text = rtu.numTelefono
        ' All three file checkboxes start cleared, so a file type that is absent from rtu.files
        ' stays inactive.
        chkStazionePCFile1Attiva.Checked = False
        chkStazionePCFile2Attiva.Checked = False
        chkStazionePCFile3Attiva.Checked = False
        For j = 0 To rtu.files.Length - 1
            If rtu.files(j).fileTipo = clsDSfile.TipoFile.File1_PC Then
                ' Each Value assignment fires checkLimitiPCfile1, which pulls Start down to Stop
                ' whenever Start exceeds Stop at that moment. So Stop is set first, and a Start
                ' larger than the Stop still on screen is not lowered.
                numStazionePCFile1RecStop.Value = rtu.files(j).recordStop
                numStazionePCFile1RecStart.Value = rtu.files(j).recordStart
                ' A file counts as active only when its start and stop records differ; equal
                ' values, such as 0 and 0, mean no records to download.
                If numStazionePCFile1RecStart.Value <> numStazionePCFile1RecStop.Value Then
                    chkStazionePCFile1Attiva.Checked = True
                Else
                    chkStazionePCFile1Attiva.Checked = False
                End If
                ' Passes the checkbox state on to abilitaDwnFile1, so the download controls for
                ' this file follow the range just loaded.
                abilitaDwnFile1(chkStazionePCFile1Attiva.Checked)
            ElseIf rtu.files(j).fileTipo = clsDSfile.TipoFile.File2_PC Then
                numStazionePCFile2RecStop.Value = rtu.files(j).recordStop
                numStazionePCFile2RecStart.Value = rtu.files(j).recordStart
                If numStazionePCFile2RecStart.Value <> numStazionePCFile2RecStop.Value Then
                    chkStazionePCFile2Attiva.Checked = True
                Else
                    chkStazionePCFile2Attiva.Checked = False
                End If
                abilitaDwnFile2(chkStazionePCFile2Attiva.Checked)
            ElseIf rtu.files(j).fileTipo = clsDSfile.TipoFile.File3_PC Then
                ' This file sets Start before Stop, which is the reverse of the order used for
                ' files 1 and 2.
                numStazionePCFile3RecStart.Value = rtu.files(j).recordStart
                numStazionePCFile3RecStop.Value = rtu.files(j).recordStop
                If numStazionePCFile3RecStart.Value <> numStazionePCFile3RecStop.Value Then
                    chkStazionePCFile3Attiva.Checked = True
                Else
                    chkStazionePCFile3Attiva.Checked = False
                End If
                abilitaDwnFile3(chkStazionePCFile3Attiva.Checked)

            End If
        Next j
        txtStazionePosto1descr.Text = mcfg.descrPosto1
        ' Mod 3 keeps the stored count inside the combo's three positions, so a value of 4 selects
        ' index 1. The other Mod 2 and Mod 5 lines follow the same pattern for their combos.
        cmbStazionePosto1nmis.SelectedIndex = mcfg.quantitaMisurePosto1 Mod 3
        txtStazionePosto2descr.Text = mcfg.descrPosto2
        cmbStazionePosto2nmis.SelectedIndex = mcfg.quantitaMisurePosto2 Mod 3
        txtStazioneAIN1descrizione.Text = rtu.cfg.sensore1_descrizione
        txtStazioneAIN1unit.Text = rtu.cfg.sensore1_unitaMisura
        numStazioneAIN1offset.Value = rtu.cfg.sensore1_offset
        numStazioneAIN1span.Value = rtu.cfg.sensore1_span
        cmbStazioneAIN1fs.SelectedIndex = mcfg.scala_ANA0 Mod 3
        cmbStazioneAIN1canaleAD.SelectedIndex = mcfg.numCanaleAD_ANA0 Mod 2
        numStazioneAIN1fuoriSogliaMin.Value = mcfg.tempoFuoriSogliaMINperAllarme_ANA0
        numStazioneAIN1fuoriSogliaMax.Value = mcfg.tempoFuoriSogliaMAXperAllarme_ANA0
        rtu.cfg.getSoglieAIN1(numStazioneAIN1sogliaMax.Value, numStazioneAIN1sogliaMin.Value)

        txtStazioneAIN2descrizione.Text = rtu.cfg.sensore2_descrizione
        txtStazioneAIN2unit.Text = rtu.cfg.sensore2_unitaMisura
        numStazioneAIN2offset.Value = rtu.cfg.sensore2_offset
        numStazioneAIN2span.Value = rtu.cfg.sensore2_span
        cmbStazioneAIN2fs.SelectedIndex = mcfg.scala_ANA1 Mod 3
        cmbStazioneAIN2canaleAD.SelectedIndex = mcfg.numCanaleAD_ANA1 Mod 2
        numStazioneAIN2fuoriSogliaMin.Value = mcfg.tempoFuoriSogliaMINperAllarme_ANA1
        numStazioneAIN2fuoriSogliaMax.Value = mcfg.tempoFuoriSogliaMAXperAllarme_ANA1
        rtu.cfg.getSoglieAIN2(numStazioneAIN2sogliaMax.Value, numStazioneAIN2sogliaMin.Value)

        txtStazioneDIN1descr.Text = rtu.cfg.ingresso1_descrizione
        cmbStazioneDINtipoContatto.SelectedIndex = mcfg.tipoContattoCanaleONOFF Mod 2
        cmbStazioneDINallarme.SelectedIndex = mcfg.allarmeCanaleONOFF Mod 2

        ' Only hour and minute of oraAcc are kept; the picker gets a fixed calendar day with
        ' seconds set to zero.
        timeStazioneModemOraAccensione.Value = New Date(2000, 1, 1, mcfg.oraAcc.Hour, mcfg.oraAcc.Minute, 0)
        numStazioneModemDurataAccensione.Value = mcfg.durataAcc
        cmbStazioneModemFreqAcc.SelectedIndex = mcfg.freqAcc Mod 5
        cmbStazioneModemFreqInvio.SelectedIndex = mcfg.freqInvio Mod 5
        chkStazioneModemCentroServizi.Checked = mcfg.csEn
        txtStazioneModemCentroServiziPrefisso.Text = mcfg.csPrefisso
        txtStazioneModemCentroServiziNumTel.Text = mcfg.cs
        chkStazioneModemPIN.Checked = mcfg.pinEn
        txtStazioneModemPIN.Text = mcfg.pin
        txtStazioneNumTel1Prefisso.Text = mcfg.telefonoPrefisso
        txtStazioneNumTel1.Text = mcfg.telefono
        cmbStazioneTipoBatteria.SelectedIndex = mcfg.tipoBatteria Mod 2

        txtGPRS_APN.Text = mcfg.gprs_apn
        txtGPRS_user.Text = mcfg.gprs_user
        txtGPRS_psw.Text = mcfg.gprs_psw
        txtGPRS_dns1.Text = mcfg.gprs_dns1
        txtGPRS_dns2.Text = mcfg.gprs_dns2
        txtSMTP_server.Text = mcfg.smtp_server
        txtSMTP_user.Text = mcfg.smtp_user
        txtSMTP_psw.Text = mcfg.smtp_psw
        txtSMTP_sender.Text = mcfg.smtp_sender
        txtSMTP_to.Text = mcfg.smtp_to
        txtSMTP_cc.Text = mcfg.smtp_cc
        txtSMTP_tcpPort.Text = mcfg.smtp_tcpPort
        txtFTP_address.Text = mcfg.ftp_address
        ' Runs right after the FTP address is placed in txtFTP_address, so estraiDatiPercorsoFTP
        ' works on the freshly loaded value.
        estraiDatiPercorsoFTP()
        txtPOP3_server.Text = mcfg.pop3_server
        txtPOP3_user.Text = mcfg.pop3_user
        txtPOP3_psw.Text = mcfg.pop3_psw
        txtPOP3_tcpPort.Text = mcfg.pop3_tcpPort
        ' The POP3 delete option is always shown checked and locked, whatever the station's
        ' configuration holds.
        chkPOP3_del.Checked = True
        chkPOP3_del.Enabled = False

        ' send_mode is a bit field: bit 0 is SMS, bit 1 is SMTP, bit 2 is FTP and bit 3 is POP3. A
        ' nonzero And result converts to True. For example, 773 has low bits 5, which turns on SMS
        ' and FTP.
        If (mcfg.send_mode And 1) Then
            chkSMSinvio.Checked = True
        Else
            chkSMSinvio.Checked = False
        End If
        If (mcfg.send_mode And 2) Then
            chkSMTPinvio.Checked = True
        Else
            chkSMTPinvio.Checked = False
        End If
        If (mcfg.send_mode And 4) Then
            chkFTPinvio.Checked = True
        Else
            chkFTPinvio.Checked = False
        End If
        If (mcfg.send_mode And 8) Then
            chkStazionePop3Enable.Checked = True
        Else
            chkStazionePop3Enable.Checked = False
        End If
        ' Integer division by 256 takes the bits above the low byte as the POP3 read delay. For
        ' example, 773 \ 256 gives 3.
        numPOP3delayLettura.Value = mcfg.send_mode \ 256

        numStazSendFileDelay.Value = mcfg.file_send_delay
        ' The delay checkbox simply reflects whether a positive file send delay is stored; a delay
        ' of zero leaves it unchecked.
        If numStazSendFileDelay.Value > 0 Then
            chkStazSendFileDelay.Checked = True
        Else
            chkStazSendFileDelay.Checked = False
        End If
    End Sub

    Private Sub btnEsci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Dim a As Boolean
        ' Asks for confirmation first; declining leaves the control exactly as it is.
        a = frmDatastore.mostraMsg(My.Resources.Uscire, frmVisualizzaMessaggio.ModoRichiesta)
        If a Then
            ' Uscita is raised before setInizio resets the pages, so listeners receive the event
            ' while the current state still exists.
            RaiseEvent Uscita()
            setInizio()
        Else

        End If
    End Sub

    Private Sub btnNuovoPrj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuovoPrj.Click
        ' Empties the current project, then loads the default template from the application folder
        ' as the starting content of a new project.
        prj.svuota()
        If prj.load(IO.Path.Combine(Application.StartupPath, nomeProgettoDefault)) Then
            ' Points the project at a new file name in its working directory, so the project no
            ' longer refers to the template file.
            prj.filename = IO.Path.Combine(prj.workingdir, My.Resources.CFG_nuovoProgetto & ".prjdspc")
            copyFromPrj()
            ' A freshly created project starts as unmodified, and the user is sent to the
            ' working-directory page first.
            changePrj = False
            setStato(StatiUI.PaginaWorkDir)
        Else
            frmMain.mostraMsg(My.Resources.CFG_erroreCaricaProgettoDefault, frmVisualizzaMessaggio.ModoErrore)
        End If
    End Sub

    Private Sub btnLoadPrj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadPrj.Click
        Dim ofd As New OpenFileDialog
        ofd.CheckFileExists = True
        ofd.Filter = "MICRO_RTU_PC_CONFIGURATOR (*.prjdspc)|*.prjdspc"
        ofd.Multiselect = False
        ofd.Title = My.Resources.CFG_caricaProgetto
        ofd.InitialDirectory = prj.workingdir
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' prj.filename takes the chosen path before load runs. If load fails, the method exits
            ' without copyFromPrj, so the controls keep showing the previous project.
            prj.filename = ofd.FileName
            If Not prj.load(ofd.FileName) Then
                frmMain.mostraMsg(My.Resources.CFG_erroreCaricaProgetto, frmVisualizzaMessaggio.ModoErrore)
                Exit Sub
            End If
            copyFromPrj()
            ' A project loaded from disk counts as unmodified and opens directly on the station
            ' list.
            changePrj = False
            setStato(StatiUI.PaginaStazioni)
        Else

        End If
    End Sub

    Private Sub btnHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHome.Click
        ' inProgetto picks the home page: the project start page or the station start page.
        If inProgetto() Then
            setInizioProgetto()
        Else
            setInizioStazione()
        End If
    End Sub

    Private Sub btnIndietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIndietro.Click
        ' MappaPagine gives the previous page for the current state in column 2 and the next page
        ' in column 1, as used by btnAvanti_Click below.
        setStato(MappaPagine(stato, 2))
    End Sub

    Private Sub btnAvanti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAvanti.Click
        setStato(MappaPagine(stato, 1))
    End Sub

    Private Sub btnSetWorkingDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetWorkingDir.Click
        Dim fbd As New FolderBrowserDialog
        fbd.SelectedPath = txtWorkingDir.Text
        If fbd.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtWorkingDir.Text = fbd.SelectedPath
            ' Keeps the project's file name and moves it into the chosen folder. For example, file
            ' a.prjdspc in folder X becomes a.prjdspc in folder Y.
            prj.filename = IO.Path.Combine(txtWorkingDir.Text, IO.Path.GetFileName(prj.filename))
            changePrj = True
        Else

        End If
    End Sub

    Private Sub btnSetSuonoSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetSuonoSMS.Click
        Dim ofd As New OpenFileDialog

        ofd.Multiselect = False
        ofd.CheckFileExists = True
        ofd.Filter = "WAVE|*.wav|MP3|*.mp3"
        ' With no sound chosen yet, the dialog opens in the working directory; otherwise it
        ' preselects the current file.
        If txtSuonoSMS.Text = "" Then
            ofd.InitialDirectory = txtWorkingDir.Text
        Else
            ofd.FileName = txtSuonoSMS.Text
        End If

        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtSuonoSMS.Text = ofd.FileName
            changePrj = True
        Else

        End If
    End Sub

    Private Sub btnPlaySuonoSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlaySuonoSMS.Click
        ' The path is stored in fileDaSuonare before Suona is raised, so the event's handler can
        ' read which file to play.
        fileDaSuonare = txtSuonoSMS.Text
        RaiseEvent Suona()
    End Sub

    Private Sub btnDBmodifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDBmodifica.Click
        Dim ofd As New OpenFileDialog

        ofd.Multiselect = False
        ofd.CheckFileExists = True
        ofd.Filter = "DATABASE (*.mdb)|*.mdb"
        ' Same start-folder rule as the SMS sound dialog: an empty path means start in the working
        ' directory.
        If txtDB.Text = "" Then
            ofd.InitialDirectory = txtWorkingDir.Text
        Else
            ofd.FileName = txtDB.Text
        End If

        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtDB.Text = ofd.FileName
            changePrj = True
        Else

        End If
    End Sub

    Private Sub btnDBnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDBnuovo.Click
        ' A save dialog is used because the user names a file that may not exist yet, so
        ' CheckFileExists is off.
        Dim ofd As New SaveFileDialog
        ofd.CheckFileExists = False
        ofd.Filter = "DATABASE (*.mdb)|*.mdb"
        If txtDB.Text = "" Then
            ofd.InitialDirectory = txtWorkingDir.Text
        Else
            ofd.FileName = txtDB.Text
        End If

        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                ' Overwrite is allowed, so picking an existing file replaces it with a copy of the
                ' empty database. The project takes the file only when the copy succeeded.
                IO.File.Copy(dbVuoto, ofd.FileName, True)
                ' If the copy throws, the exception is swallowed, so txtDB keeps its previous path
                ' and changePrj is not set.
                txtDB.Text = ofd.FileName
                changePrj = True
            Catch ex As Exception
            End Try
        Else

        End If
    End Sub

    Private Sub tmrModemSeriali_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrModemSeriali.Tick
        Dim s As String
        ' The timer is stopped while the port list is rebuilt and restarted at the end, so ticks
        ' do not overlap during the refresh.
        tmrModemSeriali.Stop()
        Dim coms = New Controlli.clsSeriale
        ' Saves the selected port before the list is cleared and reselects it by value after
        ' Get_Serial refills the list.
        s = cmbModemComs.SelectedItem
        cmbModemComs.Items.Clear()
        cmbModemComs.Items.AddRange(coms.Get_Serial)
        cmbModemComs.SelectedItem = s
        tmrModemSeriali.Start()
    End Sub

    Private Sub tmrLocaleSeriali_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrLocaleSeriali.Tick
        Dim s As String
        tmrLocaleSeriali.Stop()
        Dim coms = New Controlli.clsSeriale
        s = cmbLocalePortaSeriale.SelectedItem
        cmbLocalePortaSeriale.Items.Clear()
        cmbLocalePortaSeriale.Items.AddRange(coms.Get_Serial)
        cmbLocalePortaSeriale.SelectedItem = s
        tmrLocaleSeriali.Start()
    End Sub

    ''' <summary>
    ''' Rebuilds the station list from prj.stazioni with three columns: name, description, and
    ''' download enabled or disabled text.
    ''' </summary>
    Private Sub setPaginaStazioni()
        Dim i As Integer
        Dim sstr() As String
        Dim lvi As ListViewItem
        ' Leaving the local-connection page stops its port polling.
        tmrLocaleSeriali.Stop()
        lvStazioni.Items.Clear()
        Dim rtu As clsRTUds
        For i = 0 To prj.stazioni.Count - 1
            ReDim sstr(2)
            rtu = prj.stazioni.Item(i)
            sstr(0) = rtu.nome
            sstr(1) = rtu.descrizione
            If rtu.abilitatoDownload Then
                sstr(2) = My.Resources.CFG_attivo
            Else
                sstr(2) = My.Resources.CFG_disattivato
            End If
            lvi = New ListViewItem(sstr)
            lvStazioni.Items.Add(lvi)
        Next i
        btnStazioneAggiungi.Enabled = True
        btnStazioneImporta.Enabled = True

        ' These buttons act on one selected station. They start disabled and are enabled by
        ' lvStazioni_SelectedIndexChanged once a row is selected.
        btnStazioneRimuovi.Enabled = False
        btnStazioneEdit.Enabled = False
        btnStazioneInvia.Enabled = False
        btnStazioneLeggi.Enabled = False
        btnStazioneTest.Enabled = False
        btnStazioneAzzera.Enabled = False
        btnStazioneImpostaDataOra.Enabled = False
        btnStazioneInviaComandi.Enabled = False
        btnStazioneInviaComandiSMS.Enabled = False
        btnStazioneAddDay.Enabled = False
        btnStazioneAddMin.Enabled = False

        lvStazioni.SelectedIndices.Clear()

    End Sub

    Private Sub setPaginaModem()
        ' Starts polling the modem serial ports for as long as this page is the current one.
        tmrModemSeriali.Start()
        getOperatore(prj.modemCentroServiziPrefisso, prj.modemCentroServiziTelefono, cmbModemOperatori)
        attivaProgettoModemCS()
        attivaProgettoModemPin()
    End Sub

    Private Sub setPaginaLocale()
        ' Polling switches from modem ports to local ports, so only the timer for the visible page
        ' keeps running.
        tmrModemSeriali.Stop()
        tmrLocaleSeriali.Start()
    End Sub

    Private Sub setPaginaDataOra()
        pbStazioneModificaDataOra.Visible = False
        Dim d As Date
        ' Reads Now once, so both pickers get the same instant.
        d = Now
        dataStazioneModifica.Value = d
        oraStazioneModifica.Value = d
    End Sub

    Private Sub setPaginaInvia()
        pbStazioneInvia.Visible = False
    End Sub

    Private Sub setPaginaInviaCmd()
        pbStazioneInviaComandi.Visible = False
    End Sub

    Private Sub setPaginaInviaCmdSMS()
        pbStazioneInviaSMS.Visible = False


        ' Each combo with no selection is given its first entry, so commands built from this page
        ' always have a value to read.
        If cmbStazioneInvioSMSfreqAcc.SelectedIndex < 0 Then
            cmbStazioneInvioSMSfreqAcc.SelectedIndex = 0
        End If
        If cmbStazioneInvioSMSfreqInvio.SelectedIndex < 0 Then
            cmbStazioneInvioSMSfreqInvio.SelectedIndex = 0
        End If

        If cmbStazioneInvioSMSgiornoAna.SelectedIndex < 0 Then
            cmbStazioneInvioSMSgiornoAna.SelectedIndex = 0
        End If
        If cmbStazioneInvioSMSgiornoN.SelectedIndex < 0 Then
            cmbStazioneInvioSMSgiornoN.SelectedIndex = 0
        End If

        ' Unit labels for the thresholds are copied from the unit text boxes on the analog input
        ' page.
        lblStazioneInvioSMSsogliaMaxAIN1.Text = txtStazioneAIN1unit.Text
        lblStazioneInvioSMSsogliaMinAIN1.Text = txtStazioneAIN1unit.Text
        lblStazioneInvioSMSsogliaMaxAIN2.Text = txtStazioneAIN2unit.Text
        lblStazioneInvioSMSsogliaMinAIN2.Text = txtStazioneAIN2unit.Text

    End Sub

    Private Sub setPaginaLettura()
        pbStazioneLettura.Visible = False
    End Sub

    Private Sub setPaginaAin()

        ' Index 0 is the ProtezioneCatodica type. For that type both full-scale combos are
        ' editable; for other types a full-scale combo is editable only while its AD channel combo
        ' is at index 0.
        If cmbStazioneTipo.SelectedIndex = 0 Then
            cmbStazioneAIN1fs.Enabled = True
            cmbStazioneAIN2fs.Enabled = True
        Else
            If cmbStazioneAIN1canaleAD.SelectedIndex = 0 Then
                cmbStazioneAIN1fs.Enabled = True
            Else
                cmbStazioneAIN1fs.Enabled = False
            End If
            If cmbStazioneAIN2canaleAD.SelectedIndex = 0 Then
                cmbStazioneAIN2fs.Enabled = True
            Else
                cmbStazioneAIN2fs.Enabled = False
            End If
        End If

        ' Calls the full-scale handlers directly so the offset and span labels match the current
        ' type and channel when the page opens.
        cmbStazioneAIN1fs_SelectedIndexChanged(Nothing, Nothing)
        cmbStazioneAIN2fs_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    Private Sub setPaginaStazioneModemGSM()
        ' Runs the checkbox handlers so the enabled state of the service-centre and PIN fields
        ' matches the loaded values.
        chkStazioneModemCentroServizi_CheckedChanged(Nothing, Nothing)
        chkStazioneModemPIN_CheckedChanged(Nothing, Nothing)
        getOperatore(txtStazioneModemCentroServiziPrefisso.Text, txtStazioneModemCentroServiziNumTel.Text, cmbOperatoreTelefonico)
    End Sub

    Private Sub setPaginaStazioneInvioSMS()

    End Sub

    Private Sub setPaginaTestPC()
        ' Unit labels for the test page come from the station object returned by getStazione, not
        ' from the editor text boxes.
        Dim ds As clsRTUds = getStazione()
        lblStazioneTestAin1.Text = ds.cfg.sensore1_unitaMisura
        lblStazioneTestAin2.Text = ds.cfg.sensore2_unitaMisura
        setPaginaTestPCavvia(False)
    End Sub

    ''' <summary>
    ''' b is True while a test is running. The stop button, progress bar and data groups are active
    ''' only then, and the start button only when b is False.
    ''' </summary>
    Private Sub setPaginaTestPCavvia(ByVal b As Boolean)
        indStazioneTestGPconnessione.Visible = b
        pbStazioneTestGP.Visible = b
        btnStazioneTestGPferma.Enabled = b
        btnStazioneTestGPavvia.Enabled = Not b

        gbStazioneTestAIN.Enabled = b
        gbStazioneTestDIN.Enabled = b
        gbStazioneTestINFO.Enabled = b
        gbStazioneTestSTATO.Enabled = b

    End Sub

    Private Sub lvStazioni_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvStazioni.SelectedIndexChanged
        ' Any selection enables every station command, and no selection disables them all, which
        ' mirrors the initial state set by setPaginaStazioni.
        If lvStazioni.SelectedIndices.Count > 0 Then
            btnStazioneRimuovi.Enabled = True
            btnStazioneEdit.Enabled = True
            btnStazioneInvia.Enabled = True
            btnStazioneLeggi.Enabled = True
            btnStazioneTest.Enabled = True
            btnStazioneAzzera.Enabled = True
            btnStazioneImpostaDataOra.Enabled = True
            btnStazioneInviaComandi.Enabled = True
            btnStazioneInviaComandiSMS.Enabled = True
            btnStazioneAddDay.Enabled = True
            btnStazioneAddMin.Enabled = True
        Else
            btnStazioneRimuovi.Enabled = False
            btnStazioneEdit.Enabled = False
            btnStazioneInvia.Enabled = False
            btnStazioneLeggi.Enabled = False
            btnStazioneTest.Enabled = False
            btnStazioneAzzera.Enabled = False
            btnStazioneImpostaDataOra.Enabled = False
            btnStazioneInviaComandi.Enabled = False
            btnStazioneInviaComandiSMS.Enabled = False
            btnStazioneAddDay.Enabled = False
            btnStazioneAddMin.Enabled = False
        End If
    End Sub

    Private Sub btnStazioneAggiungi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStazioneAggiungi.Click
        ' Placeholder name set before the default station loads; if load succeeds, copyFromStaz
        ' replaces it with the name stored in the default station.
        txtStazioneNome.Text = My.Resources.CFG_nuovaStazione
        Dim rtu As New clsRTUds
        If rtu.load(IO.Path.Combine(Application.StartupPath, nomeStazioneDefault)) Then
            copyFromStaz(rtu)
            ' modificaStazione False marks the editor as holding a new station rather than an
            ' existing one.
            modificaStazione = False
            setStato(ucStato.modStazione)
        Else
            frmMain.mostraMsg(My.Resources.CFG_erroreStazioneDefault, frmVisualizzaMessaggio.ModoErrore)
        End If

    End Sub

    Private Sub txtStazioneNome_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStazioneNome.TextChanged
        ' Every edit of the station name runs setProgettoStazione again.
        setProgettoStazione()
    End Sub

    ''' <summary>
    ''' Always returns V; ind is not used.
    ''' </summary>
    Private Function getUnit(ByVal ind As Integer) As String
        Return "V"
    End Function

    Private Sub txtStazioneAIN1unit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStazioneAIN1unit.TextChanged
        ' Reuses the full-scale handler so the offset, span and threshold labels pick up the new
        ' unit text.
        cmbStazioneAIN1fs_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub txtStazioneAIN2unit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStazioneAIN2unit.TextChanged
        cmbStazioneAIN2fs_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Keeps Start no greater than Stop by lowering Start. Assigning Start fires its ValueChanged
    ''' handler again, which finds the two values equal and stops.
    ''' </summary>
    Private Sub checkLimitiPCfile1()
        If numStazionePCFile1RecStart.Value > numStazionePCFile1RecStop.Value Then
            numStazionePCFile1RecStart.Value = numStazionePCFile1RecStop.Value
        End If
    End Sub

    Private Sub numStazionePCFile1RecStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numStazionePCFile1RecStart.ValueChanged
        checkLimitiPCfile1()
    End Sub

    Private Sub numStazionePCFile1RecStop_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numStazionePCFile1RecStop.ValueChanged
        checkLimitiPCfile1()
    End Sub

    Private Sub checkLimitiPCfile2()
        If numStazionePCFile2RecStart.Value > numStazionePCFile2RecStop.Value Then
            numStazionePCFile2RecStart.Value = numStazionePCFile2RecStop.Value
        End If
    End Sub

    Private Sub numStazionePCFile2RecStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numStazionePCFile2RecStart.ValueChanged
        checkLimitiPCfile2()
    End Sub

    Private Sub numStazionePCFile2RecStop_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numStazionePCFile2RecStop.ValueChanged
        checkLimitiPCfile2()
    End Sub

    ''' <summary>
    ''' Always returns V; i is not used.
    ''' </summary>
    Private Function getLabelStazioneAINfs(ByVal i As Integer) As String
        Return "V"
    End Function

    Private Function getLabelStazioneAINinizioScala(ByVal i As Integer, ByVal tipo As Integer, ByVal ad As Integer) As String
        ' tipo and ad are combo indexes. When tipo differs from ProtezioneCatodica and the AD
        ' channel is nonzero, the input is labelled as a current range; otherwise as a voltage
        ' range starting at 0.
        If tipo <> clsRTUds.TipoStazione.ProtezioneCatodica And ad <> 0 Then
            Return " @ 0A"
        Else
            Return " @ 0V"
        End If
    End Function

    Private Function getLabelStazioneAINfineScala(ByVal i As Integer, ByVal tipo As Integer, ByVal ad As Integer) As String
        If tipo <> clsRTUds.TipoStazione.ProtezioneCatodica And ad <> 0 Then
            Return " @ 5A"
        Else
            ' In voltage mode the full-scale index selects the end label: 0 gives 50V, 1 gives
            ' 20V, and any other index, including -1 for no selection, gives 2V.
            If i = 0 Then
                Return " @ 50V"
            ElseIf i = 1 Then
                Return " @ 20V"
            Else
                Return " @ 2V"
            End If
        End If
    End Function

    Private Sub cmbStazioneAIN1fs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStazioneAIN1fs.SelectedIndexChanged
        ' Labels join the unit text with the scale suffix. For example, unit V with full-scale
        ' index 1 gives V @ 0V for the offset and V @ 20V for the span.
        lblStazioneAIN1offset.Text = txtStazioneAIN1unit.Text & getLabelStazioneAINinizioScala(cmbStazioneAIN1fs.SelectedIndex, cmbStazioneTipo.SelectedIndex, cmbStazioneAIN1canaleAD.SelectedIndex)
        lblStazioneAIN1span.Text = txtStazioneAIN1unit.Text & getLabelStazioneAINfineScala(cmbStazioneAIN1fs.SelectedIndex, cmbStazioneTipo.SelectedIndex, cmbStazioneAIN1canaleAD.SelectedIndex)
        lblStazioneAIN1sogliaMax.Text = txtStazioneAIN1unit.Text
        lblStazioneAIN1sogliaMin.Text = txtStazioneAIN1unit.Text
    End Sub

    Private Sub cmbStazioneAIN2fs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStazioneAIN2fs.SelectedIndexChanged
        lblStazioneAIN2offset.Text = txtStazioneAIN2unit.Text & getLabelStazioneAINinizioScala(cmbStazioneAIN2fs.SelectedIndex, cmbStazioneTipo.SelectedIndex, cmbStazioneAIN2canaleAD.SelectedIndex)
        lblStazioneAIN2span.Text = txtStazioneAIN2unit.Text & getLabelStazioneAINfineScala(cmbStazioneAIN2fs.SelectedIndex, cmbStazioneTipo.SelectedIndex, cmbStazioneAIN2canaleAD.SelectedIndex)
        lblStazioneAIN2sogliaMax.Text = txtStazioneAIN2unit.Text
        lblStazioneAIN2sogliaMin.Text = txtStazioneAIN2unit.Text
    End Sub

    ''' <summary>
    ''' Three steps, in order. First, a minimum above the maximum raises the maximum to the minimum.
    ''' Second, a maximum outside offset ± span is reset to span. Third, a minimum outside that band
    ''' is reset to offset. For example, with offset 0 and span 50, a maximum of 60 becomes 50.
    ''' </summary>
    Private Sub checkAIN1soglie()
        ' Each assignment here fires a threshold ValueChanged handler, which runs this check again
        ' on the new values.
        If numStazioneAIN1sogliaMin.Value > numStazioneAIN1sogliaMax.Value Then numStazioneAIN1sogliaMax.Value = numStazioneAIN1sogliaMin.Value
        If (numStazioneAIN1sogliaMax.Value > numStazioneAIN1span.Value + numStazioneAIN1offset.Value) Or (numStazioneAIN1sogliaMax.Value < numStazioneAIN1offset.Value - numStazioneAIN1span.Value) Then numStazioneAIN1sogliaMax.Value = numStazioneAIN1span.Value
        If (numStazioneAIN1sogliaMin.Value > numStazioneAIN1span.Value + numStazioneAIN1offset.Value) Or (numStazioneAIN1sogliaMin.Value < numStazioneAIN1offset.Value - numStazioneAIN1span.Value) Then numStazioneAIN1sogliaMin.Value = numStazioneAIN1offset.Value
    End Sub

    Private Sub numStazioneAIN1sogliaMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numStazioneAIN1sogliaMax.ValueChanged
        checkAIN1soglie()
    End Sub

    Private Sub numStazioneAIN1sogliaMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numStazioneAIN1sogliaMin.ValueChanged
        checkAIN1soglie()
    End Sub

    ''' <summary>
    ''' Same three clamping steps as checkAIN1soglie, applied to the second analog input's controls.
    ''' </summary>
    Private Sub checkAIN2soglie()
        If numStazioneAIN2sogliaMin.Value > numStazioneAIN2sogliaMax.Value Then numStazioneAIN2sogliaMax.Value = numStazioneAIN2sogliaMin.Value
        If (numStazioneAIN2sogliaMax.Value > numStazioneAIN2span.Value + numStazioneAIN2offset.Value) Or (numStazioneAIN2sogliaMax.Value < numStazioneAIN2offset.Value - numStazioneAIN2span.Value) Then numStazioneAIN2sogliaMax.Value = numStazioneAIN2span.Value
        If (numStazioneAIN2sogliaMin.Value > numStazioneAIN2span.Value + numStazioneAIN2offset.Value) Or (numStazioneAIN2sogliaMin.Value < numStazioneAIN2offset.Value - numStazioneAIN2span.Value) Then numStazioneAIN2sogliaMin.Value = numStazioneAIN2offset.Value
    End Sub

End Class
