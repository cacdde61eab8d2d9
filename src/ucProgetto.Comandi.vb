' Handles the station page's command controls: testing a station, resetting it, adding a day or a
' minute, sending a date/time command, and composing and sending configuration SMS messages, plus
' clean-up of numeric text boxes. Most command buttons run in the same order: copyToPrj, load the
' selected station file into a clsRTUds, copyFromStaz, mOperazioniProgetto.setStazione, and only
' then the action. Link actions connect with the progress bar at 30, do their work, then
' disconnect with it at 100, reporting through frmMain.mostraMsg. SMS senders disable their group
' boxes, build the text through mOperazioniProgetto, send it to getSMStel's number, copy the modem
' log to the main form, then re-enable.
Imports MICRO_RTU_PC_CONFIGURATOR.frmVisualizzaMessaggio
Imports MICRO_RTU_PC_CONFIGURATOR.protocolloRTU

Partial Public Class ucProgetto
  Inherits System.Windows.Forms.UserControl

  ''' <summary>
  ''' Reads the station's test values through letturaTestPC, scales the two analog readings with the
  ''' selected station's configuration, and shows them. Returns False when the read fails or
  ''' anything throws; for example, if getStazione returned Nothing, r.cfg would raise a
  ''' NullReferenceException that the Catch turns into False.
  ''' </summary>
  Private Function testGP() As Boolean
    Try
      Dim testPC As New clsRTUtestPC
      If mOperazioniProgetto.letturaTestPC(testPC) Then
        Dim r As clsRTUds = mOperazioniProgetto.getStazione()
        ' Each raw reading is replaced in place by its scaled value, so copyToTestPC only ever
        ' shows scaled numbers.
        testPC.ain1 = r.cfg.scaling1(testPC.ain1)
        testPC.ain2 = r.cfg.scaling2(testPC.ain2)
        copyToTestPC(testPC)
        Return True
      Else
        Return False
      End If
    Catch ex As Exception
      Return False
    End Try
  End Function
  'copy data to Stazione
  Private Sub copyToTestPC(ByRef c As clsRTUtestPC)
    ' "f2" rounds to two decimals with the current culture's separator, e.g. 3.14159 shows as
    ' 3.14.
    txtStazioneTestPCain1.Text = String.Format("{0:f2}", c.ain1)
    txtStazioneTestPCain2.Text = String.Format("{0:f2}", c.ain2)
    indStazioneTestPCain1SogliaMax.setOnOff(c.ain1sogliaMax)
    indStazioneTestPCain1SogliaMin.setOnOff(c.ain1sogliaMin)
    indStazioneTestPCain2SogliaMax.setOnOff(c.ain2sogliaMax)
    indStazioneTestPCain2SogliaMin.setOnOff(c.ain2sogliaMin)
    indStazioneTestPCcanaleONOFF.setDigitalOnOff(c.canaleONOFF)
    txtStazioneTestPCgiorniFunz.Text = String.Format("{0}", c.giorniFunzionamento)
    txtStazioneTestPCgiorniMem.Text = String.Format("{0}", c.giorniRegistrati)
    txtStazioneTestPCminutiMem.Text = String.Format("{0}", c.minutiRegistrati)
    ' Firmware is shown as version then build, e.g. versioneFw 2 and buildFw 15 give "2.15".
    txtStazioneTestPCversFirmware.Text = String.Format("{0}.{1}", c.versioneFw, c.buildFw)
    indStazioneTestPCbatteria.setDigitalOnOff(c.batteriaScarica)
  End Sub
  ''' <summary>
  ''' Moves the UI to the test page and stores the target in testLocRem: True for the remote button,
  ''' False for the local one.
  ''' </summary>
  Private Sub testStazione(ByVal b As Boolean)
    Dim r = mOperazioniProgetto.getStazione()
    setStato(StatiUI.PaginaStazioneTestPC)
    testLocRem = b
  End Sub
  Private Sub btnStazioneTestLocale_Click(sender As Object, e As EventArgs) Handles btnStazioneTestLocale.Click
    testStazione(False)
  End Sub

  Private Sub btnStazioneTestRemoto_Click(sender As Object, e As EventArgs) Handles btnStazioneTestRemoto.Click
    testStazione(True)
  End Sub

  ''' <summary>
  ''' Rewrites the text as the parsed number. Convert.ToUInt16 with base 10 takes only 0 to 65535,
  ''' so "007" becomes "7", while an empty box, letters or 70000 throw and the box is reset to "1".
  ''' </summary>
  Private Sub txtStazioneCodRTU_TextChanged(sender As Object, e As EventArgs) Handles txtStazioneCodRTU.TextChanged
    Dim s = txtStazioneCodRTU.Text
    Try
      Dim v As Integer = Convert.ToUInt16(s, 10)
      txtStazioneCodRTU.Text = String.Format("{0}", v)
    Catch ex As Exception
      txtStazioneCodRTU.Text = "1"
    End Try
  End Sub
  Private Sub txtStazioneCodLoc_TextChanged(sender As Object, e As EventArgs) Handles txtStazioneCodLoc.TextChanged
    Dim s = txtStazioneCodLoc.Text
    Try
    Catch ex As Exception
      txtStazioneCodLoc.Text = "0001"
    End Try
  End Sub
  ''' <summary>
  ''' One check box enables or disables the service-centre prefix, number and operator list
  ''' together.
  ''' </summary>
  Private Sub chkStazioneModemCentroServizi_CheckedChanged(sender As Object, e As EventArgs) Handles chkStazioneModemCentroServizi.CheckedChanged
    Dim abil As Boolean = chkStazioneModemCentroServizi.Checked
    txtStazioneModemCentroServiziPrefisso.Enabled = abil
    txtStazioneModemCentroServiziNumTel.Enabled = abil
    cmbOperatoreTelefonico.Enabled = abil
  End Sub
  Private Sub cmbOperatoreTelefonico_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbOperatoreTelefonico.SelectedIndexChanged
    ' Index 0 is never looked up, so choosing it leaves the prefix and number boxes as they are.
    If Not cmbOperatoreTelefonico.SelectedIndex = 0 Then
      getOperatoreStazione(CStr(cmbOperatoreTelefonico.SelectedItem))
    End If
  End Sub
  Private Sub getOperatoreStazione(ByVal op As String)
    ' Operator data comes from the ini file named by mFrmMain.inifile; the prefix and number text
    ' boxes' Text are handed to getOperatore for the named operator.
    Dim ini As New clsINI_Datastore(mFrmMain.inifile)
    ini.getOperatore(op, txtStazioneModemCentroServiziPrefisso.Text, txtStazioneModemCentroServiziNumTel.Text)
  End Sub
  Private Sub chkStazioneModemPIN_CheckedChanged(sender As Object, e As EventArgs) Handles chkStazioneModemPIN.CheckedChanged
    txtStazioneModemPIN.Enabled = chkStazioneModemPIN.Checked
  End Sub

  'azzera struttura dati stazione locale
  Private Sub stazioneAzzeraLocale()
    ' Connects locally (False) with the bar at 30; disconnect is attempted only after a successful
    ' connect, and whether azzera succeeds or fails.
    If connettiStazione(False, pbStazioneModificaDataOra, 30) Then
      If mOperazioniProgetto.azzera() Then
        frmMain.mostraMsg(My.Resources.CFG_okAzzera, ModoMessaggio)
      Else
        frmMain.mostraMsg(My.Resources.CFG_erroreComunicazione, ModoErrore)
      End If
      disconnettiStazione(False, pbStazioneModificaDataOra, 100)
    Else
      frmMain.mostraMsg(My.Resources.CFG_erroreConnessione, ModoErrore)
    End If
  End Sub
  ''' <summary>
  ''' SelectedIndices(0) needs a station selected in lvStazioni; with none selected the indexer
  ''' throws ArgumentOutOfRangeException.
  ''' </summary>
  Private Sub btnStazioneAzzera_Click(sender As Object, e As EventArgs) Handles btnStazioneAzzera.Click
    ' Runs before the reload so the form's current edits reach prj before the station is read back
    ' from its path.
    copyToPrj()
    Dim r As New clsRTUds
    ' A station file that fails to load stops here, before copyFromStaz and setStazione.
    If r.load(prj.stazioniPath(lvStazioni.SelectedIndices(0))) Then
    Else
      Exit Sub
    End If
    ' The form is refilled from the freshly loaded file and the same index is handed to
    ' mOperazioniProgetto, so the reset acts on the station shown.
    copyFromStaz(r)
    mOperazioniProgetto.setStazione(lvStazioni.SelectedIndices(0))
    stazioneAzzeraLocale()
  End Sub
  Private Sub chkStazionePCFile1Attiva_CheckedChanged(sender As Object, e As EventArgs) Handles chkStazionePCFile1Attiva.CheckedChanged
    abilitaDwnFile1(chkStazionePCFile1Attiva.Checked)
  End Sub

  Private Sub chkStazionePCFile2Attiva_CheckedChanged(sender As Object, e As EventArgs) Handles chkStazionePCFile2Attiva.CheckedChanged
    abilitaDwnFile2(chkStazionePCFile2Attiva.Checked)
  End Sub

  Private Sub btnStazioneFile1Completo_Click(sender As Object, e As EventArgs) Handles btnStazioneFile1Completo.Click
    ' "Complete" selects records 0 to 4319, i.e. 4320 records.
    numStazionePCFile1RecStart.Value = 0
    numStazionePCFile1RecStop.Value = 4319
  End Sub

  Private Sub btnStazioneFile2Completo_Click(sender As Object, e As EventArgs) Handles btnStazioneFile2Completo.Click
    ' File 2's full range is records 0 to 29, i.e. 30 records.
    numStazionePCFile2RecStart.Value = 0
    numStazionePCFile2RecStop.Value = 29
  End Sub
  Private Sub abilitaDwnFile1(ByVal b As Boolean)
    numStazionePCFile1RecStart.Enabled = b
    numStazionePCFile1RecStop.Enabled = b
    btnStazioneFile1Completo.Enabled = b
  End Sub
  Private Sub abilitaDwnFile2(ByVal b As Boolean)
    numStazionePCFile2RecStart.Enabled = b
    numStazionePCFile2RecStop.Enabled = b
    btnStazioneFile2Completo.Enabled = b
  End Sub
  Private Sub abilitaDwnFile3(ByVal b As Boolean)
    numStazionePCFile3RecStart.Enabled = b
    numStazionePCFile3RecStop.Enabled = b
    btnStazioneFile3Completo.Enabled = b
  End Sub

  ''' <summary>
  ''' Keeps start no greater than stop by pulling start down to stop, e.g. start 100 and stop 50
  ''' give start 50. Setting Value raises ValueChanged again, but that pass finds start equal to
  ''' stop and changes nothing.
  ''' </summary>
  Private Sub checkLimitiPCfile3()
    Dim d = numStazionePCFile3RecStart.Value
    Dim f = numStazionePCFile3RecStop.Value
    If d > f Then numStazionePCFile3RecStart.Value = f
  End Sub
  Private Sub numStazionePCFile3RecStart_ValueChanged(sender As Object, e As EventArgs) Handles numStazionePCFile3RecStart.ValueChanged
    checkLimitiPCfile3()
  End Sub

  Private Sub numStazionePCFile3RecStop_ValueChanged(sender As Object, e As EventArgs) Handles numStazionePCFile3RecStop.ValueChanged
    checkLimitiPCfile3()
  End Sub

  Private Sub btnStazioneFile3Completo_Click(sender As Object, e As EventArgs) Handles btnStazioneFile3Completo.Click
    ' Full range for file 3 is records 0 to 5399, i.e. 5400 records; start 0 never trips the
    ' start-not-above-stop check.
    numStazionePCFile3RecStart.Value = 0
    numStazionePCFile3RecStop.Value = 5399
  End Sub

  Private Sub chkStazionePCFile3Attiva_CheckedChanged(sender As Object, e As EventArgs) Handles chkStazionePCFile3Attiva.CheckedChanged
    abilitaDwnFile3(chkStazionePCFile3Attiva.Checked)
  End Sub

  'aggiungi un giorno
  Private Sub stazioneAddDay()
    ' Same flow as the local reset, but runs addDay(0); success reuses the CFG_okAzzera message.
    If connettiStazione(False, pbStazioneModificaDataOra, 30) Then
      If mOperazioniProgetto.addDay(0) Then
        frmMain.mostraMsg(My.Resources.CFG_okAzzera, ModoMessaggio)
      Else
        frmMain.mostraMsg(My.Resources.CFG_erroreComunicazione, ModoErrore)
      End If
      disconnettiStazione(False, pbStazioneModificaDataOra, 100)
    Else
      frmMain.mostraMsg(My.Resources.CFG_erroreConnessione, ModoErrore)
    End If
  End Sub
  Private Sub stazioneAddMin()
    ' Same local connect/act/disconnect flow with addMin(0) and the CFG_okAzzera success message.
    If connettiStazione(False, pbStazioneModificaDataOra, 30) Then
      If mOperazioniProgetto.addMin(0) Then
        frmMain.mostraMsg(My.Resources.CFG_okAzzera, ModoMessaggio)
      Else
        frmMain.mostraMsg(My.Resources.CFG_erroreComunicazione, ModoErrore)
      End If
      disconnettiStazione(False, pbStazioneModificaDataOra, 100)
    Else
      frmMain.mostraMsg(My.Resources.CFG_erroreConnessione, ModoErrore)
    End If
  End Sub

  ''' <summary>
  ''' Saves the form, reloads the selected station and selects it before adding a day; a station
  ''' file that fails to load ends the click.
  ''' </summary>
  Private Sub btnStazioneAddDay_Click(sender As Object, e As EventArgs) Handles btnStazioneAddDay.Click
    copyToPrj()
    Dim r As New clsRTUds
    If r.load(prj.stazioniPath(lvStazioni.SelectedIndices(0))) Then
    Else
      Exit Sub
    End If
    copyFromStaz(r)
    mOperazioniProgetto.setStazione(lvStazioni.SelectedIndices(0))
    stazioneAddDay()
  End Sub

  ''' <summary>
  ''' Same reload-and-select sequence as the add-day button, then adds a minute.
  ''' </summary>
  Private Sub btnStazioneAddMin_Click(sender As Object, e As EventArgs) Handles btnStazioneAddMin.Click
    copyToPrj()
    Dim r As New clsRTUds
    If r.load(prj.stazioniPath(lvStazioni.SelectedIndices(0))) Then
    Else
      Exit Sub
    End If
    copyFromStaz(r)
    mOperazioniProgetto.setStazione(lvStazioni.SelectedIndices(0))
    stazioneAddMin()
  End Sub
  ''' <summary>
  ''' Locks or unlocks the date/time group and the shared UI buttons together, so no other command
  ''' can start while a send is running.
  ''' </summary>
  Private Sub abilitaStazioneFR(ByVal b As Boolean)
    gbStazioneFR.Enabled = b
    abilitaPulsantiUI(b)
  End Sub
  ''' <summary>
  ''' locrem picks the link: False for the local button, True for the remote one. The value of
  ''' dtStazioneFR is sent; on both branches the bar is hidden and the controls re-enabled at the
  ''' end.
  ''' </summary>
  Private Sub stazioneInviaFR(ByVal locrem As Boolean)
    abilitaStazioneFR(False)
    If connettiStazione(locrem, pbStazioneInviaComandi, 30) Then
      Dim b As Boolean = mOperazioniProgetto.inviaFR(dtStazioneFR.Value)
      If Not b Then frmMain.mostraMsg(My.Resources.CFG_erroreComunicazione, ModoErrore)
      ' The bar moves to 60 even when sending failed, so the disconnect still runs and closes the
      ' link.
      pbStazioneInviaComandi.Value = 60
      disconnettiStazione(locrem, pbStazioneInviaComandi, 100)
    Else
      frmMain.mostraMsg(My.Resources.CFG_erroreConnessione, ModoErrore)
    End If
    pbStazioneInviaComandi.Visible = False
    abilitaStazioneFR(True)
  End Sub

  Private Sub btnStazioneInviaLocCmdFR_Click(sender As Object, e As EventArgs) Handles btnStazioneInviaLocCmdFR.Click
    stazioneInviaFR(False)
  End Sub

  Private Sub btnStazioneInviaRemCmdFR_Click(sender As Object, e As EventArgs) Handles btnStazioneInviaRemCmdFR.Click
    stazioneInviaFR(True)
  End Sub

  ''' <summary>
  ''' Unlike the reset buttons, this only prepares the selected station and switches the UI to
  ''' command editing; nothing is sent yet.
  ''' </summary>
  Private Sub btnStazioneInviaComandi_Click(sender As Object, e As EventArgs) Handles btnStazioneInviaComandi.Click
    copyToPrj()
    Dim r As New clsRTUds
    If r.load(prj.stazioniPath(lvStazioni.SelectedIndices(0))) Then
    Else
      Exit Sub
    End If
    copyFromStaz(r)
    mOperazioniProgetto.setStazione(lvStazioni.SelectedIndices(0))
    setStato(ucProgettoStati.modificaComandi)
  End Sub

  Private Sub cmbStazioneTipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbStazioneTipo.SelectedIndexChanged

  End Sub


  ''' <summary>
  ''' Same preparation, then switches the UI to the SMS editing state.
  ''' </summary>
  Private Sub btnStazioneInviaComandiSMS_Click(sender As Object, e As EventArgs) Handles btnStazioneInviaComandiSMS.Click
    copyToPrj()
    Dim r As New clsRTUds
    If r.load(prj.stazioniPath(lvStazioni.SelectedIndices(0))) Then
    Else
      Exit Sub
    End If
    copyFromStaz(r)
    mOperazioniProgetto.setStazione(lvStazioni.SelectedIndices(0))
    setStato(ucProgettoStati.modificaSMS)
  End Sub
  ''' <summary>
  ''' Disables all five SMS group boxes and the shared UI buttons together while a message is being
  ''' sent.
  ''' </summary>
  Private Sub abilitaStazioneInvioSMS(ByVal b As Boolean)
    gbStazioneInviaSMSacc.Enabled = b
    gbStazioneInviaSMSsoglie.Enabled = b
    gbStazioneInviaSMSgiorno.Enabled = b
    gbStazioneInviaSMSminuto.Enabled = b
    gbStazioneInviaSMSdataOra.Enabled = b
    abilitaPulsantiUI(b)
  End Sub
  Private Sub aggiornaLogModem()
    ' Starts from empty arrays, so nothing is logged if getLogModem leaves them untouched. The
    ' loop runs over s, so d must hold at least as many dates as s holds texts, one date per
    ' entry.
    Dim d As Date() = {}
    Dim s As String() = {}
    mOperazioniProgetto.getLogModem(d, s)
    For i As Integer = 0 To s.Length - 1
      frmMain.addLog(d(i), s(i))
    Next
  End Sub
  ''' <summary>
  ''' Frequency of access is passed as SelectedIndex + 1, so the third item (index 2) sends 3, while
  ''' send frequency is passed zero-based. On success the bar moves to pbVal; on failure it is
  ''' hidden. The modem log is copied in both cases.
  ''' </summary>
  Private Function inviaStazioneSMS_CONF(ByRef pb As ProgressBar, ByVal pbVal As Integer) As Boolean
    pb.Value = 30
    pb.Visible = True
    Dim telnum As String = mOperazioniProgetto.getSMStel()
    Dim sms As String = ""
    mOperazioniProgetto.buildSMSconf(dtStazioneInvioSMSoraAcc.Value, numStazioneInvioSMSdurataAcc.Value, cmbStazioneInvioSMSfreqAcc.SelectedIndex + 1,
                                     cmbStazioneInvioSMSfreqInvio.SelectedIndex, sms)
    If mOperazioniProgetto.inviaSMS(telnum, sms) Then
      pb.Value = pbVal
      aggiornaLogModem()
      Return True
    Else
      pb.Visible = False
      aggiornaLogModem()
      Return False
    End If
  End Function
  Private Function inviaStazioneSMS_SOGL(ByRef pb As ProgressBar, ByVal pbVal As Integer) As Boolean
    pb.Value = 30
    pb.Visible = True
    Dim telnum As String = mOperazioniProgetto.getSMStel()
    Dim sms As String = ""
    ' Thresholds go in the order min AIN1, min AIN2, max AIN1, max AIN2, as the NumericUpDown
    ' Decimal values.
    mOperazioniProgetto.buildSMSsoglie(numStazioneInvioSMSsogliaMinAIN1.Value, numStazioneInvioSMSsogliaMinAIN2.Value, numStazioneInvioSMSsogliaMaxAIN1.Value, numStazioneInvioSMSsogliaMaxAIN2.Value, sms)
    If mOperazioniProgetto.inviaSMS(telnum, sms) Then
      pb.Value = pbVal
      aggiornaLogModem()
      Return True
    Else
      pb.Visible = False
      aggiornaLogModem()
      Return False
    End If
  End Function
  Private Function inviaStazioneSMS_GIOR(ByRef pb As ProgressBar, ByVal pbVal As Integer) As Boolean
    pb.Value = 30
    pb.Visible = True
    Dim telnum As String = mOperazioniProgetto.getSMStel()
    Dim sms As String = ""
    ' Analog channel and day count are both list positions + 1, e.g. the first item sends 1,
    ' followed by the start date.
    mOperazioniProgetto.buildSMSgiorno(cmbStazioneInvioSMSgiornoAna.SelectedIndex + 1, dtStazioneInvioSMSgiornoIniziale.Value, cmbStazioneInvioSMSgiornoN.SelectedIndex + 1, sms)
    If mOperazioniProgetto.inviaSMS(telnum, sms) Then
      pb.Value = pbVal
      aggiornaLogModem()
      Return True
    Else
      pb.Visible = False
      aggiornaLogModem()
      Return False
    End If
  End Function
  Private Function inviaStazioneSMS_MINU(ByRef pb As ProgressBar, ByVal pbVal As Integer) As Boolean
    pb.Value = 30
    pb.Visible = True
    Dim telnum As String = mOperazioniProgetto.getSMStel()
    Dim sms As String = ""
    ' Builds the minute SMS from the chosen time and the phone number typed in the box, passed as
    ' is.
    mOperazioniProgetto.buildSMSminuto(dtStazioneInvioSMSminuto.Value, txtStazioneInvioSMSminutoTel.Text, sms)
    If mOperazioniProgetto.inviaSMS(telnum, sms) Then
      pb.Value = pbVal
      aggiornaLogModem()
      Return True
    Else
      pb.Visible = False
      aggiornaLogModem()
      Return False
    End If
  End Function
  Private Function inviaStazioneSMS_DATA(ByRef pb As ProgressBar, ByVal pbVal As Integer) As Boolean
    pb.Value = 30
    pb.Visible = True
    Dim telnum As String = mOperazioniProgetto.getSMStel()
    Dim sms As String = ""
    ' The six date/time fields are passed as raw text; only the Leave handlers below pad them.
    mOperazioniProgetto.buildSMSdataOra(txtStazioneInvioSMSanno.Text, txtStazioneInvioSMSmese.Text,
                                        txtStazioneInvioSMSgiorno.Text, txtStazioneInvioSMSora.Text, txtStazioneInvioSMSminuti.Text, txtStazioneInvioSMSsecondi.Text,
                                        sms)
    If mOperazioniProgetto.inviaSMS(telnum, sms) Then
      pb.Value = pbVal
      aggiornaLogModem()
      Return True
    Else
      pb.Visible = False
      aggiornaLogModem()
      Return False
    End If
  End Function

  Private Sub btnStazioneInvioSMScfgAcc_Click(sender As Object, e As EventArgs) Handles btnStazioneInvioSMScfgAcc.Click
    abilitaStazioneInvioSMS(False)
    ' Every SMS button follows this pattern with pbVal 100: lock the page, send, show
    ' CFG_erroreInviaSMS only on failure, hide the bar, unlock.
    Dim b As Boolean = inviaStazioneSMS_CONF(pbStazioneInviaSMS, 100)
    If Not b Then frmMain.mostraMsg(My.Resources.CFG_erroreInviaSMS, ModoErrore)
    pbStazioneInviaSMS.Visible = False
    abilitaStazioneInvioSMS(True)
  End Sub

  Private Sub btnStazioneInvioSMSsoglie_Click(sender As Object, e As EventArgs) Handles btnStazioneInvioSMSsoglie.Click
    abilitaStazioneInvioSMS(False)
    Dim b As Boolean = inviaStazioneSMS_SOGL(pbStazioneInviaSMS, 100)
    If Not b Then frmMain.mostraMsg(My.Resources.CFG_erroreInviaSMS, ModoErrore)
    pbStazioneInviaSMS.Visible = False
    abilitaStazioneInvioSMS(True)
  End Sub

  Private Sub btnStazioneInvioSMSgiorno_Click(sender As Object, e As EventArgs) Handles btnStazioneInvioSMSgiorno.Click
    abilitaStazioneInvioSMS(False)
    Dim b As Boolean = inviaStazioneSMS_GIOR(pbStazioneInviaSMS, 100)
    If Not b Then frmMain.mostraMsg(My.Resources.CFG_erroreInviaSMS, ModoErrore)
    pbStazioneInviaSMS.Visible = False
    abilitaStazioneInvioSMS(True)
  End Sub

  Private Sub btnStazioneInvioSMSminuto_Click(sender As Object, e As EventArgs) Handles btnStazioneInvioSMSminuto.Click
    abilitaStazioneInvioSMS(False)
    Dim b As Boolean = inviaStazioneSMS_MINU(pbStazioneInviaSMS, 100)
    If Not b Then frmMain.mostraMsg(My.Resources.CFG_erroreInviaSMS, ModoErrore)
    pbStazioneInviaSMS.Visible = False
    abilitaStazioneInvioSMS(True)
  End Sub

  Private Sub btnStazioneInvioSMSdata_Click(sender As Object, e As EventArgs) Handles btnStazioneInvioSMSdata.Click
    abilitaStazioneInvioSMS(False)
    Dim b As Boolean = inviaStazioneSMS_DATA(pbStazioneInviaSMS, 100)
    If Not b Then frmMain.mostraMsg(My.Resources.CFG_erroreInviaSMS, ModoErrore)
    pbStazioneInviaSMS.Visible = False
    abilitaStazioneInvioSMS(True)
  End Sub

  Private Sub txtStazioneInvioSMSanno_Leave(sender As Object, e As EventArgs) Handles txtStazioneInvioSMSanno.Leave
    txtStazioneInvioSMSanno.Text = checkAnno(txtStazioneInvioSMSanno.Text)
  End Sub
  ''' <summary>
  ''' Keeps an optional leading + or - and pads the number to four digits. Text already at the
  ''' expected length (5 with a sign, 4 without) is returned unchanged, even "abcd". Otherwise the
  ''' rest is parsed; unparseable text or values outside 0 to 9999 become 0. Examples: "+7" gives
  ''' "+0007", "-3" gives "-0003", "12345" gives "0000", and empty text gives "0000".
  ''' </summary>
  Private Function checkAnno(ByVal s As String) As String
    If s.StartsWith("+") Then
      If Not s.Length = 5 Then
        Dim i As Integer
        Try
          i = Integer.Parse(s.Substring(1))
          If i < 0 Or i > 9999 Then i = 0
        Catch ex As Exception
          i = 0
        End Try
        Dim ss = String.Format("+{0:d4}", i)
        Return ss
      Else
        Return s
      End If
    ElseIf s.StartsWith("-") Then
      If Not s.Length = 5 Then
        Dim i As Integer
        Try
          i = Integer.Parse(s.Substring(1))
          If i < 0 Or i > 9999 Then i = 0
        Catch ex As Exception
          i = 0
        End Try
        Dim ss = String.Format("-{0:d4}", i)
        Return ss
      Else
        Return s
      End If
    Else
      If Not s.Length = 4 Then
        Dim i As Integer
        Try
          ' Substring(0) is the whole string, so here the text is parsed without a sign prefix
          ' removed.
          i = Integer.Parse(s.Substring(0))
          If i < 0 Or i > 9999 Then i = 0
        Catch ex As Exception
          i = 0
        End Try
        Dim ss = String.Format("{0:d4}", i)
        Return ss
      Else
        Return s
      End If
    End If
  End Function
  Private Sub txtStazioneInvioSMSmese_Leave(sender As Object, e As EventArgs) Handles txtStazioneInvioSMSmese.Leave
    txtStazioneInvioSMSmese.Text = checkMese(txtStazioneInvioSMSmese.Text)
  End Sub
  ''' <summary>
  ''' Same rules as checkAnno with two digits and range 0 to 99: "5" gives "05", "+123" gives "+00",
  ''' and "ab" (length 2) stays as typed. Day, hour, minutes and seconds all reuse it, so "75"
  ''' minutes is accepted.
  ''' </summary>
  Private Function checkMese(ByVal s As String) As String
    If s.StartsWith("+") Then
      If Not s.Length = 3 Then
        Dim i As Integer
        Try
          i = Integer.Parse(s.Substring(1))
          If i < 0 Or i > 99 Then i = 0
        Catch ex As Exception
          i = 0
        End Try
        Dim ss = String.Format("+{0:d2}", i)
        Return ss
      Else
        Return s
      End If
    ElseIf s.StartsWith("-") Then
      If Not s.Length = 3 Then
        Dim i As Integer
        Try
          i = Integer.Parse(s.Substring(1))
          If i < 0 Or i > 99 Then i = 0
        Catch ex As Exception
          i = 0
        End Try
        Dim ss = String.Format("-{0:d2}", i)
        Return ss
      Else
        Return s
      End If
    Else
      If Not s.Length = 2 Then
        Dim i As Integer
        Try
          i = Integer.Parse(s.Substring(0))
          If i < 0 Or i > 99 Then i = 0
        Catch ex As Exception
          i = 0
        End Try
        Dim ss = String.Format("{0:d2}", i)
        Return ss
      Else
        Return s
      End If
    End If
  End Function
  Private Sub txtStazioneInvioSMSgiorno_Leave(sender As Object, e As EventArgs) Handles txtStazioneInvioSMSgiorno.Leave
    ' Day uses the two-digit check shared with month, hour, minutes and seconds.
    txtStazioneInvioSMSgiorno.Text = checkMese(txtStazioneInvioSMSgiorno.Text)
  End Sub

  Private Sub txtStazioneInvioSMSora_Leave(sender As Object, e As EventArgs) Handles txtStazioneInvioSMSora.Leave
    txtStazioneInvioSMSora.Text = checkMese(txtStazioneInvioSMSora.Text)
  End Sub

  Private Sub txtStazioneInvioSMSminuti_Leave(sender As Object, e As EventArgs) Handles txtStazioneInvioSMSminuti.Leave
    txtStazioneInvioSMSminuti.Text = checkMese(txtStazioneInvioSMSminuti.Text)
  End Sub

  Private Sub txtStazioneInvioSMSsecondi_Leave(sender As Object, e As EventArgs) Handles txtStazioneInvioSMSsecondi.Leave
    txtStazioneInvioSMSsecondi.Text = checkMese(txtStazioneInvioSMSsecondi.Text)
  End Sub

  Private Sub cmbStazioneAIN1canaleAD_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbStazioneAIN1canaleAD.SelectedIndexChanged
    ' Either analog input's A/D channel change rebuilds the analog page through setPaginaAin.
    setPaginaAin()
  End Sub

  Private Sub cmbStazioneAIN2canaleAD_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbStazioneAIN2canaleAD.SelectedIndexChanged
    setPaginaAin()
  End Sub
  Private Sub getOperatoreGPRSStazione(ByVal op As String)
    Dim ini As New clsINI_Datastore(mFrmMain.inifile)
    ' Reads the named operator's GPRS entry from the ini file, handing over the APN, two DNS and
    ' SMTP server text boxes.
    ini.getOperatoreGPRS(op, txtGPRS_APN.Text, txtGPRS_dns1.Text, txtGPRS_dns2.Text, txtSMTP_server.Text)
  End Sub
  ''' <summary>
  ''' Rebuilds the list with the "no operator" entry at index 0 and the ini file's operator names
  ''' after it, then selects the first operator whose APN equals apn. Item i holds name s(i - 1),
  ''' which is why the loop runs 1 to s.Length; e.g. names {"A", "B"} with B's APN matching select
  ''' index 2. No match, or no operators, leaves index 0 selected.
  ''' </summary>
  Private Sub getOperatoreGPRS(ByVal apn As String, ByRef cmb As System.Windows.Forms.ComboBox)
    Dim ini As New clsINI_Datastore(mFrmMain.inifile)
    Dim s = ini.getOperatoriGPRS()
    cmb.Items.Clear()
    cmb.Items.Add(My.Resources.CFG_nessunOperatore)
    cmb.Items.AddRange(s)
    For i As Integer = 1 To s.Length
      Dim a = ini.getOperatoreGPRS(CStr(cmb.Items(i)))
      If a = apn Then
        cmb.SelectedIndex = i
        Exit Sub
      End If
    Next
    cmb.SelectedIndex = 0
  End Sub
End Class
