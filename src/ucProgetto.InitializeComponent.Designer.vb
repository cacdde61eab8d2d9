Partial Class ucProgetto
    Inherits System.Windows.Forms.UserControl

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucProgetto))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripProgetto = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabelStazione = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripStazione = New System.Windows.Forms.ToolStripLabel
        Me.pnlBack = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label237 = New System.Windows.Forms.Label
        Me.Label236 = New System.Windows.Forms.Label
        Me.Label235 = New System.Windows.Forms.Label
        Me.Label234 = New System.Windows.Forms.Label
        Me.Label233 = New System.Windows.Forms.Label
        Me.btnSalva = New System.Windows.Forms.Button
        Me.btnHome = New System.Windows.Forms.Button
        Me.btnEsci = New System.Windows.Forms.Button
        Me.btnIndietro = New System.Windows.Forms.Button
        Me.btnAvanti = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label262 = New System.Windows.Forms.Label
        Me.Label231 = New System.Windows.Forms.Label
        Me.Label229 = New System.Windows.Forms.Label
        Me.Label230 = New System.Windows.Forms.Label
        Me.btnLoadPrj = New System.Windows.Forms.Button
        Me.btnNuovoPrj = New System.Windows.Forms.Button
        Me.TabPage2 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.Label232 = New System.Windows.Forms.Label
        Me.txtDescrizioneProgetto = New System.Windows.Forms.TextBox
        Me.Label85 = New System.Windows.Forms.Label
        Me.txtNomeProgetto = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label172 = New System.Windows.Forms.Label
        Me.btnSetWorkingDir = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtWorkingDir = New System.Windows.Forms.TextBox
        Me.TabPage3 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.Label239 = New System.Windows.Forms.Label
        Me.Label238 = New System.Windows.Forms.Label
        Me.btnPlaySuonoSMS = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.btnSetSuonoSMS = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSuonoSMS = New System.Windows.Forms.TextBox
        Me.TabPage4 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.Label241 = New System.Windows.Forms.Label
        Me.Label240 = New System.Windows.Forms.Label
        Me.GroupBox52 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.chkBackupFTP = New System.Windows.Forms.CheckBox
        Me.Label219 = New System.Windows.Forms.Label
        Me.chkBackupEMAIL = New System.Windows.Forms.CheckBox
        Me.Label126 = New System.Windows.Forms.Label
        Me.chkBackupSMS = New System.Windows.Forms.CheckBox
        Me.Label218 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnDBnuovo = New System.Windows.Forms.Button
        Me.btnDBmodifica = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDB = New System.Windows.Forms.TextBox
        Me.TabPage5 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.GroupBox3 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.chkModemCS = New System.Windows.Forms.CheckBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtModemCentroServizi = New System.Windows.Forms.TextBox
        Me.cmbModemOperatori = New System.Windows.Forms.ComboBox
        Me.txtModemPrefissoCS = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.txtModemPin = New System.Windows.Forms.TextBox
        Me.chkModemPin = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox1 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.cmbModemComs = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbModemParity = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbModemBaud = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TabPage6 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.GroupBox4 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.cmbLocalePortaSeriale = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.TabPage7 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.Label189 = New System.Windows.Forms.Label
        Me.Label190 = New System.Windows.Forms.Label
        Me.Label187 = New System.Windows.Forms.Label
        Me.Label188 = New System.Windows.Forms.Label
        Me.Label258 = New System.Windows.Forms.Label
        Me.Label261 = New System.Windows.Forms.Label
        Me.Label260 = New System.Windows.Forms.Label
        Me.Label259 = New System.Windows.Forms.Label
        Me.Label253 = New System.Windows.Forms.Label
        Me.Label252 = New System.Windows.Forms.Label
        Me.Label251 = New System.Windows.Forms.Label
        Me.Label247 = New System.Windows.Forms.Label
        Me.Label246 = New System.Windows.Forms.Label
        Me.Label245 = New System.Windows.Forms.Label
        Me.Label244 = New System.Windows.Forms.Label
        Me.Label243 = New System.Windows.Forms.Label
        Me.Label242 = New System.Windows.Forms.Label
        Me.btnStazioneInviaComandiSMS = New System.Windows.Forms.Button
        Me.btnStazioneInviaComandi = New System.Windows.Forms.Button
        Me.btnStazioneAddMin = New System.Windows.Forms.Button
        Me.btnStazioneAddDay = New System.Windows.Forms.Button
        Me.btnStazioneAzzera = New System.Windows.Forms.Button
        Me.btnStazioneImporta = New System.Windows.Forms.Button
        Me.btnStazioneRimuovi = New System.Windows.Forms.Button
        Me.btnStazioneAggiungi = New System.Windows.Forms.Button
        Me.btnStazioneImpostaDataOra = New System.Windows.Forms.Button
        Me.btnStazioneTest = New System.Windows.Forms.Button
        Me.btnStazioneLeggi = New System.Windows.Forms.Button
        Me.btnStazioneInvia = New System.Windows.Forms.Button
        Me.btnStazioneEdit = New System.Windows.Forms.Button
        Me.lvStazioni = New System.Windows.Forms.ListView
        Me.Nome = New System.Windows.Forms.ColumnHeader
        Me.Descrizione = New System.Windows.Forms.ColumnHeader
        Me.Abilitata = New System.Windows.Forms.ColumnHeader
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label192 = New System.Windows.Forms.Label
        Me.TabPage8 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.btnStazioneLeggiDataOraPC = New System.Windows.Forms.Button
        Me.gbStazioneRemotoDataOra = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.btnStazioneSyncRemotoDataOra = New System.Windows.Forms.Button
        Me.btnStazioneInviaRemotoDataOra = New System.Windows.Forms.Button
        Me.btnStazioneLeggiRemotoDataOra = New System.Windows.Forms.Button
        Me.gbStazioneLocaleDataOra = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.btnStazioneInviaLocaleDataOra = New System.Windows.Forms.Button
        Me.btnStazioneLeggiLocaleDataOra = New System.Windows.Forms.Button
        Me.btnStazioneSyncLocaleDataOra = New System.Windows.Forms.Button
        Me.pbStazioneModificaDataOra = New System.Windows.Forms.ProgressBar
        Me.dataStazioneModifica = New System.Windows.Forms.DateTimePicker
        Me.oraStazioneModifica = New System.Windows.Forms.DateTimePicker
        Me.Label162 = New System.Windows.Forms.Label
        Me.Label163 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.TabPage9 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.gbStazioneInviaRemoto = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.btnStazioneInviaRemotoCFGparziale = New System.Windows.Forms.Button
        Me.btnStazioneInviaRemotoCFGcompleta = New System.Windows.Forms.Button
        Me.pbStazioneInvia = New System.Windows.Forms.ProgressBar
        Me.gbStazioneInviaLocale = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.btnStazioneInviaLocaleCFGparziale = New System.Windows.Forms.Button
        Me.btnStazioneInviaLocaleCFGcompleta = New System.Windows.Forms.Button
        Me.Label23 = New System.Windows.Forms.Label
        Me.TabPage10 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.gbStazioneRemotoLettura = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.btnStazioneLeggiRemotoCFGparziale = New System.Windows.Forms.Button
        Me.btnStazioneLeggiRemotoCFGcompleta = New System.Windows.Forms.Button
        Me.pbStazioneLettura = New System.Windows.Forms.ProgressBar
        Me.gbStazioneLocaleLettura = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.btnStazioneLeggiLocaleCFGparziale = New System.Windows.Forms.Button
        Me.btnStazioneLeggiLocaleCFGcompleta = New System.Windows.Forms.Button
        Me.Label24 = New System.Windows.Forms.Label
        Me.TabPage11 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.Label109 = New System.Windows.Forms.Label
        Me.txtStazioneUnitaCompetente = New System.Windows.Forms.TextBox
        Me.txtStazioneCodRTU = New System.Windows.Forms.TextBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.txtStazioneCodLoc = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.chkStazioneSyncDate = New System.Windows.Forms.CheckBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.chkStazioneAbilitaDownload = New System.Windows.Forms.CheckBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.cmbStazioneTipo = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtStazioneDescr = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtStazioneNome = New System.Windows.Forms.TextBox
        Me.TabPage12 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.GroupBox47 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.Label203 = New System.Windows.Forms.Label
        Me.numStazSendFileDelay = New System.Windows.Forms.NumericUpDown
        Me.Label202 = New System.Windows.Forms.Label
        Me.chkStazSendFileDelay = New System.Windows.Forms.CheckBox
        Me.GroupBox43 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.btnStazioneFile3Completo = New System.Windows.Forms.Button
        Me.numStazionePCFile3RecStop = New System.Windows.Forms.NumericUpDown
        Me.numStazionePCFile3RecStart = New System.Windows.Forms.NumericUpDown
        Me.Label110 = New System.Windows.Forms.Label
        Me.chkStazionePCFile3Attiva = New System.Windows.Forms.CheckBox
        Me.Label127 = New System.Windows.Forms.Label
        Me.Label128 = New System.Windows.Forms.Label
        Me.GroupBox7 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.btnStazioneFile2Completo = New System.Windows.Forms.Button
        Me.numStazionePCFile2RecStop = New System.Windows.Forms.NumericUpDown
        Me.numStazionePCFile2RecStart = New System.Windows.Forms.NumericUpDown
        Me.Label37 = New System.Windows.Forms.Label
        Me.chkStazionePCFile2Attiva = New System.Windows.Forms.CheckBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.GroupBox6 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.btnStazioneFile1Completo = New System.Windows.Forms.Button
        Me.numStazionePCFile1RecStop = New System.Windows.Forms.NumericUpDown
        Me.numStazionePCFile1RecStart = New System.Windows.Forms.NumericUpDown
        Me.Label36 = New System.Windows.Forms.Label
        Me.chkStazionePCFile1Attiva = New System.Windows.Forms.CheckBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.GroupBox5 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.txtStazioneNumTel = New System.Windows.Forms.TextBox
        Me.txtStazionePrefissoNumTel = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.TabPage13 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.GroupBox8 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.lblStazioneAIN1span = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.lblStazioneAIN1offset = New System.Windows.Forms.Label
        Me.numStazioneAIN1fuoriSogliaMax = New System.Windows.Forms.NumericUpDown
        Me.numStazioneAIN1span = New System.Windows.Forms.NumericUpDown
        Me.Label21 = New System.Windows.Forms.Label
        Me.numStazioneAIN1offset = New System.Windows.Forms.NumericUpDown
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtStazioneAIN1unit = New System.Windows.Forms.TextBox
        Me.numStazioneAIN1fuoriSogliaMin = New System.Windows.Forms.NumericUpDown
        Me.cmbStazioneAIN1fs = New System.Windows.Forms.ComboBox
        Me.cmbStazioneAIN1canaleAD = New System.Windows.Forms.ComboBox
        Me.txtStazioneAIN1descrizione = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.lblStazioneAIN1sogliaMin = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.lblStazioneAIN1sogliaMax = New System.Windows.Forms.Label
        Me.numStazioneAIN1sogliaMax = New System.Windows.Forms.NumericUpDown
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.numStazioneAIN1sogliaMin = New System.Windows.Forms.NumericUpDown
        Me.Label42 = New System.Windows.Forms.Label
        Me.TabPage14 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.GroupBox9 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.numStazioneAIN2fuoriSogliaMax = New System.Windows.Forms.NumericUpDown
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.numStazioneAIN2fuoriSogliaMin = New System.Windows.Forms.NumericUpDown
        Me.cmbStazioneAIN2canaleAD = New System.Windows.Forms.ComboBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.lblStazioneAIN2span = New System.Windows.Forms.Label
        Me.lblStazioneAIN2offset = New System.Windows.Forms.Label
        Me.numStazioneAIN2span = New System.Windows.Forms.NumericUpDown
        Me.numStazioneAIN2offset = New System.Windows.Forms.NumericUpDown
        Me.txtStazioneAIN2unit = New System.Windows.Forms.TextBox
        Me.cmbStazioneAIN2fs = New System.Windows.Forms.ComboBox
        Me.txtStazioneAIN2descrizione = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.lblStazioneAIN2sogliaMin = New System.Windows.Forms.Label
        Me.Label86 = New System.Windows.Forms.Label
        Me.Label87 = New System.Windows.Forms.Label
        Me.lblStazioneAIN2sogliaMax = New System.Windows.Forms.Label
        Me.numStazioneAIN2sogliaMax = New System.Windows.Forms.NumericUpDown
        Me.Label89 = New System.Windows.Forms.Label
        Me.Label90 = New System.Windows.Forms.Label
        Me.Label91 = New System.Windows.Forms.Label
        Me.numStazioneAIN2sogliaMin = New System.Windows.Forms.NumericUpDown
        Me.Label49 = New System.Windows.Forms.Label
        Me.TabPage15 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.GroupBox10 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.Label124 = New System.Windows.Forms.Label
        Me.cmbStazioneDINallarme = New System.Windows.Forms.ComboBox
        Me.Label157 = New System.Windows.Forms.Label
        Me.cmbStazioneDINtipoContatto = New System.Windows.Forms.ComboBox
        Me.txtStazioneDIN1descr = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.TabPage16 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.GroupBox38 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.Label156 = New System.Windows.Forms.Label
        Me.cmbStazioneTipoBatteria = New System.Windows.Forms.ComboBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.TabPage17 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.GroupBox21 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.chkStazioneModemCentroServizi = New System.Windows.Forms.CheckBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.txtStazioneModemCentroServiziNumTel = New System.Windows.Forms.TextBox
        Me.cmbOperatoreTelefonico = New System.Windows.Forms.ComboBox
        Me.txtStazioneModemCentroServiziPrefisso = New System.Windows.Forms.TextBox
        Me.GroupBox22 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.txtStazioneModemPIN = New System.Windows.Forms.TextBox
        Me.chkStazioneModemPIN = New System.Windows.Forms.CheckBox
        Me.Label92 = New System.Windows.Forms.Label
        Me.Label93 = New System.Windows.Forms.Label
        Me.GroupBox20 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.timeStazioneModemOraAccensione = New System.Windows.Forms.DateTimePicker
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.numStazioneModemDurataAccensione = New System.Windows.Forms.NumericUpDown
        Me.Label75 = New System.Windows.Forms.Label
        Me.cmbStazioneModemFreqInvio = New System.Windows.Forms.ComboBox
        Me.cmbStazioneModemFreqAcc = New System.Windows.Forms.ComboBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.TabPage18 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.Label185 = New System.Windows.Forms.Label
        Me.chkSMSinvio = New System.Windows.Forms.CheckBox
        Me.Label98 = New System.Windows.Forms.Label
        Me.GroupBox23 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.txtStazioneNumTel1 = New System.Windows.Forms.TextBox
        Me.txtStazioneNumTel1Prefisso = New System.Windows.Forms.TextBox
        Me.Label94 = New System.Windows.Forms.Label
        Me.Label95 = New System.Windows.Forms.Label
        Me.TabPage19 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.indStazioneTestGPconnessione = New Global.MICRO_RTU_PC_CONFIGURATOR.ucIndicatoreDigitale
        Me.pbStazioneTestGP = New System.Windows.Forms.ProgressBar
        Me.btnStazioneTestGPferma = New System.Windows.Forms.Button
        Me.btnStazioneTestGPavvia = New System.Windows.Forms.Button
        Me.gbStazioneTestSTATO = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.indStazioneTestPCbatteria = New Global.MICRO_RTU_PC_CONFIGURATOR.ucIndicatoreDigitale
        Me.Label195 = New System.Windows.Forms.Label
        Me.gbStazioneTestINFO = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.txtStazioneTestPCminutiMem = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.txtStazioneTestPCgiorniMem = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.txtStazioneTestPCversFirmware = New System.Windows.Forms.TextBox
        Me.Label201 = New System.Windows.Forms.Label
        Me.txtStazioneTestPCgiorniFunz = New System.Windows.Forms.TextBox
        Me.Label200 = New System.Windows.Forms.Label
        Me.gbStazioneTestDIN = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.indStazioneTestPCcanaleONOFF = New Global.MICRO_RTU_PC_CONFIGURATOR.ucIndicatoreDigitale
        Me.gbStazioneTestAIN = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.indStazioneTestPCain2SogliaMin = New Global.MICRO_RTU_PC_CONFIGURATOR.ucIndicatoreDigitale
        Me.indStazioneTestPCain2SogliaMax = New Global.MICRO_RTU_PC_CONFIGURATOR.ucIndicatoreDigitale
        Me.indStazioneTestPCain1SogliaMin = New Global.MICRO_RTU_PC_CONFIGURATOR.ucIndicatoreDigitale
        Me.indStazioneTestPCain1SogliaMax = New Global.MICRO_RTU_PC_CONFIGURATOR.ucIndicatoreDigitale
        Me.txtStazioneTestPCain2 = New System.Windows.Forms.TextBox
        Me.txtStazioneTestPCain1 = New System.Windows.Forms.TextBox
        Me.lblStazioneTestAin2 = New System.Windows.Forms.Label
        Me.Label158 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.lblStazioneTestAin1 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.TabPage20 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.GroupBox48 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.btnStazioneTestRemoto = New System.Windows.Forms.Button
        Me.GroupBox49 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.btnStazioneTestLocale = New System.Windows.Forms.Button
        Me.Label46 = New System.Windows.Forms.Label
        Me.TabPage21 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.gbStazionePosto2 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.cmbStazionePosto2nmis = New System.Windows.Forms.ComboBox
        Me.txtStazionePosto2descr = New System.Windows.Forms.TextBox
        Me.Label66 = New System.Windows.Forms.Label
        Me.gbStazionePosto1 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.cmbStazionePosto1nmis = New System.Windows.Forms.ComboBox
        Me.txtStazionePosto1descr = New System.Windows.Forms.TextBox
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.TabPage22 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.pbStazioneInviaComandi = New System.Windows.Forms.ProgressBar
        Me.gbStazioneFR = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.GroupBox14 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.btnStazioneInviaSMSCmdFR = New System.Windows.Forms.Button
        Me.GroupBox13 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.btnStazioneInviaRemCmdFR = New System.Windows.Forms.Button
        Me.dtStazioneFR = New System.Windows.Forms.DateTimePicker
        Me.Label88 = New System.Windows.Forms.Label
        Me.GroupBox12 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.btnStazioneInviaLocCmdFR = New System.Windows.Forms.Button
        Me.Label69 = New System.Windows.Forms.Label
        Me.TabPage23 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.pbStazioneInviaSMS = New System.Windows.Forms.ProgressBar
        Me.gbStazioneInviaSMSdataOra = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.txtStazioneInvioSMSsecondi = New System.Windows.Forms.TextBox
        Me.Label122 = New System.Windows.Forms.Label
        Me.txtStazioneInvioSMSminuti = New System.Windows.Forms.TextBox
        Me.Label121 = New System.Windows.Forms.Label
        Me.txtStazioneInvioSMSora = New System.Windows.Forms.TextBox
        Me.Label120 = New System.Windows.Forms.Label
        Me.txtStazioneInvioSMSgiorno = New System.Windows.Forms.TextBox
        Me.Label119 = New System.Windows.Forms.Label
        Me.txtStazioneInvioSMSmese = New System.Windows.Forms.TextBox
        Me.Label116 = New System.Windows.Forms.Label
        Me.txtStazioneInvioSMSanno = New System.Windows.Forms.TextBox
        Me.btnStazioneInvioSMSdata = New System.Windows.Forms.Button
        Me.Label118 = New System.Windows.Forms.Label
        Me.gbStazioneInviaSMSminuto = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.txtStazioneInvioSMSminutoTel = New System.Windows.Forms.TextBox
        Me.Label115 = New System.Windows.Forms.Label
        Me.btnStazioneInvioSMSminuto = New System.Windows.Forms.Button
        Me.dtStazioneInvioSMSminuto = New System.Windows.Forms.DateTimePicker
        Me.Label117 = New System.Windows.Forms.Label
        Me.gbStazioneInviaSMSgiorno = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.btnStazioneInvioSMSgiorno = New System.Windows.Forms.Button
        Me.Label114 = New System.Windows.Forms.Label
        Me.cmbStazioneInvioSMSgiornoN = New System.Windows.Forms.ComboBox
        Me.Label113 = New System.Windows.Forms.Label
        Me.dtStazioneInvioSMSgiornoIniziale = New System.Windows.Forms.DateTimePicker
        Me.cmbStazioneInvioSMSgiornoAna = New System.Windows.Forms.ComboBox
        Me.Label112 = New System.Windows.Forms.Label
        Me.gbStazioneInviaSMSsoglie = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.btnStazioneInvioSMSsoglie = New System.Windows.Forms.Button
        Me.GroupBox17 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.numStazioneInvioSMSsogliaMinAIN2 = New System.Windows.Forms.NumericUpDown
        Me.lblStazioneInvioSMSsogliaMinAIN2 = New System.Windows.Forms.Label
        Me.lblStazioneInvioSMSsogliaMaxAIN2 = New System.Windows.Forms.Label
        Me.Label108 = New System.Windows.Forms.Label
        Me.numStazioneInvioSMSsogliaMaxAIN2 = New System.Windows.Forms.NumericUpDown
        Me.Label111 = New System.Windows.Forms.Label
        Me.GroupBox16 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.numStazioneInvioSMSsogliaMinAIN1 = New System.Windows.Forms.NumericUpDown
        Me.lblStazioneInvioSMSsogliaMinAIN1 = New System.Windows.Forms.Label
        Me.lblStazioneInvioSMSsogliaMaxAIN1 = New System.Windows.Forms.Label
        Me.Label105 = New System.Windows.Forms.Label
        Me.numStazioneInvioSMSsogliaMaxAIN1 = New System.Windows.Forms.NumericUpDown
        Me.Label103 = New System.Windows.Forms.Label
        Me.gbStazioneInviaSMSacc = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.dtStazioneInvioSMSoraAcc = New System.Windows.Forms.DateTimePicker
        Me.Label97 = New System.Windows.Forms.Label
        Me.Label99 = New System.Windows.Forms.Label
        Me.Label100 = New System.Windows.Forms.Label
        Me.numStazioneInvioSMSdurataAcc = New System.Windows.Forms.NumericUpDown
        Me.Label101 = New System.Windows.Forms.Label
        Me.cmbStazioneInvioSMSfreqInvio = New System.Windows.Forms.ComboBox
        Me.cmbStazioneInvioSMSfreqAcc = New System.Windows.Forms.ComboBox
        Me.btnStazioneInvioSMScfgAcc = New System.Windows.Forms.Button
        Me.Label96 = New System.Windows.Forms.Label
        Me.TabPage24 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.GroupBox11 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.Label176 = New System.Windows.Forms.Label
        Me.cmbOperatoreGPRS = New System.Windows.Forms.ComboBox
        Me.txtGPRS_dns2 = New System.Windows.Forms.TextBox
        Me.Label102 = New System.Windows.Forms.Label
        Me.txtGPRS_dns1 = New System.Windows.Forms.TextBox
        Me.Label104 = New System.Windows.Forms.Label
        Me.txtGPRS_psw = New System.Windows.Forms.TextBox
        Me.Label106 = New System.Windows.Forms.Label
        Me.txtGPRS_user = New System.Windows.Forms.TextBox
        Me.Label107 = New System.Windows.Forms.Label
        Me.txtGPRS_APN = New System.Windows.Forms.TextBox
        Me.Label123 = New System.Windows.Forms.Label
        Me.Label125 = New System.Windows.Forms.Label
        Me.TabPage25 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.Label174 = New System.Windows.Forms.Label
        Me.GroupBox44 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.btnStazioneAddEmailDS = New System.Windows.Forms.Button
        Me.Label177 = New System.Windows.Forms.Label
        Me.chkSMTPinvio = New System.Windows.Forms.CheckBox
        Me.txtSMTP_tcpPort = New System.Windows.Forms.TextBox
        Me.Label173 = New System.Windows.Forms.Label
        Me.txtSMTP_cc = New System.Windows.Forms.TextBox
        Me.Label171 = New System.Windows.Forms.Label
        Me.txtSMTP_to = New System.Windows.Forms.TextBox
        Me.Label159 = New System.Windows.Forms.Label
        Me.txtSMTP_sender = New System.Windows.Forms.TextBox
        Me.Label160 = New System.Windows.Forms.Label
        Me.txtSMTP_psw = New System.Windows.Forms.TextBox
        Me.Label165 = New System.Windows.Forms.Label
        Me.txtSMTP_user = New System.Windows.Forms.TextBox
        Me.Label166 = New System.Windows.Forms.Label
        Me.txtSMTP_server = New System.Windows.Forms.TextBox
        Me.Label168 = New System.Windows.Forms.Label
        Me.TabPage26 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.Label178 = New System.Windows.Forms.Label
        Me.GroupBox45 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.txtFTP_tcpPort = New System.Windows.Forms.TextBox
        Me.Label210 = New System.Windows.Forms.Label
        Me.txtFTP_path = New System.Windows.Forms.TextBox
        Me.Label211 = New System.Windows.Forms.Label
        Me.txtFTP_psw = New System.Windows.Forms.TextBox
        Me.Label212 = New System.Windows.Forms.Label
        Me.txtFTP_user = New System.Windows.Forms.TextBox
        Me.Label213 = New System.Windows.Forms.Label
        Me.txtFTP_server = New System.Windows.Forms.TextBox
        Me.Label214 = New System.Windows.Forms.Label
        Me.Label181 = New System.Windows.Forms.Label
        Me.chkFTPinvio = New System.Windows.Forms.CheckBox
        Me.txtFTP_address = New System.Windows.Forms.TextBox
        Me.Label180 = New System.Windows.Forms.Label
        Me.TabPage27 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.Label182 = New System.Windows.Forms.Label
        Me.GroupBox46 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.numPOP3delayLettura = New System.Windows.Forms.NumericUpDown
        Me.Label215 = New System.Windows.Forms.Label
        Me.Label209 = New System.Windows.Forms.Label
        Me.chkStazionePop3Enable = New System.Windows.Forms.CheckBox
        Me.Label183 = New System.Windows.Forms.Label
        Me.chkPOP3_del = New System.Windows.Forms.CheckBox
        Me.txtPOP3_tcpPort = New System.Windows.Forms.TextBox
        Me.Label184 = New System.Windows.Forms.Label
        Me.txtPOP3_psw = New System.Windows.Forms.TextBox
        Me.Label204 = New System.Windows.Forms.Label
        Me.txtPOP3_user = New System.Windows.Forms.TextBox
        Me.Label205 = New System.Windows.Forms.Label
        Me.txtPOP3_server = New System.Windows.Forms.TextBox
        Me.Label206 = New System.Windows.Forms.Label
        Me.TabPage28 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenTabPage
        Me.Label224 = New System.Windows.Forms.Label
        Me.GroupBox50 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.txtPOP3emailAddr = New System.Windows.Forms.TextBox
        Me.Label217 = New System.Windows.Forms.Label
        Me.txtPOP3tcpPort = New System.Windows.Forms.TextBox
        Me.Label220 = New System.Windows.Forms.Label
        Me.txtPOP3psw = New System.Windows.Forms.TextBox
        Me.Label221 = New System.Windows.Forms.Label
        Me.txtPOP3user = New System.Windows.Forms.TextBox
        Me.Label222 = New System.Windows.Forms.Label
        Me.txtPOP3server = New System.Windows.Forms.TextBox
        Me.Label223 = New System.Windows.Forms.Label
        Me.tmrModemSeriali = New System.Windows.Forms.Timer(Me.components)
        Me.tmrLocaleSeriali = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTest = New System.Windows.Forms.Timer(Me.components)
        Me.Label248 = New System.Windows.Forms.Label
        Me.Label129 = New System.Windows.Forms.Label
        Me.Label130 = New System.Windows.Forms.Label
        Me.Label131 = New System.Windows.Forms.Label
        Me.Label254 = New System.Windows.Forms.Label
        Me.Label132 = New System.Windows.Forms.Label
        Me.Label133 = New System.Windows.Forms.Label
        Me.Label134 = New System.Windows.Forms.Label
        Me.Label250 = New System.Windows.Forms.Label
        Me.Label249 = New System.Windows.Forms.Label
        Me.Label135 = New System.Windows.Forms.Label
        Me.Label136 = New System.Windows.Forms.Label
        Me.Label137 = New System.Windows.Forms.Label
        Me.Label138 = New System.Windows.Forms.Label
        Me.Label139 = New System.Windows.Forms.Label
        Me.Label140 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.Label142 = New System.Windows.Forms.Label
        Me.Label143 = New System.Windows.Forms.Label
        Me.Label144 = New System.Windows.Forms.Label
        Me.Label145 = New System.Windows.Forms.Label
        Me.Label146 = New System.Windows.Forms.Label
        Me.Label147 = New System.Windows.Forms.Label
        Me.Label148 = New System.Windows.Forms.Label
        Me.Label149 = New System.Windows.Forms.Label
        Me.Label150 = New System.Windows.Forms.Label
        Me.Label151 = New System.Windows.Forms.Label
        Me.Label152 = New System.Windows.Forms.Label
        Me.Label153 = New System.Windows.Forms.Label
        Me.Label154 = New System.Windows.Forms.Label
        Me.Label155 = New System.Windows.Forms.Label
        Me.Label161 = New System.Windows.Forms.Label
        Me.Label164 = New System.Windows.Forms.Label
        Me.Label167 = New System.Windows.Forms.Label
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.ListView2 = New System.Windows.Forms.ListView
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.Label186 = New System.Windows.Forms.Label
        Me.GroupBox51 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.Label257 = New System.Windows.Forms.Label
        Me.Label141 = New System.Windows.Forms.Label
        Me.Label255 = New System.Windows.Forms.Label
        Me.Label256 = New System.Windows.Forms.Label
        Me.btnStazioneDisattivaDownloadPeriodico = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox15 = New Global.MICRO_RTU_PC_CONFIGURATOR.DratefenGroupBox
        Me.Label169 = New System.Windows.Forms.Label
        Me.Label170 = New System.Windows.Forms.Label
        Me.Label175 = New System.Windows.Forms.Label
        Me.Label179 = New System.Windows.Forms.Label
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.ToolStrip1.SuspendLayout()
        Me.pnlBack.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox52.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.gbStazioneRemotoDataOra.SuspendLayout()
        Me.gbStazioneLocaleDataOra.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.gbStazioneInviaRemoto.SuspendLayout()
        Me.gbStazioneInviaLocale.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.gbStazioneRemotoLettura.SuspendLayout()
        Me.gbStazioneLocaleLettura.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.GroupBox47.SuspendLayout()
        CType(Me.numStazSendFileDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox43.SuspendLayout()
        CType(Me.numStazionePCFile3RecStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStazionePCFile3RecStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.numStazionePCFile2RecStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStazionePCFile2RecStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.numStazionePCFile1RecStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStazionePCFile1RecStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.numStazioneAIN1fuoriSogliaMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStazioneAIN1span, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStazioneAIN1offset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStazioneAIN1fuoriSogliaMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStazioneAIN1sogliaMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStazioneAIN1sogliaMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage14.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.numStazioneAIN2fuoriSogliaMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStazioneAIN2fuoriSogliaMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStazioneAIN2span, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStazioneAIN2offset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStazioneAIN2sogliaMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStazioneAIN2sogliaMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage15.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.TabPage16.SuspendLayout()
        Me.GroupBox38.SuspendLayout()
        Me.TabPage17.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        CType(Me.numStazioneModemDurataAccensione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage18.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.TabPage19.SuspendLayout()
        Me.gbStazioneTestSTATO.SuspendLayout()
        Me.gbStazioneTestINFO.SuspendLayout()
        Me.gbStazioneTestDIN.SuspendLayout()
        Me.gbStazioneTestAIN.SuspendLayout()
        Me.TabPage20.SuspendLayout()
        Me.GroupBox48.SuspendLayout()
        Me.GroupBox49.SuspendLayout()
        Me.TabPage21.SuspendLayout()
        Me.gbStazionePosto2.SuspendLayout()
        Me.gbStazionePosto1.SuspendLayout()
        Me.TabPage22.SuspendLayout()
        Me.gbStazioneFR.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.TabPage23.SuspendLayout()
        Me.gbStazioneInviaSMSdataOra.SuspendLayout()
        Me.gbStazioneInviaSMSminuto.SuspendLayout()
        Me.gbStazioneInviaSMSgiorno.SuspendLayout()
        Me.gbStazioneInviaSMSsoglie.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        CType(Me.numStazioneInvioSMSsogliaMinAIN2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStazioneInvioSMSsogliaMaxAIN2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox16.SuspendLayout()
        CType(Me.numStazioneInvioSMSsogliaMinAIN1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStazioneInvioSMSsogliaMaxAIN1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbStazioneInviaSMSacc.SuspendLayout()
        CType(Me.numStazioneInvioSMSdurataAcc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage24.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.TabPage25.SuspendLayout()
        Me.GroupBox44.SuspendLayout()
        Me.TabPage26.SuspendLayout()
        Me.GroupBox45.SuspendLayout()
        Me.TabPage27.SuspendLayout()
        Me.GroupBox46.SuspendLayout()
        CType(Me.numPOP3delayLettura, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage28.SuspendLayout()
        Me.GroupBox50.SuspendLayout()
        Me.GroupBox51.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripProgetto, Me.ToolStripSeparator1, Me.ToolStripLabelStazione, Me.ToolStripStazione})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        '
        'ToolStripProgetto
        '
        resources.ApplyResources(Me.ToolStripProgetto, "ToolStripProgetto")
        Me.ToolStripProgetto.Name = "ToolStripProgetto"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ToolStripLabelStazione
        '
        resources.ApplyResources(Me.ToolStripLabelStazione, "ToolStripLabelStazione")
        Me.ToolStripLabelStazione.Name = "ToolStripLabelStazione"
        '
        'ToolStripStazione
        '
        resources.ApplyResources(Me.ToolStripStazione, "ToolStripStazione")
        Me.ToolStripStazione.Name = "ToolStripStazione"
        '
        'pnlBack
        '
        resources.ApplyResources(Me.pnlBack, "pnlBack")
        Me.pnlBack.Controls.Add(Me.Panel1)
        Me.pnlBack.Name = "pnlBack"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label237)
        Me.Panel1.Controls.Add(Me.Label236)
        Me.Panel1.Controls.Add(Me.Label235)
        Me.Panel1.Controls.Add(Me.Label234)
        Me.Panel1.Controls.Add(Me.Label233)
        Me.Panel1.Controls.Add(Me.btnSalva)
        Me.Panel1.Controls.Add(Me.btnHome)
        Me.Panel1.Controls.Add(Me.btnEsci)
        Me.Panel1.Controls.Add(Me.btnIndietro)
        Me.Panel1.Controls.Add(Me.btnAvanti)
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Name = "Panel1"
        '
        'Label237
        '
        resources.ApplyResources(Me.Label237, "Label237")
        Me.Label237.BackColor = System.Drawing.Color.Transparent
        Me.Label237.ForeColor = System.Drawing.Color.White
        Me.Label237.Name = "Label237"
        '
        'Label236
        '
        resources.ApplyResources(Me.Label236, "Label236")
        Me.Label236.BackColor = System.Drawing.Color.Transparent
        Me.Label236.ForeColor = System.Drawing.Color.White
        Me.Label236.Name = "Label236"
        '
        'Label235
        '
        resources.ApplyResources(Me.Label235, "Label235")
        Me.Label235.BackColor = System.Drawing.Color.Transparent
        Me.Label235.ForeColor = System.Drawing.Color.White
        Me.Label235.Name = "Label235"
        '
        'Label234
        '
        resources.ApplyResources(Me.Label234, "Label234")
        Me.Label234.BackColor = System.Drawing.Color.Transparent
        Me.Label234.ForeColor = System.Drawing.Color.White
        Me.Label234.Name = "Label234"
        '
        'Label233
        '
        resources.ApplyResources(Me.Label233, "Label233")
        Me.Label233.BackColor = System.Drawing.Color.Transparent
        Me.Label233.ForeColor = System.Drawing.Color.White
        Me.Label233.Name = "Label233"
        '
        'btnSalva
        '
        resources.ApplyResources(Me.btnSalva, "btnSalva")
        Me.btnSalva.Image = My.Resources.Resources.salva_46
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.UseVisualStyleBackColor = True
        '
        'btnHome
        '
        resources.ApplyResources(Me.btnHome, "btnHome")
        Me.btnHome.Image = My.Resources.Resources.torna_inizio_46
        Me.btnHome.Name = "btnHome"
        Me.btnHome.UseVisualStyleBackColor = True
        '
        'btnEsci
        '
        resources.ApplyResources(Me.btnEsci, "btnEsci")
        Me.btnEsci.Image = My.Resources.Resources.esci_little
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.UseVisualStyleBackColor = True
        '
        'btnIndietro
        '
        resources.ApplyResources(Me.btnIndietro, "btnIndietro")
        Me.btnIndietro.Image = My.Resources.Resources.freccia_indietro_46
        Me.btnIndietro.Name = "btnIndietro"
        Me.btnIndietro.UseVisualStyleBackColor = True
        '
        'btnAvanti
        '
        resources.ApplyResources(Me.btnAvanti, "btnAvanti")
        Me.btnAvanti.Image = My.Resources.Resources.freccia_avanti_46
        Me.btnAvanti.Name = "btnAvanti"
        Me.btnAvanti.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Controls.Add(Me.TabPage12)
        Me.TabControl1.Controls.Add(Me.TabPage13)
        Me.TabControl1.Controls.Add(Me.TabPage14)
        Me.TabControl1.Controls.Add(Me.TabPage15)
        Me.TabControl1.Controls.Add(Me.TabPage16)
        Me.TabControl1.Controls.Add(Me.TabPage17)
        Me.TabControl1.Controls.Add(Me.TabPage18)
        Me.TabControl1.Controls.Add(Me.TabPage19)
        Me.TabControl1.Controls.Add(Me.TabPage20)
        Me.TabControl1.Controls.Add(Me.TabPage21)
        Me.TabControl1.Controls.Add(Me.TabPage22)
        Me.TabControl1.Controls.Add(Me.TabPage23)
        Me.TabControl1.Controls.Add(Me.TabPage24)
        Me.TabControl1.Controls.Add(Me.TabPage25)
        Me.TabControl1.Controls.Add(Me.TabPage26)
        Me.TabControl1.Controls.Add(Me.TabPage27)
        Me.TabControl1.Controls.Add(Me.TabPage28)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackgroundImage = My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.Label262)
        Me.TabPage1.Controls.Add(Me.Label231)
        Me.TabPage1.Controls.Add(Me.Label229)
        Me.TabPage1.Controls.Add(Me.Label230)
        Me.TabPage1.Controls.Add(Me.btnLoadPrj)
        Me.TabPage1.Controls.Add(Me.btnNuovoPrj)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.nuovo_logo_Dratefen_little
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'Label262
        '
        resources.ApplyResources(Me.Label262, "Label262")
        Me.Label262.BackColor = System.Drawing.Color.Transparent
        Me.Label262.ForeColor = System.Drawing.Color.White
        Me.Label262.Name = "Label262"
        '
        'Label231
        '
        resources.ApplyResources(Me.Label231, "Label231")
        Me.Label231.BackColor = System.Drawing.Color.Transparent
        Me.Label231.ForeColor = System.Drawing.Color.White
        Me.Label231.Name = "Label231"
        '
        'Label229
        '
        resources.ApplyResources(Me.Label229, "Label229")
        Me.Label229.BackColor = System.Drawing.Color.Transparent
        Me.Label229.ForeColor = System.Drawing.Color.White
        Me.Label229.Name = "Label229"
        '
        'Label230
        '
        resources.ApplyResources(Me.Label230, "Label230")
        Me.Label230.BackColor = System.Drawing.Color.Transparent
        Me.Label230.ForeColor = System.Drawing.Color.White
        Me.Label230.Name = "Label230"
        '
        'btnLoadPrj
        '
        resources.ApplyResources(Me.btnLoadPrj, "btnLoadPrj")
        Me.btnLoadPrj.Image = My.Resources.Resources.Carica_progetto_little
        Me.btnLoadPrj.Name = "btnLoadPrj"
        Me.btnLoadPrj.UseVisualStyleBackColor = True
        '
        'btnNuovoPrj
        '
        resources.ApplyResources(Me.btnNuovoPrj, "btnNuovoPrj")
        Me.btnNuovoPrj.Image = My.Resources.Resources.nuovo_progetto_64
        Me.btnNuovoPrj.Name = "btnNuovoPrj"
        Me.btnNuovoPrj.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackgroundImage = My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Controls.Add(Me.Label232)
        Me.TabPage2.Controls.Add(Me.txtDescrizioneProgetto)
        Me.TabPage2.Controls.Add(Me.Label85)
        Me.TabPage2.Controls.Add(Me.txtNomeProgetto)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.Label172)
        Me.TabPage2.Controls.Add(Me.btnSetWorkingDir)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.txtWorkingDir)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label232
        '
        resources.ApplyResources(Me.Label232, "Label232")
        Me.Label232.ForeColor = System.Drawing.Color.White
        Me.Label232.Name = "Label232"
        '
        'txtDescrizioneProgetto
        '
        resources.ApplyResources(Me.txtDescrizioneProgetto, "txtDescrizioneProgetto")
        Me.txtDescrizioneProgetto.Name = "txtDescrizioneProgetto"
        '
        'Label85
        '
        resources.ApplyResources(Me.Label85, "Label85")
        Me.Label85.ForeColor = System.Drawing.Color.White
        Me.Label85.Name = "Label85"
        '
        'txtNomeProgetto
        '
        resources.ApplyResources(Me.txtNomeProgetto, "txtNomeProgetto")
        Me.txtNomeProgetto.Name = "txtNomeProgetto"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'Label172
        '
        resources.ApplyResources(Me.Label172, "Label172")
        Me.Label172.ForeColor = System.Drawing.Color.White
        Me.Label172.Name = "Label172"
        '
        'btnSetWorkingDir
        '
        resources.ApplyResources(Me.btnSetWorkingDir, "btnSetWorkingDir")
        Me.btnSetWorkingDir.Image = My.Resources.Resources.modifica_64
        Me.btnSetWorkingDir.Name = "btnSetWorkingDir"
        Me.btnSetWorkingDir.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'txtWorkingDir
        '
        Me.txtWorkingDir.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtWorkingDir, "txtWorkingDir")
        Me.txtWorkingDir.Name = "txtWorkingDir"
        Me.txtWorkingDir.ReadOnly = True
        '
        'TabPage3
        '
        Me.TabPage3.BackgroundImage = My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Controls.Add(Me.Label239)
        Me.TabPage3.Controls.Add(Me.Label238)
        Me.TabPage3.Controls.Add(Me.btnPlaySuonoSMS)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.btnSetSuonoSMS)
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Controls.Add(Me.txtSuonoSMS)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label239
        '
        resources.ApplyResources(Me.Label239, "Label239")
        Me.Label239.ForeColor = System.Drawing.Color.White
        Me.Label239.Name = "Label239"
        '
        'Label238
        '
        resources.ApplyResources(Me.Label238, "Label238")
        Me.Label238.ForeColor = System.Drawing.Color.White
        Me.Label238.Name = "Label238"
        '
        'btnPlaySuonoSMS
        '
        resources.ApplyResources(Me.btnPlaySuonoSMS, "btnPlaySuonoSMS")
        Me.btnPlaySuonoSMS.Image = My.Resources.Resources.suona_641
        Me.btnPlaySuonoSMS.Name = "btnPlaySuonoSMS"
        Me.btnPlaySuonoSMS.UseVisualStyleBackColor = True
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Name = "Label12"
        '
        'btnSetSuonoSMS
        '
        resources.ApplyResources(Me.btnSetSuonoSMS, "btnSetSuonoSMS")
        Me.btnSetSuonoSMS.Image = My.Resources.Resources.modifica_64
        Me.btnSetSuonoSMS.Name = "btnSetSuonoSMS"
        Me.btnSetSuonoSMS.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'txtSuonoSMS
        '
        Me.txtSuonoSMS.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtSuonoSMS, "txtSuonoSMS")
        Me.txtSuonoSMS.Name = "txtSuonoSMS"
        Me.txtSuonoSMS.ReadOnly = True
        '
        'TabPage4
        '
        Me.TabPage4.BackgroundImage = My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Controls.Add(Me.Label241)
        Me.TabPage4.Controls.Add(Me.Label240)
        Me.TabPage4.Controls.Add(Me.GroupBox52)
        Me.TabPage4.Controls.Add(Me.Label10)
        Me.TabPage4.Controls.Add(Me.btnDBnuovo)
        Me.TabPage4.Controls.Add(Me.btnDBmodifica)
        Me.TabPage4.Controls.Add(Me.Label5)
        Me.TabPage4.Controls.Add(Me.txtDB)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label241
        '
        resources.ApplyResources(Me.Label241, "Label241")
        Me.Label241.ForeColor = System.Drawing.Color.White
        Me.Label241.Name = "Label241"
        '
        'Label240
        '
        resources.ApplyResources(Me.Label240, "Label240")
        Me.Label240.ForeColor = System.Drawing.Color.White
        Me.Label240.Name = "Label240"
        '
        'GroupBox52
        '
        Me.GroupBox52.Controls.Add(Me.chkBackupFTP)
        Me.GroupBox52.Controls.Add(Me.Label219)
        Me.GroupBox52.Controls.Add(Me.chkBackupEMAIL)
        Me.GroupBox52.Controls.Add(Me.Label126)
        Me.GroupBox52.Controls.Add(Me.chkBackupSMS)
        Me.GroupBox52.Controls.Add(Me.Label218)
        Me.GroupBox52.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox52, "GroupBox52")
        Me.GroupBox52.Name = "GroupBox52"
        Me.GroupBox52.TabStop = False
        '
        'chkBackupFTP
        '
        resources.ApplyResources(Me.chkBackupFTP, "chkBackupFTP")
        Me.chkBackupFTP.Name = "chkBackupFTP"
        Me.chkBackupFTP.UseVisualStyleBackColor = True
        '
        'Label219
        '
        resources.ApplyResources(Me.Label219, "Label219")
        Me.Label219.ForeColor = System.Drawing.Color.White
        Me.Label219.Name = "Label219"
        '
        'chkBackupEMAIL
        '
        resources.ApplyResources(Me.chkBackupEMAIL, "chkBackupEMAIL")
        Me.chkBackupEMAIL.Name = "chkBackupEMAIL"
        Me.chkBackupEMAIL.UseVisualStyleBackColor = True
        '
        'Label126
        '
        resources.ApplyResources(Me.Label126, "Label126")
        Me.Label126.ForeColor = System.Drawing.Color.White
        Me.Label126.Name = "Label126"
        '
        'chkBackupSMS
        '
        resources.ApplyResources(Me.chkBackupSMS, "chkBackupSMS")
        Me.chkBackupSMS.Name = "chkBackupSMS"
        Me.chkBackupSMS.UseVisualStyleBackColor = True
        '
        'Label218
        '
        resources.ApplyResources(Me.Label218, "Label218")
        Me.Label218.ForeColor = System.Drawing.Color.White
        Me.Label218.Name = "Label218"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Name = "Label10"
        '
        'btnDBnuovo
        '
        resources.ApplyResources(Me.btnDBnuovo, "btnDBnuovo")
        Me.btnDBnuovo.Image = My.Resources.Resources.nuovo_progetto_64
        Me.btnDBnuovo.Name = "btnDBnuovo"
        Me.btnDBnuovo.UseVisualStyleBackColor = True
        '
        'btnDBmodifica
        '
        resources.ApplyResources(Me.btnDBmodifica, "btnDBmodifica")
        Me.btnDBmodifica.Image = My.Resources.Resources.modifica_64
        Me.btnDBmodifica.Name = "btnDBmodifica"
        Me.btnDBmodifica.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'txtDB
        '
        Me.txtDB.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtDB, "txtDB")
        Me.txtDB.Name = "txtDB"
        Me.txtDB.ReadOnly = True
        '
        'TabPage5
        '
        Me.TabPage5.BackgroundImage = My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Controls.Add(Me.GroupBox3)
        Me.TabPage5.Controls.Add(Me.GroupBox2)
        Me.TabPage5.Controls.Add(Me.GroupBox1)
        Me.TabPage5.Controls.Add(Me.Label6)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.chkModemCS)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.txtModemCentroServizi)
        Me.GroupBox3.Controls.Add(Me.cmbModemOperatori)
        Me.GroupBox3.Controls.Add(Me.txtModemPrefissoCS)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'chkModemCS
        '
        resources.ApplyResources(Me.chkModemCS, "chkModemCS")
        Me.chkModemCS.Name = "chkModemCS"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class
