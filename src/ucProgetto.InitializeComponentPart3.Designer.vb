Partial Class ucProgetto
    Inherits System.Windows.Forms.UserControl

    'AVVISO: la procedura che segue è richiesta da Progettazione Windows Forms
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucProgetto))
        '
        'numStazioneAIN2sogliaMax
        '
        resources.ApplyResources(Me.numStazioneAIN2sogliaMax, "numStazioneAIN2sogliaMax")
        Me.numStazioneAIN2sogliaMax.Maximum = New Decimal(New Integer() {-727379968, 232, 0, 0})
        Me.numStazioneAIN2sogliaMax.Minimum = New Decimal(New Integer() {-727379968, 232, 0, -2147483648})
        Me.numStazioneAIN2sogliaMax.Name = "numStazioneAIN2sogliaMax"
        '
        'Label89
        '
        resources.ApplyResources(Me.Label89, "Label89")
        Me.Label89.Name = "Label89"
        '
        'Label90
        '
        resources.ApplyResources(Me.Label90, "Label90")
        Me.Label90.Name = "Label90"
        '
        'Label91
        '
        resources.ApplyResources(Me.Label91, "Label91")
        Me.Label91.Name = "Label91"
        '
        'numStazioneAIN2sogliaMin
        '
        Me.numStazioneAIN2sogliaMin.DecimalPlaces = 2
        resources.ApplyResources(Me.numStazioneAIN2sogliaMin, "numStazioneAIN2sogliaMin")
        Me.numStazioneAIN2sogliaMin.Maximum = New Decimal(New Integer() {-727379968, 232, 0, 0})
        Me.numStazioneAIN2sogliaMin.Minimum = New Decimal(New Integer() {-727379968, 232, 0, -2147483648})
        Me.numStazioneAIN2sogliaMin.Name = "numStazioneAIN2sogliaMin"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.ForeColor = System.Drawing.Color.White
        Me.Label49.Name = "Label49"
        '
        'TabPage15
        '
        Me.TabPage15.BackgroundImage = Global.MICRO_RTU_PC_CONFIGURATOR.My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage15, "TabPage15")
        Me.TabPage15.Controls.Add(Me.GroupBox10)
        Me.TabPage15.Controls.Add(Me.Label54)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label124)
        Me.GroupBox10.Controls.Add(Me.cmbStazioneDINallarme)
        Me.GroupBox10.Controls.Add(Me.Label157)
        Me.GroupBox10.Controls.Add(Me.cmbStazioneDINtipoContatto)
        Me.GroupBox10.Controls.Add(Me.txtStazioneDIN1descr)
        Me.GroupBox10.Controls.Add(Me.Label51)
        Me.GroupBox10.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox10, "GroupBox10")
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.TabStop = False
        '
        'Label124
        '
        resources.ApplyResources(Me.Label124, "Label124")
        Me.Label124.Name = "Label124"
        '
        'cmbStazioneDINallarme
        '
        Me.cmbStazioneDINallarme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStazioneDINallarme.FormattingEnabled = True
        Me.cmbStazioneDINallarme.Items.AddRange(New Object() {resources.GetString("cmbStazioneDINallarme.Items"), resources.GetString("cmbStazioneDINallarme.Items1")})
        resources.ApplyResources(Me.cmbStazioneDINallarme, "cmbStazioneDINallarme")
        Me.cmbStazioneDINallarme.Name = "cmbStazioneDINallarme"
        '
        'Label157
        '
        resources.ApplyResources(Me.Label157, "Label157")
        Me.Label157.Name = "Label157"
        '
        'cmbStazioneDINtipoContatto
        '
        Me.cmbStazioneDINtipoContatto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStazioneDINtipoContatto.FormattingEnabled = True
        Me.cmbStazioneDINtipoContatto.Items.AddRange(New Object() {resources.GetString("cmbStazioneDINtipoContatto.Items"), resources.GetString("cmbStazioneDINtipoContatto.Items1")})
        resources.ApplyResources(Me.cmbStazioneDINtipoContatto, "cmbStazioneDINtipoContatto")
        Me.cmbStazioneDINtipoContatto.Name = "cmbStazioneDINtipoContatto"
        '
        'txtStazioneDIN1descr
        '
        resources.ApplyResources(Me.txtStazioneDIN1descr, "txtStazioneDIN1descr")
        Me.txtStazioneDIN1descr.Name = "txtStazioneDIN1descr"
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.Name = "Label51"
        '
        'Label54
        '
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.ForeColor = System.Drawing.Color.White
        Me.Label54.Name = "Label54"
        '
        'TabPage16
        '
        Me.TabPage16.BackgroundImage = Global.MICRO_RTU_PC_CONFIGURATOR.My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage16, "TabPage16")
        Me.TabPage16.Controls.Add(Me.GroupBox38)
        Me.TabPage16.Controls.Add(Me.Label70)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.UseVisualStyleBackColor = True
        '
        'GroupBox38
        '
        Me.GroupBox38.Controls.Add(Me.Label156)
        Me.GroupBox38.Controls.Add(Me.cmbStazioneTipoBatteria)
        Me.GroupBox38.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox38, "GroupBox38")
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.TabStop = False
        '
        'Label156
        '
        resources.ApplyResources(Me.Label156, "Label156")
        Me.Label156.Name = "Label156"
        '
        'cmbStazioneTipoBatteria
        '
        Me.cmbStazioneTipoBatteria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStazioneTipoBatteria.FormattingEnabled = True
        Me.cmbStazioneTipoBatteria.Items.AddRange(New Object() {resources.GetString("cmbStazioneTipoBatteria.Items"), resources.GetString("cmbStazioneTipoBatteria.Items1")})
        resources.ApplyResources(Me.cmbStazioneTipoBatteria, "cmbStazioneTipoBatteria")
        Me.cmbStazioneTipoBatteria.Name = "cmbStazioneTipoBatteria"
        '
        'Label70
        '
        resources.ApplyResources(Me.Label70, "Label70")
        Me.Label70.ForeColor = System.Drawing.Color.White
        Me.Label70.Name = "Label70"
        '
        'TabPage17
        '
        Me.TabPage17.BackgroundImage = Global.MICRO_RTU_PC_CONFIGURATOR.My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage17, "TabPage17")
        Me.TabPage17.Controls.Add(Me.GroupBox21)
        Me.TabPage17.Controls.Add(Me.GroupBox22)
        Me.TabPage17.Controls.Add(Me.GroupBox20)
        Me.TabPage17.Controls.Add(Me.Label78)
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.Label72)
        Me.GroupBox21.Controls.Add(Me.chkStazioneModemCentroServizi)
        Me.GroupBox21.Controls.Add(Me.Label73)
        Me.GroupBox21.Controls.Add(Me.Label74)
        Me.GroupBox21.Controls.Add(Me.txtStazioneModemCentroServiziNumTel)
        Me.GroupBox21.Controls.Add(Me.cmbOperatoreTelefonico)
        Me.GroupBox21.Controls.Add(Me.txtStazioneModemCentroServiziPrefisso)
        Me.GroupBox21.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox21, "GroupBox21")
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.TabStop = False
        '
        'Label72
        '
        resources.ApplyResources(Me.Label72, "Label72")
        Me.Label72.Name = "Label72"
        '
        'chkStazioneModemCentroServizi
        '
        resources.ApplyResources(Me.chkStazioneModemCentroServizi, "chkStazioneModemCentroServizi")
        Me.chkStazioneModemCentroServizi.Name = "chkStazioneModemCentroServizi"
        Me.chkStazioneModemCentroServizi.UseVisualStyleBackColor = True
        '
        'Label73
        '
        resources.ApplyResources(Me.Label73, "Label73")
        Me.Label73.Name = "Label73"
        '
        'Label74
        '
        resources.ApplyResources(Me.Label74, "Label74")
        Me.Label74.Name = "Label74"
        '
        'txtStazioneModemCentroServiziNumTel
        '
        resources.ApplyResources(Me.txtStazioneModemCentroServiziNumTel, "txtStazioneModemCentroServiziNumTel")
        Me.txtStazioneModemCentroServiziNumTel.Name = "txtStazioneModemCentroServiziNumTel"
        '
        'cmbOperatoreTelefonico
        '
        Me.cmbOperatoreTelefonico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOperatoreTelefonico.FormattingEnabled = True
        Me.cmbOperatoreTelefonico.Items.AddRange(New Object() {resources.GetString("cmbOperatoreTelefonico.Items"), resources.GetString("cmbOperatoreTelefonico.Items1"), resources.GetString("cmbOperatoreTelefonico.Items2"), resources.GetString("cmbOperatoreTelefonico.Items3"), resources.GetString("cmbOperatoreTelefonico.Items4")})
        resources.ApplyResources(Me.cmbOperatoreTelefonico, "cmbOperatoreTelefonico")
        Me.cmbOperatoreTelefonico.Name = "cmbOperatoreTelefonico"
        '
        'txtStazioneModemCentroServiziPrefisso
        '
        resources.ApplyResources(Me.txtStazioneModemCentroServiziPrefisso, "txtStazioneModemCentroServiziPrefisso")
        Me.txtStazioneModemCentroServiziPrefisso.Name = "txtStazioneModemCentroServiziPrefisso"
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.txtStazioneModemPIN)
        Me.GroupBox22.Controls.Add(Me.chkStazioneModemPIN)
        Me.GroupBox22.Controls.Add(Me.Label92)
        Me.GroupBox22.Controls.Add(Me.Label93)
        Me.GroupBox22.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox22, "GroupBox22")
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.TabStop = False
        '
        'txtStazioneModemPIN
        '
        resources.ApplyResources(Me.txtStazioneModemPIN, "txtStazioneModemPIN")
        Me.txtStazioneModemPIN.Name = "txtStazioneModemPIN"
        '
        'chkStazioneModemPIN
        '
        resources.ApplyResources(Me.chkStazioneModemPIN, "chkStazioneModemPIN")
        Me.chkStazioneModemPIN.Name = "chkStazioneModemPIN"
        Me.chkStazioneModemPIN.UseVisualStyleBackColor = True
        '
        'Label92
        '
        resources.ApplyResources(Me.Label92, "Label92")
        Me.Label92.Name = "Label92"
        '
        'Label93
        '
        resources.ApplyResources(Me.Label93, "Label93")
        Me.Label93.Name = "Label93"
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.Label61)
        Me.GroupBox20.Controls.Add(Me.timeStazioneModemOraAccensione)
        Me.GroupBox20.Controls.Add(Me.Label77)
        Me.GroupBox20.Controls.Add(Me.Label71)
        Me.GroupBox20.Controls.Add(Me.Label76)
        Me.GroupBox20.Controls.Add(Me.numStazioneModemDurataAccensione)
        Me.GroupBox20.Controls.Add(Me.Label75)
        Me.GroupBox20.Controls.Add(Me.cmbStazioneModemFreqInvio)
        Me.GroupBox20.Controls.Add(Me.cmbStazioneModemFreqAcc)
        Me.GroupBox20.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox20, "GroupBox20")
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.TabStop = False
        '
        'Label61
        '
        resources.ApplyResources(Me.Label61, "Label61")
        Me.Label61.Name = "Label61"
        '
        'timeStazioneModemOraAccensione
        '
        resources.ApplyResources(Me.timeStazioneModemOraAccensione, "timeStazioneModemOraAccensione")
        Me.timeStazioneModemOraAccensione.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.timeStazioneModemOraAccensione.Name = "timeStazioneModemOraAccensione"
        Me.timeStazioneModemOraAccensione.ShowUpDown = True
        '
        'Label77
        '
        resources.ApplyResources(Me.Label77, "Label77")
        Me.Label77.Name = "Label77"
        '
        'Label71
        '
        resources.ApplyResources(Me.Label71, "Label71")
        Me.Label71.Name = "Label71"
        '
        'Label76
        '
        resources.ApplyResources(Me.Label76, "Label76")
        Me.Label76.Name = "Label76"
        '
        'numStazioneModemDurataAccensione
        '
        resources.ApplyResources(Me.numStazioneModemDurataAccensione, "numStazioneModemDurataAccensione")
        Me.numStazioneModemDurataAccensione.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numStazioneModemDurataAccensione.Name = "numStazioneModemDurataAccensione"
        '
        'Label75
        '
        resources.ApplyResources(Me.Label75, "Label75")
        Me.Label75.Name = "Label75"
        '
        'cmbStazioneModemFreqInvio
        '
        Me.cmbStazioneModemFreqInvio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStazioneModemFreqInvio.FormattingEnabled = True
        Me.cmbStazioneModemFreqInvio.Items.AddRange(New Object() {resources.GetString("cmbStazioneModemFreqInvio.Items"), resources.GetString("cmbStazioneModemFreqInvio.Items1"), resources.GetString("cmbStazioneModemFreqInvio.Items2"), resources.GetString("cmbStazioneModemFreqInvio.Items3"), resources.GetString("cmbStazioneModemFreqInvio.Items4")})
        resources.ApplyResources(Me.cmbStazioneModemFreqInvio, "cmbStazioneModemFreqInvio")
        Me.cmbStazioneModemFreqInvio.Name = "cmbStazioneModemFreqInvio"
        '
        'cmbStazioneModemFreqAcc
        '
        Me.cmbStazioneModemFreqAcc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStazioneModemFreqAcc.FormattingEnabled = True
        Me.cmbStazioneModemFreqAcc.Items.AddRange(New Object() {resources.GetString("cmbStazioneModemFreqAcc.Items"), resources.GetString("cmbStazioneModemFreqAcc.Items1"), resources.GetString("cmbStazioneModemFreqAcc.Items2"), resources.GetString("cmbStazioneModemFreqAcc.Items3"), resources.GetString("cmbStazioneModemFreqAcc.Items4")})
        resources.ApplyResources(Me.cmbStazioneModemFreqAcc, "cmbStazioneModemFreqAcc")
        Me.cmbStazioneModemFreqAcc.Name = "cmbStazioneModemFreqAcc"
        '
        'Label78
        '
        resources.ApplyResources(Me.Label78, "Label78")
        Me.Label78.ForeColor = System.Drawing.Color.White
        Me.Label78.Name = "Label78"
        '
        'TabPage18
        '
        Me.TabPage18.BackgroundImage = Global.MICRO_RTU_PC_CONFIGURATOR.My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage18, "TabPage18")
        Me.TabPage18.Controls.Add(Me.Label185)
        Me.TabPage18.Controls.Add(Me.chkSMSinvio)
        Me.TabPage18.Controls.Add(Me.Label98)
        Me.TabPage18.Controls.Add(Me.GroupBox23)
        Me.TabPage18.ForeColor = System.Drawing.Color.White
        Me.TabPage18.Name = "TabPage18"
        Me.TabPage18.UseVisualStyleBackColor = True
        '
        'Label185
        '
        resources.ApplyResources(Me.Label185, "Label185")
        Me.Label185.Name = "Label185"
        '
        'chkSMSinvio
        '
        resources.ApplyResources(Me.chkSMSinvio, "chkSMSinvio")
        Me.chkSMSinvio.Name = "chkSMSinvio"
        Me.chkSMSinvio.UseVisualStyleBackColor = True
        '
        'Label98
        '
        resources.ApplyResources(Me.Label98, "Label98")
        Me.Label98.Name = "Label98"
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.txtStazioneNumTel1)
        Me.GroupBox23.Controls.Add(Me.txtStazioneNumTel1Prefisso)
        Me.GroupBox23.Controls.Add(Me.Label94)
        Me.GroupBox23.Controls.Add(Me.Label95)
        Me.GroupBox23.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox23, "GroupBox23")
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.TabStop = False
        '
        'txtStazioneNumTel1
        '
        resources.ApplyResources(Me.txtStazioneNumTel1, "txtStazioneNumTel1")
        Me.txtStazioneNumTel1.Name = "txtStazioneNumTel1"
        '
        'txtStazioneNumTel1Prefisso
        '
        resources.ApplyResources(Me.txtStazioneNumTel1Prefisso, "txtStazioneNumTel1Prefisso")
        Me.txtStazioneNumTel1Prefisso.Name = "txtStazioneNumTel1Prefisso"
        '
        'Label94
        '
        resources.ApplyResources(Me.Label94, "Label94")
        Me.Label94.Name = "Label94"
        '
        'Label95
        '
        resources.ApplyResources(Me.Label95, "Label95")
        Me.Label95.Name = "Label95"
        '
        'TabPage19
        '
        Me.TabPage19.BackgroundImage = Global.MICRO_RTU_PC_CONFIGURATOR.My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage19, "TabPage19")
        Me.TabPage19.Controls.Add(Me.indStazioneTestGPconnessione)
        Me.TabPage19.Controls.Add(Me.pbStazioneTestGP)
        Me.TabPage19.Controls.Add(Me.btnStazioneTestGPferma)
        Me.TabPage19.Controls.Add(Me.btnStazioneTestGPavvia)
        Me.TabPage19.Controls.Add(Me.gbStazioneTestSTATO)
        Me.TabPage19.Controls.Add(Me.gbStazioneTestINFO)
        Me.TabPage19.Controls.Add(Me.gbStazioneTestDIN)
        Me.TabPage19.Controls.Add(Me.gbStazioneTestAIN)
        Me.TabPage19.Controls.Add(Me.Label45)
        Me.TabPage19.Name = "TabPage19"
        Me.TabPage19.UseVisualStyleBackColor = True
        '
        'indStazioneTestGPconnessione
        '
        Me.indStazioneTestGPconnessione.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.indStazioneTestGPconnessione.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.indStazioneTestGPconnessione, "indStazioneTestGPconnessione")
        Me.indStazioneTestGPconnessione.Name = "indStazioneTestGPconnessione"
        Me.indStazioneTestGPconnessione.textOnOff = "Connesso da 0:15"
        '
        'pbStazioneTestGP
        '
        resources.ApplyResources(Me.pbStazioneTestGP, "pbStazioneTestGP")
        Me.pbStazioneTestGP.Name = "pbStazioneTestGP"
        '
        'btnStazioneTestGPferma
        '
        resources.ApplyResources(Me.btnStazioneTestGPferma, "btnStazioneTestGPferma")
        Me.btnStazioneTestGPferma.Name = "btnStazioneTestGPferma"
        Me.btnStazioneTestGPferma.UseVisualStyleBackColor = True
        '
        'btnStazioneTestGPavvia
        '
        resources.ApplyResources(Me.btnStazioneTestGPavvia, "btnStazioneTestGPavvia")
        Me.btnStazioneTestGPavvia.Name = "btnStazioneTestGPavvia"
        Me.btnStazioneTestGPavvia.UseVisualStyleBackColor = True
        '
        'gbStazioneTestSTATO
        '
        Me.gbStazioneTestSTATO.Controls.Add(Me.indStazioneTestPCbatteria)
        Me.gbStazioneTestSTATO.Controls.Add(Me.Label195)
        Me.gbStazioneTestSTATO.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbStazioneTestSTATO, "gbStazioneTestSTATO")
        Me.gbStazioneTestSTATO.Name = "gbStazioneTestSTATO"
        Me.gbStazioneTestSTATO.TabStop = False
        '
        'indStazioneTestPCbatteria
        '
        Me.indStazioneTestPCbatteria.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.indStazioneTestPCbatteria, "indStazioneTestPCbatteria")
        Me.indStazioneTestPCbatteria.Name = "indStazioneTestPCbatteria"
        Me.indStazioneTestPCbatteria.textOnOff = "1"
        '
        'Label195
        '
        resources.ApplyResources(Me.Label195, "Label195")
        Me.Label195.Name = "Label195"
        '
        'gbStazioneTestINFO
        '
        Me.gbStazioneTestINFO.Controls.Add(Me.txtStazioneTestPCminutiMem)
        Me.gbStazioneTestINFO.Controls.Add(Me.Label52)
        Me.gbStazioneTestINFO.Controls.Add(Me.txtStazioneTestPCgiorniMem)
        Me.gbStazioneTestINFO.Controls.Add(Me.Label50)
        Me.gbStazioneTestINFO.Controls.Add(Me.txtStazioneTestPCversFirmware)
        Me.gbStazioneTestINFO.Controls.Add(Me.Label201)
        Me.gbStazioneTestINFO.Controls.Add(Me.txtStazioneTestPCgiorniFunz)
        Me.gbStazioneTestINFO.Controls.Add(Me.Label200)
        Me.gbStazioneTestINFO.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbStazioneTestINFO, "gbStazioneTestINFO")
        Me.gbStazioneTestINFO.Name = "gbStazioneTestINFO"
        Me.gbStazioneTestINFO.TabStop = False
        '
        'txtStazioneTestPCminutiMem
        '
        Me.txtStazioneTestPCminutiMem.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtStazioneTestPCminutiMem, "txtStazioneTestPCminutiMem")
        Me.txtStazioneTestPCminutiMem.Name = "txtStazioneTestPCminutiMem"
        Me.txtStazioneTestPCminutiMem.ReadOnly = True
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.ForeColor = System.Drawing.Color.White
        Me.Label52.Name = "Label52"
        '
        'txtStazioneTestPCgiorniMem
        '
        Me.txtStazioneTestPCgiorniMem.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtStazioneTestPCgiorniMem, "txtStazioneTestPCgiorniMem")
        Me.txtStazioneTestPCgiorniMem.Name = "txtStazioneTestPCgiorniMem"
        Me.txtStazioneTestPCgiorniMem.ReadOnly = True
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.ForeColor = System.Drawing.Color.White
        Me.Label50.Name = "Label50"
        '
        'txtStazioneTestPCversFirmware
        '
        Me.txtStazioneTestPCversFirmware.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtStazioneTestPCversFirmware, "txtStazioneTestPCversFirmware")
        Me.txtStazioneTestPCversFirmware.Name = "txtStazioneTestPCversFirmware"
        Me.txtStazioneTestPCversFirmware.ReadOnly = True
        '
        'Label201
        '
        resources.ApplyResources(Me.Label201, "Label201")
        Me.Label201.ForeColor = System.Drawing.Color.White
        Me.Label201.Name = "Label201"
        '
        'txtStazioneTestPCgiorniFunz
        '
        Me.txtStazioneTestPCgiorniFunz.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtStazioneTestPCgiorniFunz, "txtStazioneTestPCgiorniFunz")
        Me.txtStazioneTestPCgiorniFunz.Name = "txtStazioneTestPCgiorniFunz"
        Me.txtStazioneTestPCgiorniFunz.ReadOnly = True
        '
        'Label200
        '
        resources.ApplyResources(Me.Label200, "Label200")
        Me.Label200.ForeColor = System.Drawing.Color.White
        Me.Label200.Name = "Label200"
        '
        'gbStazioneTestDIN
        '
        Me.gbStazioneTestDIN.Controls.Add(Me.indStazioneTestPCcanaleONOFF)
        Me.gbStazioneTestDIN.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbStazioneTestDIN, "gbStazioneTestDIN")
        Me.gbStazioneTestDIN.Name = "gbStazioneTestDIN"
        Me.gbStazioneTestDIN.TabStop = False
        '
        'indStazioneTestPCcanaleONOFF
        '
        Me.indStazioneTestPCcanaleONOFF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.indStazioneTestPCcanaleONOFF, "indStazioneTestPCcanaleONOFF")
        Me.indStazioneTestPCcanaleONOFF.Name = "indStazioneTestPCcanaleONOFF"
        Me.indStazioneTestPCcanaleONOFF.textOnOff = "1"
        '
        'gbStazioneTestAIN
        '
        Me.gbStazioneTestAIN.Controls.Add(Me.indStazioneTestPCain2SogliaMin)
        Me.gbStazioneTestAIN.Controls.Add(Me.indStazioneTestPCain2SogliaMax)
        Me.gbStazioneTestAIN.Controls.Add(Me.indStazioneTestPCain1SogliaMin)
        Me.gbStazioneTestAIN.Controls.Add(Me.indStazioneTestPCain1SogliaMax)
        Me.gbStazioneTestAIN.Controls.Add(Me.txtStazioneTestPCain2)
        Me.gbStazioneTestAIN.Controls.Add(Me.txtStazioneTestPCain1)
        Me.gbStazioneTestAIN.Controls.Add(Me.lblStazioneTestAin2)
        Me.gbStazioneTestAIN.Controls.Add(Me.Label158)
        Me.gbStazioneTestAIN.Controls.Add(Me.Label84)
        Me.gbStazioneTestAIN.Controls.Add(Me.lblStazioneTestAin1)
        Me.gbStazioneTestAIN.Controls.Add(Me.Label83)
        Me.gbStazioneTestAIN.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbStazioneTestAIN, "gbStazioneTestAIN")
        Me.gbStazioneTestAIN.Name = "gbStazioneTestAIN"
        Me.gbStazioneTestAIN.TabStop = False
        '
        'indStazioneTestPCain2SogliaMin
        '
        Me.indStazioneTestPCain2SogliaMin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.indStazioneTestPCain2SogliaMin.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.indStazioneTestPCain2SogliaMin, "indStazioneTestPCain2SogliaMin")
        Me.indStazioneTestPCain2SogliaMin.Name = "indStazioneTestPCain2SogliaMin"
        Me.indStazioneTestPCain2SogliaMin.textOnOff = "MIN"
        '
        'indStazioneTestPCain2SogliaMax
        '
        Me.indStazioneTestPCain2SogliaMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.indStazioneTestPCain2SogliaMax.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.indStazioneTestPCain2SogliaMax, "indStazioneTestPCain2SogliaMax")
        Me.indStazioneTestPCain2SogliaMax.Name = "indStazioneTestPCain2SogliaMax"
        Me.indStazioneTestPCain2SogliaMax.textOnOff = "MAX"
        '
        'indStazioneTestPCain1SogliaMin
        '
        Me.indStazioneTestPCain1SogliaMin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.indStazioneTestPCain1SogliaMin.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.indStazioneTestPCain1SogliaMin, "indStazioneTestPCain1SogliaMin")
        Me.indStazioneTestPCain1SogliaMin.Name = "indStazioneTestPCain1SogliaMin"
        Me.indStazioneTestPCain1SogliaMin.textOnOff = "MIN"
        '
        'indStazioneTestPCain1SogliaMax
        '
        Me.indStazioneTestPCain1SogliaMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.indStazioneTestPCain1SogliaMax.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.indStazioneTestPCain1SogliaMax, "indStazioneTestPCain1SogliaMax")
        Me.indStazioneTestPCain1SogliaMax.Name = "indStazioneTestPCain1SogliaMax"
        Me.indStazioneTestPCain1SogliaMax.textOnOff = "MAX"
        '
        'txtStazioneTestPCain2
        '
        Me.txtStazioneTestPCain2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtStazioneTestPCain2, "txtStazioneTestPCain2")
        Me.txtStazioneTestPCain2.Name = "txtStazioneTestPCain2"
        Me.txtStazioneTestPCain2.ReadOnly = True
        '
        'txtStazioneTestPCain1
        '
        Me.txtStazioneTestPCain1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtStazioneTestPCain1, "txtStazioneTestPCain1")
        Me.txtStazioneTestPCain1.Name = "txtStazioneTestPCain1"
        Me.txtStazioneTestPCain1.ReadOnly = True
        '
        'lblStazioneTestAin2
        '
        resources.ApplyResources(Me.lblStazioneTestAin2, "lblStazioneTestAin2")
        Me.lblStazioneTestAin2.ForeColor = System.Drawing.Color.White
        Me.lblStazioneTestAin2.Name = "lblStazioneTestAin2"
        '
        'Label158
        '
        resources.ApplyResources(Me.Label158, "Label158")
        Me.Label158.ForeColor = System.Drawing.Color.White
        Me.Label158.Name = "Label158"
        '
        'Label84
        '
        resources.ApplyResources(Me.Label84, "Label84")
        Me.Label84.ForeColor = System.Drawing.Color.White
        Me.Label84.Name = "Label84"
        '
        'lblStazioneTestAin1
        '
        resources.ApplyResources(Me.lblStazioneTestAin1, "lblStazioneTestAin1")
        Me.lblStazioneTestAin1.ForeColor = System.Drawing.Color.White
        Me.lblStazioneTestAin1.Name = "lblStazioneTestAin1"
        '
        'Label83
        '
        resources.ApplyResources(Me.Label83, "Label83")
        Me.Label83.ForeColor = System.Drawing.Color.White
        Me.Label83.Name = "Label83"
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.ForeColor = System.Drawing.Color.White
        Me.Label45.Name = "Label45"
        '
        'TabPage20
        '
        Me.TabPage20.BackgroundImage = Global.MICRO_RTU_PC_CONFIGURATOR.My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage20, "TabPage20")
        Me.TabPage20.Controls.Add(Me.GroupBox48)
        Me.TabPage20.Controls.Add(Me.GroupBox49)
        Me.TabPage20.Controls.Add(Me.Label46)
        Me.TabPage20.Name = "TabPage20"
        Me.TabPage20.UseVisualStyleBackColor = True
        '
        'GroupBox48
        '
        Me.GroupBox48.Controls.Add(Me.btnStazioneTestRemoto)
        Me.GroupBox48.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox48, "GroupBox48")
        Me.GroupBox48.Name = "GroupBox48"
        Me.GroupBox48.TabStop = False
        '
        'btnStazioneTestRemoto
        '
        resources.ApplyResources(Me.btnStazioneTestRemoto, "btnStazioneTestRemoto")
        Me.btnStazioneTestRemoto.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneTestRemoto.Name = "btnStazioneTestRemoto"
        Me.btnStazioneTestRemoto.UseVisualStyleBackColor = True
        '
        'GroupBox49
        '
        Me.GroupBox49.Controls.Add(Me.btnStazioneTestLocale)
        Me.GroupBox49.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox49, "GroupBox49")
        Me.GroupBox49.Name = "GroupBox49"
        Me.GroupBox49.TabStop = False
        '
        'btnStazioneTestLocale
        '
        resources.ApplyResources(Me.btnStazioneTestLocale, "btnStazioneTestLocale")
        Me.btnStazioneTestLocale.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneTestLocale.Name = "btnStazioneTestLocale"
        Me.btnStazioneTestLocale.UseVisualStyleBackColor = True
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.ForeColor = System.Drawing.Color.White
        Me.Label46.Name = "Label46"
        '
        'TabPage21
        '
        Me.TabPage21.BackgroundImage = Global.MICRO_RTU_PC_CONFIGURATOR.My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage21, "TabPage21")
        Me.TabPage21.Controls.Add(Me.gbStazionePosto2)
        Me.TabPage21.Controls.Add(Me.gbStazionePosto1)
        Me.TabPage21.Controls.Add(Me.Label65)
        Me.TabPage21.Name = "TabPage21"
        Me.TabPage21.UseVisualStyleBackColor = True
        '
        'gbStazionePosto2
        '
        Me.gbStazionePosto2.Controls.Add(Me.Label62)
        Me.gbStazionePosto2.Controls.Add(Me.cmbStazionePosto2nmis)
        Me.gbStazionePosto2.Controls.Add(Me.txtStazionePosto2descr)
        Me.gbStazionePosto2.Controls.Add(Me.Label66)
        Me.gbStazionePosto2.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbStazionePosto2, "gbStazionePosto2")
        Me.gbStazionePosto2.Name = "gbStazionePosto2"
        Me.gbStazionePosto2.TabStop = False
        '
        'Label62
        '
        resources.ApplyResources(Me.Label62, "Label62")
        Me.Label62.Name = "Label62"
        '
        'cmbStazionePosto2nmis
        '
        Me.cmbStazionePosto2nmis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStazionePosto2nmis.FormattingEnabled = True
        Me.cmbStazionePosto2nmis.Items.AddRange(New Object() {resources.GetString("cmbStazionePosto2nmis.Items"), resources.GetString("cmbStazionePosto2nmis.Items1"), resources.GetString("cmbStazionePosto2nmis.Items2")})
        resources.ApplyResources(Me.cmbStazionePosto2nmis, "cmbStazionePosto2nmis")
        Me.cmbStazionePosto2nmis.Name = "cmbStazionePosto2nmis"
        '
        'txtStazionePosto2descr
        '
        resources.ApplyResources(Me.txtStazionePosto2descr, "txtStazionePosto2descr")
        Me.txtStazionePosto2descr.Name = "txtStazionePosto2descr"
        '
        'Label66
        '
        resources.ApplyResources(Me.Label66, "Label66")
        Me.Label66.Name = "Label66"
        '
        'gbStazionePosto1
        '
        Me.gbStazionePosto1.Controls.Add(Me.Label63)
        Me.gbStazionePosto1.Controls.Add(Me.cmbStazionePosto1nmis)
        Me.gbStazionePosto1.Controls.Add(Me.txtStazionePosto1descr)
        Me.gbStazionePosto1.Controls.Add(Me.Label64)
        Me.gbStazionePosto1.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbStazionePosto1, "gbStazionePosto1")
        Me.gbStazionePosto1.Name = "gbStazionePosto1"
        Me.gbStazionePosto1.TabStop = False
        '
        'Label63
        '
        resources.ApplyResources(Me.Label63, "Label63")
        Me.Label63.Name = "Label63"
        '
        'cmbStazionePosto1nmis
        '
        Me.cmbStazionePosto1nmis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStazionePosto1nmis.FormattingEnabled = True
        Me.cmbStazionePosto1nmis.Items.AddRange(New Object() {resources.GetString("cmbStazionePosto1nmis.Items"), resources.GetString("cmbStazionePosto1nmis.Items1"), resources.GetString("cmbStazionePosto1nmis.Items2")})
        resources.ApplyResources(Me.cmbStazionePosto1nmis, "cmbStazionePosto1nmis")
        Me.cmbStazionePosto1nmis.Name = "cmbStazionePosto1nmis"
        '
        'txtStazionePosto1descr
        '
        resources.ApplyResources(Me.txtStazionePosto1descr, "txtStazionePosto1descr")
        Me.txtStazionePosto1descr.Name = "txtStazionePosto1descr"
        '
        'Label64
        '
        resources.ApplyResources(Me.Label64, "Label64")
        Me.Label64.Name = "Label64"
        '
        'Label65
        '
        resources.ApplyResources(Me.Label65, "Label65")
        Me.Label65.ForeColor = System.Drawing.Color.White
        Me.Label65.Name = "Label65"
        '
        'TabPage22
        '
        Me.TabPage22.BackgroundImage = Global.MICRO_RTU_PC_CONFIGURATOR.My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage22, "TabPage22")
        Me.TabPage22.Controls.Add(Me.pbStazioneInviaComandi)
        Me.TabPage22.Controls.Add(Me.gbStazioneFR)
        Me.TabPage22.Controls.Add(Me.Label69)
        Me.TabPage22.Name = "TabPage22"
        Me.TabPage22.UseVisualStyleBackColor = True
        '
        'pbStazioneInviaComandi
        '
        resources.ApplyResources(Me.pbStazioneInviaComandi, "pbStazioneInviaComandi")
        Me.pbStazioneInviaComandi.Name = "pbStazioneInviaComandi"
        '
        'gbStazioneFR
        '
        Me.gbStazioneFR.Controls.Add(Me.GroupBox14)
        Me.gbStazioneFR.Controls.Add(Me.GroupBox13)
        Me.gbStazioneFR.Controls.Add(Me.dtStazioneFR)
        Me.gbStazioneFR.Controls.Add(Me.Label88)
        Me.gbStazioneFR.Controls.Add(Me.GroupBox12)
        Me.gbStazioneFR.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbStazioneFR, "gbStazioneFR")
        Me.gbStazioneFR.Name = "gbStazioneFR"
        Me.gbStazioneFR.TabStop = False
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.btnStazioneInviaSMSCmdFR)
        Me.GroupBox14.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox14, "GroupBox14")
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.TabStop = False
        '
        'btnStazioneInviaSMSCmdFR
        '
        resources.ApplyResources(Me.btnStazioneInviaSMSCmdFR, "btnStazioneInviaSMSCmdFR")
        Me.btnStazioneInviaSMSCmdFR.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneInviaSMSCmdFR.Name = "btnStazioneInviaSMSCmdFR"
        Me.btnStazioneInviaSMSCmdFR.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.btnStazioneInviaRemCmdFR)
        Me.GroupBox13.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox13, "GroupBox13")
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.TabStop = False
        '
        'btnStazioneInviaRemCmdFR
        '
        resources.ApplyResources(Me.btnStazioneInviaRemCmdFR, "btnStazioneInviaRemCmdFR")
        Me.btnStazioneInviaRemCmdFR.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneInviaRemCmdFR.Name = "btnStazioneInviaRemCmdFR"
        Me.btnStazioneInviaRemCmdFR.UseVisualStyleBackColor = True
        '
        'dtStazioneFR
        '
        resources.ApplyResources(Me.dtStazioneFR, "dtStazioneFR")
        Me.dtStazioneFR.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtStazioneFR.Name = "dtStazioneFR"
        Me.dtStazioneFR.ShowUpDown = True
        '
        'Label88
        '
        resources.ApplyResources(Me.Label88, "Label88")
        Me.Label88.Name = "Label88"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.btnStazioneInviaLocCmdFR)
        Me.GroupBox12.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox12, "GroupBox12")
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.TabStop = False
        '
        'btnStazioneInviaLocCmdFR
        '
        resources.ApplyResources(Me.btnStazioneInviaLocCmdFR, "btnStazioneInviaLocCmdFR")
        Me.btnStazioneInviaLocCmdFR.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneInviaLocCmdFR.Name = "btnStazioneInviaLocCmdFR"
        Me.btnStazioneInviaLocCmdFR.UseVisualStyleBackColor = True
        '
        'Label69
        '
        resources.ApplyResources(Me.Label69, "Label69")
        Me.Label69.ForeColor = System.Drawing.Color.White
        Me.Label69.Name = "Label69"
        '
        'TabPage23
        '
        Me.TabPage23.BackgroundImage = Global.MICRO_RTU_PC_CONFIGURATOR.My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage23, "TabPage23")
        Me.TabPage23.Controls.Add(Me.pbStazioneInviaSMS)
        Me.TabPage23.Controls.Add(Me.gbStazioneInviaSMSdataOra)
        Me.TabPage23.Controls.Add(Me.gbStazioneInviaSMSminuto)
        Me.TabPage23.Controls.Add(Me.gbStazioneInviaSMSgiorno)
        Me.TabPage23.Controls.Add(Me.gbStazioneInviaSMSsoglie)
        Me.TabPage23.Controls.Add(Me.gbStazioneInviaSMSacc)
        Me.TabPage23.Controls.Add(Me.Label96)
        Me.TabPage23.ForeColor = System.Drawing.Color.Black
        Me.TabPage23.Name = "TabPage23"
        Me.TabPage23.UseVisualStyleBackColor = True
        '
        'pbStazioneInviaSMS
        '
        resources.ApplyResources(Me.pbStazioneInviaSMS, "pbStazioneInviaSMS")
        Me.pbStazioneInviaSMS.Name = "pbStazioneInviaSMS"
        '
        'gbStazioneInviaSMSdataOra
        '
        Me.gbStazioneInviaSMSdataOra.Controls.Add(Me.txtStazioneInvioSMSsecondi)
        Me.gbStazioneInviaSMSdataOra.Controls.Add(Me.Label122)
        Me.gbStazioneInviaSMSdataOra.Controls.Add(Me.txtStazioneInvioSMSminuti)
        Me.gbStazioneInviaSMSdataOra.Controls.Add(Me.Label121)
        Me.gbStazioneInviaSMSdataOra.Controls.Add(Me.txtStazioneInvioSMSora)
        Me.gbStazioneInviaSMSdataOra.Controls.Add(Me.Label120)
        Me.gbStazioneInviaSMSdataOra.Controls.Add(Me.txtStazioneInvioSMSgiorno)
        Me.gbStazioneInviaSMSdataOra.Controls.Add(Me.Label119)
        Me.gbStazioneInviaSMSdataOra.Controls.Add(Me.txtStazioneInvioSMSmese)
        Me.gbStazioneInviaSMSdataOra.Controls.Add(Me.Label116)
        Me.gbStazioneInviaSMSdataOra.Controls.Add(Me.txtStazioneInvioSMSanno)
        Me.gbStazioneInviaSMSdataOra.Controls.Add(Me.btnStazioneInvioSMSdata)
        Me.gbStazioneInviaSMSdataOra.Controls.Add(Me.Label118)
        Me.gbStazioneInviaSMSdataOra.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbStazioneInviaSMSdataOra, "gbStazioneInviaSMSdataOra")
        Me.gbStazioneInviaSMSdataOra.Name = "gbStazioneInviaSMSdataOra"
        Me.gbStazioneInviaSMSdataOra.TabStop = False
        '
        'txtStazioneInvioSMSsecondi
        '
        resources.ApplyResources(Me.txtStazioneInvioSMSsecondi, "txtStazioneInvioSMSsecondi")
        Me.txtStazioneInvioSMSsecondi.Name = "txtStazioneInvioSMSsecondi"
        '
        'Label122
        '
        resources.ApplyResources(Me.Label122, "Label122")
        Me.Label122.Name = "Label122"
        '
        'txtStazioneInvioSMSminuti
        '
        resources.ApplyResources(Me.txtStazioneInvioSMSminuti, "txtStazioneInvioSMSminuti")
        Me.txtStazioneInvioSMSminuti.Name = "txtStazioneInvioSMSminuti"
        '
        'Label121
        '
        resources.ApplyResources(Me.Label121, "Label121")
        Me.Label121.Name = "Label121"
        '
        'txtStazioneInvioSMSora
        '
        resources.ApplyResources(Me.txtStazioneInvioSMSora, "txtStazioneInvioSMSora")
        Me.txtStazioneInvioSMSora.Name = "txtStazioneInvioSMSora"
        '
        'Label120
        '
        resources.ApplyResources(Me.Label120, "Label120")
        Me.Label120.Name = "Label120"
        '
        'txtStazioneInvioSMSgiorno
        '
        resources.ApplyResources(Me.txtStazioneInvioSMSgiorno, "txtStazioneInvioSMSgiorno")
        Me.txtStazioneInvioSMSgiorno.Name = "txtStazioneInvioSMSgiorno"
        '
        'Label119
        '
        resources.ApplyResources(Me.Label119, "Label119")
        Me.Label119.Name = "Label119"
        '
        'txtStazioneInvioSMSmese
        '
        resources.ApplyResources(Me.txtStazioneInvioSMSmese, "txtStazioneInvioSMSmese")
        Me.txtStazioneInvioSMSmese.Name = "txtStazioneInvioSMSmese"
        '
        'Label116
        '
        resources.ApplyResources(Me.Label116, "Label116")
        Me.Label116.Name = "Label116"
        '
        'txtStazioneInvioSMSanno
        '
        resources.ApplyResources(Me.txtStazioneInvioSMSanno, "txtStazioneInvioSMSanno")
        Me.txtStazioneInvioSMSanno.Name = "txtStazioneInvioSMSanno"
        '
        'btnStazioneInvioSMSdata
        '
        resources.ApplyResources(Me.btnStazioneInvioSMSdata, "btnStazioneInvioSMSdata")
        Me.btnStazioneInvioSMSdata.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneInvioSMSdata.Name = "btnStazioneInvioSMSdata"
        Me.btnStazioneInvioSMSdata.UseVisualStyleBackColor = True
        '
        'Label118
        '
        resources.ApplyResources(Me.Label118, "Label118")
        Me.Label118.Name = "Label118"
        '
        'gbStazioneInviaSMSminuto
        '
        Me.gbStazioneInviaSMSminuto.Controls.Add(Me.txtStazioneInvioSMSminutoTel)
        Me.gbStazioneInviaSMSminuto.Controls.Add(Me.Label115)
        Me.gbStazioneInviaSMSminuto.Controls.Add(Me.btnStazioneInvioSMSminuto)
        Me.gbStazioneInviaSMSminuto.Controls.Add(Me.dtStazioneInvioSMSminuto)
        Me.gbStazioneInviaSMSminuto.Controls.Add(Me.Label117)
        Me.gbStazioneInviaSMSminuto.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbStazioneInviaSMSminuto, "gbStazioneInviaSMSminuto")
        Me.gbStazioneInviaSMSminuto.Name = "gbStazioneInviaSMSminuto"
        Me.gbStazioneInviaSMSminuto.TabStop = False
        '
        'txtStazioneInvioSMSminutoTel
        '
        resources.ApplyResources(Me.txtStazioneInvioSMSminutoTel, "txtStazioneInvioSMSminutoTel")
        Me.txtStazioneInvioSMSminutoTel.Name = "txtStazioneInvioSMSminutoTel"
        '
        'Label115
        '
        resources.ApplyResources(Me.Label115, "Label115")
        Me.Label115.Name = "Label115"
        '
        'btnStazioneInvioSMSminuto
        '
        resources.ApplyResources(Me.btnStazioneInvioSMSminuto, "btnStazioneInvioSMSminuto")
        Me.btnStazioneInvioSMSminuto.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneInvioSMSminuto.Name = "btnStazioneInvioSMSminuto"
        Me.btnStazioneInvioSMSminuto.UseVisualStyleBackColor = True
        '
        'dtStazioneInvioSMSminuto
        '
        resources.ApplyResources(Me.dtStazioneInvioSMSminuto, "dtStazioneInvioSMSminuto")
        Me.dtStazioneInvioSMSminuto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtStazioneInvioSMSminuto.Name = "dtStazioneInvioSMSminuto"
        Me.dtStazioneInvioSMSminuto.ShowUpDown = True
        '
        'Label117
        '
        resources.ApplyResources(Me.Label117, "Label117")
        Me.Label117.Name = "Label117"
        '
        'gbStazioneInviaSMSgiorno
        '
        Me.gbStazioneInviaSMSgiorno.Controls.Add(Me.btnStazioneInvioSMSgiorno)
        Me.gbStazioneInviaSMSgiorno.Controls.Add(Me.Label114)
        Me.gbStazioneInviaSMSgiorno.Controls.Add(Me.cmbStazioneInvioSMSgiornoN)
        Me.gbStazioneInviaSMSgiorno.Controls.Add(Me.Label113)
        Me.gbStazioneInviaSMSgiorno.Controls.Add(Me.dtStazioneInvioSMSgiornoIniziale)
        Me.gbStazioneInviaSMSgiorno.Controls.Add(Me.cmbStazioneInvioSMSgiornoAna)
        Me.gbStazioneInviaSMSgiorno.Controls.Add(Me.Label112)
        Me.gbStazioneInviaSMSgiorno.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbStazioneInviaSMSgiorno, "gbStazioneInviaSMSgiorno")
        Me.gbStazioneInviaSMSgiorno.Name = "gbStazioneInviaSMSgiorno"
        Me.gbStazioneInviaSMSgiorno.TabStop = False
        '
        'btnStazioneInvioSMSgiorno
        '
        resources.ApplyResources(Me.btnStazioneInvioSMSgiorno, "btnStazioneInvioSMSgiorno")
        Me.btnStazioneInvioSMSgiorno.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneInvioSMSgiorno.Name = "btnStazioneInvioSMSgiorno"
        Me.btnStazioneInvioSMSgiorno.UseVisualStyleBackColor = True
        '
        'Label114
        '
        resources.ApplyResources(Me.Label114, "Label114")
        Me.Label114.Name = "Label114"
        '
        'cmbStazioneInvioSMSgiornoN
        '
        Me.cmbStazioneInvioSMSgiornoN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStazioneInvioSMSgiornoN.FormattingEnabled = True
        Me.cmbStazioneInvioSMSgiornoN.Items.AddRange(New Object() {resources.GetString("cmbStazioneInvioSMSgiornoN.Items"), resources.GetString("cmbStazioneInvioSMSgiornoN.Items1"), resources.GetString("cmbStazioneInvioSMSgiornoN.Items2"), resources.GetString("cmbStazioneInvioSMSgiornoN.Items3")})
        resources.ApplyResources(Me.cmbStazioneInvioSMSgiornoN, "cmbStazioneInvioSMSgiornoN")
        Me.cmbStazioneInvioSMSgiornoN.Name = "cmbStazioneInvioSMSgiornoN"
        '
        'Label113
        '
        resources.ApplyResources(Me.Label113, "Label113")
        Me.Label113.Name = "Label113"
        '
        'dtStazioneInvioSMSgiornoIniziale
        '
        resources.ApplyResources(Me.dtStazioneInvioSMSgiornoIniziale, "dtStazioneInvioSMSgiornoIniziale")
        Me.dtStazioneInvioSMSgiornoIniziale.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtStazioneInvioSMSgiornoIniziale.Name = "dtStazioneInvioSMSgiornoIniziale"
        Me.dtStazioneInvioSMSgiornoIniziale.ShowUpDown = True
        '
        'cmbStazioneInvioSMSgiornoAna
        '
        Me.cmbStazioneInvioSMSgiornoAna.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStazioneInvioSMSgiornoAna.FormattingEnabled = True
        Me.cmbStazioneInvioSMSgiornoAna.Items.AddRange(New Object() {resources.GetString("cmbStazioneInvioSMSgiornoAna.Items"), resources.GetString("cmbStazioneInvioSMSgiornoAna.Items1"), resources.GetString("cmbStazioneInvioSMSgiornoAna.Items2")})
        resources.ApplyResources(Me.cmbStazioneInvioSMSgiornoAna, "cmbStazioneInvioSMSgiornoAna")
        Me.cmbStazioneInvioSMSgiornoAna.Name = "cmbStazioneInvioSMSgiornoAna"
        '
        'Label112
        '
        resources.ApplyResources(Me.Label112, "Label112")
        Me.Label112.Name = "Label112"
        '
        'gbStazioneInviaSMSsoglie
        '
        Me.gbStazioneInviaSMSsoglie.Controls.Add(Me.btnStazioneInvioSMSsoglie)
        Me.gbStazioneInviaSMSsoglie.Controls.Add(Me.GroupBox17)
        Me.gbStazioneInviaSMSsoglie.Controls.Add(Me.GroupBox16)
        Me.gbStazioneInviaSMSsoglie.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbStazioneInviaSMSsoglie, "gbStazioneInviaSMSsoglie")
        Me.gbStazioneInviaSMSsoglie.Name = "gbStazioneInviaSMSsoglie"
        Me.gbStazioneInviaSMSsoglie.TabStop = False
        '
        'btnStazioneInvioSMSsoglie
        '
        resources.ApplyResources(Me.btnStazioneInvioSMSsoglie, "btnStazioneInvioSMSsoglie")
        Me.btnStazioneInvioSMSsoglie.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneInvioSMSsoglie.Name = "btnStazioneInvioSMSsoglie"
        Me.btnStazioneInvioSMSsoglie.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.numStazioneInvioSMSsogliaMinAIN2)
        Me.GroupBox17.Controls.Add(Me.lblStazioneInvioSMSsogliaMinAIN2)
        Me.GroupBox17.Controls.Add(Me.lblStazioneInvioSMSsogliaMaxAIN2)
        Me.GroupBox17.Controls.Add(Me.Label108)
        Me.GroupBox17.Controls.Add(Me.numStazioneInvioSMSsogliaMaxAIN2)
        Me.GroupBox17.Controls.Add(Me.Label111)
        Me.GroupBox17.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox17, "GroupBox17")
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.TabStop = False
        '
        'numStazioneInvioSMSsogliaMinAIN2
        '
        Me.numStazioneInvioSMSsogliaMinAIN2.DecimalPlaces = 2
        resources.ApplyResources(Me.numStazioneInvioSMSsogliaMinAIN2, "numStazioneInvioSMSsogliaMinAIN2")
        Me.numStazioneInvioSMSsogliaMinAIN2.Maximum = New Decimal(New Integer() {-727379968, 232, 0, 0})
        Me.numStazioneInvioSMSsogliaMinAIN2.Minimum = New Decimal(New Integer() {-727379968, 232, 0, -2147483648})
        Me.numStazioneInvioSMSsogliaMinAIN2.Name = "numStazioneInvioSMSsogliaMinAIN2"
        '
        'lblStazioneInvioSMSsogliaMinAIN2
        '
        resources.ApplyResources(Me.lblStazioneInvioSMSsogliaMinAIN2, "lblStazioneInvioSMSsogliaMinAIN2")
        Me.lblStazioneInvioSMSsogliaMinAIN2.Name = "lblStazioneInvioSMSsogliaMinAIN2"
        '
        'lblStazioneInvioSMSsogliaMaxAIN2
        '
        resources.ApplyResources(Me.lblStazioneInvioSMSsogliaMaxAIN2, "lblStazioneInvioSMSsogliaMaxAIN2")
        Me.lblStazioneInvioSMSsogliaMaxAIN2.Name = "lblStazioneInvioSMSsogliaMaxAIN2"
        '
        'Label108
        '
        resources.ApplyResources(Me.Label108, "Label108")
        Me.Label108.Name = "Label108"
        '
        'numStazioneInvioSMSsogliaMaxAIN2
        '
        Me.numStazioneInvioSMSsogliaMaxAIN2.DecimalPlaces = 2
        resources.ApplyResources(Me.numStazioneInvioSMSsogliaMaxAIN2, "numStazioneInvioSMSsogliaMaxAIN2")
        Me.numStazioneInvioSMSsogliaMaxAIN2.Maximum = New Decimal(New Integer() {-727379968, 232, 0, 0})
        Me.numStazioneInvioSMSsogliaMaxAIN2.Minimum = New Decimal(New Integer() {-727379968, 232, 0, -2147483648})
        Me.numStazioneInvioSMSsogliaMaxAIN2.Name = "numStazioneInvioSMSsogliaMaxAIN2"
        '
        'Label111
        '
        resources.ApplyResources(Me.Label111, "Label111")
        Me.Label111.Name = "Label111"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.numStazioneInvioSMSsogliaMinAIN1)
        Me.GroupBox16.Controls.Add(Me.lblStazioneInvioSMSsogliaMinAIN1)
        Me.GroupBox16.Controls.Add(Me.lblStazioneInvioSMSsogliaMaxAIN1)
        Me.GroupBox16.Controls.Add(Me.Label105)
        Me.GroupBox16.Controls.Add(Me.numStazioneInvioSMSsogliaMaxAIN1)
        Me.GroupBox16.Controls.Add(Me.Label103)
        Me.GroupBox16.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox16, "GroupBox16")
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.TabStop = False
        '
        'numStazioneInvioSMSsogliaMinAIN1
        '
        Me.numStazioneInvioSMSsogliaMinAIN1.DecimalPlaces = 2
        resources.ApplyResources(Me.numStazioneInvioSMSsogliaMinAIN1, "numStazioneInvioSMSsogliaMinAIN1")
        Me.numStazioneInvioSMSsogliaMinAIN1.Maximum = New Decimal(New Integer() {-727379968, 232, 0, 0})
        Me.numStazioneInvioSMSsogliaMinAIN1.Minimum = New Decimal(New Integer() {-727379968, 232, 0, -2147483648})
        Me.numStazioneInvioSMSsogliaMinAIN1.Name = "numStazioneInvioSMSsogliaMinAIN1"
        '
        'lblStazioneInvioSMSsogliaMinAIN1
        '
        resources.ApplyResources(Me.lblStazioneInvioSMSsogliaMinAIN1, "lblStazioneInvioSMSsogliaMinAIN1")
        Me.lblStazioneInvioSMSsogliaMinAIN1.Name = "lblStazioneInvioSMSsogliaMinAIN1"
        '
        'lblStazioneInvioSMSsogliaMaxAIN1
        '
        resources.ApplyResources(Me.lblStazioneInvioSMSsogliaMaxAIN1, "lblStazioneInvioSMSsogliaMaxAIN1")
        Me.lblStazioneInvioSMSsogliaMaxAIN1.Name = "lblStazioneInvioSMSsogliaMaxAIN1"
        '
        'Label105
        '
        resources.ApplyResources(Me.Label105, "Label105")
        Me.Label105.Name = "Label105"
        '
        'numStazioneInvioSMSsogliaMaxAIN1
        '
        Me.numStazioneInvioSMSsogliaMaxAIN1.DecimalPlaces = 2
        resources.ApplyResources(Me.numStazioneInvioSMSsogliaMaxAIN1, "numStazioneInvioSMSsogliaMaxAIN1")
        Me.numStazioneInvioSMSsogliaMaxAIN1.Maximum = New Decimal(New Integer() {-727379968, 232, 0, 0})
        Me.numStazioneInvioSMSsogliaMaxAIN1.Minimum = New Decimal(New Integer() {-727379968, 232, 0, -2147483648})
        Me.numStazioneInvioSMSsogliaMaxAIN1.Name = "numStazioneInvioSMSsogliaMaxAIN1"
        '
        'Label103
        '
        resources.ApplyResources(Me.Label103, "Label103")
        Me.Label103.Name = "Label103"
        '
        'gbStazioneInviaSMSacc
        '
        Me.gbStazioneInviaSMSacc.Controls.Add(Me.Label79)
        Me.gbStazioneInviaSMSacc.Controls.Add(Me.dtStazioneInvioSMSoraAcc)
        Me.gbStazioneInviaSMSacc.Controls.Add(Me.Label97)
        Me.gbStazioneInviaSMSacc.Controls.Add(Me.Label99)
        Me.gbStazioneInviaSMSacc.Controls.Add(Me.Label100)
        Me.gbStazioneInviaSMSacc.Controls.Add(Me.numStazioneInvioSMSdurataAcc)
        Me.gbStazioneInviaSMSacc.Controls.Add(Me.Label101)
        Me.gbStazioneInviaSMSacc.Controls.Add(Me.cmbStazioneInvioSMSfreqInvio)
        Me.gbStazioneInviaSMSacc.Controls.Add(Me.cmbStazioneInvioSMSfreqAcc)
        Me.gbStazioneInviaSMSacc.Controls.Add(Me.btnStazioneInvioSMScfgAcc)
        Me.gbStazioneInviaSMSacc.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbStazioneInviaSMSacc, "gbStazioneInviaSMSacc")
        Me.gbStazioneInviaSMSacc.Name = "gbStazioneInviaSMSacc"
        Me.gbStazioneInviaSMSacc.TabStop = False
        '
        'Label79
        '
        resources.ApplyResources(Me.Label79, "Label79")
        Me.Label79.Name = "Label79"
        '
        'dtStazioneInvioSMSoraAcc
        '
        resources.ApplyResources(Me.dtStazioneInvioSMSoraAcc, "dtStazioneInvioSMSoraAcc")
        Me.dtStazioneInvioSMSoraAcc.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtStazioneInvioSMSoraAcc.Name = "dtStazioneInvioSMSoraAcc"
        Me.dtStazioneInvioSMSoraAcc.ShowUpDown = True
        '
        'Label97
        '
        resources.ApplyResources(Me.Label97, "Label97")
        Me.Label97.Name = "Label97"
        '
        'Label99
        '
        resources.ApplyResources(Me.Label99, "Label99")
        Me.Label99.Name = "Label99"
        '
        'Label100
        '
        resources.ApplyResources(Me.Label100, "Label100")
        Me.Label100.Name = "Label100"
        '
        'numStazioneInvioSMSdurataAcc
        '
        resources.ApplyResources(Me.numStazioneInvioSMSdurataAcc, "numStazioneInvioSMSdurataAcc")
        Me.numStazioneInvioSMSdurataAcc.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numStazioneInvioSMSdurataAcc.Name = "numStazioneInvioSMSdurataAcc"
        '
        'Label101
        '
        resources.ApplyResources(Me.Label101, "Label101")
        Me.Label101.Name = "Label101"
        '
        'cmbStazioneInvioSMSfreqInvio
        '
        Me.cmbStazioneInvioSMSfreqInvio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStazioneInvioSMSfreqInvio.FormattingEnabled = True
        Me.cmbStazioneInvioSMSfreqInvio.Items.AddRange(New Object() {resources.GetString("cmbStazioneInvioSMSfreqInvio.Items"), resources.GetString("cmbStazioneInvioSMSfreqInvio.Items1"), resources.GetString("cmbStazioneInvioSMSfreqInvio.Items2"), resources.GetString("cmbStazioneInvioSMSfreqInvio.Items3"), resources.GetString("cmbStazioneInvioSMSfreqInvio.Items4")})
        resources.ApplyResources(Me.cmbStazioneInvioSMSfreqInvio, "cmbStazioneInvioSMSfreqInvio")
        Me.cmbStazioneInvioSMSfreqInvio.Name = "cmbStazioneInvioSMSfreqInvio"
        '
        'cmbStazioneInvioSMSfreqAcc
        '
        Me.cmbStazioneInvioSMSfreqAcc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStazioneInvioSMSfreqAcc.FormattingEnabled = True
        Me.cmbStazioneInvioSMSfreqAcc.Items.AddRange(New Object() {resources.GetString("cmbStazioneInvioSMSfreqAcc.Items"), resources.GetString("cmbStazioneInvioSMSfreqAcc.Items1"), resources.GetString("cmbStazioneInvioSMSfreqAcc.Items2"), resources.GetString("cmbStazioneInvioSMSfreqAcc.Items3")})
        resources.ApplyResources(Me.cmbStazioneInvioSMSfreqAcc, "cmbStazioneInvioSMSfreqAcc")
        Me.cmbStazioneInvioSMSfreqAcc.Name = "cmbStazioneInvioSMSfreqAcc"
        '
        'btnStazioneInvioSMScfgAcc
        '
        resources.ApplyResources(Me.btnStazioneInvioSMScfgAcc, "btnStazioneInvioSMScfgAcc")
        Me.btnStazioneInvioSMScfgAcc.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneInvioSMScfgAcc.Name = "btnStazioneInvioSMScfgAcc"
        Me.btnStazioneInvioSMScfgAcc.UseVisualStyleBackColor = True
        '
        'Label96
        '
        resources.ApplyResources(Me.Label96, "Label96")
        Me.Label96.ForeColor = System.Drawing.Color.White
        Me.Label96.Name = "Label96"
        '
        'TabPage24
        '
        Me.TabPage24.BackgroundImage = Global.MICRO_RTU_PC_CONFIGURATOR.My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage24, "TabPage24")
        Me.TabPage24.Controls.Add(Me.GroupBox11)
        Me.TabPage24.Controls.Add(Me.Label125)
        Me.TabPage24.Name = "TabPage24"
        Me.TabPage24.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label176)
        Me.GroupBox11.Controls.Add(Me.cmbOperatoreGPRS)
        Me.GroupBox11.Controls.Add(Me.txtGPRS_dns2)
        Me.GroupBox11.Controls.Add(Me.Label102)
        Me.GroupBox11.Controls.Add(Me.txtGPRS_dns1)
        Me.GroupBox11.Controls.Add(Me.Label104)
        Me.GroupBox11.Controls.Add(Me.txtGPRS_psw)
        Me.GroupBox11.Controls.Add(Me.Label106)
        Me.GroupBox11.Controls.Add(Me.txtGPRS_user)
        Me.GroupBox11.Controls.Add(Me.Label107)
        Me.GroupBox11.Controls.Add(Me.txtGPRS_APN)
        Me.GroupBox11.Controls.Add(Me.Label123)
        Me.GroupBox11.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox11, "GroupBox11")
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.TabStop = False
        '
        'Label176
        '
        resources.ApplyResources(Me.Label176, "Label176")
        Me.Label176.Name = "Label176"
        '
        'cmbOperatoreGPRS
        '
        Me.cmbOperatoreGPRS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOperatoreGPRS.FormattingEnabled = True
        Me.cmbOperatoreGPRS.Items.AddRange(New Object() {resources.GetString("cmbOperatoreGPRS.Items"), resources.GetString("cmbOperatoreGPRS.Items1"), resources.GetString("cmbOperatoreGPRS.Items2"), resources.GetString("cmbOperatoreGPRS.Items3"), resources.GetString("cmbOperatoreGPRS.Items4")})
        resources.ApplyResources(Me.cmbOperatoreGPRS, "cmbOperatoreGPRS")
        Me.cmbOperatoreGPRS.Name = "cmbOperatoreGPRS"
        '
        'txtGPRS_dns2
        '
        resources.ApplyResources(Me.txtGPRS_dns2, "txtGPRS_dns2")
        Me.txtGPRS_dns2.Name = "txtGPRS_dns2"
        '
        'Label102
        '
        resources.ApplyResources(Me.Label102, "Label102")
        Me.Label102.Name = "Label102"
        '
        'txtGPRS_dns1
        '
        resources.ApplyResources(Me.txtGPRS_dns1, "txtGPRS_dns1")
        Me.txtGPRS_dns1.Name = "txtGPRS_dns1"
        '
        'Label104
        '
        resources.ApplyResources(Me.Label104, "Label104")
        Me.Label104.Name = "Label104"
        '
        'txtGPRS_psw
        '
        resources.ApplyResources(Me.txtGPRS_psw, "txtGPRS_psw")
        Me.txtGPRS_psw.Name = "txtGPRS_psw"
        '
        'Label106
        '
        resources.ApplyResources(Me.Label106, "Label106")
        Me.Label106.Name = "Label106"
        '
        'txtGPRS_user
        '
        resources.ApplyResources(Me.txtGPRS_user, "txtGPRS_user")
        Me.txtGPRS_user.Name = "txtGPRS_user"
        '
        'Label107
        '
        resources.ApplyResources(Me.Label107, "Label107")
        Me.Label107.Name = "Label107"
        '
        'txtGPRS_APN
        '
        resources.ApplyResources(Me.txtGPRS_APN, "txtGPRS_APN")
        Me.txtGPRS_APN.Name = "txtGPRS_APN"
        '
        'Label123
        '
        resources.ApplyResources(Me.Label123, "Label123")
        Me.Label123.Name = "Label123"
        '
        'Label125
        '
        resources.ApplyResources(Me.Label125, "Label125")
        Me.Label125.ForeColor = System.Drawing.Color.White
        Me.Label125.Name = "Label125"
        '
        'TabPage25
        '
        Me.TabPage25.BackgroundImage = Global.MICRO_RTU_PC_CONFIGURATOR.My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage25, "TabPage25")
        Me.TabPage25.Controls.Add(Me.Label174)
        Me.TabPage25.Controls.Add(Me.GroupBox44)
        Me.TabPage25.ForeColor = System.Drawing.Color.White
        Me.TabPage25.Name = "TabPage25"
        Me.TabPage25.UseVisualStyleBackColor = True
        '
        'Label174
        '
        resources.ApplyResources(Me.Label174, "Label174")
        Me.Label174.Name = "Label174"
        '
        'GroupBox44
        '
        Me.GroupBox44.Controls.Add(Me.btnStazioneAddEmailDS)
        Me.GroupBox44.Controls.Add(Me.Label177)
        Me.GroupBox44.Controls.Add(Me.chkSMTPinvio)
        Me.GroupBox44.Controls.Add(Me.txtSMTP_tcpPort)
        Me.GroupBox44.Controls.Add(Me.Label173)
        Me.GroupBox44.Controls.Add(Me.txtSMTP_cc)
        Me.GroupBox44.Controls.Add(Me.Label171)
        Me.GroupBox44.Controls.Add(Me.txtSMTP_to)
    End Sub

End Class
