' Runs datastore jobs on a background thread and reports progress to a ucDSdownload control
' through its addLogDsThread and set...Thread methods. Each start method creates a new thread on
' one worker: the manual worker (also used for local download), the remote worker for one station,
' or the SMS reader. Every worker loads the selected project from the datastore INI and makes sure
' the tables exist before it does its job. It then clears started on every exit path, so isFermo
' turns True once the worker ends. Station downloads go through clsOperazioniProgetto, which fills
' one clsFileDati object per configured file, and each object is then written to the database.
Imports System.Threading
Imports Controlli
Public Class clsDSth
    ''' <summary>
    ''' Replaced on each start call; the previous thread object is not joined or kept.
    ''' </summary>
    Dim th As Thread
    Dim thstart As ThreadStart
    ''' <summary>
    ''' Set True just before Thread.Start, so isFermo reports a running job at once, and set back to
    ''' False by the worker on every exit, exceptions included.
    ''' </summary>
    Public started As Boolean
    Public daFermare As Boolean
    Public frm As ucDSdownload
    ''' <summary>
    ''' Station index for manual and remote downloads; -1 skips the station download, so only the
    ''' optional SMS reading runs.
    ''' </summary>
    Private indStazManuale As Integer
    ''' <summary>
    ''' When True, the manual and remote workers also read SMS after the station download.
    ''' </summary>
    Private lettSMSmanuale As Boolean
    ''' <summary>
    ''' If creating or starting the thread throws, the flags are reset to stopped and the exception
    ''' text goes to the control's log and status.
    ''' </summary>
    Public Sub startGestioneSMS()
        Try
            thstart = New ThreadStart(AddressOf datastoreGestioneSMS)
            th = New Thread(thstart)
            started = True
            daFermare = False
            th.Start()
        Catch ex As Exception
            started = False
            daFermare = True
            frm.addLogDsThread(My.Resources.DS_sms & My.Resources.DS_errore_eccezione & " : " & ex.ToString)
            frm.setStatoDsThread(True, My.Resources.DS_sms & My.Resources.DS_start_SMS_err)
        End Try
    End Sub
    ''' <summary>
    ''' Local download runs the same worker as manual download, which calls
    ''' downloadLocaleStazioneFiles.
    ''' </summary>
    Public Sub startLocale()
        startManuale()
    End Sub
    Public Sub startRemoto()
        Try
            thstart = New ThreadStart(AddressOf datastoreDownloadRemoto)
            th = New Thread(thstart)
            started = True
            daFermare = False
            th.Start()
        Catch ex As Exception
            started = False
            daFermare = True
            frm.addLogDsThread(My.Resources.DS_dr & My.Resources.DS_errore_eccezione & " : " & ex.ToString)
            frm.setStatoDsThread(True, My.Resources.DS_dr & My.Resources.DS_start_remoto_err)
        End Try
    End Sub
    Public Sub startManuale()
        Try
            thstart = New ThreadStart(AddressOf datastoreDownloadManuale)
            th = New Thread(thstart)
            started = True
            daFermare = False
            th.Start()
        Catch ex As Exception
            started = False
            daFermare = True
            frm.addLogDsThread(My.Resources.DS_dml & My.Resources.DS_errore_eccezione & " : " & ex.ToString)
            frm.setStatoDsThread(True, My.Resources.DS_dml & My.Resources.DS_start_manuale_err)
        End Try
    End Sub
    ''' <summary>
    ''' Only sets the flag; it neither interrupts nor waits for the running thread.
    ''' </summary>
    Public Sub ferma()
        Try
            daFermare = True
        Catch ex As Exception
            frm.addLogDsThread(My.Resources.DS_err & My.Resources.DS_errore_eccezione & " : " & ex.ToString)
            frm.setStatoDsThread(True, My.Resources.DS_err)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True once the worker has finished or was never started; daFermare plays no part in
    ''' the answer.
    ''' </summary>
    Public Function isFermo() As Boolean
        Dim b As Boolean
        Try
            If started = False Then
                b = True
            Else
                b = False
            End If
        Catch ex As Exception
            frm.addLogDsThread(My.Resources.DS_err & My.Resources.DS_errore_eccezione & " : " & ex.ToString)
            frm.setStatoDsThread(True, My.Resources.DS_err)
            b = False
        End Try
        Return b
    End Function
    ''' <summary>
    ''' Loading the project and creating the tables must both succeed before any download, and each
    ''' early exit clears started so the control sees the thread as stopped.
    ''' </summary>
    Public Sub datastoreDownloadManuale()
        Try
            frm.addLogDsThread(My.Resources.DS_dml & My.Resources.DS_inizio)
            Dim iniDS As New clsINI_Datastore(mFrmMain.inifile)
            Dim prj As New clsProgetto
            If prj.load(iniDS.load_progetto_selezionato) = False Then
                frm.setStatoDsThread(True, My.Resources.DS_dml & My.Resources.DS_errore_progetto)
                started = False
                Exit Sub
            End If
            frm.addLogDsThread(My.Resources.DS_dml & My.Resources.DS_caricatoProgetto)
            ' creaTabelle runs before any insert so that the later clsDBdatastore writes find
            ' their tables.
            Dim db As New clsDBdatastore(prj, -1, Me)
            If db.creaTabelle = False Then
                frm.setStatoDsThread(True, My.Resources.DS_dml & My.Resources.DS_errore_tabelle)
                started = False
                Exit Sub
            End If
            frm.addLogDsThread(My.Resources.DS_dml & My.Resources.DS_createTabelle)
            Dim smsLetti As Boolean = False
            Select Case indStazManuale
                Case -1
                    ' niente
                Case Else
                    If downloadLocaleStazioneFiles(prj, indStazManuale) Then
                        ' The station status message carries the current time formatted as
                        ' dd/MM/yyyy HH:mm:ss.
                        frm.setStazioneStatoThread(indStazManuale, ucDSdownload.statoDSstazione.OkDownload, My.Resources.DS_download_manuale_locale & Format(Now, "dd/MM/yyyy HH:mm:ss"))
                    Else
                        frm.setStazioneStatoThread(indStazManuale, ucDSdownload.statoDSstazione.ErroreDownload, My.Resources.DS_download_manuale_locale_errore & Format(Now, "dd/MM/yyyy HH:mm:ss"))
                    End If
            End Select
            If lettSMSmanuale Then
                ' gestioneSMS returns True on success, so the argument is True when the SMS step
                ' failed, matching the True-means-error first argument of setStatoDsThread.
                frm.setStatoSMSThread(gestioneSMS(prj) = False)
                frm.addLogDsThread(My.Resources.DS_dml & My.Resources.DS_lettiSMS)
            End If
            ' Clears the error state with an empty message once every step has run.
            frm.setStatoDsThread(False, "")
            started = False
            frm.addLogDsThread(My.Resources.DS_dml & My.Resources.DS_fine)
        Catch ex As Exception
            frm.addLogDsThread(My.Resources.DS_dml & My.Resources.DS_errore_eccezione & " : " & ex.ToString)
            frm.setStatoDsThread(True, My.Resources.DS_dml & My.Resources.DS_err)
            started = False
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same sequence as the manual worker, but the station is reached through
    ''' connettiRemoto. A station with no files counts as a successful download here, because the
    ''' file loop does nothing.
    ''' </summary>
    Public Sub datastoreDownloadRemoto()
        Try
            frm.addLogDsThread(My.Resources.DS_dmar & My.Resources.DS_inizio)
            Dim iniDS As New clsINI_Datastore(mFrmMain.inifile)
            Dim prj As New clsProgetto
            If prj.load(iniDS.load_progetto_selezionato) = False Then
                frm.setStatoDsThread(True, My.Resources.DS_dmar & My.Resources.DS_errore_progetto)
                started = False
                Exit Sub
            End If
            frm.addLogDsThread(My.Resources.DS_dmar & My.Resources.DS_caricatoProgetto)
            Dim db As New clsDBdatastore(prj, -1, Me)
            If db.creaTabelle = False Then
                frm.setStatoDsThread(True, My.Resources.DS_dmar & My.Resources.DS_errore_tabelle)
                started = False
                Exit Sub
            End If
            frm.addLogDsThread(My.Resources.DS_dmar & My.Resources.DS_createTabelle)
            Dim smsLetti As Boolean = False
            Select Case indStazManuale
                Case -1
                    ' niente
                Case Else
                    If downloadRemotoStazioneFiles(prj, indStazManuale) Then
                        frm.setStazioneStatoThread(indStazManuale, ucDSdownload.statoDSstazione.OkDownload, My.Resources.DS_download_manuale_remoto & Format(Now, "dd/MM/yyyy HH:mm:ss"))
                    Else
                        frm.setStazioneStatoThread(indStazManuale, ucDSdownload.statoDSstazione.ErroreDownload, My.Resources.DS_download_manuale_remoto_errore & Format(Now, "dd/MM/yyyy HH:mm:ss"))
                    End If
            End Select
            If lettSMSmanuale Then
                frm.setStatoSMSThread(gestioneSMS(prj) = False)
                frm.addLogDsThread(My.Resources.DS_dmar & My.Resources.DS_lettiSMS)
            End If
            frm.setStatoDsThread(False, "")
            started = False
            frm.addLogDsThread(My.Resources.DS_dmar & My.Resources.DS_fine)
        Catch ex As Exception
            frm.addLogDsThread(My.Resources.DS_dmar & My.Resources.DS_errore_eccezione & " : " & ex.ToString)
            frm.setStatoDsThread(True, My.Resources.DS_dmar & My.Resources.DS_err)
            started = False
        End Try
    End Sub
    ''' <summary>
    ''' Reads and stores SMS for the selected project without downloading from any station.
    ''' </summary>
    Public Sub datastoreGestioneSMS()
        Try
            frm.addLogDsThread(My.Resources.DS_dasms & My.Resources.DS_inizio)
            Dim iniDS As New clsINI_Datastore(mFrmMain.inifile)
            Dim prj As New clsProgetto
            If prj.load(iniDS.load_progetto_selezionato) = False Then
                frm.setStatoDsThread(True, My.Resources.DS_dasms & My.Resources.DS_errore_progetto)
                started = False
                Exit Sub
            End If
            frm.addLogDsThread(My.Resources.DS_dasms & My.Resources.DS_caricatoProgetto)
            Dim db As New clsDBdatastore(prj, -1, Me)
            If db.creaTabelle = False Then
                frm.setStatoDsThread(True, My.Resources.DS_dml & My.Resources.DS_errore_tabelle)
                started = False
                Exit Sub
            End If
            frm.addLogDsThread(My.Resources.DS_dasms & My.Resources.DS_createTabelle)
            frm.setStatoSMSThread(gestioneSMS(prj) = False)
            frm.addLogDsThread(My.Resources.DS_dasms & My.Resources.DS_lettiSMS)
            frm.setStatoDsThread(False, "")
            started = False
            frm.addLogDsThread(My.Resources.DS_dasms & My.Resources.DS_fine)
        Catch ex As Exception
            frm.addLogDsThread(My.Resources.DS_dasms & My.Resources.DS_errore_eccezione & " : " & ex.ToString)
            frm.setStatoDsThread(True, My.Resources.DS_dasms & My.Resources.DS_err)
            started = False
        End Try
    End Sub
    ''' <summary>
    ''' Returns False only when reading the SMS or inserting new ones into the database fails. With
    ''' no new messages it returns True without touching the database. Modem log lines are copied to
    ''' the control's log before that check, and a sound plays before the insert whenever new SMS
    ''' arrived.
    ''' </summary>
    Private Function gestioneSMS(ByRef prj As clsProgetto) As Boolean
        Dim ds As New clsDatastoreSMS(prj)
        If ds.getSMS() = True Then
            ' Empty arrays are handed to getLogModem; if they come back empty, nothing is logged.
            Dim dt(-1) As DateTime
            Dim s(-1) As String
            ds.getLogModem(dt, s)
            Dim i As Integer
            For i = 0 To s.Length - 1
                frm.addLogDsThread(s(i))
            Next
            If ds.newSMS = True Then
                frm.suonoSMSThread()
                If ds.insertDB = True Then
                    Return True
                Else
                    ' causa: errore aggiornamento database
                    Return False
                End If
            Else
                Return True
            End If
        Else
            ' causa: errore lettura sms
            Return False
        End If
    End Function
    ''' <summary>
    ''' Scans the stations not yet marked in stazioniLette, which needs at least one slot per
    ''' project station. A station with download enabled and at least one file is picked when the
    ''' current time of day falls in its access window, measured in seconds since midnight from the
    ''' configured hour and minute up to secStart + durataAcc. Example: an access time of 10:30
    ''' gives 37800, and durataAcc 600 ends the window at 38400, so 10:35 (38100) matches and that
    ''' index is returned.
    ''' </summary>
    Private Function esisteStazioneDaCollegare(ByRef prj As clsProgetto, ByRef stazioniLette() As Boolean, ByRef indStaz As Integer) As Boolean
        Dim ora As DateTime = Now
        For i As Integer = 0 To prj.stazioni.Count - 1
            If Not stazioniLette(i) Then
                Dim staz As clsRTUds = prj.stazioni(i)
                ' Disabled or file-less stations are marked as read at once, so they never keep
                ' the schedule open.
                If staz.abilitatoDownload And staz.files.Length > 0 Then
                    Dim cfgPC As clsRTUcfgPC = staz.cfg.mCfg
                    Dim secStart As Integer = cfgPC.oraAcc.Hour * 3600 + cfgPC.oraAcc.Minute * 60
                    Dim secAttuali As Integer = ora.Hour * 3600 + ora.Minute * 60
                    If secAttuali >= secStart And secAttuali < secStart + cfgPC.durataAcc Then
                        indStaz = i
                        stazioniLette(i) = True
                        Return True
                    End If
                Else
                    ' staz disabilitata : aggiorno stato
                    stazioniLette(i) = True
                End If
            End If
        Next
        ' When no station is in its window now, True with indStaz -1 means some stations remain to
        ' read later, and False means every station is marked.
        indStaz = -1
        For i As Integer = 0 To stazioniLette.Length - 1
            If stazioniLette(i) = False Then
                ' non è finita la lettura
                Return True
            End If
        Next
        ' fine letture programmate
        Return False
    End Function
    ''' <summary>
    ''' Opens the remote link, downloads all files, then disconnects. A failed disconnect does not
    ''' change the result, and a failed connect returns False without touching the files.
    ''' </summary>
    Private Function downloadRemotoStazioneFiles(ByRef prj As clsProgetto, ByVal indStaz As Integer) As Boolean
        Dim staz As clsRTUds = prj.stazioni(indStaz)
        Dim op As New clsOperazioniProgetto(Me)
        op.setProgetto(prj)
        op.setStazione(indStaz)
        If op.connettiRemoto Then
            Dim ris As Boolean = downloadStazioneFiles(op)
            If op.disconnettiRemoto Then
            Else
                ' errore
            End If
            Return ris
        End If
        Return False
    End Function
    ''' <summary>
    ''' Processes the station's files in order and stops at the first one whose read or database
    ''' insert fails, returning False; files handled before it are already in the database. Each
    ''' file kind gets its own data object, filled by the matching letturaPCfile call over that
    ''' file's record range. An unknown file kind also returns False, and a station with no files
    ''' returns True.
    ''' </summary>
    Private Function downloadStazioneFiles(ByRef op As clsOperazioniProgetto) As Boolean
        Dim staz As clsRTUds = op.getStazione
        For j As Integer = 0 To staz.files.Length - 1
            If staz.files(j).fileTipo = clsDSfile.TipoFile.File1_PC Then
                ' File 1 objects are stored through insertDB without the thread reference, while
                ' files 2 and 3 receive it.
                Dim mF1 As New clsFileDati_file1_PC(op.getProgetto, op.getIndiceStazione)
                If op.letturaPCfile1(Me, mF1, staz.files(j).recordStart, staz.files(j).recordStop) Then
                    If mF1.insertDB Then
                        ' OK file1 inserito
                    Else
                        ' errore inserimento DB
                        Return False
                    End If
                Else
                    ' errore comunicazione file1
                    Return False
                End If
            ElseIf staz.files(j).fileTipo = clsDSfile.TipoFile.File2_PC Then
                Dim mF2 As New clsFileDati_file2_PC(op.getProgetto, op.getIndiceStazione)
                If op.letturaPCfile2(Me, mF2, staz.files(j).recordStart, staz.files(j).recordStop) Then
                    If mF2.insertDB(Me) Then
                        ' OK file2 inserito
                    Else
                        ' errore inserimento DB
                        Return False
                    End If
                Else
                    ' errore comunicazione file2
                    Return False
                End If
            ElseIf staz.files(j).fileTipo = clsDSfile.TipoFile.File3_PC Then
                Dim mF3 As New clsFileDati_file3_PC(op.getProgetto, op.getIndiceStazione)
                If op.letturaPCfile3(Me, mF3, staz.files(j).recordStart, staz.files(j).recordStop) Then
                    If mF3.insertDB(Me) Then
                        ' OK file3 inserito
                    Else
                        ' errore inserimento DB
                        Return False
                    End If
                Else
                    ' errore comunicazione file3
                    Return False
                End If
            Else
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' A station without files fails here before any connection is tried.
    ''' </summary>
    Private Function downloadLocaleStazioneFiles(ByRef prj As clsProgetto, ByVal indStaz As Integer) As Boolean
        Dim staz As clsRTUds = prj.stazioni(indStaz)
        If staz.files.Length = 0 Then
            Return False
        End If
        Dim op As New clsOperazioniProgetto(Me)
        op.setProgetto(prj)
        op.setStazione(indStaz)
        If op.connettiLocale Then
            Dim ris As Boolean = downloadStazioneFiles(op)
            If op.disconnettiLocale Then
            Else
                ' errore
            End If
            Return ris
        End If
        Return False
    End Function
    ''' <summary>
    ''' Expects "&lt;one char&gt;&lt;date&gt;,&lt;time...&gt;": the first character is dropped and
    ''' the first 8 characters of the time are kept. The date is read as yy/MM/dd whatever the
    ''' culture and comes back as dd/MM/yyyy. Any failure returns DateTime(0) as text.
    ''' </summary>
    Public Function getDate(ByVal ts As String) As String
        Try
            Dim data As String
            Dim ora As String
            Dim t As String() = New String(1) {}
            ' Split replaces the array allocated above; with no comma, t(1) does not exist and the
            ' exception path returns DateTime(0) as text.
            t = Split(ts, ",")
            ora = t(1).Substring(0, 8)
            Dim giorno As Date = DateTime.ParseExact(t(0).Substring(1), "yy/MM/dd", Globalization.CultureInfo.InvariantCulture)
            data = Format(giorno, "dd/MM/yyyy")
            Return data & " " & ora
        Catch ex As Exception
            Dim d As New DateTime(0)
            Return d.ToString
        End Try
    End Function
    ''' <summary>
    ''' Leaves indStazManuale at 0 and lettSMSmanuale False, so a manual or remote start from this
    ''' constructor targets station 0 with no SMS reading.
    ''' </summary>
    Public Sub New(ByRef f As ucDSdownload)
        started = False
        daFermare = False
        frm = f
    End Sub
    ''' <summary>
    ''' Sets the station to download (-1 for none) and whether the manual or remote worker also
    ''' reads SMS.
    ''' </summary>
    Public Sub New(ByRef f As ucDSdownload, ByVal indStaz As Integer, ByVal leggiSMS As Boolean)
        started = False
        daFermare = False
        frm = f
        indStazManuale = indStaz
        lettSMSmanuale = leggiSMS
    End Sub
End Class
