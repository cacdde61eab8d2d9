' Handles the station pages of the project user control: importing, editing and removing stations,
' saving the project or a station, choosing the modem operator, and talking to a station to set
' its clock, send or read its configuration, or run a test. Each station action copies controls
' into prj, loads the selected station file into a clsRTUds and copies it onto the controls. It
' then points mOperazioniProgetto at the list index and moves to the target page with setStato.
' Each communication routine disables its page and the navigation buttons, connects locally or
' remotely, runs the operation, disconnects and enables everything again. State is shared through
' modificaStazione, stazioneNomeEdit, changePrj, progettoNomeEdit, statoPulsantiUI and the test
' fields.
Option Strict Off
Option Explicit On
Partial Public Class ucProgetto
	Inherits System.Windows.Forms.UserControl
	
    ''' <summary>
    ''' Both threshold spinners run the same checkAIN2soglie, so the pair is checked again whichever
    ''' bound moves.
    ''' </summary>
    Private Sub numStazioneAIN2sogliaMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numStazioneAIN2sogliaMax.ValueChanged
        checkAIN2soglie()
    End Sub
    Private Sub numStazioneAIN2sogliaMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numStazioneAIN2sogliaMin.ValueChanged
        checkAIN2soglie()
    End Sub
    ''' <summary>
    ''' Import lets the user pick one existing .urtupc file, starting in the project's working
    ''' folder, and opens it on the station edit page as a new station.
    ''' </summary>
    Private Sub btnStazioneImporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStazioneImporta.Click
        Dim ofd As OpenFileDialog = New OpenFileDialog()
        ofd.CheckFileExists = True
        ofd.Filter = "uRTU-PC (*.urtupc)|*.urtupc"
        ofd.Multiselect = False
        ofd.Title = My.Resources.CFG_importaStazione
        ofd.InitialDirectory = prj.workingdir
        If (ofd.ShowDialog() = DialogResult.OK) Then
            Dim mNewStazione As clsRTUds = New clsRTUds()
            ' A file that fails to load leaves the controls, the flags and the page as they were.
            If (Not mNewStazione.load(ofd.FileName)) Then
                Exit Sub
            End If
            copyFromStaz(mNewStazione)
            'nome file stazione originale per modifica
            stazioneNomeEdit = txtStazioneNome.Text
            ' False makes the save treat the import as a new station: its name is checked against
            ' every station already in the project, and its path is added to the project once
            ' saved.
            modificaStazione = False
            setStato(ucStato.modStazione)
        End If
    End Sub
    Private Sub btnStazioneEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStazioneEdit.Click
        Dim mNewStazione As clsRTUds = New clsRTUds()
        ' The first selected row's index selects the path in prj.stazioniPath, so the list order
        ' must follow that array.
        If (Not mNewStazione.load(prj.stazioniPath(lvStazioni.SelectedIndices(0)))) Then
            Exit Sub
        End If
        copyFromStaz(mNewStazione)
        changePrj = True
        ' True lets the save keep the same name without a duplicate error, and makes a renamed
        ' station replace its old entry and file.
        modificaStazione = True
        setStato(ucStato.modStazione)
    End Sub
    Private Sub btnStazioneRimuovi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStazioneRimuovi.Click
        ' Removal happens only if the user confirms; the station is removed by its list index and
        ' the page is rebuilt from prj.
        If (frmMain.mostraMsg(My.Resources.CFG_rimuoviStazioneQ, frmVisualizzaMessaggio.ModoRichiesta)) Then
            prj.removeStazione(lvStazioni.SelectedIndices(0))
            setPaginaStazioni()
        End If
    End Sub
    Private Function inProgetto() As Boolean
        ' Every state up to and including workDir is a project page, and so is the datastore's
        ' mailbox page at the end of the table; the other states are station pages.
        Return stato <= ucStato.workDir OrElse stato = StatiUI.PaginaPOP3ds
    End Function
    ''' <summary>
    ''' Returns False only when a save or reload fails or the station name is a duplicate. If the
    ''' user declines to save, it returns True and changePrj is left as it was, so callers go on as
    ''' if the save had succeeded.
    ''' </summary>
    Private Function salvareProgettoStazione() As Boolean
        If (inProgetto()) Then
            'salvare il file di progetto -----------------------------------------------
            If (frmMain.mostraMsg(My.Resources.CFG_salvareProgettoQ, frmVisualizzaMessaggio.ModoRichiesta)) Then
                ' A changed working folder moves the database and every station file into the new
                ' folder before the project is saved. Errors from each move are ignored, and a file
                ' that is not in the new folder afterwards keeps its path.
                If (prj.workingdir <> txtWorkingDir.Text) Then
                    'verifica se file esistono
                    If (prj.namedb.Length > 0) Then 'copy file
                        ' The file keeps its name in the new folder: for example, working folder
                        ' D:\nuovo and database C:\vecchio\dati.mdb give D:\nuovo\dati.mdb.
                        Dim dbPath As String = System.IO.Path.Combine(txtWorkingDir.Text, IO.Path.GetFileName(prj.namedb))
                        Try
                            ' File.Move throws when the source is missing or the target already
                            ' exists; such errors are swallowed, and the Exists check below
                            ' decides what happens next.
                            System.IO.File.Move(prj.namedb, dbPath)
                        Catch ex As Exception

                        End Try
                        ' Only the text box gets the new database path here; prj.namedb itself is
                        ' not changed in this block.
                        If IO.File.Exists(dbPath) Then txtDB.Text = dbPath
                    End If
                    'sposta file stazioni da workingdir vecchia a cartella nuova
                    For i = 0 To prj.stazioniPath.Length - 1
                        Dim mComm As String = System.IO.Path.Combine(txtWorkingDir.Text, IO.Path.GetFileName(prj.stazioniPath(i)))
                        Try
                            System.IO.File.Move(prj.stazioniPath(i), mComm)
                        Catch ex As Exception

                        End Try
                        ' The stored path is rewritten to the new folder when the file is there
                        ' after the move attempt.
                        If IO.File.Exists(mComm) Then prj.stazioniPath(i) = mComm
                    Next
                End If
                ' The moves run before copyToPrj, so they still compare against and read from the
                ' old paths held in prj.
                copyToPrj()
                ' The project is saved under prj.filename, which txtNomeProgetto_TextChanged
                ' builds. If it was renamed, the file under the old name is deleted once the save
                ' succeeded.
                If (Not prj.save(prj.filename, cult)) Then
                    frmMain.mostraMsg(My.Resources.CFG_erroreSalvareProgetto, frmVisualizzaMessaggio.ModoErrore)
                    salvareProgettoStazione = False
                    Exit Function
                End If
                If (progettoNomeEdit <> prj.filename) Then
                    'rimuovere file
                    Try
                        IO.File.Delete(progettoNomeEdit)
                    Catch ex As Exception

                    End Try
                End If
                ' Reached only after a successful save. The flag is cleared here and again at the
                ' common end of the function.
                changePrj = False
            Else
                ' Declining the save counts as success, and no file is touched.
                Return True
            End If
        Else
            'salvataggio della stazione in ambiente progetto
            'controllo nome non duplicato
            If ((Not modificaStazione Or txtStazioneNome.Text <> stazioneNomeEdit) And prj.esisteStazione(txtStazioneNome.Text)) Then
                ' This error is reached for a new station whose name already exists, or for an
                ' edited station renamed to an existing name. An edited station that keeps its own
                ' name passes the check.
                frmMain.mostraMsg(My.Resources.CFG_nomeStazioneDuplicato, frmVisualizzaMessaggio.ModoErrore)
                salvareProgettoStazione = False
                Exit Function
            End If
            'conferma salvare stazione
            If (frmMain.mostraMsg(My.Resources.CFG_salvareStazioneQ, frmVisualizzaMessaggio.ModoRichiesta)) Then

                'salvare nuova workingdir del progetto
                If (prj.workingdir <> txtWorkingDir.Text) Then
                    'verifica se file esistono
                    If (prj.namedb.Length > 0) Then 'copy file
                        ' Same relocation as the project branch, so the database and the station
                        ' files already sit in the new folder when the station is saved into it.
                        Dim dbPath As String = System.IO.Path.Combine(txtWorkingDir.Text, IO.Path.GetFileName(prj.namedb))
                        Try
                            System.IO.File.Move(prj.namedb, dbPath)
                        Catch ex As Exception

                        End Try
                        If IO.File.Exists(dbPath) Then txtDB.Text = dbPath
                    End If
                    'sposta file stazioni da workingdir vecchia a cartella nuova
                    For i = 0 To prj.stazioniPath.Length - 1
                        Dim mComm As String = System.IO.Path.Combine(txtWorkingDir.Text, IO.Path.GetFileName(prj.stazioniPath(i)))
                        Try
                            System.IO.File.Move(prj.stazioniPath(i), mComm)
                        Catch ex As Exception

                        End Try
                        If IO.File.Exists(mComm) Then prj.stazioniPath(i) = mComm
                    Next
                End If
                ' Must run before pathName is built, because the station's file path is taken from
                ' prj.workingdir.
                copyToPrj()
                'path del file stazione da salvare
                Dim pathName As String = System.IO.Path.Combine(prj.workingdir, txtStazioneNome.Text & ".urtupc")
                'copia in classe dati stazione e salvataggio
                Dim mStazione As clsRTUds = New clsRTUds()
                ' Fills the new station object from the page controls; the three saves below write
                ' that object to pathName.
                copyToStaz(mStazione)

                ' Renaming an edited station removes the old name from prj and deletes its file.
                ' It then clears modificaStazione so the new path is added like a new station. For
                ' example, Pozzo1 renamed to Pozzo2 drops Pozzo1.urtupc and later adds
                ' Pozzo2.urtupc to the project.
                If (modificaStazione And txtStazioneNome.Text <> stazioneNomeEdit) Then
                'rimozione vecchio nome da prj e file da disco
                    prj.removeStazione(stazioneNomeEdit)
                    Try
                        IO.File.Delete(IO.Path.Combine(prj.workingdir, stazioneNomeEdit & ".urtupc"))
                    Catch ex As Exception

                    End Try
                    modificaStazione = False
                End If
                ' The station, its cfg and that cfg's mCfg are saved one after another to the same
                ' path. The first failure reports an error and returns False before the path is
                ' added or the project is saved.
                If (Not mStazione.save(pathName, cult)) Then
                    frmMain.mostraMsg(My.Resources.CFG_erroreSalvareStazione, frmVisualizzaMessaggio.ModoErrore)
                    salvareProgettoStazione = False
                    Exit Function
                End If
                If (Not mStazione.cfg.save(pathName, cult)) Then
                    frmMain.mostraMsg(My.Resources.CFG_erroreSalvareStazione, frmVisualizzaMessaggio.ModoErrore)
                    salvareProgettoStazione = False
                    Exit Function
                End If
                If (Not mStazione.cfg.mCfg.save(pathName, cult)) Then
                    frmMain.mostraMsg(My.Resources.CFG_erroreSalvareStazione, frmVisualizzaMessaggio.ModoErrore)
                    salvareProgettoStazione = False
                    Exit Function
                End If
                ' An edited station that keeps its name already has its path in the project, so
                ' only new or renamed stations are added.
                If Not (modificaStazione) Then
                    prj.addStazionePath(pathName)
                End If
                ' The project file is saved after the path is added, so it lists the new station.
                If (Not prj.save(prj.filename, cult)) Then
                    frmMain.mostraMsg(My.Resources.CFG_erroreSalvareStazione, frmVisualizzaMessaggio.ModoErrore)
                    salvareProgettoStazione = False
                    Exit Function
                End If
                ' As in the project branch, the project file under the name it had when editing
                ' began is deleted once the new name has been saved.
                If (progettoNomeEdit <> prj.filename) Then
                    'rimuovere file
                    Try
                        IO.File.Delete(progettoNomeEdit)
                    Catch ex As Exception

                    End Try
                End If
                ' Reloads prj from the file just written so that it matches what is on disk. A
                ' failure here is reported as a station save error.
                If (Not prj.load(prj.filename)) Then
                    frmMain.mostraMsg(My.Resources.CFG_erroreSalvareStazione, frmVisualizzaMessaggio.ModoErrore)
                    salvareProgettoStazione = False
                    Exit Function
                End If
            Else
                Return True
            End If
        End If
        ' Common end after a successful project or station save.
        changePrj = False
        Return True
    End Function

    ''' <summary>
    ''' Rebuilds the project path on every keystroke from the working-folder box. For example,
    ''' C:\prog and Impianto give C:\prog\Impianto.prjdspc.
    ''' </summary>
    Private Sub txtNomeProgetto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNomeProgetto.TextChanged
        prj.filename = System.IO.Path.Combine(txtWorkingDir.Text, txtNomeProgetto.Text & ".prjdspc")
        setProgettoStazione()
    End Sub
    Private Sub setPaginaWorkDir()
        ' Setting the text fires txtNomeProgetto_TextChanged, which builds prj.filename again from
        ' the current working-folder text.
        txtNomeProgetto.Text = System.IO.Path.GetFileNameWithoutExtension(prj.filename)
    End Sub
    Private Sub cmbModemOperatori_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbModemOperatori.SelectedIndexChanged
        ' Index 0 is the "no operator" entry added by the three-argument getOperatore, so choosing
        ' it leaves the service-centre fields as they are.
        If (cmbModemOperatori.SelectedIndex <> 0) Then
            getOperatore(cmbModemOperatori.SelectedItem)
        End If
    End Sub
    ''' <summary>
    ''' Fills cmb with "no operator" at index 0, followed by every operator from the ini file. It
    ''' selects the first operator whose prefix and number both match the given pair, and falls back
    ''' to index 0 when none match.
    ''' </summary>
    Private Sub getOperatore(ByVal prefisso As String, ByVal numTel As String, ByRef cmb As ComboBox)
        Dim inid As clsINI_Datastore = New clsINI_Datastore(mFrmMain.inifile)
        Dim mOperatori As String() = inid.getOperatori()

        cmb.Items.Clear()
        cmb.Items.Add(My.Resources.CFG_nessunOperatore)
        cmb.Items.AddRange(mOperatori)
        ' The loop runs from 1 to Length because the items are shifted by the leading entry. For
        ' example, operators {A, B} give items [none, A, B], so a match on B selects index 2.
        For i As Integer = 1 To mOperatori.Length
            If (inid.getOperatorePrefisso(cmb.Items(i)) = prefisso And inid.getOperatoreNumeroTelefono(cmb.Items(i)) = numTel) Then
                cmb.SelectedIndex = i
                Return
            End If
        Next
        cmb.SelectedIndex = 0
    End Sub
    Private Sub getOperatore(ByVal op As String)
        Dim inid As clsINI_Datastore = New clsINI_Datastore(mFrmMain.inifile)
        ' The ini datastore receives the operator name together with the service-centre prefix and
        ' number boxes for that operator.
        inid.getOperatore(op, txtModemPrefissoCS.Text, txtModemCentroServizi.Text)
    End Sub
    Private Sub attivaProgettoModemCS()
        ' The service-centre checkbox enables both service-centre fields and the operator list
        ' together.
        Dim state As Boolean = chkModemCS.Checked
        txtModemPrefissoCS.Enabled = state
        txtModemCentroServizi.Enabled = state
        cmbModemOperatori.Enabled = state
    End Sub
    Private Sub attivaProgettoModemPin()
        Dim state As Boolean = chkModemPin.Checked
        txtModemPin.Enabled = state
    End Sub
    Private Sub chkModemCS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkModemCS.CheckedChanged
        attivaProgettoModemCS()
    End Sub
    Private Sub chkModemPin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkModemPin.CheckedChanged
        attivaProgettoModemPin()
    End Sub
    Private Sub btnStazioneLeggiDataOraPC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStazioneLeggiDataOraPC.Click
        Dim mNow As DateTime = Now()
        ' Both pickers get the same PC time. Later, only the date part of the first and the
        ' time-of-day part of the second are read.
        dataStazioneModifica.Value = mNow
        oraStazioneModifica.Value = mNow
    End Sub
    Private Sub btnStazioneImpostaDataOra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStazioneImpostaDataOra.Click
        ' Same pattern in each station action: controls go into prj, the selected station is
        ' loaded and shown, mOperazioniProgetto gets its index, and the matching page opens. A
        ' load failure leaves the current page as it is.
        copyToPrj()
        Dim mNewStazione As clsRTUds = New clsRTUds()
        If (Not mNewStazione.load(prj.stazioniPath(lvStazioni.SelectedIndices(0)))) Then
            Exit Sub
        End If
        copyFromStaz(mNewStazione)
        mOperazioniProgetto.setStazione(lvStazioni.SelectedIndices(0))
        setStato(ucStato.stazioneDataOra)
    End Sub
    Private Sub btnStazioneInvia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStazioneInvia.Click
        ' Same steps as the date/time action, ending on the send-configuration page.
        copyToPrj()
        Dim mNewStazione As clsRTUds = New clsRTUds()
        If (Not mNewStazione.load(prj.stazioniPath(lvStazioni.SelectedIndices(0)))) Then
            Exit Sub
        End If
        copyFromStaz(mNewStazione)
        mOperazioniProgetto.setStazione(lvStazioni.SelectedIndices(0))
        setStato(ucStato.stazioneInviaCFG)
    End Sub
    Private Sub btnStazioneLeggi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStazioneLeggi.Click
        ' Same steps as the date/time action, ending on the read-configuration page.
        copyToPrj()
        Dim mNewStazione As clsRTUds = New clsRTUds()
        If (Not mNewStazione.load(prj.stazioniPath(lvStazioni.SelectedIndices(0)))) Then
            Exit Sub
        End If
        copyFromStaz(mNewStazione)
        mOperazioniProgetto.setStazione(lvStazioni.SelectedIndices(0))
        setStato(ucStato.stazioneLeggiCFG)
    End Sub
    Private Sub btnStazioneTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStazioneTest.Click
        ' Same steps as the date/time action, ending on the test page.
        copyToPrj()
        Dim mNewStazione As clsRTUds = New clsRTUds()
        If (Not mNewStazione.load(prj.stazioniPath(lvStazioni.SelectedIndices(0)))) Then
            Exit Sub
        End If
        copyFromStaz(mNewStazione)
        mOperazioniProgetto.setStazione(lvStazioni.SelectedIndices(0))
        setStato(ucStato.stazioneTestGP)
    End Sub
    ''' <summary>
    ''' b True connects to a remote station and False to a local one. The bar is reset to 0 and
    ''' shown. On failure it is hidden and False returned; on success it is set to pbVal and left
    ''' visible for the caller.
    ''' </summary>
    Private Function connettiStazione(ByVal b As Boolean, ByRef pb As ProgressBar, ByVal pbVal As Integer) As Boolean
        pb.Value = 0
        pb.Visible = True
        If (b) Then
            If (Not mOperazioniProgetto.connettiRemoto()) Then
                pb.Visible = False
                Return False
            Else
                pb.Value = pbVal
                Return True
            End If
        Else
            If (Not mOperazioniProgetto.connettiLocale()) Then
                pb.Visible = False
                Return False
            Else
                pb.Value = pbVal
                Return True
            End If
        End If
    End Function
    ''' <summary>
    ''' Mirror of connettiStazione for disconnecting, with the same progress bar handling.
    ''' </summary>
    Private Function disconnettiStazione(ByVal b As Boolean, ByRef pb As ProgressBar, ByVal pbVal As Integer) As Boolean
        pb.Value = 0
        pb.Visible = True
        If (b) Then
            If (Not mOperazioniProgetto.disconnettiRemoto()) Then
                pb.Visible = False
                Return False
            Else
                pb.Value = pbVal
                Return True
            End If
        Else
            If (Not mOperazioniProgetto.disconnettiLocale()) Then
                pb.Visible = False
                Return False
            Else
                pb.Value = pbVal
                Return True
            End If
        End If
    End Function
    ''' <summary>
    ''' False saves the enabled state of four navigation buttons into statoPulsantiUI and disables
    ''' all five; True restores them. Save has no slot of its own and is restored from Home's saved
    ''' state. A False call must come before each True call, because a second False in a row
    ''' overwrites the saved states with False.
    ''' </summary>
    Private Sub abilitaPulsantiUI(ByVal b As Boolean)
        If (b) Then
            btnAvanti.Enabled = statoPulsantiUI(0)
            btnIndietro.Enabled = statoPulsantiUI(1)
            btnHome.Enabled = statoPulsantiUI(2)
            btnSalva.Enabled = statoPulsantiUI(2)
            btnEsci.Enabled = statoPulsantiUI(3)
        Else
            statoPulsantiUI(0) = btnAvanti.Enabled
            statoPulsantiUI(1) = btnIndietro.Enabled
            statoPulsantiUI(2) = btnHome.Enabled
            statoPulsantiUI(3) = btnEsci.Enabled
            btnAvanti.Enabled = False
            btnIndietro.Enabled = False
            btnHome.Enabled = False
            btnSalva.Enabled = False
            btnEsci.Enabled = False
        End If
    End Sub
    Private Sub abilitaStazioneDataOra(ByVal b As Boolean) 'pagina
        ' Locks or unlocks the whole date/time page together with the navigation buttons while a
        ' station operation is running.
        gbStazioneLocaleDataOra.Enabled = b
        gbStazioneRemotoDataOra.Enabled = b
        btnStazioneLeggiDataOraPC.Enabled = b
        dataStazioneModifica.Enabled = b
        oraStazioneModifica.Enabled = b
        abilitaPulsantiUI(b)
    End Sub
    Private Sub stazioneInviaDataOra(ByVal locrem As Boolean)
        abilitaStazioneDataOra(False)
        ' The bar goes to 30 after connecting, to 60 after the operation and to 100 after
        ' disconnecting. A communication error still reaches the disconnect, and the disconnect
        ' result is not checked.
        Dim result As Boolean = connettiStazione(locrem, pbStazioneModificaDataOra, 30)
        If (result) Then
            'modifica cfg
            Dim mData As DateTime = New DateTime(dataStazioneModifica.Value.Year, dataStazioneModifica.Value.Month, dataStazioneModifica.Value.Day, _
                                                 oraStazioneModifica.Value.Hour, oraStazioneModifica.Value.Minute, oraStazioneModifica.Value.Second)
            If (Not mOperazioniProgetto.inviaDataOra(mData)) Then
                frmMain.mostraMsg(My.Resources.CFG_erroreComunicazione, frmVisualizzaMessaggio.ModoErrore)
            End If
            pbStazioneModificaDataOra.Value = 60
            disconnettiStazione(locrem, pbStazioneModificaDataOra, 100)
        Else
            frmMain.mostraMsg(My.Resources.CFG_erroreConnessione, frmVisualizzaMessaggio.ModoErrore)
        End If
        pbStazioneModificaDataOra.Visible = False
        abilitaStazioneDataOra(True)
    End Sub
    Private Sub stazioneLeggiDataOra(ByVal locrem As Boolean)
        abilitaStazioneDataOra(False)
        Dim result As Boolean = connettiStazione(locrem, pbStazioneModificaDataOra, 30)
        If (result) Then
            'modifica cfg
            Dim mData As DateTime = Now()
            If (Not mOperazioniProgetto.leggiDataOra(mData)) Then
                frmMain.mostraMsg(My.Resources.CFG_erroreLetturaData, frmVisualizzaMessaggio.ModoErrore)
            End If
            Try
                dataStazioneModifica.Value = New DateTime(mData.Year, mData.Month, mData.Day)
                ' The time picker only carries the time of day, so a fixed date is used with the
                ' read time. If a picker refuses the value because it is outside its
                ' MinDate/MaxDate range, the exception is ignored and the old value stays.
                oraStazioneModifica.Value = New DateTime(2000, 1, 1, mData.Hour, mData.Minute, mData.Second)
            Catch ex As Exception

            End Try
            pbStazioneModificaDataOra.Value = 60
            disconnettiStazione(locrem, pbStazioneModificaDataOra, 100)
        Else
            frmMain.mostraMsg(My.Resources.CFG_erroreConnessione, frmVisualizzaMessaggio.ModoErrore)
        End If
        pbStazioneModificaDataOra.Visible = False
        abilitaStazioneDataOra(True)
    End Sub
    Private Sub stazioneSyncPCDataOra(ByVal locrem As Boolean)
        abilitaStazioneDataOra(False)
        Dim result As Boolean = connettiStazione(locrem, pbStazioneModificaDataOra, 30)
        If (result) Then
            'modifica cfg
            Dim mData As DateTime = Now()
            If (Not mOperazioniProgetto.inviaDataOra(mData)) Then
                frmMain.mostraMsg(My.Resources.CFG_erroreComunicazione, frmVisualizzaMessaggio.ModoErrore)
            End If
            pbStazioneModificaDataOra.Value = 60
            disconnettiStazione(locrem, pbStazioneModificaDataOra, 100)
        Else
            frmMain.mostraMsg(My.Resources.CFG_erroreConnessione, frmVisualizzaMessaggio.ModoErrore)
        End If
        pbStazioneModificaDataOra.Visible = False
        abilitaStazioneDataOra(True)
    End Sub
    Private Sub btnStazioneInviaLocaleDataOra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStazioneInviaLocaleDataOra.Click
        ' In each of these six handlers, False selects the local connection and True the remote
        ' one.
        stazioneInviaDataOra(False)
    End Sub
    Private Sub btnStazioneLeggiLocaleDataOra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStazioneLeggiLocaleDataOra.Click
        stazioneLeggiDataOra(False)
    End Sub
    Private Sub btnStazioneSyncLocaleDataOra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStazioneSyncLocaleDataOra.Click
        stazioneSyncPCDataOra(False)
    End Sub
    Private Sub btnStazioneInviaRemotoDataOra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStazioneInviaRemotoDataOra.Click
        stazioneInviaDataOra(True)
    End Sub
    Private Sub btnStazioneLeggiRemotoDataOra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStazioneLeggiRemotoDataOra.Click
        stazioneLeggiDataOra(True)
    End Sub
    Private Sub btnStazioneSyncRemotoDataOra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStazioneSyncRemotoDataOra.Click
        stazioneSyncPCDataOra(True)
    End Sub
    Private Sub abilitaStazioneInvia(ByVal b As Boolean) 'pagina
        gbStazioneInviaLocale.Enabled = b
        gbStazioneInviaRemoto.Enabled = b
        abilitaPulsantiUI(b)
    End Sub
    Private Sub stazioneInviaCFG(ByVal locrem As Boolean, ByVal compl As Boolean)
        abilitaStazioneInvia(False)
        ' The bar reaches 10 after connecting. inviaCFGcompleta receives the bar and the range 10
        ' to 90 to fill as it sends, and disconnecting sets it to 100.
        Dim result As Boolean = connettiStazione(locrem, pbStazioneInvia, 10)
        If (result) Then
            'modifica cfg
            result = mOperazioniProgetto.inviaCFGcompleta(pbStazioneInvia, 10, 90)
            If (Not result) Then
                frmMain.mostraMsg(My.Resources.CFG_erroreComunicazione, frmVisualizzaMessaggio.ModoErrore)
            End If
            disconnettiStazione(locrem, pbStazioneInvia, 100)
        Else
            frmMain.mostraMsg(My.Resources.CFG_erroreConnessione, frmVisualizzaMessaggio.ModoErrore)
        End If
        pbStazioneInvia.Visible = False
        abilitaStazioneInvia(True)
    End Sub
    Private Sub btnStazioneInviaLocaleCFGcompleta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStazioneInviaLocaleCFGcompleta.Click
        ' The complete and partial buttons both lead to stazioneInviaCFG; the second argument is
        ' the only difference.
        stazioneInviaCFG(False, True)
    End Sub
    Private Sub btnStazioneInviaLocaleCFGparziale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStazioneInviaLocaleCFGparziale.Click
        stazioneInviaCFG(False, False)
    End Sub
    Private Sub btnStazioneInviaRemotoCFGcompleta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStazioneInviaRemotoCFGcompleta.Click
        stazioneInviaCFG(True, True)
    End Sub
    Private Sub btnStazioneInviaRemotoCFGparziale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStazioneInviaRemotoCFGparziale.Click
        stazioneInviaCFG(True, False)
    End Sub
    Private Sub abilitaStazioneLettura(ByVal b As Boolean) 'pagina
        gbStazioneLocaleLettura.Enabled = b
        gbStazioneRemotoLettura.Enabled = b
        abilitaPulsantiUI(b)
    End Sub
    Private Sub stazioneLetturaCFG(ByVal locrem As Boolean, ByVal compl As Boolean)
        abilitaStazioneLettura(False)
        ' Same progress steps as sending: 10 after connecting, 10 to 90 during the read, 100 after
        ' disconnecting.
        Dim result As Boolean = connettiStazione(locrem, pbStazioneLettura, 10)
        If (result) Then
            'modifica cfg
            result = mOperazioniProgetto.letturaCFGcompleta(pbStazioneLettura, 10, 90)
            If (Not result) Then
                frmMain.mostraMsg(My.Resources.CFG_erroreComunicazione, frmVisualizzaMessaggio.ModoErrore)
                result = False
            End If
            disconnettiStazione(locrem, pbStazioneLettura, 100)
        Else
            frmMain.mostraMsg(My.Resources.CFG_erroreConnessione, frmVisualizzaMessaggio.ModoErrore)
        End If
        pbStazioneLettura.Visible = False
        abilitaStazioneLettura(True)
        ' Only a successful read opens the edit page. The station read by mOperazioniProgetto is
        ' shown as an existing station, and changePrj marks the project as changed. This happens
        ' after the page is enabled again, so the navigation buttons are restored before the page
        ' changes.
        If (result) Then
            'salva stazione e va a pagina modifica stazione
            copyFromStaz(mOperazioniProgetto.getStazione())
            changePrj = True
            modificaStazione = True
            setStato(ucStato.modStazione)
        End If
    End Sub
    Private Sub btnStazioneLeggiLocaleCFGcompleta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStazioneLeggiLocaleCFGcompleta.Click
        ' In each of these four handlers, the first argument picks local or remote and the second
        ' complete or partial.
        stazioneLetturaCFG(False, True)
    End Sub
    Private Sub btnStazioneLeggiLocaleCFGparziale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStazioneLeggiLocaleCFGparziale.Click
        stazioneLetturaCFG(False, False)
    End Sub
    Private Sub btnStazioneLeggiRemotoCFGcompleta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStazioneLeggiRemotoCFGcompleta.Click
        stazioneLetturaCFG(True, True)
    End Sub
    Private Sub btnStazioneLeggiRemotoCFGparziale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStazioneLeggiRemotoCFGparziale.Click
        stazioneLetturaCFG(True, False)
    End Sub
    ''' <summary>
    ''' Starting puts the page in its running state, locks navigation and connects with testLocRem.
    ''' On success it records the start time and runs the first tick at once instead of waiting for
    ''' the timer interval. On failure it stops the timer and undoes the UI changes. Stopping stops
    ''' the timer, disconnects and turns the indicator off.
    ''' </summary>
    Private Sub avviatoTest(ByVal b As Boolean)
        setPaginaTestPCavvia(b)
        abilitaPulsantiUI(Not b)
        If (b) Then
            'connect
            If (connettiStazione(testLocRem, pbStazioneTestGP, 100)) Then
                pbStazioneTestGP.Visible = False
                testDateStart = Now()
                testTempoConnessione()
                ' The tick handler ignores sender and e, so Nothing can be passed for both.
                tmrTest_Tick(Nothing, Nothing)
            Else
                tmrTest.Stop()
                abilitaPulsantiUI(True)
                setPaginaTestPCavvia(False)
                frmMain.mostraMsg(My.Resources.CFG_erroreConnessione, frmVisualizzaMessaggio.ModoErrore)
            End If
        Else
            'disconnect
            tmrTest.Stop()
            disconnettiStazione(testLocRem, pbStazioneTestGP, 100)

            indStazioneTestGPconnessione.textOnOff = My.Resources.CFG_TEST_nonConnesso
            indStazioneTestGPconnessione.setOnOff(False)

            pbStazioneTestGP.Visible = False
        End If
    End Sub
    Private Sub btnStazioneTestGPavvia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStazioneTestGPavvia.Click
        avviatoTest(True)
    End Sub
    Private Sub btnStazioneTestGPferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStazioneTestGPferma.Click
        avviatoTest(False)
    End Sub
    Private Sub testTempoConnessione()
        Dim mTempoConnessione As TimeSpan = Now - testDateStart
        ' Uses the Hours component, so the days of a connection longer than a day are not shown.
        ' For example, 1 h 5 min 9 s displays as " 01:05:09".
        Dim mTest As String = My.Resources.CFG_TEST_Connesso & String.Format(" {0:d2}:{1:d2}:{2:d2}", mTempoConnessione.Hours(), mTempoConnessione.Minutes(), mTempoConnessione.Seconds)
        indStazioneTestGPconnessione.textOnOff = mTest
        indStazioneTestGPconnessione.setOnOff(True)
    End Sub
    Private Sub tmrTest_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTest.Tick
        ' The timer stays stopped while testGP runs and restarts only after a successful round, so
        ' each interval counts from the end of the previous round. A failed round ends the test,
        ' disconnects, and then shows the error.
        tmrTest.Stop()
        testTempoConnessione()
        If (testGP()) Then
            tmrTest.Start()
        Else
            avviatoTest(False)
            frmMain.mostraMsg(My.Resources.CFG_erroreComunicazione, frmVisualizzaMessaggio.ModoErrore)
        End If
    End Sub
End Class
