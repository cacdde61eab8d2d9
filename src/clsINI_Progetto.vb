''' <summary>
''' The project file (.prjdspc): modem, SMS, e-mail and backup settings and the list of the
''' project's stations, each name with the path of its station file. Sections and keys are named
''' in Italian or English after the file's language, as in clsINI_DS_RTU_CFG.
''' </summary>
Public Class clsINI_Progetto

    ''' <summary>Values are row indices into keys.</summary>
    Enum keyPos
        ''' <summary>
        ''' Each member's value must equal the row of the same setting in keys, from Descrizione at
        ''' 0 to backup_ftp at 21, so a new setting needs a member and a row at the same position.
        ''' </summary>
        Descrizione
        Working_Dir
        Sound_SMS
        DBpath
        CSVpath
        Modem_portn
        Modem_baud
        Modem_parity
        CentroServiziNumero
        CentroServiziPrefisso
        CentroServiziOn
        Pin
        PinOn
        Seriale_Locale_portn
        email_indirizzo
        pop3_server
        pop3_tcpPort
        pop3_user
        pop3_psw
        backup_sms
        backup_email
        backup_ftp
    End Enum

    ''' <summary>
    ''' The language section and key are the same in both languages, so loadCultura can read them
    ''' before culturaId is known.
    ''' </summary>
    Private Shared secCultura As String = "LANG"
    Private Shared keyCultura As String = "LANGUAGE"
    Private Shared keyDP As String = "DECIMAL POINT"
    ''' <summary>
    ''' The value saveCultura writes under keyDP.
    ''' </summary>
    Private Shared strDP As String = "."

    Private Shared culturaIT As String = "it"
    Private Shared culturaEN As String = "en"

    ''' <summary>
    ''' The project file used by every load_ and save_ method. It is set only by loadCultura or
    ''' saveCultura, so one of them has to run first.
    ''' </summary>
    Private filen As String
    Private cultura As String
    ''' <summary>
    ''' The position of the file's language in cultureDisponibili: 0 for Italian, 1 for English. It
    ''' stays at its previous value, 0 for a new object, when neither culture call finds a match.
    ''' </summary>
    Private culturaId As Integer
    ''' <summary>
    ''' The order must agree with secStazioni and with the columns of keys: index i selects columns
    ''' 2i and 2i+1 for section and key, and column 4+i for the default.
    ''' </summary>
    Private cultureDisponibili() As String = {culturaIT, culturaEN}

    Private sepNumeri As String

    ''' <summary>The section holding one key a station: the station's name = its file's path.</summary>
    Private secStazioni() As String = {"STAZIONI", "STATIONS"}

    ''' <summary>
    ''' Italian section and key, English section and key, Italian and English default.
    ''' </summary>
    Private keys(,) As String = { _
    {"PROGETTO", "DESCRIZIONE", "PROJECT", "DESCRIPTION", "", ""}, _
    {"PROGETTO", "CARTELLA DI LAVORO", "PROJECT", "WORKING DIRECTORY", "", ""}, _
    {"PROGETTO", "SUONO SMS", "PROJECT", "SMS SOUND", "", ""}, _
    {"PROGETTO", "DATABASE", "PROJECT", "DATABASE", "", ""}, _
    {"PROGETTO", "CARTELLA CSV", "PROJECT", "CSV DIRECTORY", "", ""}, _
    {"CONFIGURAZIONE MODEM", "PORTA", "MODEM SETTINGS", "PORT", "", ""}, _
    {"CONFIGURAZIONE MODEM", "BAUD", "MODEM SETTINGS", "BAUD", "5", "5"}, _
    {"CONFIGURAZIONE MODEM", "PARITA'", "MODEM SETTINGS", "PARITY", "0", "0"}, _
    {"CONFIGURAZIONE MODEM", "CENTRO SERVIZI", "MODEM SETTINGS", "SERVICE CENTRE", "", ""}, _
    {"CONFIGURAZIONE MODEM", "CENTRO SERVIZI PREFISSO", "MODEM SETTINGS", "SERVICE CENTRE PREFIX", "", ""}, _
    {"CONFIGURAZIONE MODEM", "CENTRO SERVIZI ATTIVO", "MODEM SETTINGS", "SERVICE CENTRE ENABLED", "0", "0"}, _
    {"CONFIGURAZIONE MODEM", "PIN", "MODEM SETTINGS", "PIN", "", ""}, _
    {"CONFIGURAZIONE MODEM", "PIN ATTIVO", "MODEM SETTINGS", "PIN ENABLED", "0", "0"}, _
    {"CONFIGURAZIONE SERIALE LOCALE", "PORTA", "LOCAL SERIAL SETTINGS", "PORT", "", ""}, _
    {"CONFIGURAZIONE POP3", "INDIRIZZO EMAIL", "POP3 SETTINGS", "EMAIL ADDRESS", "", ""}, _
    {"CONFIGURAZIONE POP3", "SERVER", "POP3 SETTINGS", "SERVER", "", ""}, _
    {"CONFIGURAZIONE POP3", "TCPPORT", "POP3 SETTINGS", "TCPPORT", "110", "110"}, _
    {"CONFIGURAZIONE POP3", "USER", "POP3 SETTINGS", "USER", "", ""}, _
    {"CONFIGURAZIONE POP3", "PSW", "POP3 SETTINGS", "PSW", "", ""}, _
    {"CONFIGURAZIONE BACKUP", "SMS", "BACKUP SETTINGS", "SMS", "0", "0"}, _
    {"CONFIGURAZIONE BACKUP", "EMAIL", "BACKUP SETTINGS", "EMAIL", "0", "0"}, _
    {"CONFIGURAZIONE BACKUP", "FTP", "BACKUP SETTINGS", "FTP", "0", "0"} _
    }

    ''' <summary>Throws FileNotFoundException when the project file does not exist.</summary>
    Public Function loadCultura(ByVal filename As String) As Boolean
        Dim i As Integer
        ' The check comes before filen is assigned, so a missing file leaves the object on the
        ' file it had before.
        If Not IO.File.Exists(filename) Then Throw New IO.FileNotFoundException(filename)
        filen = filename
        ' The value is matched exactly. Text such as "fr" or "it-IT" matches neither entry, so the
        ' loop falls through to False.
        cultura = clsINI.INI_LEGGI(filename, secCultura, keyCultura, "")
        ' The loop counts from 1 over a 0-based array, hence i - 1. For example, "en" matches at i
        ' = 2 and gives culturaId 1.
        For i = 1 To cultureDisponibili.Length
            If cultura = cultureDisponibili(i - 1) Then
                culturaId = i - 1
                Return True
            End If
        Next
        Return False
    End Function

    Public Function saveCultura(ByVal filename As String, ByVal cult As String, ByVal separatoreDecimale As String) As Boolean
        ' filen is assigned even when cult matches nothing and False is returned.
        filen = filename
        Dim i As Integer
        For i = 1 To cultureDisponibili.Length
            ' The match is exact: "it-IT" matches neither entry, so nothing is written and
            ' culturaId is left as it was.
            If cult = cultureDisponibili(i - 1) Then
                culturaId = i - 1
                sepNumeri = separatoreDecimale
                ' The file's language is written only on a match, so the LANG section and
                ' culturaId name the same language.
                clsINI.INI_SCRIVI(filename, secCultura, keyCultura, cult)
                clsINI.INI_SCRIVI(filename, secCultura, keyDP, strDP)
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Picks the column pair for the current language from row v. For v = keyPos.Modem_baud (6),
    ''' English uses columns 2, 3 and 5 and gives "MODEM SETTINGS", "BAUD", "5". Italian uses
    ''' columns 0, 1 and 4 and gives "CONFIGURAZIONE MODEM", "BAUD", "5".
    ''' </summary>
    Private Function getSecKey(ByVal v As Integer) As String()
        Dim ss(2) As String
        ss(0) = keys(v, 0 + culturaId * 2)
        ss(1) = keys(v, 1 + culturaId * 2)
        ss(2) = keys(v, 4 + culturaId)
        Return ss
    End Function

    ''' <summary>
    ''' The row's default goes to INI_LEGGI as its default. For the keys read as numbers or Booleans
    ''' that default is a digit string such as "5" or "0".
    ''' </summary>
    Private Function readKey(ByVal v As Integer) As String
        Dim ss() As String
        ss = getSecKey(v)
        Return clsINI.INI_LEGGI(filen, ss(0), ss(1), ss(2))
    End Function

    ''' <summary>
    ''' The default in ss(2) is not used here: str is written as given, even when it is "".
    ''' </summary>
    Private Sub writeKey(ByVal v As Integer, ByVal str As String)
        Dim ss() As String
        ss = getSecKey(v)
        clsINI.INI_SCRIVI(filen, ss(0), ss(1), str)
    End Sub

    ''' <summary>
    ''' Any nonzero integer text, such as "1", "2" or "-1", gives True. Text that CInt cannot
    ''' convert, such as "" or "yes", raises InvalidCastException, which reaches the caller of the
    ''' load_ method.
    ''' </summary>
    Private Function toBool(ByVal s As String) As Boolean
        Return CInt(s) <> 0
    End Function

    ''' <summary>
    ''' Writes "1" or "0", the form toBool reads back.
    ''' </summary>
    Private Function toStrBool(ByVal b As Boolean) As String
        Return If(b, "1", "0")
    End Function

    Public Function load_Descrizione() As String
        Return readKey(keyPos.Descrizione)
    End Function
    Public Sub save_Descrizione(ByVal d As String)
        writeKey(keyPos.Descrizione, d)
    End Sub

    Public Function load_Working_Dir() As String
        Return readKey(keyPos.Working_Dir)
    End Function
    Public Sub save_Working_Dir(ByVal d As String)
        writeKey(keyPos.Working_Dir, d)
    End Sub

    Public Function load_Sound_SMS() As String
        Return readKey(keyPos.Sound_SMS)
    End Function
    Public Sub save_Sound_SMS(ByVal d As String)
        writeKey(keyPos.Sound_SMS, d)
    End Sub

    Public Function load_DBpath() As String
        Return readKey(keyPos.DBpath)
    End Function
    Public Sub save_DBpath(ByVal d As String)
        writeKey(keyPos.DBpath, d)
    End Sub

    Public Function load_CSVpath() As String
        Return readKey(keyPos.CSVpath)
    End Function
    Public Sub save_CSVpath(ByVal d As String)
        writeKey(keyPos.CSVpath, d)
    End Sub

    Public Function load_Modem_portn() As String
        Return readKey(keyPos.Modem_portn)
    End Function
    Public Sub save_Modem_portn(ByVal d As String)
        writeKey(keyPos.Modem_portn, d)
    End Sub

    ''' <summary>An index into clsProgetto's baud table, not a baud rate.</summary>
    Public Function load_Modem_baud() As Integer
        ' The stored text becomes an Integer with CInt, so "5" gives 5. Non-numeric text throws
        ' instead of falling back to the default.
        Return CInt(readKey(keyPos.Modem_baud))
    End Function
    Public Sub save_Modem_baud(ByVal d As Integer)
        writeKey(keyPos.Modem_baud, CStr(d))
    End Sub

    ''' <summary>
    ''' The parity is stored as an integer code with default "0" and is read and written like the
    ''' baud index.
    ''' </summary>
    Public Function load_Modem_parity() As Integer
        Return CInt(readKey(keyPos.Modem_parity))
    End Function
    Public Sub save_Modem_parity(ByVal d As Integer)
        writeKey(keyPos.Modem_parity, CStr(d))
    End Sub

    Public Function load_CentroServiziNumero() As String
        Return readKey(keyPos.CentroServiziNumero)
    End Function
    Public Sub save_CentroServiziNumero(ByVal d As String)
        writeKey(keyPos.CentroServiziNumero, d)
    End Sub

    Public Function load_CentroServiziPrefisso() As String
        Return readKey(keyPos.CentroServiziPrefisso)
    End Function
    Public Sub save_CentroServiziPrefisso(ByVal d As String)
        writeKey(keyPos.CentroServiziPrefisso, d)
    End Sub

    ''' <summary>
    ''' The Boolean settings all go through toBool and toStrBool, so they are stored as "1" or "0".
    ''' </summary>
    Public Function load_CentroServiziOn() As Boolean
        Return toBool(readKey(keyPos.CentroServiziOn))
    End Function
    Public Sub save_CentroServiziOn(ByVal d As Boolean)
        writeKey(keyPos.CentroServiziOn, toStrBool(d))
    End Sub

    Public Function load_Pin() As String
        Return readKey(keyPos.Pin)
    End Function
    Public Sub save_Pin(ByVal d As String)
        writeKey(keyPos.Pin, d)
    End Sub

    Public Function load_PinOn() As Boolean
        Return toBool(readKey(keyPos.PinOn))
    End Function
    Public Sub save_PinOn(ByVal d As Boolean)
        writeKey(keyPos.PinOn, toStrBool(d))
    End Sub

    Public Function load_Seriale_Locale_portn() As String
        Return readKey(keyPos.Seriale_Locale_portn)
    End Function
    Public Sub save_Seriale_Locale_portn(ByVal d As String)
        writeKey(keyPos.Seriale_Locale_portn, d)
    End Sub

    Public Function load_email_indirizzo() As String
        Return readKey(keyPos.email_indirizzo)
    End Function
    Public Sub save_email_indirizzo(ByVal d As String)
        writeKey(keyPos.email_indirizzo, d)
    End Sub

    Public Function load_pop3_server() As String
        Return readKey(keyPos.pop3_server)
    End Function
    Public Sub save_pop3_server(ByVal d As String)
        writeKey(keyPos.pop3_server, d)
    End Sub

    ''' <summary>
    ''' Unlike baud and parity, the TCP port is kept as text with no conversion; its default is
    ''' "110".
    ''' </summary>
    Public Function load_pop3_tcpPort() As String
        Return readKey(keyPos.pop3_tcpPort)
    End Function
    Public Sub save_pop3_tcpPort(ByVal d As String)
        writeKey(keyPos.pop3_tcpPort, d)
    End Sub

    Public Function load_pop3_user() As String
        Return readKey(keyPos.pop3_user)
    End Function
    Public Sub save_pop3_user(ByVal d As String)
        writeKey(keyPos.pop3_user, d)
    End Sub

    Public Function load_pop3_psw() As String
        Return readKey(keyPos.pop3_psw)
    End Function
    Public Sub save_pop3_psw(ByVal d As String)
        writeKey(keyPos.pop3_psw, d)
    End Sub

    Public Function load_backup_sms() As Boolean
        Return toBool(readKey(keyPos.backup_sms))
    End Function
    Public Sub save_backup_sms(ByVal d As Boolean)
        writeKey(keyPos.backup_sms, toStrBool(d))
    End Sub

    Public Function load_backup_email() As Boolean
        Return toBool(readKey(keyPos.backup_email))
    End Function
    Public Sub save_backup_email(ByVal d As Boolean)
        writeKey(keyPos.backup_email, toStrBool(d))
    End Sub

    Public Function load_backup_ftp() As Boolean
        Return toBool(readKey(keyPos.backup_ftp))
    End Function
    Public Sub save_backup_ftp(ByVal d As Boolean)
        writeKey(keyPos.backup_ftp, toStrBool(d))
    End Sub

    ''' <summary>The names of the project's stations, in file order.</summary>
    Public Function load_Stazioni() As String()
        ' The section read depends on culturaId: an Italian file lists its stations under
        ' STAZIONI, an English one under STATIONS. loadCultura must therefore have matched the
        ' file's language, or the names are taken from the other section.
        Return clsINI.INI_LEGGI(filen, secStazioni(culturaId))
    End Function

    ''' <summary>The path of the named station's file; "" when the project does not list it.</summary>
    Public Function load_Stazione_File(ByVal nome As String) As String
        ' The station's name is the key and its file's path is the value, in the same section that
        ' load_Stazioni reads.
        Return clsINI.INI_LEGGI(filen, secStazioni(culturaId), nome, "")
    End Function
    Public Sub save_Stazione_File(ByVal nome As String, ByVal percorso As String)
        ' The name becomes the key and percorso the value, in the section chosen by culturaId, so
        ' the name then appears among those load_Stazioni returns.
        clsINI.INI_SCRIVI(filen, secStazioni(culturaId), nome, percorso)
    End Sub
End Class
