Partial Class ucProgetto
    Inherits System.Windows.Forms.UserControl

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucProgetto))
        Me.chkModemCS.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        resources.ApplyResources(Me.txtModemCentroServizi, "txtModemCentroServizi")
        Me.txtModemCentroServizi.Name = "txtModemCentroServizi"
        Me.cmbModemOperatori.FormattingEnabled = True
        Me.cmbModemOperatori.Items.AddRange(New Object() {resources.GetString("cmbModemOperatori.Items"), resources.GetString("cmbModemOperatori.Items1"), resources.GetString("cmbModemOperatori.Items2"), resources.GetString("cmbModemOperatori.Items3"), resources.GetString("cmbModemOperatori.Items4")})
        resources.ApplyResources(Me.cmbModemOperatori, "cmbModemOperatori")
        Me.cmbModemOperatori.Name = "cmbModemOperatori"
        resources.ApplyResources(Me.txtModemPrefissoCS, "txtModemPrefissoCS")
        Me.txtModemPrefissoCS.Name = "txtModemPrefissoCS"
        Me.GroupBox2.Controls.Add(Me.txtModemPin)
        Me.GroupBox2.Controls.Add(Me.chkModemPin)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        resources.ApplyResources(Me.txtModemPin, "txtModemPin")
        Me.txtModemPin.Name = "txtModemPin"
        resources.ApplyResources(Me.chkModemPin, "chkModemPin")
        Me.chkModemPin.Name = "chkModemPin"
        Me.chkModemPin.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        Me.GroupBox1.Controls.Add(Me.cmbModemComs)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.cmbModemParity)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.cmbModemBaud)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        Me.cmbModemComs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModemComs.FormattingEnabled = True
        resources.ApplyResources(Me.cmbModemComs, "cmbModemComs")
        Me.cmbModemComs.Name = "cmbModemComs"
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        Me.cmbModemParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModemParity.FormattingEnabled = True
        Me.cmbModemParity.Items.AddRange(New Object() {resources.GetString("cmbModemParity.Items"), resources.GetString("cmbModemParity.Items1"), resources.GetString("cmbModemParity.Items2")})
        resources.ApplyResources(Me.cmbModemParity, "cmbModemParity")
        Me.cmbModemParity.Name = "cmbModemParity"
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        Me.cmbModemBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModemBaud.FormattingEnabled = True
        Me.cmbModemBaud.Items.AddRange(New Object() {resources.GetString("cmbModemBaud.Items"), resources.GetString("cmbModemBaud.Items1"), resources.GetString("cmbModemBaud.Items2"), resources.GetString("cmbModemBaud.Items3"), resources.GetString("cmbModemBaud.Items4"), resources.GetString("cmbModemBaud.Items5"), resources.GetString("cmbModemBaud.Items6"), resources.GetString("cmbModemBaud.Items7"), resources.GetString("cmbModemBaud.Items8")})
        resources.ApplyResources(Me.cmbModemBaud, "cmbModemBaud")
        Me.cmbModemBaud.Name = "cmbModemBaud"
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        Me.TabPage6.BackgroundImage = My.Resources.Resources.Sfondo
        Me.TabPage6.Controls.Add(Me.GroupBox4)
        Me.TabPage6.Controls.Add(Me.Label13)
        Me.TabPage6.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TabPage6, "TabPage6")
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.UseVisualStyleBackColor = True
        Me.GroupBox4.Controls.Add(Me.cmbLocalePortaSeriale)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        Me.cmbLocalePortaSeriale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLocalePortaSeriale.FormattingEnabled = True
        resources.ApplyResources(Me.cmbLocalePortaSeriale, "cmbLocalePortaSeriale")
        Me.cmbLocalePortaSeriale.Name = "cmbLocalePortaSeriale"
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        Me.TabPage7.BackgroundImage = My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage7, "TabPage7")
        Me.TabPage7.Controls.Add(Me.Label189)
        Me.TabPage7.Controls.Add(Me.Label190)
        Me.TabPage7.Controls.Add(Me.Label187)
        Me.TabPage7.Controls.Add(Me.Label188)
        Me.TabPage7.Controls.Add(Me.Label258)
        Me.TabPage7.Controls.Add(Me.Label261)
        Me.TabPage7.Controls.Add(Me.Label260)
        Me.TabPage7.Controls.Add(Me.Label259)
        Me.TabPage7.Controls.Add(Me.Label253)
        Me.TabPage7.Controls.Add(Me.Label252)
        Me.TabPage7.Controls.Add(Me.Label251)
        Me.TabPage7.Controls.Add(Me.Label247)
        Me.TabPage7.Controls.Add(Me.Label246)
        Me.TabPage7.Controls.Add(Me.Label245)
        Me.TabPage7.Controls.Add(Me.Label244)
        Me.TabPage7.Controls.Add(Me.Label243)
        Me.TabPage7.Controls.Add(Me.Label242)
        Me.TabPage7.Controls.Add(Me.btnStazioneInviaComandiSMS)
        Me.TabPage7.Controls.Add(Me.btnStazioneInviaComandi)
        Me.TabPage7.Controls.Add(Me.btnStazioneAddMin)
        Me.TabPage7.Controls.Add(Me.btnStazioneAddDay)
        Me.TabPage7.Controls.Add(Me.btnStazioneAzzera)
        Me.TabPage7.Controls.Add(Me.btnStazioneImporta)
        Me.TabPage7.Controls.Add(Me.btnStazioneRimuovi)
        Me.TabPage7.Controls.Add(Me.btnStazioneAggiungi)
        Me.TabPage7.Controls.Add(Me.btnStazioneImpostaDataOra)
        Me.TabPage7.Controls.Add(Me.btnStazioneTest)
        Me.TabPage7.Controls.Add(Me.btnStazioneLeggi)
        Me.TabPage7.Controls.Add(Me.btnStazioneInvia)
        Me.TabPage7.Controls.Add(Me.btnStazioneEdit)
        Me.TabPage7.Controls.Add(Me.lvStazioni)
        Me.TabPage7.Controls.Add(Me.Label19)
        Me.TabPage7.Controls.Add(Me.Label192)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Label189, "Label189")
        Me.Label189.ForeColor = System.Drawing.Color.White
        Me.Label189.Name = "Label189"
        resources.ApplyResources(Me.Label190, "Label190")
        Me.Label190.ForeColor = System.Drawing.Color.White
        Me.Label190.Name = "Label190"
        resources.ApplyResources(Me.Label187, "Label187")
        Me.Label187.ForeColor = System.Drawing.Color.White
        Me.Label187.Name = "Label187"
        resources.ApplyResources(Me.Label188, "Label188")
        Me.Label188.ForeColor = System.Drawing.Color.White
        Me.Label188.Name = "Label188"
        resources.ApplyResources(Me.Label258, "Label258")
        Me.Label258.ForeColor = System.Drawing.Color.White
        Me.Label258.Name = "Label258"
        resources.ApplyResources(Me.Label261, "Label261")
        Me.Label261.ForeColor = System.Drawing.Color.White
        Me.Label261.Name = "Label261"
        resources.ApplyResources(Me.Label260, "Label260")
        Me.Label260.ForeColor = System.Drawing.Color.White
        Me.Label260.Name = "Label260"
        resources.ApplyResources(Me.Label259, "Label259")
        Me.Label259.ForeColor = System.Drawing.Color.White
        Me.Label259.Name = "Label259"
        resources.ApplyResources(Me.Label253, "Label253")
        Me.Label253.ForeColor = System.Drawing.Color.White
        Me.Label253.Name = "Label253"
        resources.ApplyResources(Me.Label252, "Label252")
        Me.Label252.ForeColor = System.Drawing.Color.White
        Me.Label252.Name = "Label252"
        resources.ApplyResources(Me.Label251, "Label251")
        Me.Label251.ForeColor = System.Drawing.Color.White
        Me.Label251.Name = "Label251"
        resources.ApplyResources(Me.Label247, "Label247")
        Me.Label247.ForeColor = System.Drawing.Color.White
        Me.Label247.Name = "Label247"
        resources.ApplyResources(Me.Label246, "Label246")
        Me.Label246.ForeColor = System.Drawing.Color.White
        Me.Label246.Name = "Label246"
        resources.ApplyResources(Me.Label245, "Label245")
        Me.Label245.ForeColor = System.Drawing.Color.White
        Me.Label245.Name = "Label245"
        resources.ApplyResources(Me.Label244, "Label244")
        Me.Label244.ForeColor = System.Drawing.Color.White
        Me.Label244.Name = "Label244"
        resources.ApplyResources(Me.Label243, "Label243")
        Me.Label243.ForeColor = System.Drawing.Color.White
        Me.Label243.Name = "Label243"
        resources.ApplyResources(Me.Label242, "Label242")
        Me.Label242.ForeColor = System.Drawing.Color.White
        Me.Label242.Name = "Label242"
        resources.ApplyResources(Me.btnStazioneInviaComandiSMS, "btnStazioneInviaComandiSMS")
        Me.btnStazioneInviaComandiSMS.Image = My.Resources.Resources.send_sms_command
        Me.btnStazioneInviaComandiSMS.Name = "btnStazioneInviaComandiSMS"
        Me.btnStazioneInviaComandiSMS.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btnStazioneInviaComandi, "btnStazioneInviaComandi")
        Me.btnStazioneInviaComandi.Name = "btnStazioneInviaComandi"
        Me.btnStazioneInviaComandi.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btnStazioneAddMin, "btnStazioneAddMin")
        Me.btnStazioneAddMin.Name = "btnStazioneAddMin"
        Me.btnStazioneAddMin.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btnStazioneAddDay, "btnStazioneAddDay")
        Me.btnStazioneAddDay.Name = "btnStazioneAddDay"
        Me.btnStazioneAddDay.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btnStazioneAzzera, "btnStazioneAzzera")
        Me.btnStazioneAzzera.Image = My.Resources.Resources.clean_data_pc
        Me.btnStazioneAzzera.Name = "btnStazioneAzzera"
        Me.btnStazioneAzzera.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btnStazioneImporta, "btnStazioneImporta")
        Me.btnStazioneImporta.Image = My.Resources.Resources.importa_stazione_gp
        Me.btnStazioneImporta.Name = "btnStazioneImporta"
        Me.btnStazioneImporta.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btnStazioneRimuovi, "btnStazioneRimuovi")
        Me.btnStazioneRimuovi.Image = My.Resources.Resources.elimina_urtupc
        Me.btnStazioneRimuovi.Name = "btnStazioneRimuovi"
        Me.btnStazioneRimuovi.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btnStazioneAggiungi, "btnStazioneAggiungi")
        Me.btnStazioneAggiungi.Image = My.Resources.Resources.aggiungi_urtupc
        Me.btnStazioneAggiungi.Name = "btnStazioneAggiungi"
        Me.btnStazioneAggiungi.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btnStazioneImpostaDataOra, "btnStazioneImpostaDataOra")
        Me.btnStazioneImpostaDataOra.Image = My.Resources.Resources.modifica_data_urtupc
        Me.btnStazioneImpostaDataOra.Name = "btnStazioneImpostaDataOra"
        Me.btnStazioneImpostaDataOra.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btnStazioneTest, "btnStazioneTest")
        Me.btnStazioneTest.Image = My.Resources.Resources.test_urtupc
        Me.btnStazioneTest.Name = "btnStazioneTest"
        Me.btnStazioneTest.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btnStazioneLeggi, "btnStazioneLeggi")
        Me.btnStazioneLeggi.Image = My.Resources.Resources.leggi_configurazione_pc
        Me.btnStazioneLeggi.Name = "btnStazioneLeggi"
        Me.btnStazioneLeggi.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btnStazioneInvia, "btnStazioneInvia")
        Me.btnStazioneInvia.Image = My.Resources.Resources.invia_configurazione_pc1
        Me.btnStazioneInvia.Name = "btnStazioneInvia"
        Me.btnStazioneInvia.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btnStazioneEdit, "btnStazioneEdit")
        Me.btnStazioneEdit.Image = My.Resources.Resources.modifica_urtupc
        Me.btnStazioneEdit.Name = "btnStazioneEdit"
        Me.btnStazioneEdit.UseVisualStyleBackColor = True
        Me.lvStazioni.BackgroundImage = My.Resources.Resources.Sfondo3
        Me.lvStazioni.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Nome, Me.Descrizione, Me.Abilitata})
        resources.ApplyResources(Me.lvStazioni, "lvStazioni")
        Me.lvStazioni.ForeColor = System.Drawing.Color.White
        Me.lvStazioni.FullRowSelect = True
        Me.lvStazioni.GridLines = True
        Me.lvStazioni.HideSelection = False
        Me.lvStazioni.Items.AddRange(New System.Windows.Forms.ListViewItem() {CType(resources.GetObject("lvStazioni.Items"), System.Windows.Forms.ListViewItem)})
        Me.lvStazioni.MultiSelect = False
        Me.lvStazioni.Name = "lvStazioni"
        Me.lvStazioni.Sorting = System.Windows.Forms.SortOrder.None
        Me.lvStazioni.UseCompatibleStateImageBehavior = False
        Me.lvStazioni.View = System.Windows.Forms.View.Details
        resources.ApplyResources(Me.Nome, "Nome")
        resources.ApplyResources(Me.Descrizione, "Descrizione")
        resources.ApplyResources(Me.Abilitata, "Abilitata")
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Name = "Label19"
        resources.ApplyResources(Me.Label192, "Label192")
        Me.Label192.ForeColor = System.Drawing.Color.White
        Me.Label192.Name = "Label192"
        Me.TabPage8.BackgroundImage = My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage8, "TabPage8")
        Me.TabPage8.Controls.Add(Me.btnStazioneLeggiDataOraPC)
        Me.TabPage8.Controls.Add(Me.gbStazioneRemotoDataOra)
        Me.TabPage8.Controls.Add(Me.gbStazioneLocaleDataOra)
        Me.TabPage8.Controls.Add(Me.pbStazioneModificaDataOra)
        Me.TabPage8.Controls.Add(Me.dataStazioneModifica)
        Me.TabPage8.Controls.Add(Me.oraStazioneModifica)
        Me.TabPage8.Controls.Add(Me.Label162)
        Me.TabPage8.Controls.Add(Me.Label163)
        Me.TabPage8.Controls.Add(Me.Label20)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btnStazioneLeggiDataOraPC, "btnStazioneLeggiDataOraPC")
        Me.btnStazioneLeggiDataOraPC.Name = "btnStazioneLeggiDataOraPC"
        Me.btnStazioneLeggiDataOraPC.UseVisualStyleBackColor = True
        Me.gbStazioneRemotoDataOra.Controls.Add(Me.btnStazioneSyncRemotoDataOra)
        Me.gbStazioneRemotoDataOra.Controls.Add(Me.btnStazioneInviaRemotoDataOra)
        Me.gbStazioneRemotoDataOra.Controls.Add(Me.btnStazioneLeggiRemotoDataOra)
        Me.gbStazioneRemotoDataOra.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbStazioneRemotoDataOra, "gbStazioneRemotoDataOra")
        Me.gbStazioneRemotoDataOra.Name = "gbStazioneRemotoDataOra"
        Me.gbStazioneRemotoDataOra.TabStop = False
        resources.ApplyResources(Me.btnStazioneSyncRemotoDataOra, "btnStazioneSyncRemotoDataOra")
        Me.btnStazioneSyncRemotoDataOra.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneSyncRemotoDataOra.Name = "btnStazioneSyncRemotoDataOra"
        Me.btnStazioneSyncRemotoDataOra.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btnStazioneInviaRemotoDataOra, "btnStazioneInviaRemotoDataOra")
        Me.btnStazioneInviaRemotoDataOra.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneInviaRemotoDataOra.Name = "btnStazioneInviaRemotoDataOra"
        Me.btnStazioneInviaRemotoDataOra.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btnStazioneLeggiRemotoDataOra, "btnStazioneLeggiRemotoDataOra")
        Me.btnStazioneLeggiRemotoDataOra.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneLeggiRemotoDataOra.Name = "btnStazioneLeggiRemotoDataOra"
        Me.btnStazioneLeggiRemotoDataOra.UseVisualStyleBackColor = True
        Me.gbStazioneLocaleDataOra.Controls.Add(Me.btnStazioneInviaLocaleDataOra)
        Me.gbStazioneLocaleDataOra.Controls.Add(Me.btnStazioneLeggiLocaleDataOra)
        Me.gbStazioneLocaleDataOra.Controls.Add(Me.btnStazioneSyncLocaleDataOra)
        Me.gbStazioneLocaleDataOra.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbStazioneLocaleDataOra, "gbStazioneLocaleDataOra")
        Me.gbStazioneLocaleDataOra.Name = "gbStazioneLocaleDataOra"
        Me.gbStazioneLocaleDataOra.TabStop = False
        resources.ApplyResources(Me.btnStazioneInviaLocaleDataOra, "btnStazioneInviaLocaleDataOra")
        Me.btnStazioneInviaLocaleDataOra.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneInviaLocaleDataOra.Name = "btnStazioneInviaLocaleDataOra"
        Me.btnStazioneInviaLocaleDataOra.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btnStazioneLeggiLocaleDataOra, "btnStazioneLeggiLocaleDataOra")
        Me.btnStazioneLeggiLocaleDataOra.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneLeggiLocaleDataOra.Name = "btnStazioneLeggiLocaleDataOra"
        Me.btnStazioneLeggiLocaleDataOra.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btnStazioneSyncLocaleDataOra, "btnStazioneSyncLocaleDataOra")
        Me.btnStazioneSyncLocaleDataOra.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneSyncLocaleDataOra.Name = "btnStazioneSyncLocaleDataOra"
        Me.btnStazioneSyncLocaleDataOra.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.pbStazioneModificaDataOra, "pbStazioneModificaDataOra")
        Me.pbStazioneModificaDataOra.Name = "pbStazioneModificaDataOra"
        resources.ApplyResources(Me.dataStazioneModifica, "dataStazioneModifica")
        Me.dataStazioneModifica.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dataStazioneModifica.Name = "dataStazioneModifica"
        Me.dataStazioneModifica.ShowUpDown = True
        resources.ApplyResources(Me.oraStazioneModifica, "oraStazioneModifica")
        Me.oraStazioneModifica.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.oraStazioneModifica.Name = "oraStazioneModifica"
        Me.oraStazioneModifica.ShowUpDown = True
        resources.ApplyResources(Me.Label162, "Label162")
        Me.Label162.ForeColor = System.Drawing.Color.White
        Me.Label162.Name = "Label162"
        resources.ApplyResources(Me.Label163, "Label163")
        Me.Label163.ForeColor = System.Drawing.Color.White
        Me.Label163.Name = "Label163"
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Name = "Label20"
        Me.TabPage9.BackgroundImage = My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage9, "TabPage9")
        Me.TabPage9.Controls.Add(Me.gbStazioneInviaRemoto)
        Me.TabPage9.Controls.Add(Me.pbStazioneInvia)
        Me.TabPage9.Controls.Add(Me.gbStazioneInviaLocale)
        Me.TabPage9.Controls.Add(Me.Label23)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.UseVisualStyleBackColor = True
        Me.gbStazioneInviaRemoto.Controls.Add(Me.btnStazioneInviaRemotoCFGparziale)
        Me.gbStazioneInviaRemoto.Controls.Add(Me.btnStazioneInviaRemotoCFGcompleta)
        Me.gbStazioneInviaRemoto.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbStazioneInviaRemoto, "gbStazioneInviaRemoto")
        Me.gbStazioneInviaRemoto.Name = "gbStazioneInviaRemoto"
        Me.gbStazioneInviaRemoto.TabStop = False
        resources.ApplyResources(Me.btnStazioneInviaRemotoCFGparziale, "btnStazioneInviaRemotoCFGparziale")
        Me.btnStazioneInviaRemotoCFGparziale.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneInviaRemotoCFGparziale.Name = "btnStazioneInviaRemotoCFGparziale"
        Me.btnStazioneInviaRemotoCFGparziale.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btnStazioneInviaRemotoCFGcompleta, "btnStazioneInviaRemotoCFGcompleta")
        Me.btnStazioneInviaRemotoCFGcompleta.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneInviaRemotoCFGcompleta.Name = "btnStazioneInviaRemotoCFGcompleta"
        Me.btnStazioneInviaRemotoCFGcompleta.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.pbStazioneInvia, "pbStazioneInvia")
        Me.pbStazioneInvia.Name = "pbStazioneInvia"
        resources.ApplyResources(Me.gbStazioneInviaLocale, "gbStazioneInviaLocale")
        Me.gbStazioneInviaLocale.Controls.Add(Me.btnStazioneInviaLocaleCFGparziale)
        Me.gbStazioneInviaLocale.Controls.Add(Me.btnStazioneInviaLocaleCFGcompleta)
        Me.gbStazioneInviaLocale.ForeColor = System.Drawing.Color.White
        Me.gbStazioneInviaLocale.Name = "gbStazioneInviaLocale"
        Me.gbStazioneInviaLocale.TabStop = False
        resources.ApplyResources(Me.btnStazioneInviaLocaleCFGparziale, "btnStazioneInviaLocaleCFGparziale")
        Me.btnStazioneInviaLocaleCFGparziale.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneInviaLocaleCFGparziale.Name = "btnStazioneInviaLocaleCFGparziale"
        Me.btnStazioneInviaLocaleCFGparziale.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btnStazioneInviaLocaleCFGcompleta, "btnStazioneInviaLocaleCFGcompleta")
        Me.btnStazioneInviaLocaleCFGcompleta.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneInviaLocaleCFGcompleta.Name = "btnStazioneInviaLocaleCFGcompleta"
        Me.btnStazioneInviaLocaleCFGcompleta.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Name = "Label23"
        Me.TabPage10.BackgroundImage = My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage10, "TabPage10")
        Me.TabPage10.Controls.Add(Me.gbStazioneRemotoLettura)
        Me.TabPage10.Controls.Add(Me.pbStazioneLettura)
        Me.TabPage10.Controls.Add(Me.gbStazioneLocaleLettura)
        Me.TabPage10.Controls.Add(Me.Label24)
        Me.TabPage10.ForeColor = System.Drawing.Color.White
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.UseVisualStyleBackColor = True
        Me.gbStazioneRemotoLettura.Controls.Add(Me.btnStazioneLeggiRemotoCFGparziale)
        Me.gbStazioneRemotoLettura.Controls.Add(Me.btnStazioneLeggiRemotoCFGcompleta)
        Me.gbStazioneRemotoLettura.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbStazioneRemotoLettura, "gbStazioneRemotoLettura")
        Me.gbStazioneRemotoLettura.Name = "gbStazioneRemotoLettura"
        Me.gbStazioneRemotoLettura.TabStop = False
        resources.ApplyResources(Me.btnStazioneLeggiRemotoCFGparziale, "btnStazioneLeggiRemotoCFGparziale")
        Me.btnStazioneLeggiRemotoCFGparziale.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneLeggiRemotoCFGparziale.Name = "btnStazioneLeggiRemotoCFGparziale"
        Me.btnStazioneLeggiRemotoCFGparziale.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btnStazioneLeggiRemotoCFGcompleta, "btnStazioneLeggiRemotoCFGcompleta")
        Me.btnStazioneLeggiRemotoCFGcompleta.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneLeggiRemotoCFGcompleta.Name = "btnStazioneLeggiRemotoCFGcompleta"
        Me.btnStazioneLeggiRemotoCFGcompleta.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.pbStazioneLettura, "pbStazioneLettura")
        Me.pbStazioneLettura.Name = "pbStazioneLettura"
        Me.gbStazioneLocaleLettura.Controls.Add(Me.btnStazioneLeggiLocaleCFGparziale)
        Me.gbStazioneLocaleLettura.Controls.Add(Me.btnStazioneLeggiLocaleCFGcompleta)
        Me.gbStazioneLocaleLettura.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbStazioneLocaleLettura, "gbStazioneLocaleLettura")
        Me.gbStazioneLocaleLettura.Name = "gbStazioneLocaleLettura"
        Me.gbStazioneLocaleLettura.TabStop = False
        resources.ApplyResources(Me.btnStazioneLeggiLocaleCFGparziale, "btnStazioneLeggiLocaleCFGparziale")
        Me.btnStazioneLeggiLocaleCFGparziale.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneLeggiLocaleCFGparziale.Name = "btnStazioneLeggiLocaleCFGparziale"
        Me.btnStazioneLeggiLocaleCFGparziale.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btnStazioneLeggiLocaleCFGcompleta, "btnStazioneLeggiLocaleCFGcompleta")
        Me.btnStazioneLeggiLocaleCFGcompleta.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneLeggiLocaleCFGcompleta.Name = "btnStazioneLeggiLocaleCFGcompleta"
        Me.btnStazioneLeggiLocaleCFGcompleta.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        Me.TabPage11.BackgroundImage = My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage11, "TabPage11")
        Me.TabPage11.Controls.Add(Me.Label109)
        Me.TabPage11.Controls.Add(Me.txtStazioneUnitaCompetente)
        Me.TabPage11.Controls.Add(Me.txtStazioneCodRTU)
        Me.TabPage11.Controls.Add(Me.Label67)
        Me.TabPage11.Controls.Add(Me.Label68)
        Me.TabPage11.Controls.Add(Me.txtStazioneCodLoc)
        Me.TabPage11.Controls.Add(Me.Label33)
        Me.TabPage11.Controls.Add(Me.chkStazioneSyncDate)
        Me.TabPage11.Controls.Add(Me.Label32)
        Me.TabPage11.Controls.Add(Me.chkStazioneAbilitaDownload)
        Me.TabPage11.Controls.Add(Me.Label28)
        Me.TabPage11.Controls.Add(Me.Label27)
        Me.TabPage11.Controls.Add(Me.cmbStazioneTipo)
        Me.TabPage11.Controls.Add(Me.Label25)
        Me.TabPage11.Controls.Add(Me.txtStazioneDescr)
        Me.TabPage11.Controls.Add(Me.Label26)
        Me.TabPage11.Controls.Add(Me.txtStazioneNome)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Label109, "Label109")
        Me.Label109.ForeColor = System.Drawing.Color.White
        Me.Label109.Name = "Label109"
        resources.ApplyResources(Me.txtStazioneUnitaCompetente, "txtStazioneUnitaCompetente")
        Me.txtStazioneUnitaCompetente.Name = "txtStazioneUnitaCompetente"
        resources.ApplyResources(Me.txtStazioneCodRTU, "txtStazioneCodRTU")
        Me.txtStazioneCodRTU.Name = "txtStazioneCodRTU"
        resources.ApplyResources(Me.Label67, "Label67")
        Me.Label67.ForeColor = System.Drawing.Color.White
        Me.Label67.Name = "Label67"
        resources.ApplyResources(Me.Label68, "Label68")
        Me.Label68.ForeColor = System.Drawing.Color.White
        Me.Label68.Name = "Label68"
        resources.ApplyResources(Me.txtStazioneCodLoc, "txtStazioneCodLoc")
        Me.txtStazioneCodLoc.Name = "txtStazioneCodLoc"
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Name = "Label33"
        resources.ApplyResources(Me.chkStazioneSyncDate, "chkStazioneSyncDate")
        Me.chkStazioneSyncDate.Name = "chkStazioneSyncDate"
        Me.chkStazioneSyncDate.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Name = "Label32"
        resources.ApplyResources(Me.chkStazioneAbilitaDownload, "chkStazioneAbilitaDownload")
        Me.chkStazioneAbilitaDownload.Name = "chkStazioneAbilitaDownload"
        Me.chkStazioneAbilitaDownload.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Name = "Label28"
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Name = "Label27"
        Me.cmbStazioneTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStazioneTipo.FormattingEnabled = True
        Me.cmbStazioneTipo.Items.AddRange(New Object() {resources.GetString("cmbStazioneTipo.Items"), resources.GetString("cmbStazioneTipo.Items1")})
        resources.ApplyResources(Me.cmbStazioneTipo, "cmbStazioneTipo")
        Me.cmbStazioneTipo.Name = "cmbStazioneTipo"
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Name = "Label25"
        resources.ApplyResources(Me.txtStazioneDescr, "txtStazioneDescr")
        Me.txtStazioneDescr.Name = "txtStazioneDescr"
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Name = "Label26"
        resources.ApplyResources(Me.txtStazioneNome, "txtStazioneNome")
        Me.txtStazioneNome.Name = "txtStazioneNome"
        Me.TabPage12.BackgroundImage = My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage12, "TabPage12")
        Me.TabPage12.Controls.Add(Me.GroupBox47)
        Me.TabPage12.Controls.Add(Me.GroupBox43)
        Me.TabPage12.Controls.Add(Me.GroupBox7)
        Me.TabPage12.Controls.Add(Me.GroupBox6)
        Me.TabPage12.Controls.Add(Me.GroupBox5)
        Me.TabPage12.Controls.Add(Me.Label34)
        Me.TabPage12.ForeColor = System.Drawing.Color.White
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.UseVisualStyleBackColor = True
        Me.GroupBox47.Controls.Add(Me.Label203)
        Me.GroupBox47.Controls.Add(Me.numStazSendFileDelay)
        Me.GroupBox47.Controls.Add(Me.Label202)
        Me.GroupBox47.Controls.Add(Me.chkStazSendFileDelay)
        Me.GroupBox47.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox47, "GroupBox47")
        Me.GroupBox47.Name = "GroupBox47"
        Me.GroupBox47.TabStop = False
        resources.ApplyResources(Me.Label203, "Label203")
        Me.Label203.Name = "Label203"
        resources.ApplyResources(Me.numStazSendFileDelay, "numStazSendFileDelay")
        Me.numStazSendFileDelay.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.numStazSendFileDelay.Name = "numStazSendFileDelay"
        resources.ApplyResources(Me.Label202, "Label202")
        Me.Label202.Name = "Label202"
        resources.ApplyResources(Me.chkStazSendFileDelay, "chkStazSendFileDelay")
        Me.chkStazSendFileDelay.Name = "chkStazSendFileDelay"
        Me.chkStazSendFileDelay.UseVisualStyleBackColor = True
        Me.GroupBox43.Controls.Add(Me.btnStazioneFile3Completo)
        Me.GroupBox43.Controls.Add(Me.numStazionePCFile3RecStop)
        Me.GroupBox43.Controls.Add(Me.numStazionePCFile3RecStart)
        Me.GroupBox43.Controls.Add(Me.Label110)
        Me.GroupBox43.Controls.Add(Me.chkStazionePCFile3Attiva)
        Me.GroupBox43.Controls.Add(Me.Label127)
        Me.GroupBox43.Controls.Add(Me.Label128)
        Me.GroupBox43.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox43, "GroupBox43")
        Me.GroupBox43.Name = "GroupBox43"
        Me.GroupBox43.TabStop = False
        resources.ApplyResources(Me.btnStazioneFile3Completo, "btnStazioneFile3Completo")
        Me.btnStazioneFile3Completo.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneFile3Completo.Name = "btnStazioneFile3Completo"
        Me.btnStazioneFile3Completo.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.numStazionePCFile3RecStop, "numStazionePCFile3RecStop")
        Me.numStazionePCFile3RecStop.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.numStazionePCFile3RecStop.Name = "numStazionePCFile3RecStop"
        resources.ApplyResources(Me.numStazionePCFile3RecStart, "numStazionePCFile3RecStart")
        Me.numStazionePCFile3RecStart.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.numStazionePCFile3RecStart.Name = "numStazionePCFile3RecStart"
        resources.ApplyResources(Me.Label110, "Label110")
        Me.Label110.Name = "Label110"
        resources.ApplyResources(Me.chkStazionePCFile3Attiva, "chkStazionePCFile3Attiva")
        Me.chkStazionePCFile3Attiva.Name = "chkStazionePCFile3Attiva"
        Me.chkStazionePCFile3Attiva.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Label127, "Label127")
        Me.Label127.Name = "Label127"
        resources.ApplyResources(Me.Label128, "Label128")
        Me.Label128.Name = "Label128"
        Me.GroupBox7.Controls.Add(Me.btnStazioneFile2Completo)
        Me.GroupBox7.Controls.Add(Me.numStazionePCFile2RecStop)
        Me.GroupBox7.Controls.Add(Me.numStazionePCFile2RecStart)
        Me.GroupBox7.Controls.Add(Me.Label37)
        Me.GroupBox7.Controls.Add(Me.chkStazionePCFile2Attiva)
        Me.GroupBox7.Controls.Add(Me.Label38)
        Me.GroupBox7.Controls.Add(Me.Label39)
        Me.GroupBox7.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        resources.ApplyResources(Me.btnStazioneFile2Completo, "btnStazioneFile2Completo")
        Me.btnStazioneFile2Completo.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneFile2Completo.Name = "btnStazioneFile2Completo"
        Me.btnStazioneFile2Completo.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.numStazionePCFile2RecStop, "numStazionePCFile2RecStop")
        Me.numStazionePCFile2RecStop.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.numStazionePCFile2RecStop.Name = "numStazionePCFile2RecStop"
        resources.ApplyResources(Me.numStazionePCFile2RecStart, "numStazionePCFile2RecStart")
        Me.numStazionePCFile2RecStart.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.numStazionePCFile2RecStart.Name = "numStazionePCFile2RecStart"
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        resources.ApplyResources(Me.chkStazionePCFile2Attiva, "chkStazionePCFile2Attiva")
        Me.chkStazionePCFile2Attiva.Name = "chkStazionePCFile2Attiva"
        Me.chkStazionePCFile2Attiva.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        Me.GroupBox6.Controls.Add(Me.btnStazioneFile1Completo)
        Me.GroupBox6.Controls.Add(Me.numStazionePCFile1RecStop)
        Me.GroupBox6.Controls.Add(Me.numStazionePCFile1RecStart)
        Me.GroupBox6.Controls.Add(Me.Label36)
        Me.GroupBox6.Controls.Add(Me.chkStazionePCFile1Attiva)
        Me.GroupBox6.Controls.Add(Me.Label29)
        Me.GroupBox6.Controls.Add(Me.Label35)
        Me.GroupBox6.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        resources.ApplyResources(Me.btnStazioneFile1Completo, "btnStazioneFile1Completo")
        Me.btnStazioneFile1Completo.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneFile1Completo.Name = "btnStazioneFile1Completo"
        Me.btnStazioneFile1Completo.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.numStazionePCFile1RecStop, "numStazionePCFile1RecStop")
        Me.numStazionePCFile1RecStop.Maximum = New Decimal(New Integer() {131071, 0, 0, 0})
        Me.numStazionePCFile1RecStop.Name = "numStazionePCFile1RecStop"
        resources.ApplyResources(Me.numStazionePCFile1RecStart, "numStazionePCFile1RecStart")
        Me.numStazionePCFile1RecStart.Maximum = New Decimal(New Integer() {131071, 0, 0, 0})
        Me.numStazionePCFile1RecStart.Name = "numStazionePCFile1RecStart"
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        resources.ApplyResources(Me.chkStazionePCFile1Attiva, "chkStazionePCFile1Attiva")
        Me.chkStazionePCFile1Attiva.Name = "chkStazionePCFile1Attiva"
        Me.chkStazionePCFile1Attiva.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        Me.GroupBox5.Controls.Add(Me.txtStazioneNumTel)
        Me.GroupBox5.Controls.Add(Me.txtStazionePrefissoNumTel)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        resources.ApplyResources(Me.txtStazioneNumTel, "txtStazioneNumTel")
        Me.txtStazioneNumTel.Name = "txtStazioneNumTel"
        resources.ApplyResources(Me.txtStazionePrefissoNumTel, "txtStazionePrefissoNumTel")
        Me.txtStazionePrefissoNumTel.Name = "txtStazionePrefissoNumTel"
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        Me.TabPage13.BackgroundImage = My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage13, "TabPage13")
        Me.TabPage13.Controls.Add(Me.GroupBox8)
        Me.TabPage13.Controls.Add(Me.Label42)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.UseVisualStyleBackColor = True
        Me.GroupBox8.Controls.Add(Me.Label55)
        Me.GroupBox8.Controls.Add(Me.lblStazioneAIN1span)
        Me.GroupBox8.Controls.Add(Me.Label56)
        Me.GroupBox8.Controls.Add(Me.lblStazioneAIN1offset)
        Me.GroupBox8.Controls.Add(Me.numStazioneAIN1fuoriSogliaMax)
        Me.GroupBox8.Controls.Add(Me.numStazioneAIN1span)
        Me.GroupBox8.Controls.Add(Me.Label21)
        Me.GroupBox8.Controls.Add(Me.numStazioneAIN1offset)
        Me.GroupBox8.Controls.Add(Me.Label22)
        Me.GroupBox8.Controls.Add(Me.txtStazioneAIN1unit)
        Me.GroupBox8.Controls.Add(Me.numStazioneAIN1fuoriSogliaMin)
        Me.GroupBox8.Controls.Add(Me.cmbStazioneAIN1fs)
        Me.GroupBox8.Controls.Add(Me.cmbStazioneAIN1canaleAD)
        Me.GroupBox8.Controls.Add(Me.txtStazioneAIN1descrizione)
        Me.GroupBox8.Controls.Add(Me.Label4)
        Me.GroupBox8.Controls.Add(Me.Label80)
        Me.GroupBox8.Controls.Add(Me.Label43)
        Me.GroupBox8.Controls.Add(Me.lblStazioneAIN1sogliaMin)
        Me.GroupBox8.Controls.Add(Me.Label44)
        Me.GroupBox8.Controls.Add(Me.Label81)
        Me.GroupBox8.Controls.Add(Me.lblStazioneAIN1sogliaMax)
        Me.GroupBox8.Controls.Add(Me.numStazioneAIN1sogliaMax)
        Me.GroupBox8.Controls.Add(Me.Label40)
        Me.GroupBox8.Controls.Add(Me.Label82)
        Me.GroupBox8.Controls.Add(Me.Label41)
        Me.GroupBox8.Controls.Add(Me.numStazioneAIN1sogliaMin)
        Me.GroupBox8.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        resources.ApplyResources(Me.Label55, "Label55")
        Me.Label55.Name = "Label55"
        resources.ApplyResources(Me.lblStazioneAIN1span, "lblStazioneAIN1span")
        Me.lblStazioneAIN1span.Name = "lblStazioneAIN1span"
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.Name = "Label56"
        resources.ApplyResources(Me.lblStazioneAIN1offset, "lblStazioneAIN1offset")
        Me.lblStazioneAIN1offset.Name = "lblStazioneAIN1offset"
        resources.ApplyResources(Me.numStazioneAIN1fuoriSogliaMax, "numStazioneAIN1fuoriSogliaMax")
        Me.numStazioneAIN1fuoriSogliaMax.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numStazioneAIN1fuoriSogliaMax.Name = "numStazioneAIN1fuoriSogliaMax"
        Me.numStazioneAIN1span.DecimalPlaces = 2
        resources.ApplyResources(Me.numStazioneAIN1span, "numStazioneAIN1span")
        Me.numStazioneAIN1span.Maximum = New Decimal(New Integer() {-727379968, 232, 0, 0})
        Me.numStazioneAIN1span.Name = "numStazioneAIN1span"
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        Me.numStazioneAIN1offset.DecimalPlaces = 2
        resources.ApplyResources(Me.numStazioneAIN1offset, "numStazioneAIN1offset")
        Me.numStazioneAIN1offset.Maximum = New Decimal(New Integer() {-727379968, 232, 0, 0})
        Me.numStazioneAIN1offset.Minimum = New Decimal(New Integer() {-727379968, 232, 0, -2147483648})
        Me.numStazioneAIN1offset.Name = "numStazioneAIN1offset"
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        resources.ApplyResources(Me.txtStazioneAIN1unit, "txtStazioneAIN1unit")
        Me.txtStazioneAIN1unit.Name = "txtStazioneAIN1unit"
        resources.ApplyResources(Me.numStazioneAIN1fuoriSogliaMin, "numStazioneAIN1fuoriSogliaMin")
        Me.numStazioneAIN1fuoriSogliaMin.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numStazioneAIN1fuoriSogliaMin.Name = "numStazioneAIN1fuoriSogliaMin"
        Me.cmbStazioneAIN1fs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStazioneAIN1fs.FormattingEnabled = True
        Me.cmbStazioneAIN1fs.Items.AddRange(New Object() {resources.GetString("cmbStazioneAIN1fs.Items"), resources.GetString("cmbStazioneAIN1fs.Items1"), resources.GetString("cmbStazioneAIN1fs.Items2")})
        resources.ApplyResources(Me.cmbStazioneAIN1fs, "cmbStazioneAIN1fs")
        Me.cmbStazioneAIN1fs.Name = "cmbStazioneAIN1fs"
        Me.cmbStazioneAIN1canaleAD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStazioneAIN1canaleAD.FormattingEnabled = True
        Me.cmbStazioneAIN1canaleAD.Items.AddRange(New Object() {resources.GetString("cmbStazioneAIN1canaleAD.Items"), resources.GetString("cmbStazioneAIN1canaleAD.Items1")})
        resources.ApplyResources(Me.cmbStazioneAIN1canaleAD, "cmbStazioneAIN1canaleAD")
        Me.cmbStazioneAIN1canaleAD.Name = "cmbStazioneAIN1canaleAD"
        resources.ApplyResources(Me.txtStazioneAIN1descrizione, "txtStazioneAIN1descrizione")
        Me.txtStazioneAIN1descrizione.Name = "txtStazioneAIN1descrizione"
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        resources.ApplyResources(Me.Label80, "Label80")
        Me.Label80.Name = "Label80"
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        resources.ApplyResources(Me.lblStazioneAIN1sogliaMin, "lblStazioneAIN1sogliaMin")
        Me.lblStazioneAIN1sogliaMin.Name = "lblStazioneAIN1sogliaMin"
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        resources.ApplyResources(Me.Label81, "Label81")
        Me.Label81.Name = "Label81"
        resources.ApplyResources(Me.lblStazioneAIN1sogliaMax, "lblStazioneAIN1sogliaMax")
        Me.lblStazioneAIN1sogliaMax.Name = "lblStazioneAIN1sogliaMax"
        Me.numStazioneAIN1sogliaMax.DecimalPlaces = 2
        resources.ApplyResources(Me.numStazioneAIN1sogliaMax, "numStazioneAIN1sogliaMax")
        Me.numStazioneAIN1sogliaMax.Maximum = New Decimal(New Integer() {-727379968, 232, 0, 0})
        Me.numStazioneAIN1sogliaMax.Minimum = New Decimal(New Integer() {-727379968, 232, 0, -2147483648})
        Me.numStazioneAIN1sogliaMax.Name = "numStazioneAIN1sogliaMax"
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        resources.ApplyResources(Me.Label82, "Label82")
        Me.Label82.Name = "Label82"
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        Me.numStazioneAIN1sogliaMin.DecimalPlaces = 2
        resources.ApplyResources(Me.numStazioneAIN1sogliaMin, "numStazioneAIN1sogliaMin")
        Me.numStazioneAIN1sogliaMin.Maximum = New Decimal(New Integer() {-727379968, 232, 0, 0})
        Me.numStazioneAIN1sogliaMin.Minimum = New Decimal(New Integer() {-727379968, 232, 0, -2147483648})
        Me.numStazioneAIN1sogliaMin.Name = "numStazioneAIN1sogliaMin"
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.ForeColor = System.Drawing.Color.White
        Me.Label42.Name = "Label42"
        Me.TabPage14.BackgroundImage = My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage14, "TabPage14")
        Me.TabPage14.Controls.Add(Me.GroupBox9)
        Me.TabPage14.Controls.Add(Me.Label49)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.UseVisualStyleBackColor = True
        Me.GroupBox9.Controls.Add(Me.Label53)
        Me.GroupBox9.Controls.Add(Me.Label57)
        Me.GroupBox9.Controls.Add(Me.numStazioneAIN2fuoriSogliaMax)
        Me.GroupBox9.Controls.Add(Me.Label58)
        Me.GroupBox9.Controls.Add(Me.Label59)
        Me.GroupBox9.Controls.Add(Me.numStazioneAIN2fuoriSogliaMin)
        Me.GroupBox9.Controls.Add(Me.cmbStazioneAIN2canaleAD)
        Me.GroupBox9.Controls.Add(Me.Label60)
        Me.GroupBox9.Controls.Add(Me.lblStazioneAIN2span)
        Me.GroupBox9.Controls.Add(Me.lblStazioneAIN2offset)
        Me.GroupBox9.Controls.Add(Me.numStazioneAIN2span)
        Me.GroupBox9.Controls.Add(Me.numStazioneAIN2offset)
        Me.GroupBox9.Controls.Add(Me.txtStazioneAIN2unit)
        Me.GroupBox9.Controls.Add(Me.cmbStazioneAIN2fs)
        Me.GroupBox9.Controls.Add(Me.txtStazioneAIN2descrizione)
        Me.GroupBox9.Controls.Add(Me.Label47)
        Me.GroupBox9.Controls.Add(Me.Label48)
        Me.GroupBox9.Controls.Add(Me.lblStazioneAIN2sogliaMin)
        Me.GroupBox9.Controls.Add(Me.Label86)
        Me.GroupBox9.Controls.Add(Me.Label87)
        Me.GroupBox9.Controls.Add(Me.lblStazioneAIN2sogliaMax)
        Me.GroupBox9.Controls.Add(Me.numStazioneAIN2sogliaMax)
        Me.GroupBox9.Controls.Add(Me.Label89)
        Me.GroupBox9.Controls.Add(Me.Label90)
        Me.GroupBox9.Controls.Add(Me.Label91)
        Me.GroupBox9.Controls.Add(Me.numStazioneAIN2sogliaMin)
        Me.GroupBox9.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabStop = False
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.Name = "Label53"
        resources.ApplyResources(Me.Label57, "Label57")
        Me.Label57.Name = "Label57"
        resources.ApplyResources(Me.numStazioneAIN2fuoriSogliaMax, "numStazioneAIN2fuoriSogliaMax")
        Me.numStazioneAIN2fuoriSogliaMax.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numStazioneAIN2fuoriSogliaMax.Name = "numStazioneAIN2fuoriSogliaMax"
        resources.ApplyResources(Me.Label58, "Label58")
        Me.Label58.Name = "Label58"
        resources.ApplyResources(Me.Label59, "Label59")
        Me.Label59.Name = "Label59"
        resources.ApplyResources(Me.numStazioneAIN2fuoriSogliaMin, "numStazioneAIN2fuoriSogliaMin")
        Me.numStazioneAIN2fuoriSogliaMin.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numStazioneAIN2fuoriSogliaMin.Name = "numStazioneAIN2fuoriSogliaMin"
        Me.cmbStazioneAIN2canaleAD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStazioneAIN2canaleAD.FormattingEnabled = True
        Me.cmbStazioneAIN2canaleAD.Items.AddRange(New Object() {resources.GetString("cmbStazioneAIN2canaleAD.Items"), resources.GetString("cmbStazioneAIN2canaleAD.Items1")})
        resources.ApplyResources(Me.cmbStazioneAIN2canaleAD, "cmbStazioneAIN2canaleAD")
        Me.cmbStazioneAIN2canaleAD.Name = "cmbStazioneAIN2canaleAD"
        resources.ApplyResources(Me.Label60, "Label60")
        Me.Label60.Name = "Label60"
        resources.ApplyResources(Me.lblStazioneAIN2span, "lblStazioneAIN2span")
        Me.lblStazioneAIN2span.Name = "lblStazioneAIN2span"
        resources.ApplyResources(Me.lblStazioneAIN2offset, "lblStazioneAIN2offset")
        Me.lblStazioneAIN2offset.Name = "lblStazioneAIN2offset"
        Me.numStazioneAIN2span.DecimalPlaces = 2
        resources.ApplyResources(Me.numStazioneAIN2span, "numStazioneAIN2span")
        Me.numStazioneAIN2span.Maximum = New Decimal(New Integer() {-727379968, 232, 0, 0})
        Me.numStazioneAIN2span.Name = "numStazioneAIN2span"
        Me.numStazioneAIN2offset.DecimalPlaces = 2
        resources.ApplyResources(Me.numStazioneAIN2offset, "numStazioneAIN2offset")
        Me.numStazioneAIN2offset.Maximum = New Decimal(New Integer() {-727379968, 232, 0, 0})
        Me.numStazioneAIN2offset.Minimum = New Decimal(New Integer() {-727379968, 232, 0, -2147483648})
        Me.numStazioneAIN2offset.Name = "numStazioneAIN2offset"
        resources.ApplyResources(Me.txtStazioneAIN2unit, "txtStazioneAIN2unit")
        Me.txtStazioneAIN2unit.Name = "txtStazioneAIN2unit"
        Me.cmbStazioneAIN2fs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStazioneAIN2fs.FormattingEnabled = True
        Me.cmbStazioneAIN2fs.Items.AddRange(New Object() {resources.GetString("cmbStazioneAIN2fs.Items"), resources.GetString("cmbStazioneAIN2fs.Items1"), resources.GetString("cmbStazioneAIN2fs.Items2")})
        resources.ApplyResources(Me.cmbStazioneAIN2fs, "cmbStazioneAIN2fs")
        Me.cmbStazioneAIN2fs.Name = "cmbStazioneAIN2fs"
        resources.ApplyResources(Me.txtStazioneAIN2descrizione, "txtStazioneAIN2descrizione")
        Me.txtStazioneAIN2descrizione.Name = "txtStazioneAIN2descrizione"
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        resources.ApplyResources(Me.lblStazioneAIN2sogliaMin, "lblStazioneAIN2sogliaMin")
        Me.lblStazioneAIN2sogliaMin.Name = "lblStazioneAIN2sogliaMin"
        resources.ApplyResources(Me.Label86, "Label86")
        Me.Label86.Name = "Label86"
        resources.ApplyResources(Me.Label87, "Label87")
        Me.Label87.Name = "Label87"
        resources.ApplyResources(Me.lblStazioneAIN2sogliaMax, "lblStazioneAIN2sogliaMax")
        Me.lblStazioneAIN2sogliaMax.Name = "lblStazioneAIN2sogliaMax"
        Me.numStazioneAIN2sogliaMax.DecimalPlaces = 2
    End Sub
End Class
