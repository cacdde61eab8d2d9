' Page tables and data transfer for the ucProgetto control. The constructor detaches every
' designer tab page into tabs. MappaPagine links page indices to one another, and PaginaSetup
' gives each UI state four flags and an optional page routine. copyToPrj and copyFromPrj move
' project settings between the controls and prj in opposite directions, storing combo selections
' as indices. copyToStaz builds a new station configuration from the station controls, and
' setProgettoStazione shows the project and station names in the tool strip.
Imports System
Imports System.Windows.Forms
Imports MICRO_RTU_PC_CONFIGURATOR.clsRTUds.TipoStazione
Imports MICRO_RTU_PC_CONFIGURATOR.clsRTUds
Imports MICRO_RTU_PC_CONFIGURATOR.clsDSfile

Partial Public Class ucProgetto
    Inherits System.Windows.Forms.UserControl
    Private frmMain As frmDatastore = mFrmMain
    Private prj As New clsProgetto        'Questo è il progetto RAM corrente con cui lavoro
    Private dbVuoto As String = IO.Path.Combine(Application.StartupPath, "Vuoto.mdb") 'questo è il database vuoto che uso per creare i database di working dir
    '##########################################################################################
    Private statoPulsantiUI(3) As Boolean
    Private mOperazioniProgetto As New clsOperazioniProgetto(Nothing)
    Private stato As Integer = 0
    ''' <summary>
    ''' Each row holds a page index followed by two other page indices, with -1 meaning none. The
    ''' second and third columns form a two-way chain: row 4 has 27 in its second column, and row 27
    ''' has 4 in its third column and 5 in its second. Row 27 sits between pages 4 and 5 even though
    ''' it comes last in the table. Row order matches the first column, so row n describes page n.
    ''' </summary>
    Private MappaPagine(,) As Integer = {
                   {0, -1, -1},
                   {1, 2, -1},
                   {2, 3, 1},
                   {3, 4, 2},
                   {4, 27, 3},
                   {5, 6, 27},
                   {6, -1, 5},
                   {7, -1, 6},
                   {8, -1, 6},
                   {9, -1, 6},
                   {10, 11, -1},
                   {11, 20, 10},
                   {12, 13, 20},
                   {13, 14, 12},
                   {14, 16, 13},
                   {15, -1, 26},
                   {16, 17, 14},
                   {17, 23, 16},
                   {18, -1, 19},
                   {19, -1, 6},
                   {20, 12, 11},
                   {21, -1, 6},
                   {22, -1, 6},
                   {23, 24, 17},
                   {24, 25, 23},
                   {25, 26, 24},
                   {26, 15, 25},
                   {27, 5, 4}}
    ''' <summary>
    ''' Each row holds a StatiUI value, four Boolean flags and a funzionePagina delegate, or Nothing
    ''' where the page needs no routine. setPaginaAin serves both analog input pages.
    ''' </summary>
    Private PaginaSetup(,) As Object = {
                   {ucProgetto.StatiUI.PaginaProgetto, False, False, False, False, Nothing},
                   {ucProgetto.StatiUI.PaginaWorkDir, True, False, True, True, New funzionePagina(AddressOf setPaginaWorkDir)},
                   {ucProgetto.StatiUI.PaginaSuonoSMS, True, True, True, True, Nothing},
                   {ucProgetto.StatiUI.PaginaDB, True, True, True, True, Nothing},
                   {ucProgetto.StatiUI.PaginaModem, True, True, True, True, New funzionePagina(AddressOf setPaginaModem)},
                   {ucProgetto.StatiUI.PaginaLocale, True, True, True, True, New funzionePagina(AddressOf setPaginaLocale)},
                   {ucProgetto.StatiUI.PaginaStazioni, False, True, True, True, New funzionePagina(AddressOf setPaginaStazioni)},
                   {ucProgetto.StatiUI.PaginaStazioneDataOra, False, True, False, False, New funzionePagina(AddressOf setPaginaDataOra)},
                   {ucProgetto.StatiUI.PaginaStazioneInvia, False, True, False, False, New funzionePagina(AddressOf setPaginaInvia)},
                   {ucProgetto.StatiUI.PaginaStazioneLeggi, False, True, False, False, New funzionePagina(AddressOf setPaginaLettura)},
                   {ucProgetto.StatiUI.PaginaStazioneGenerale, True, False, True, True, Nothing},
                   {ucProgetto.StatiUI.PaginaStazioneDownload, True, True, True, True, Nothing},
                   {ucProgetto.StatiUI.PaginaStazioneAIN1, True, True, True, True, New funzionePagina(AddressOf setPaginaAin)},
                   {ucProgetto.StatiUI.PaginaStazioneAIN2, True, True, True, True, New funzionePagina(AddressOf setPaginaAin)},
                   {ucProgetto.StatiUI.PaginaStazioneINPDIG, True, True, True, True, Nothing},
                   {ucProgetto.StatiUI.PaginaStazioneBatteria, False, True, True, True, Nothing},
                   {ucProgetto.StatiUI.PaginaStazioneModemGSM, True, True, True, True, New funzionePagina(AddressOf setPaginaStazioneModemGSM)},
                   {ucProgetto.StatiUI.PaginaStazioneInvioSMS, True, True, True, True, New funzionePagina(AddressOf setPaginaStazioneInvioSMS)},
                   {ucProgetto.StatiUI.PaginaStazioneTestPC, False, True, False, False, New funzionePagina(AddressOf setPaginaTestPC)},
                   {ucProgetto.StatiUI.PaginaStazioneTest, False, True, False, False, Nothing},
                   {ucProgetto.StatiUI.PaginaStazionePostoMisura, True, True, True, True, Nothing},
                   {ucProgetto.StatiUI.PaginaStazioneInvioCmd, False, True, False, False, New funzionePagina(AddressOf setPaginaInviaCmd)},
                   {ucProgetto.StatiUI.PaginaStazioneInvioCmdSMS, False, True, False, False, New funzionePagina(AddressOf setPaginaInviaCmdSMS)},
                   {ucProgetto.StatiUI.PaginaStazioneModemGPRS, True, True, True, True, New funzionePagina(AddressOf setPaginaStazioneModemGPRS)},
                   {ucProgetto.StatiUI.PaginaStazioneModemSMTP, True, True, True, True, Nothing},
                   {ucProgetto.StatiUI.PaginaStazioneModemFTP, True, True, True, True, New funzionePagina(AddressOf setPaginaStazioneModemFTP)},
                   {ucProgetto.StatiUI.PaginaStazioneModemPOP3, True, True, True, True, Nothing},
                   {ucProgetto.StatiUI.PaginaPOP3ds, True, True, True, True, Nothing}}
    '##########################################################################################
    Private tabs() As Object = {}
    '##########################################################################################
    Public Sub New()
        Dim i As Integer
        InitializeComponent()
        ' Sizes tabs to the designer page count, so index i in tabs is the i-th page as laid out
        ' in the designer.
        ReDim tabs(TabControl1.TabPages.Count - 1)
        For i = 0 To TabControl1.TabPages.Count - 1
            tabs(i) = TabControl1.TabPages(i)
        Next
        ' The pages are removed from the control, but their references stay in tabs, so the
        ' control starts with no visible pages.
        TabControl1.TabPages.Clear()
        btnStazioneAddDay.Visible = False
        btnStazioneAddMin.Visible = False
    End Sub
    '##########################################################################################
    Private Sub setProgettoStazione()
        ' Shows the project file name without folder or extension.
        ToolStripProgetto.Text = IO.Path.GetFileNameWithoutExtension(prj.filename)
        ' The station fields are hidden first and shown again only when the control is not in
        ' project mode, so each call leaves them in a state that matches inProgetto.
        ToolStripStazione.Visible = False
        ToolStripLabelStazione.Visible = False
        If Not Me.inProgetto Then
            ToolStripLabelStazione.Visible = True
            ToolStripStazione.Visible = True
            ToolStripStazione.Text = txtStazioneNome.Text

        End If
    End Sub
    '##########################################################################################
    Private Sub copyToPrj()
        prj.descrizione = txtDescrizioneProgetto.Text
        prj.workingdir = txtWorkingDir.Text
        prj.soundSMS = txtSuonoSMS.Text
        prj.namedb = txtDB.Text
        ' The port is stored as the selected item's text, while baud and parity below are stored
        ' as list indices, not as their displayed values.
        prj.modemPortn = CStr(cmbModemComs.SelectedItem)
        ' The index is only meaningful while the order of items in cmbModemBaud stays fixed, since
        ' copyFromPrj restores it by position.
        prj.modemBaud = cmbModemBaud.SelectedIndex
        prj.modemParity = cmbModemParity.SelectedIndex
        prj.modemCentroServiziOn = chkModemCS.Checked
        prj.modemCentroServiziPrefisso = txtModemPrefissoCS.Text
        prj.modemCentroServiziTelefono = txtModemCentroServizi.Text
        prj.modemPinOn = chkModemPin.Checked
        prj.modemPin = txtModemPin.Text
        prj.serialeLocalePortn = CStr(cmbLocalePortaSeriale.SelectedItem)
        prj.pop3addr = txtPOP3emailAddr.Text
        prj.pop3server = txtPOP3server.Text
        prj.pop3tcpPort = txtPOP3tcpPort.Text
        prj.pop3user = txtPOP3user.Text
        prj.pop3psw = txtPOP3psw.Text
        prj.backupSMS = chkBackupSMS.Checked
        prj.backupEMAIL = chkBackupEMAIL.Checked
        prj.backupFTP = chkBackupFTP.Checked
    End Sub
    '##########################################################################################
    Private Sub copyFromPrj()
        ' The reverse of copyToPrj, except that the file name goes to progettoNomeEdit, which
        ' copyToPrj does not read back.
        progettoNomeEdit = prj.filename
        txtDescrizioneProgetto.Text = prj.descrizione
        txtWorkingDir.Text = prj.workingdir
        txtSuonoSMS.Text = prj.soundSMS
        txtDB.Text = prj.namedb
        ' The port list is replaced by the single saved port, so index 0 selects it. Clear and Add
        ' must come before SelectedIndex = 0, or the assignment would hit an empty list.
        cmbModemComs.Items.Clear()
        cmbModemComs.Items.Add(prj.modemPortn)
        cmbModemComs.SelectedIndex = 0
        ' A ComboBox throws ArgumentOutOfRangeException for an index outside -1 to Items.Count -
        ' 1, so the saved value must fit the current list.
        cmbModemBaud.SelectedIndex = prj.modemBaud
        cmbModemParity.SelectedIndex = prj.modemParity
        chkModemCS.Checked = prj.modemCentroServiziOn
        txtModemPrefissoCS.Text = prj.modemCentroServiziPrefisso
        txtModemCentroServizi.Text = prj.modemCentroServiziTelefono
        chkModemPin.Checked = prj.modemPinOn
        txtModemPin.Text = prj.modemPin
        ' Same single-item fill as the modem port, using the saved local serial port.
        cmbLocalePortaSeriale.Items.Clear()
        cmbLocalePortaSeriale.Items.Add(prj.serialeLocalePortn)
        cmbLocalePortaSeriale.SelectedIndex = 0
        txtPOP3emailAddr.Text = prj.pop3addr
        txtPOP3server.Text = prj.pop3server
        txtPOP3tcpPort.Text = prj.pop3tcpPort
        txtPOP3user.Text = prj.pop3user
        txtPOP3psw.Text = prj.pop3psw
        chkBackupSMS.Checked = prj.backupSMS
        chkBackupEMAIL.Checked = prj.backupEMAIL
        chkBackupFTP.Checked = prj.backupFTP
    End Sub
    '##########################################################################################
    Private Sub copyToStaz(ByRef rtu As clsRTUds)
        rtu.nome = txtStazioneNome.Text
        rtu.descrizione = txtStazioneDescr.Text

        ' A new clsURTU replaces any previous configuration, so no value from the station's
        ' earlier cfg carries over into the result.
        rtu.cfg = New clsURTU
        With rtu
            ' Index 0 gives ProtezioneCatodica. Any other index, including -1 with nothing
            ' selected, gives ProtezioneCatodica2.
            If cmbStazioneTipo.SelectedIndex = 0 Then
                rtu.tipo = TipoStazione.ProtezioneCatodica
            Else
                rtu.tipo = TipoStazione.ProtezioneCatodica2
            End If
            ' A new clsRTUcfgPC is attached before the With block below casts cfg.mCfg to that
            ' type, so the cast always finds that type.
            rtu.cfg.mCfg = New clsRTUcfgPC
            rtu.abilitatoDownload = chkStazioneAbilitaDownload.Checked
            rtu.syncDataOra = chkStazioneSyncDate.Checked
            With CType(.cfg.mCfg, clsRTUcfgPC)
                ' Copies the station type into the PC configuration, so both objects carry the
                ' same value.
                .tipo = rtu.tipo
                .codRTU = txtStazioneCodRTU.Text
                .localita = txtStazioneCodLoc.Text
                .unitaCompetente = txtStazioneUnitaCompetente.Text

                rtu.numTelefonoPrefisso = txtStazionePrefissoNumTel.Text
                rtu.numTelefono = txtStazioneNumTel.Text

                ' A file entry is added only when its checkbox is ticked, with the start and stop
                ' record numbers taken from the paired numeric fields.
                If chkStazionePCFile1Attiva.Checked = True Then
                    rtu.addFile(New clsDSfile(clsDSfile.TipoFile.File1_PC, numStazionePCFile1RecStart.Value, numStazionePCFile1RecStop.Value))
                End If
                If chkStazionePCFile2Attiva.Checked = True Then
                    rtu.addFile(New clsDSfile(clsDSfile.TipoFile.File2_PC, numStazionePCFile2RecStart.Value, numStazionePCFile2RecStop.Value))
                End If
                If chkStazionePCFile3Attiva.Checked = True Then
                    rtu.addFile(New clsDSfile(clsDSfile.TipoFile.File3_PC, numStazionePCFile3RecStart.Value, numStazionePCFile3RecStop.Value))
                End If

                .descrPosto1 = txtStazionePosto1descr.Text
                ' Stores the number of measurements as a list position, not as a numeric value.
                .quantitaMisurePosto1 = cmbStazionePosto1nmis.SelectedIndex

                .descrPosto2 = txtStazionePosto2descr.Text
                .quantitaMisurePosto2 = cmbStazionePosto2nmis.SelectedIndex

                rtu.cfg.sensore1_descrizione = txtStazioneAIN1descrizione.Text
                rtu.cfg.sensore1_unitaMisura = txtStazioneAIN1unit.Text
                ' Offset and span go to the sensor description in cfg, while the scale and A/D
                ' channel below go to the PC configuration as combo indices.
                rtu.cfg.sensore1_offset = numStazioneAIN1offset.Value
                rtu.cfg.sensore1_span = numStazioneAIN1span.Value
                .scala_ANA0 = cmbStazioneAIN1fs.SelectedIndex
                .numCanaleAD_ANA0 = cmbStazioneAIN1canaleAD.SelectedIndex
                .tempoFuoriSogliaMINperAllarme_ANA0 = numStazioneAIN1fuoriSogliaMin.Value
                .tempoFuoriSogliaMAXperAllarme_ANA0 = numStazioneAIN1fuoriSogliaMax.Value
                ' The same text box fills both sensore1_descrizione and descrMisuraANA0.
                .descrMisuraANA0 = txtStazioneAIN1descrizione.Text
                ' The conversion factor is fixed at 1 whatever the offset and span are.
                .fattoreConv_ANA0 = 1.0!
                ' The maximum threshold is passed first and the minimum second.
                rtu.cfg.setSoglieAIN1(numStazioneAIN1sogliaMax.Value, numStazioneAIN1sogliaMin.Value)

                rtu.cfg.sensore2_descrizione = txtStazioneAIN2descrizione.Text
                rtu.cfg.sensore2_unitaMisura = txtStazioneAIN2unit.Text
                rtu.cfg.sensore2_offset = numStazioneAIN2offset.Value
                rtu.cfg.sensore2_span = numStazioneAIN2span.Value
                .scala_ANA1 = cmbStazioneAIN2fs.SelectedIndex
                .numCanaleAD_ANA1 = cmbStazioneAIN2canaleAD.SelectedIndex
                .tempoFuoriSogliaMINperAllarme_ANA1 = numStazioneAIN2fuoriSogliaMin.Value
                .tempoFuoriSogliaMAXperAllarme_ANA1 = numStazioneAIN2fuoriSogliaMax.Value
                .descrMisuraANA1 = txtStazioneAIN2descrizione.Text
                .fattoreConv_ANA1 = 1.0!
                ' Same argument order as AIN1: the maximum comes first.
                rtu.cfg.setSoglieAIN2(numStazioneAIN2sogliaMax.Value, numStazioneAIN2sogliaMin.Value)

                rtu.cfg.ingresso1_descrizione = txtStazioneDIN1descr.Text
                ' The same text box fills both ingresso1_descrizione and descrCanaleONOFF.
                .descrCanaleONOFF = txtStazioneDIN1descr.Text
                .tipoContattoCanaleONOFF = cmbStazioneDINtipoContatto.SelectedIndex
                .allarmeCanaleONOFF = cmbStazioneDINallarme.SelectedIndex

                .oraAcc = timeStazioneModemOraAccensione.Value
                .durataAcc = numStazioneModemDurataAccensione.Value
                ' Frequencies are stored as list positions of their combos.
                .freqAcc = cmbStazioneModemFreqAcc.SelectedIndex
                .freqInvio = cmbStazioneModemFreqInvio.SelectedIndex
                .csEn = chkStazioneModemCentroServizi.Checked
                .csPrefisso = txtStazioneModemCentroServiziPrefisso.Text
                .cs = txtStazioneModemCentroServiziNumTel.Text
                .pinEn = chkStazioneModemPIN.Checked
                .pin = txtStazioneModemPIN.Text
                .telefonoPrefisso = txtStazioneNumTel1Prefisso.Text
                .telefono = txtStazioneNumTel1.Text

                .tipoBatteria = cmbStazioneTipoBatteria.SelectedIndex

                .gprs_apn = txtGPRS_APN.Text
                .gprs_user = txtGPRS_user.Text
                .gprs_psw = txtGPRS_psw.Text
                .gprs_dns1 = txtGPRS_dns1.Text
                .gprs_dns2 = txtGPRS_dns2.Text

                'SMTP
                .smtp_server = txtSMTP_server.Text
                .smtp_user = txtSMTP_user.Text
                .smtp_psw = txtSMTP_psw.Text
                .smtp_sender = txtSMTP_sender.Text
                .smtp_to = txtSMTP_to.Text
                .smtp_cc = txtSMTP_cc.Text
                .smtp_tcpPort = txtSMTP_tcpPort.Text

                'FTP
                .ftp_address = txtFTP_address.Text

                'POP3
                .pop3_server = txtPOP3_server.Text
                .pop3_user = txtPOP3_user.Text
                .pop3_psw = txtPOP3_psw.Text
                .pop3_tcpPort = txtPOP3_tcpPort.Text
                .pop3_del = chkPOP3_del.Checked

                ' The read delay sits in the bits above the low byte, and the four low bits flag
                ' the enabled channels. Example: delay 3 with SMS and FTP ticked gives 3 * 256 =
                ' 768, then 768 Or 1 = 769, then 769 Or 4 = 773.
                .send_mode = numPOP3delayLettura.Value * 256
                If chkSMSinvio.Checked Then .send_mode = .send_mode Or 1
                If chkSMTPinvio.Checked Then .send_mode = .send_mode Or 2
                If chkFTPinvio.Checked Then .send_mode = .send_mode Or 4
                If chkStazionePop3Enable.Checked Then .send_mode = .send_mode Or 8

                ' The file send delay is kept separate from send_mode.
                .file_send_delay = numStazSendFileDelay.Value
            End With
        End With
    End Sub

End Class
