' Keeps the project settings: it reads them from and writes them to an INI file through
' clsINI_Progetto, and holds the list of stations. Stations live in two collections matched by
' index, stazioniPath for file paths and stazioni for the loaded clsRTUds objects. addStazionePath
' and removeStazione change both collections together, and save pairs them by index. Modem baud
' and parity are stored as indexes into fixed tables and turned into real values by getModemBaud
' and getModemParity. The lookups search the station list by RTU code, by phone number or by file
' name.
Imports System.IO

Public Class clsProgetto


    Public filename As String
    Public descrizione As String
    Public workingdir As String
    Public soundSMS As String
    Public namedb As String
    Public csvpath As String
    'modemConfig
    Public modemPortn As String
    ''' <summary>
    ''' modemBaud indexes this table from 0 to 8; for example, 5 selects 19200, the value svuota
    ''' sets.
    ''' </summary>
    Dim bauds() As Integer = {1200, 2400, 4800, 9600, 14400, 19200, 38400, 57600, 115200}
    Public modemBaud As Integer
    ''' <summary>
    ''' modemParity indexes this table; index 1 selects Parity.Even, which getModemParity returns as
    ''' the enum's integer value 2.
    ''' </summary>
    Dim paritys() As IO.Ports.Parity = {IO.Ports.Parity.None, IO.Ports.Parity.Even, IO.Ports.Parity.Odd}
    Public modemParity As Integer

    Public modemCentroServiziTelefono As String
    Public modemCentroServiziPrefisso As String
    Public modemCentroServiziOn As Boolean

    Public modemPin As String
    Public modemPinOn As Boolean

    Public pop3addr As String
    Public pop3server As String
    Public pop3tcpPort As String
    Public pop3user As String
    Public pop3psw As String

    Public backupSMS As Boolean
    Public backupEMAIL As Boolean
    Public backupFTP As Boolean

    'seriale in uso per X25, modbus e debug
    Public serialeLocalePortn As String

    ''' <summary>
    ''' A bound of -1 gives an empty array; it stays the same length as stazioni and in the same
    ''' order.
    ''' </summary>
    Public stazioniPath(-1) As String
    Public stazioni As New ArrayList

    ''' <summary>
    ''' loadCultura receives the file name before any value is read. Any exception returns False and
    ''' leaves the fields assigned so far in place.
    ''' </summary>
    Public Function load(ByVal filen As String) As Boolean
        Try
            filename = filen

            Dim inifile As New clsINI_Progetto
            inifile.loadCultura(filename)
            descrizione = inifile.load_Descrizione
            workingdir = inifile.load_Working_Dir
            soundSMS = inifile.load_Sound_SMS
            namedb = inifile.load_DBpath
            csvpath = inifile.load_CSVpath
            modemPortn = inifile.load_Modem_portn
            modemBaud = inifile.load_Modem_baud
            modemParity = inifile.load_Modem_parity
            modemCentroServiziTelefono = inifile.load_CentroServiziNumero
            modemCentroServiziPrefisso = inifile.load_CentroServiziPrefisso
            modemCentroServiziOn = inifile.load_CentroServiziOn
            modemPin = inifile.load_Pin
            modemPinOn = inifile.load_PinOn

            serialeLocalePortn = inifile.load_Seriale_Locale_portn

            pop3addr = inifile.load_email_indirizzo
            pop3server = inifile.load_pop3_server
            pop3tcpPort = inifile.load_pop3_tcpPort
            pop3user = inifile.load_pop3_user
            pop3psw = inifile.load_pop3_psw

            backupSMS = inifile.load_backup_sms
            backupEMAIL = inifile.load_backup_email
            backupFTP = inifile.load_backup_ftp

            Dim nomiStazioni() = inifile.load_Stazioni

            ' Emptying both collections before rebuilding keeps their indexes matched and stops a
            ' second load from duplicating stations.
            stazioni.Clear()
            ReDim stazioniPath(-1)

            For i = 0 To nomiStazioni.Length - 1
                Me.addStazionePath(inifile.load_Stazione_File(nomiStazioni(i)))
            Next

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The old file is deleted before anything is written, so the saved content comes only from the
    ''' current fields. saveCultura also records the decimal separator of the current culture.
    ''' </summary>
    Public Function save(ByVal filen As String, ByVal cult As String) As Boolean
        Try
            filename = filen

            If File.Exists(filen) Then File.Delete(filen)

            Dim inifile As New clsINI_Progetto
            inifile.saveCultura(filename, cult, Application.CurrentCulture.NumberFormat.CurrencyDecimalSeparator)
            inifile.save_Descrizione(descrizione)
            inifile.save_Working_Dir(workingdir)
            inifile.save_Sound_SMS(soundSMS)
            inifile.save_DBpath(namedb)
            inifile.save_CSVpath(csvpath)
            inifile.save_Modem_portn(modemPortn)
            inifile.save_Modem_baud(modemBaud)
            inifile.save_Modem_parity(modemParity)
            inifile.save_CentroServiziNumero(modemCentroServiziTelefono)
            inifile.save_CentroServiziPrefisso(modemCentroServiziPrefisso)
            inifile.save_CentroServiziOn(modemCentroServiziOn)
            inifile.save_Pin(modemPin)
            inifile.save_PinOn(modemPinOn)

            inifile.save_Seriale_Locale_portn(serialeLocalePortn)

            inifile.save_email_indirizzo(pop3addr)
            inifile.save_pop3_server(pop3server)
            inifile.save_pop3_tcpPort(pop3tcpPort)
            inifile.save_pop3_user(pop3user)
            inifile.save_pop3_psw(pop3psw)

            inifile.save_backup_sms(backupSMS)
            inifile.save_backup_email(backupEMAIL)
            inifile.save_backup_ftp(backupFTP)

            Dim stazione As clsRTUds
            ' Reads stazioni(i) for each path index, which depends on both collections having the
            ' same length.
            For i = 0 To stazioniPath.Length - 1
                stazione = stazioni(i)
                inifile.save_Stazione_File(stazione.nome, stazioniPath(i))
            Next

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the prefix followed by the number, for example "00" and "123" give "00123", or the
    ''' empty string when the service centre is switched off.
    ''' </summary>
    Public Function getCS() As String
        If modemCentroServiziOn Then
            Return modemCentroServiziPrefisso & modemCentroServiziTelefono
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Returns the PIN only when PIN use is switched on; otherwise it returns the empty string.
    ''' </summary>
    Public Function getPIN() As String
        If modemPinOn Then
            Return modemPin
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' ReDim Preserve to the old length adds one slot at the end. The station is then loaded from
    ''' the same path and appended, so both collections grow at the same index.
    ''' </summary>
    Public Sub addStazionePath(ByRef p As String)
        ReDim Preserve stazioniPath(stazioniPath.Length)
        stazioniPath(stazioniPath.Length - 1) = p

        Dim stazione As New clsRTUds
        stazione.load(p)
        stazioni.Add(stazione)
    End Sub

    ''' <summary>
    ''' RemoveAt throws for an index out of range before the array is touched. Later paths shift
    ''' down one place and the array shrinks by one; a single path leaves a bound of -1, which is an
    ''' empty array.
    ''' </summary>
    Public Sub removeStazione(ByVal ind As Integer)
        stazioni.RemoveAt(ind)

        For i = ind To stazioniPath.Length - 2
            stazioniPath(i) = stazioniPath(i + 1)
        Next i
        ReDim Preserve stazioniPath(stazioniPath.Length - 2)
    End Sub

    ''' <summary>
    ''' Matches the path's file name without extension, not the station's nome, and removes only the
    ''' first match.
    ''' </summary>
    Public Sub removeStazione(ByVal nome As String)
        For i = 0 To stazioni.Count - 1
            If Path.GetFileNameWithoutExtension(stazioniPath(i)) = nome Then
                removeStazione(i)
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Uses the same file-name comparison as removeStazione by name.
    ''' </summary>
    Public Function esisteStazione(ByVal s As String) As Boolean
        For i = 0 To stazioni.Count - 1
            If Path.GetFileNameWithoutExtension(stazioniPath(i)) = s Then Return True
        Next
        Return False
    End Function

    Public Sub svuota()
        filename = ""
        descrizione = ""
        workingdir = ""
        soundSMS = ""
        namedb = ""
        csvpath = ""
        modemPortn = ""
        ' Index 5 corresponds to 19200 baud in the bauds table.
        modemBaud = 5
        modemParity = 0
        modemCentroServiziOn = False
        modemCentroServiziPrefisso = ""
        modemCentroServiziTelefono = ""
        modemPinOn = False
        modemPin = ""
        serialeLocalePortn = ""
        pop3addr = ""
        pop3server = ""
        pop3tcpPort = ""
        pop3user = ""
        pop3psw = ""
        backupSMS = False
        backupEMAIL = False
        backupFTP = False
        stazioni.Clear()
        ReDim stazioniPath(-1)
    End Sub

    Public Function getModemBaud() As Integer
        Return bauds(modemBaud)
    End Function

    Public Function getModemParity() As Integer
        Return paritys(modemParity)
    End Function

    ''' <summary>
    ''' Reads each station's codRTU as a base-10 number and returns the first match. ind is written
    ''' only on a match, and a code that is not numeric throws to the caller.
    ''' </summary>
    Public Function ricercaCODRTU(ByRef cod As Integer, ByRef ind As Integer) As Boolean
        Dim stazione As clsRTUds
        Dim rtu_cfg As clsRTUcfgPC
        Dim tmp As Integer
        For i = 0 To stazioni.Count - 1
            stazione = stazioni(i)
            rtu_cfg = stazione.cfg.mCfg
            tmp = Convert.ToInt32(rtu_cfg.codRTU, 10)
            If cod = tmp Then
                ind = i
                Return True
            End If
        Next i
        Return False
    End Function

    ''' <summary>
    ''' Matches a station when its phone number contains numTel, so the empty string matches the
    ''' first station. Returns the first match in list order, or the empty string when none is
    ''' found.
    ''' </summary>
    Public Function ricercaNumTel(ByRef numTel As String) As String
        Dim stazione As clsRTUds
        For i = 0 To stazioni.Count - 1
            stazione = stazioni(i)
            If stazione.getNumTelefono.Contains(numTel) Then
                Return stazione.nome
            End If
        Next
        Return ""
    End Function

End Class
