''' <summary>
''' Reads and writes a remote unit's configuration as section/key/value entries in an INI file
''' through clsINI.INI_LEGGI and clsINI.INI_SCRIVI, with one load_/save_ pair per setting.
''' loadCultura or saveCultura must run first, because they store the file path in filen and set
''' culturaId, the language index that every later call depends on. Each accessor passes a keyPos
''' value to readKey or writeKey. Those go through getSecKey to pick the Italian or English section
''' name, key name and default value from the keys table. Typed settings are converted on the way in
''' and out between stored text and Integer, Boolean, Double, DateTime or a localized label whose
''' row index is the value callers see.
''' </summary>
Public Class clsINI_PC_RTU_CFG

    ''' <summary>
    ''' Each member's ordinal equals its row in the keys table, so inserting or reordering a row
    ''' means updating the table and this enum together.
    ''' </summary>
    Public Enum keyPos
        ''' <summary>
        ''' The explicit zero anchors the numbering, and each following member is one more than the
        ''' previous. So Generale_batteria is 3 and File_Send_Delay ends at 57, matching the 58 rows
        ''' of the keys table that readKey and writeKey index with these values.
        ''' </summary>
        Generale_codRTU = 0
        Generale_unitaCompetente
        Generale_localita
        Generale_batteria

        ''' <summary>
        ''' Modem_Telefono is 4, the first modem row; the eleven modem members run from 4 through 14
        ''' in the same order as the modem rows of keys.
        ''' </summary>
        Modem_Telefono
        Modem_Telefono_Prefisso
        Modem_PIN
        Modem_PIN_Attivo
        Modem_CentroServizi
        Modem_CentroServizi_Prefisso
        Modem_CentroServizi_Attivo
        Modem_OraAccensione
        Modem_DurataAccensione
        Modem_FrequenzaAccensione
        Modem_FrequenzaInvio

        ''' <summary>
        ''' Members 15 to 18 map to rows that share the analog-inputs section name with the ANA0 and
        ''' ANA1 rows, so only their key names keep them apart in the file.
        ''' </summary>
        Ingressi_Analogici_Descr_Posto1
        Ingressi_Analogici_Num_Misure_Posto1
        Ingressi_Analogici_Descr_Posto2
        Ingressi_Analogici_Num_Misure_Posto2

        ''' <summary>
        ''' Members 19 to 21; the alarm and contact-type values behind 20 and 21 are stored as
        ''' localized label text through the allarme and tipoContatto tables, not as digits.
        ''' </summary>
        Ingressi_Digitali_Descr_canaleONOFF
        Ingressi_Digitali_Allarme_canaleONOFF
        Ingressi_Digitali_TipoContatto_canaleONOFF

        ''' <summary>
        ''' Each analog measure takes eight consecutive members: ANA0 spans 22 to 29, and ANA1
        ''' repeats the same layout at 30 to 37. Adding a measure therefore means inserting eight
        ''' members here and eight rows in keys, in the same order.
        ''' </summary>
        Ingressi_Analogici_Descr_ANA0
        Ingressi_Analogici_CanaleAD_ANA0
        Ingressi_Analogici_Scala_ANA0
        Ingressi_Analogici_FattoreConv_ANA0
        Ingressi_Analogici_SogliaMIN_ANA0
        Ingressi_Analogici_SogliaMAX_ANA0
        Ingressi_Analogici_Tempo_FuoriSogliaMIN_Allarme_ANA0
        Ingressi_Analogici_Tempo_FuoriSogliaMAX_Allarme_ANA0

        Ingressi_Analogici_Descr_ANA1
        Ingressi_Analogici_CanaleAD_ANA1
        Ingressi_Analogici_Scala_ANA1
        Ingressi_Analogici_FattoreConv_ANA1
        Ingressi_Analogici_SogliaMIN_ANA1
        Ingressi_Analogici_SogliaMAX_ANA1
        Ingressi_Analogici_Tempo_FuoriSogliaMIN_Allarme_ANA1
        Ingressi_Analogici_Tempo_FuoriSogliaMAX_Allarme_ANA1

        ''' <summary>
        ''' GPRS members are 38 to 42; all five are stored and returned as plain text.
        ''' </summary>
        GPRS_apn
        GPRS_user
        GPRS_psw
        GPRS_dns1
        GPRS_dns2

        ''' <summary>
        ''' SMTP members run 43 to 49, and their order (server, user, psw, sender, to, cc, tcpPort)
        ''' must match the SMTP rows of keys even though the accessors below are declared in a
        ''' different order.
        ''' </summary>
        SMTP_server
        SMTP_user
        SMTP_psw
        SMTP_sender
        SMTP_to
        SMTP_cc
        SMTP_tcpPort

        FTP_address

        ''' <summary>
        ''' POP3 members are 51 to 55, right after the single FTP member at 50.
        ''' </summary>
        POP3_address
        POP3_user
        POP3_psw
        POP3_tcpPort
        POP3_del

        ''' <summary>
        ''' Send_Mode is 56 and File_Send_Delay is 57. A new setting appended after them needs a
        ''' matching row appended at the end of keys.
        ''' </summary>
        Send_Mode

        File_Send_Delay

    End Enum

    'indice lingua
    Private cultura As String
    ''' <summary>
    ''' Index of the active language in cultureDisponibili: 0 for Italian, 1 for English. It selects
    ''' a pair of name columns in keys and one column in each label table, and stays at its default
    ''' 0 until loadCultura or saveCultura matches a code.
    ''' </summary>
    Private culturaId As Integer
    ''' <summary>
    ''' The language entry is read and written under these fixed names, the same in both languages,
    ''' so the file's language can be looked up before culturaId is known.
    ''' </summary>
    Private Shared secCultura As String = "LANG"
    Private Shared keyCultura As String = "LANGUAGE"
    Private Shared keyDP As String = "DECIMAL POINT"
    Private Shared strDP As String = "."
    Private Shared culturaIT As String = "it"
    Private Shared culturaEN As String = "en"
    ''' <summary>
    ''' The position of a code in this array becomes culturaId, so the order must follow the
    ''' IT-then-EN column order of keys and of the label tables.
    ''' </summary>
    Private cultureDisponibili() As String = {culturaIT, culturaEN}
    Private sepNumeri As String

    ''' <summary>
    ''' Path of the INI file used by readKey and writeKey. It is assigned only in loadCultura and
    ''' saveCultura, even when they return False, so one of them must be called before any load_ or
    ''' save_ method.
    ''' </summary>
    Private filen As String

    'prima colonna contiene i nomi delle sezioni in italiano
    'seconda colonna contiene i nomi delle key in italiano
    'terza colonna contiene i nomi delle sezioni in inglese
    'quarta colonna contiene i nomi delle key in inglese
    'quinta e sesta colonna contengono i valori predefiniti (italiano e inglese)
    Private keys(,) As String = { _
    {"CONFIGURAZIONE GENERALE", "CODICE RTU", "MAIN SETTINGS", "RTU ID-CODE", "0", "0"}, _
    {"CONFIGURAZIONE GENERALE", "UNITA' COMPETENTE", "MAIN SETTINGS", "UNIT NAME", "", ""}, _
    {"CONFIGURAZIONE GENERALE", "LOCALITA'", "MAIN SETTINGS", "LOCATION", "", ""}, _
    {"CONFIGURAZIONE GENERALE", "TIPO BATTERIA", "MAIN SETTINGS", "BATTERY TYPE", "0", "0"}, _
    {"CONFIGURAZIONE MODEM", "TELEFONO", "MODEM SETTINGS", "PHONE", "", ""}, _
    {"CONFIGURAZIONE MODEM", "TELEFONO PREFISSO", "MODEM SETTINGS", "PHONE PREFIX", "", ""}, _
    {"CONFIGURAZIONE MODEM", "PIN", "MODEM SETTINGS", "PIN", "", ""}, _
    {"CONFIGURAZIONE MODEM", "PIN ATTIVO", "MODEM SETTINGS", "PIN ENABLED", "0", "0"}, _
    {"CONFIGURAZIONE MODEM", "CENTRO SERVIZI", "MODEM SETTINGS", "SERVICE CENTRE", "", ""}, _
    {"CONFIGURAZIONE MODEM", "CENTRO SERVIZI PREFISSO", "MODEM SETTINGS", "SERVICE CENTRE PREFIX", "", ""}, _
    {"CONFIGURAZIONE MODEM", "CENTRO SERVIZI ATTIVO", "MODEM SETTINGS", "SERVICE CENTRE ENABLED", "0", "0"}, _
    {"CONFIGURAZIONE MODEM", "ORA ACCENSIONE", "MODEM SETTINGS", "WAKEUP TIME", "12:00", "12:00"}, _
    {"CONFIGURAZIONE MODEM", "DURATA ACCENSIONE [s]", "MODEM SETTINGS", "ON TIME [s]", "120", "120"}, _
    {"CONFIGURAZIONE MODEM", "FREQUENZA ACCENSIONE [giorni]", "MODEM SETTINGS", "WAKEUP FREQUENCY [days]", "1", "1"}, _
    {"CONFIGURAZIONE MODEM", "FREQUENZA INVIO [giorni]", "MODEM SETTINGS", "SEND FREQUENCY [days]", "1", "1"}, _
    {"CONFIGURAZIONE INGRESSI ANALOGICI", "DESCRIZIONE POSTO DI MISURA 1", "ANALOG INPUTS SETTINGS", "DESCRIPTION SITE 1", "", ""}, _
    {"CONFIGURAZIONE INGRESSI ANALOGICI", "QUANTITA' DI MISURE DEL POSTO DI MISURA 1", "ANALOG INPUTS SETTINGS", "NUMBER OF MEASURES OF SITE 1", "1", "1"}, _
    {"CONFIGURAZIONE INGRESSI ANALOGICI", "DESCRIZIONE POSTO DI MISURA 2", "ANALOG INPUTS SETTINGS", "DESCRIPTION SITE 2", "", ""}, _
    {"CONFIGURAZIONE INGRESSI ANALOGICI", "QUANTITA' DI MISURE DEL POSTO DI MISURA 2", "ANALOG INPUTS SETTINGS", "NUMBER OF MEASURES OF SITE 2", "1", "1"}, _
    {"CONFIGURAZIONE INGRESSI DIGITALI", "DESCRIZIONE CANALE ONOFF", "DIGITAL INPUTS SETTINGS", "DESCRIPTION CHANNEL ONOFF", "", ""}, _
    {"CONFIGURAZIONE INGRESSI DIGITALI", "ABILITA ALLARME CANALE ONOFF", "DIGITAL INPUTS SETTINGS", "ENABLE ALARM CHANNEL ONOFF", "0", "0"}, _
    {"CONFIGURAZIONE INGRESSI DIGITALI", "TIPO CONTATTO CANALE ONOFF", "DIGITAL INPUTS SETTINGS", "CONTACT TYPE CHANNEL ONOFF", "0", "0"}, _
    {"CONFIGURAZIONE INGRESSI ANALOGICI", "DESCRIZIONE MISURA ANALOGICA 0", "ANALOG INPUTS SETTINGS", "DESCRIPTION ANALOG MEASURE 0", "", ""}, _
    {"CONFIGURAZIONE INGRESSI ANALOGICI", "NUMERO CANALE ANALOGICA 0", "ANALOG INPUTS SETTINGS", "CHANNEL NUMBER ANALOG MEASURE 0", "0", "0"}, _
    {"CONFIGURAZIONE INGRESSI ANALOGICI", "SCALA ANALOGICA 0", "ANALOG INPUTS SETTINGS", "SCALE ANALOG MEASURE 0", "0", "0"}, _
    {"CONFIGURAZIONE INGRESSI ANALOGICI", "FATTORE CONVERSIONE ANALOGICA 0", "ANALOG INPUTS SETTINGS", "SCALE FACTOR ANALOG MEASURE 0", "1", "1"}, _
    {"CONFIGURAZIONE INGRESSI ANALOGICI", "SOGLIA MINIMA ANALOGICA 0", "ANALOG INPUTS SETTINGS", "MIN THRESHOLD ANALOG MEASURE 0", "0", "0"}, _
    {"CONFIGURAZIONE INGRESSI ANALOGICI", "SOGLIA MASSIMA ANALOGICA 0", "ANALOG INPUTS SETTINGS", "MAX THRESHOLD ANALOG MEASURE 0", "0", "0"}, _
    {"CONFIGURAZIONE INGRESSI ANALOGICI", "TEMPO FUORI SOGLIA MINIMA ANALOGICA 0 PER ALLARME [s]", "ANALOG INPUTS SETTINGS", "TIMEOUT MIN THRESHOLD ANALOG MEASURE 0 TO ALARM [s]", "0", "0"}, _
    {"CONFIGURAZIONE INGRESSI ANALOGICI", "TEMPO FUORI SOGLIA MASSIMA ANALOGICA 0 PER ALLARME [s]", "ANALOG INPUTS SETTINGS", "TIMEOUT MAX THRESHOLD ANALOG MEASURE 0 TO ALARM [s]", "0", "0"}, _
    {"CONFIGURAZIONE INGRESSI ANALOGICI", "DESCRIZIONE MISURA ANALOGICA 1", "ANALOG INPUTS SETTINGS", "DESCRIPTION ANALOG MEASURE 1", "", ""}, _
    {"CONFIGURAZIONE INGRESSI ANALOGICI", "NUMERO CANALE ANALOGICA 1", "ANALOG INPUTS SETTINGS", "CHANNEL NUMBER ANALOG MEASURE 1", "0", "0"}, _
    {"CONFIGURAZIONE INGRESSI ANALOGICI", "SCALA ANALOGICA 1", "ANALOG INPUTS SETTINGS", "SCALE ANALOG MEASURE 1", "0", "0"}, _
    {"CONFIGURAZIONE INGRESSI ANALOGICI", "FATTORE CONVERSIONE ANALOGICA 1", "ANALOG INPUTS SETTINGS", "SCALE FACTOR ANALOG MEASURE 1", "1", "1"}, _
    {"CONFIGURAZIONE INGRESSI ANALOGICI", "SOGLIA MINIMA ANALOGICA 1", "ANALOG INPUTS SETTINGS", "MIN THRESHOLD ANALOG MEASURE 1", "0", "0"}, _
    {"CONFIGURAZIONE INGRESSI ANALOGICI", "SOGLIA MASSIMA ANALOGICA 1", "ANALOG INPUTS SETTINGS", "MAX THRESHOLD ANALOG MEASURE 1", "0", "0"}, _
    {"CONFIGURAZIONE INGRESSI ANALOGICI", "TEMPO FUORI SOGLIA MINIMA ANALOGICA 1 PER ALLARME [s]", "ANALOG INPUTS SETTINGS", "TIMEOUT MIN THRESHOLD ANALOG MEASURE 1 TO ALARM [s]", "0", "0"}, _
    {"CONFIGURAZIONE INGRESSI ANALOGICI", "TEMPO FUORI SOGLIA MASSIMA ANALOGICA 1 PER ALLARME [s]", "ANALOG INPUTS SETTINGS", "TIMEOUT MAX THRESHOLD ANALOG MEASURE 1 TO ALARM [s]", "0", "0"}, _
    {"CONFIGURAZIONE GPRS", "APN", "GPRS SETTINGS", "APN", "", ""}, _
    {"CONFIGURAZIONE GPRS", "USER", "GPRS SETTINGS", "USER", "", ""}, _
    {"CONFIGURAZIONE GPRS", "PSW", "GPRS SETTINGS", "PSW", "", ""}, _
    {"CONFIGURAZIONE GPRS", "DNS1", "GPRS SETTINGS", "DNS1", "", ""}, _
    {"CONFIGURAZIONE GPRS", "DNS2", "GPRS SETTINGS", "DNS2", "", ""}, _
    {"CONFIGURAZIONE SMTP", "SERVER", "SMTP SETTINGS", "SERVER", "", ""}, _
    {"CONFIGURAZIONE SMTP", "USER", "SMTP SETTINGS", "USER", "", ""}, _
    {"CONFIGURAZIONE SMTP", "PSW", "SMTP SETTINGS", "PSW", "", ""}, _
    {"CONFIGURAZIONE SMTP", "SENDER", "SMTP SETTINGS", "SENDER", "", ""}, _
    {"CONFIGURAZIONE SMTP", "TO", "SMTP SETTINGS", "TO", "", ""}, _
    {"CONFIGURAZIONE SMTP", "CC", "SMTP SETTINGS", "CC", "", ""}, _
    {"CONFIGURAZIONE SMTP", "TCPPORT", "SMTP SETTINGS", "TCPPORT", "0", "0"}, _
    {"CONFIGURAZIONE FTP", "INDIRIZZO", "FTP SETTINGS", "ADDRESS", "", ""}, _
    {"CONFIGURAZIONE POP3", "SERVER", "POP3 SETTINGS", "SERVER", "", ""}, _
    {"CONFIGURAZIONE POP3", "USER", "POP3 SETTINGS", "USER", "", ""}, _
    {"CONFIGURAZIONE POP3", "PSW", "POP3 SETTINGS", "PSW", "", ""}, _
    {"CONFIGURAZIONE POP3", "TCPPORT", "POP3 SETTINGS", "TCPPORT", "0", "0"}, _
    {"CONFIGURAZIONE POP3", "DELMSG", "POP3 SETTINGS", "DELMSG", "1", "1"}, _
    {"CONFIGURAZIONE INVIO", "MODO", "SENDING SETTINGS", "MODE", "0", "0"}, _
    {"CONFIGURAZIONE INVIO FILE", "TEMPO", "FILE SENDING SETTINGS", "TIME", "0", "0"} _
    }

    'IT/EN
    Private FondiScala(,) As String = {{"50V", "50V"}, {"20V", "20V"}, {"2V", "2V"}}
    ''' <summary>
    ''' In each of these IT/EN tables, the row index is the integer code that the public accessors
    ''' take and return, and culturaId picks the column. For batteria, 0 is internal and 1 is
    ''' external; FondiScala maps 0, 1 and 2 to its three ranges. The file therefore holds the label
    ''' text of the active language, not the number.
    ''' </summary>
    Private batteria(,) As String = {{"INTERNA", "INTERNAL"}, {"ESTERNA", "EXTERNAL"}}
    ''' <summary>
    ''' Row 0 means disabled and row 1 enabled; load_ and save_ for the ON/OFF channel alarm
    ''' translate between these labels and 0 or 1.
    ''' </summary>
    Private allarme(,) As String = {{"DISABILITATO", "DISABLED"}, {"ABILITATO", "ENABLED"}}
    ''' <summary>
    ''' Row 0 is normally open and row 1 is normally closed, used the same way by the ON/OFF channel
    ''' contact-type accessors.
    ''' </summary>
    Private tipoContatto(,) As String = {{"NORMALMENTE APERTO", "NORMALLY OPEN"}, {"NORMALMENTE CHIUSO", "NORMALLY CLOSED"}}

    ''' <summary>
    ''' Reads the language code from the LANG section and sets culturaId from its position in
    ''' cultureDisponibili, returning True on a match. If the stored code is neither it nor en, it
    ''' returns False and leaves culturaId unchanged, while filen is already set. Later reads then
    ''' use the previous language, Italian unless another was chosen earlier.
    ''' </summary>
    Public Function loadCultura(ByVal filename As String) As Boolean
        filen = filename
        'check formato file
        cultura = clsINI.INI_LEGGI(filename, secCultura, keyCultura, "")
        'chekc valori
        For i = 1 To cultureDisponibili.Length
            ' For example, cultura = en matches at i = 2, giving culturaId = 1, so getSecKey picks
            ' columns 2, 3 and 5 of keys.
            If cultura = cultureDisponibili(i - 1) Then
                culturaId = i - 1
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Writes the language code to the LANG section only when cult is one of the available codes,
    ''' then sets culturaId so that following save_ calls use that language's section and key names.
    ''' An unknown code returns False and writes nothing, though filen has already been replaced.
    ''' </summary>
    Public Function saveCultura(ByVal filename As String, ByVal cult As String, ByVal separatoreDecimale As String) As Boolean
        filen = filename
        'check formato file
        'chekc valori
        For i = 1 To cultureDisponibili.Length
            If cult = cultureDisponibili(i - 1) Then
                culturaId = i - 1
                sepNumeri = separatoreDecimale
                clsINI.INI_SCRIVI(filename, secCultura, keyCultura, cult)
                clsINI.INI_SCRIVI(filename, secCultura, keyDP, strDP)
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Builds a three-element array for row v of keys: section name, key name and default value in
    ''' the active language. With culturaId 0 it reads columns 0, 1 and 4; with culturaId 1 it reads
    ''' columns 2, 3 and 5. For example, v = Modem_DurataAccensione (12) with culturaId 1 yields
    ''' MODEM SETTINGS, ON TIME [s] and 120.
    ''' </summary>
    Private Function getSecKey(ByVal v As Integer) As String()
        Dim secK(2) As String
        'set section
        secK(0) = keys(v, 0 + culturaId * 2)
        'set key
        secK(1) = keys(v, 1 + culturaId * 2)
        ' The two default columns sit side by side, so their offset steps by culturaId times 1,
        ' while the name columns come in pairs and step by 2.
        secK(2) = keys(v, 4 + culturaId * 1)
        Return secK
    End Function

    'read key
    Private Function readKey(ByVal v As Integer) As String
        Dim secK() As String
        secK = getSecKey(v)
        ' The table default for the row goes to INI_LEGGI as its default argument, in the same
        ' position loadCultura uses for its own fallback.
        Return clsINI.INI_LEGGI(filen, secK(0), secK(1), secK(2))
    End Function

    'write key
    Private Sub writeKey(ByVal v As Integer, ByVal str As String)
        Dim secK() As String
        secK = getSecKey(v)
        ' Section and key names differ per language, so saving under English names writes a
        ' different entry from one saved earlier under Italian names.
        clsINI.INI_SCRIVI(filen, secK(0), secK(1), str)
    End Sub

    ''' <summary>
    ''' Any nonzero integer text reads as True, so 1 and 2 both give True. Text that CInt cannot
    ''' convert raises an exception instead of yielding False.
    ''' </summary>
    Private Function toBool(ByVal s As String) As Boolean
        Dim i As Integer = CInt(s)
        If i <> 0 Then Return True Else Return False
    End Function
    ''' <summary>
    ''' Produces 1 or 0, the digit form that toBool reads back and that the Boolean rows of keys use
    ''' as defaults.
    ''' </summary>
    Private Function toStrBool(ByVal b As Boolean) As String
        Dim i As Integer
        If b = True Then i = 1 Else i = 0
        Return String.Format("{0}", i)
    End Function

    ''' <summary>
    ''' Stored numbers use strDP, a dot. It is swapped for the current thread culture's decimal
    ''' separator before CDbl, which parses with that culture. For example, 1.500 under a culture
    ''' with a comma separator becomes 1,500 and parses as 1.5.
    ''' </summary>
    Private Function toDouble(ByVal s As String) As Double
        'cultura di windows separatore decimale
        Dim currCultSepMigliaia As String = Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator
        'calcolo
        s = s.Replace(strDP, currCultSepMigliaia)
        Return CDbl(s)
    End Function
    Private Function toDoubleStr(ByRef v As Double) As String
        Dim str As String = v.ToString("F3")
        If Application.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "," Then str = str.Replace(",", ".")
        Return str
    End Function

    ''' <summary>
    ''' Plain text settings are passed through unchanged in both directions.
    ''' </summary>
    Public Function load_Generale_codRTU() As String
        Return readKey(keyPos.Generale_codRTU)
    End Function
    ''' <summary>
    ''' Like every save_ method in this class, it only reads its ByRef argument and never assigns
    ''' it.
    ''' </summary>
    Public Sub save_Generale_codRTU(ByRef d As String)
        writeKey(keyPos.Generale_codRTU, d)
    End Sub

    Public Function load_Generale_unitaCompetente() As String
        Return readKey(keyPos.Generale_unitaCompetente)
    End Function
    Public Sub save_Generale_unitaCompetente(ByRef d As String)
        writeKey(keyPos.Generale_unitaCompetente, d)
    End Sub

    Public Function load_Generale_localita() As String
        Return readKey(keyPos.Generale_localita)
    End Function
    Public Sub save_Generale_localita(ByRef d As String)
        writeKey(keyPos.Generale_localita, d)
    End Sub

    ''' <summary>
    ''' d must be 0 or 1; any other value falls outside batteria's rows and raises an index error
    ''' rather than writing anything.
    ''' </summary>
    Private Function encodeBatteria(ByVal d As Integer) As String
        Return batteria(d, culturaId)
    End Function
    ''' <summary>
    ''' Matches only against the active language's column, so a label written while the other
    ''' language was active, such as INTERNAL read with culturaId 0, is not found and yields -1.
    ''' </summary>
    Private Function decodeBatteria(ByVal s As String) As Integer
        For i = 0 To batteria.GetLength(0) - 1
            If batteria(i, culturaId) = s Then Return i
        Next
        Return -1
    End Function
    Public Function load_Generale_tipoBatteria() As Integer
        ' Returns 0, 1 or -1. The table default for this row is the digit 0, which is not a label,
        ' so that value decodes to -1.
        Return decodeBatteria(readKey(keyPos.Generale_batteria))
    End Function
    Public Sub save_Generale_tipoBatteria(ByRef d As Integer)
        writeKey(keyPos.Generale_batteria, encodeBatteria(d))
    End Sub

    Public Function load_Modem_Telefono() As String
        Return readKey(keyPos.Modem_Telefono)
    End Function
    Public Sub save_Modem_Telefono(ByRef d As String)
        writeKey(keyPos.Modem_Telefono, d)
    End Sub

    Public Function load_Modem_Telefono_Prefisso() As String
        Return readKey(keyPos.Modem_Telefono_Prefisso)
    End Function
    Public Sub save_Modem_Telefono_Prefisso(ByRef d As String)
        writeKey(keyPos.Modem_Telefono_Prefisso, d)
    End Sub

    Public Function load_Modem_PIN() As String
        Return readKey(keyPos.Modem_PIN)
    End Function
    Public Sub save_Modem_PIN(ByRef d As String)
        writeKey(keyPos.Modem_PIN, d)
    End Sub

    Public Function load_Modem_PIN_Attivo() As Boolean
        ' The table default 0 loads as False, and a stored 1 as True.
        Return toBool(readKey(keyPos.Modem_PIN_Attivo))
    End Function
    Public Sub save_Modem_PIN_Attivo(ByRef d As Boolean)
        writeKey(keyPos.Modem_PIN_Attivo, toStrBool(d))
    End Sub

    Public Function load_Modem_CentroServizi() As String
        Return readKey(keyPos.Modem_CentroServizi)
    End Function
    Public Sub save_Modem_CentroServizi(ByRef d As String)
        writeKey(keyPos.Modem_CentroServizi, d)
    End Sub

    Public Function load_Modem_CentroServizi_Prefisso() As String
        Return readKey(keyPos.Modem_CentroServizi_Prefisso)
    End Function
    Public Sub save_Modem_CentroServizi_Prefisso(ByRef d As String)
        writeKey(keyPos.Modem_CentroServizi_Prefisso, d)
    End Sub

    Public Function load_Modem_CentroServizi_Attivo() As Boolean
        ' Uses the same 0/1 encoding as the PIN flag, through toBool and toStrBool.
        Return toBool(readKey(keyPos.Modem_CentroServizi_Attivo))
    End Function
    Public Sub save_Modem_CentroServizi_Attivo(ByRef d As Boolean)
        writeKey(keyPos.Modem_CentroServizi_Attivo, toStrBool(d))
    End Sub

    Public Function load_Modem_OraAccensione() As DateTime
        Dim str As String = readKey(keyPos.Modem_OraAccensione)
        ' Expects HH:mm text: hours come from characters 0 and 1 and minutes from 3 and 4,
        ' skipping the colon. For example, 07:30 gives 07:30 on 1 January 2000; the date part is
        ' always that day. Text shorter than five characters makes Substring throw.
        Return New DateTime(2000, 1, 1, CInt(str.Substring(0, 2)), CInt(str.Substring(3, 2)), 0)
    End Function
    Public Sub save_Modem_OraAccensione(ByRef d As DateTime)
        ' HH:mm is 24-hour with leading zeros, giving exactly the five-character layout that the
        ' loader slices, such as 12:00 for the table default.
        writeKey(keyPos.Modem_OraAccensione, d.ToString("HH:mm"))
    End Sub

    Public Function load_Modem_DurataAccensione() As Integer
        ' CInt parses the seconds, so non-integer text such as 12a raises an exception rather than
        ' falling back to the table default of 120.
        Return CInt(readKey(keyPos.Modem_DurataAccensione))
    End Function
    Public Sub save_Modem_DurataAccensione(ByRef d As Integer)
        ' Integer settings are written with a plain {0} format, which adds no digit grouping, so
        ' CInt can read them back unchanged.
        writeKey(keyPos.Modem_DurataAccensione, String.Format("{0}", d))
    End Sub

    Public Function load_Modem_FrequenzaAccensione() As Integer
        Return CInt(readKey(keyPos.Modem_FrequenzaAccensione))
    End Function
    Public Sub save_Modem_FrequenzaAccensione(ByRef d As Integer)
        writeKey(keyPos.Modem_FrequenzaAccensione, String.Format("{0}", d))
    End Sub

    Public Function load_Modem_FrequenzaInvio() As Integer
        Return CInt(readKey(keyPos.Modem_FrequenzaInvio))
    End Function
    Public Sub save_Modem_FrequenzaInvio(ByRef d As Integer)
        writeKey(keyPos.Modem_FrequenzaInvio, String.Format("{0}", d))
    End Sub

    Public Function load_Ingressi_Analogici_descr_posto1() As String
        Return readKey(keyPos.Ingressi_Analogici_Descr_Posto1)
    End Function
    Public Sub save_Ingressi_Analogici_descr_posto1(ByRef d As String)
        writeKey(keyPos.Ingressi_Analogici_Descr_Posto1, d)
    End Sub

    Public Function load_Ingressi_Analogici_num_misure_posto1() As Integer
        ' Number of measures for the first site, read with CInt; the table default is 1.
        Return CInt(readKey(keyPos.Ingressi_Analogici_Num_Misure_Posto1))
    End Function
    Public Sub save_Ingressi_Analogici_num_misure_posto1(ByRef d As Integer)
        writeKey(keyPos.Ingressi_Analogici_Num_Misure_Posto1, String.Format("{0}", d))
    End Sub

    Public Function load_Ingressi_Analogici_descr_posto2() As String
        Return readKey(keyPos.Ingressi_Analogici_Descr_Posto2)
    End Function
    Public Sub save_Ingressi_Analogici_descr_posto2(ByRef d As String)
        writeKey(keyPos.Ingressi_Analogici_Descr_Posto2, d)
    End Sub

    Public Function load_Ingressi_Analogici_num_misure_posto2() As Integer
        ' Same handling as the first site, on rows 17 and 18 instead of 15 and 16.
        Return CInt(readKey(keyPos.Ingressi_Analogici_Num_Misure_Posto2))
    End Function
    Public Sub save_Ingressi_Analogici_num_misure_posto2(ByRef d As Integer)
        writeKey(keyPos.Ingressi_Analogici_Num_Misure_Posto2, String.Format("{0}", d))
    End Sub

    Public Function load_Ingressi_Digitali_descr_canaleONOFF() As String
        Return readKey(keyPos.Ingressi_Digitali_Descr_canaleONOFF)
    End Function
    Public Sub save_Ingressi_Digitali_descr_canaleONOFF(ByRef d As String)
        writeKey(keyPos.Ingressi_Digitali_Descr_canaleONOFF, d)
    End Sub

    ''' <summary>
    ''' Any d other than 0 or 1 is outside allarme's rows and raises an index error.
    ''' </summary>
    Private Function encodeAllarmeONOFF(ByVal d As Integer) As String
        Return allarme(d, culturaId)
    End Function

    Private Function decodeAllarmeONOFF(ByVal s As String) As Integer
        For i = 0 To allarme.GetLength(0) - 1
            If allarme(i, culturaId) = s Then Return i
        Next
        Return -1
    End Function
    Public Function load_Ingressi_Digitali_allarme_canaleONOFF() As Integer
        ' Decodes the stored label to 0 (disabled) or 1 (enabled). It returns -1 for text not in
        ' the active language's column, including the digit 0 that the table gives as this row's
        ' default.
        Return decodeAllarmeONOFF(readKey(keyPos.Ingressi_Digitali_Allarme_canaleONOFF))
    End Function
    Public Sub save_Ingressi_Digitali_allarme_canaleONOFF(ByRef d As Integer)
        writeKey(keyPos.Ingressi_Digitali_Allarme_canaleONOFF, encodeAllarmeONOFF(d))
    End Sub

    ''' <summary>
    ''' Same shape as encodeAllarmeONOFF: d selects the row and culturaId the language column of
    ''' tipoContatto.
    ''' </summary>
    Private Function encodeTipoContattoONOFF(ByVal d As Integer) As String
        Return tipoContatto(d, culturaId)
    End Function

    Private Function decodeTipoContattoONOFF(ByVal s As String) As Integer
        For i = 0 To tipoContatto.GetLength(0) - 1
            If tipoContatto(i, culturaId) = s Then Return i
        Next
        Return -1
    End Function
    Public Function load_Ingressi_Digitali_tipoContatto_canaleONOFF() As Integer
        ' Returns 0 for normally open, 1 for normally closed, or -1 when the stored text is not a
        ' label of the active language.
        Return decodeTipoContattoONOFF(readKey(keyPos.Ingressi_Digitali_TipoContatto_canaleONOFF))
    End Function
    Public Sub save_Ingressi_Digitali_tipoContatto_canaleONOFF(ByRef d As Integer)
        writeKey(keyPos.Ingressi_Digitali_TipoContatto_canaleONOFF, encodeTipoContattoONOFF(d))
    End Sub

    Public Function load_Ingressi_Analogici_descr_ana0() As String
        Return readKey(keyPos.Ingressi_Analogici_Descr_ANA0)
    End Function
    Public Sub save_Ingressi_Analogici_descr_ana0(ByRef d As String)
        writeKey(keyPos.Ingressi_Analogici_Descr_ANA0, d)
    End Sub

    Public Function load_Ingressi_Analogici_canale_ana0() As Integer
        ' The A/D channel number is stored as plain digits, with a table default of 0.
        Return CInt(readKey(keyPos.Ingressi_Analogici_CanaleAD_ANA0))
    End Function
    Public Sub save_Ingressi_Analogici_canale_ana0(ByRef d As Integer)
        writeKey(keyPos.Ingressi_Analogici_CanaleAD_ANA0, String.Format("{0}", d))
    End Sub

    ''' <summary>
    ''' d must be 0, 1 or 2; FondiScala has three rows, and a larger index raises an error.
    ''' </summary>
    Private Function encodeScalaANA(ByVal d As Integer) As String
        Return FondiScala(d, culturaId)
    End Function

    ''' <summary>
    ''' The range labels are identical in both columns, so unlike the other label tables, a scale
    ''' saved under one language still decodes under the other.
    ''' </summary>
    Private Function decodeScalaANA(ByVal s As String) As Integer
        For i = 0 To FondiScala.GetLength(0) - 1
            If FondiScala(i, culturaId) = s Then Return i
        Next
        Return -1
    End Function

    Public Function load_Ingressi_Analogici_Scala_ANA0() As Integer
        ' Returns the range row or -1. The table default 0 for this row is not one of the range
        ' labels, so it decodes to -1.
        Return decodeScalaANA(readKey(keyPos.Ingressi_Analogici_Scala_ANA0))
    End Function
    Public Sub save_Ingressi_Analogici_Scala_ANA0(ByRef d As Integer)
        writeKey(keyPos.Ingressi_Analogici_Scala_ANA0, encodeScalaANA(d))
    End Sub

    Public Function load_Ingressi_Analogici_FattoreConv_ANA0() As Double
        ' The conversion factor is stored as dot-separated text with three decimals. For example,
        ' 0.25 is saved as 0.250 and loads as 0.25, but 0.12345 is saved as 0.123, so precision
        ' beyond three places is lost.
        Return toDouble(readKey(keyPos.Ingressi_Analogici_FattoreConv_ANA0))
    End Function
    Public Sub save_Ingressi_Analogici_FattoreConv_ANA0(ByRef d As Double)
        writeKey(keyPos.Ingressi_Analogici_FattoreConv_ANA0, toDoubleStr(d))
    End Sub

    Public Function load_Ingressi_Analogici_SogliaMIN_ANA0() As Double
        ' Thresholds go through the same dot-and-three-decimals conversion as the factor, so -2.5
        ' round-trips as -2.500.
        Return toDouble(readKey(keyPos.Ingressi_Analogici_SogliaMIN_ANA0))
    End Function
    Public Sub save_Ingressi_Analogici_SogliaMIN_ANA0(ByRef d As Double)
        writeKey(keyPos.Ingressi_Analogici_SogliaMIN_ANA0, toDoubleStr(d))
    End Sub

    Public Function load_Ingressi_Analogici_SogliaMAX_ANA0() As Double
        Return toDouble(readKey(keyPos.Ingressi_Analogici_SogliaMAX_ANA0))
    End Function
    Public Sub save_Ingressi_Analogici_SogliaMAX_ANA0(ByRef d As Double)
        writeKey(keyPos.Ingressi_Analogici_SogliaMAX_ANA0, toDoubleStr(d))
    End Sub

    Public Function load_Ingressi_Analogici_Tempo_FuoriSogliaMIN_Allarme_ANA0() As Integer
        ' Seconds, per the [s] in the key name, that the value may stay outside the minimum
        ' threshold before an alarm; stored as plain digits.
        Return CInt(readKey(keyPos.Ingressi_Analogici_Tempo_FuoriSogliaMIN_Allarme_ANA0))
    End Function
    Public Sub save_Ingressi_Analogici_Tempo_FuoriSogliaMIN_Allarme_ANA0(ByRef d As Integer)
        writeKey(keyPos.Ingressi_Analogici_Tempo_FuoriSogliaMIN_Allarme_ANA0, String.Format("{0}", d))
    End Sub

    Public Function load_Ingressi_Analogici_Tempo_FuoriSogliaMAX_Allarme_ANA0() As Integer
        Return CInt(readKey(keyPos.Ingressi_Analogici_Tempo_FuoriSogliaMAX_Allarme_ANA0))
    End Function
    Public Sub save_Ingressi_Analogici_Tempo_FuoriSogliaMAX_Allarme_ANA0(ByRef d As Integer)
        writeKey(keyPos.Ingressi_Analogici_Tempo_FuoriSogliaMAX_Allarme_ANA0, String.Format("{0}", d))
    End Sub

    Public Function load_Ingressi_Analogici_descr_ana1() As String
        Return readKey(keyPos.Ingressi_Analogici_Descr_ANA1)
    End Function
    Public Sub save_Ingressi_Analogici_descr_ana1(ByRef d As String)
        writeKey(keyPos.Ingressi_Analogici_Descr_ANA1, d)
    End Sub

    Public Function load_Ingressi_Analogici_canale_ana1() As Integer
        Return CInt(readKey(keyPos.Ingressi_Analogici_CanaleAD_ANA1))
    End Function
    Public Sub save_Ingressi_Analogici_canale_ana1(ByRef d As Integer)
        writeKey(keyPos.Ingressi_Analogici_CanaleAD_ANA1, String.Format("{0}", d))
    End Sub

    Public Function load_Ingressi_Analogici_Scala_ANA1() As Integer
        ' The ANA1 accessors reuse the ANA0 converters; only the keyPos row passed to readKey and
        ' writeKey differs.
        Return decodeScalaANA(readKey(keyPos.Ingressi_Analogici_Scala_ANA1))
    End Function
    Public Sub save_Ingressi_Analogici_Scala_ANA1(ByRef d As Integer)
        writeKey(keyPos.Ingressi_Analogici_Scala_ANA1, encodeScalaANA(d))
    End Sub

    Public Function load_Ingressi_Analogici_FattoreConv_ANA1() As Double
        Return toDouble(readKey(keyPos.Ingressi_Analogici_FattoreConv_ANA1))
    End Function
    Public Sub save_Ingressi_Analogici_FattoreConv_ANA1(ByRef d As Double)
        writeKey(keyPos.Ingressi_Analogici_FattoreConv_ANA1, toDoubleStr(d))
    End Sub

    Public Function load_Ingressi_Analogici_SogliaMIN_ANA1() As Double
        Return toDouble(readKey(keyPos.Ingressi_Analogici_SogliaMIN_ANA1))
    End Function
    Public Sub save_Ingressi_Analogici_SogliaMIN_ANA1(ByRef d As Double)
        writeKey(keyPos.Ingressi_Analogici_SogliaMIN_ANA1, toDoubleStr(d))
    End Sub

    Public Function load_Ingressi_Analogici_SogliaMAX_ANA1() As Double
        Return toDouble(readKey(keyPos.Ingressi_Analogici_SogliaMAX_ANA1))
    End Function
    Public Sub save_Ingressi_Analogici_SogliaMAX_ANA1(ByRef d As Double)
        writeKey(keyPos.Ingressi_Analogici_SogliaMAX_ANA1, toDoubleStr(d))
    End Sub

    Public Function load_Ingressi_Analogici_Tempo_FuoriSogliaMIN_Allarme_ANA1() As Integer
        Return CInt(readKey(keyPos.Ingressi_Analogici_Tempo_FuoriSogliaMIN_Allarme_ANA1))
    End Function
    Public Sub save_Ingressi_Analogici_Tempo_FuoriSogliaMIN_Allarme_ANA1(ByRef d As Integer)
        writeKey(keyPos.Ingressi_Analogici_Tempo_FuoriSogliaMIN_Allarme_ANA1, String.Format("{0}", d))
    End Sub

    Public Function load_Ingressi_Analogici_Tempo_FuoriSogliaMAX_Allarme_ANA1() As Integer
        Return CInt(readKey(keyPos.Ingressi_Analogici_Tempo_FuoriSogliaMAX_Allarme_ANA1))
    End Function
    Public Sub save_Ingressi_Analogici_Tempo_FuoriSogliaMAX_Allarme_ANA1(ByRef d As Integer)
        writeKey(keyPos.Ingressi_Analogici_Tempo_FuoriSogliaMAX_Allarme_ANA1, String.Format("{0}", d))
    End Sub

    'GPRS *********************************************
    Public Function load_GPRS_apn() As String
        ' GPRS settings are passed through as plain text in both directions, with an empty table
        ' default.
        Return readKey(keyPos.GPRS_apn)
    End Function
    Public Sub save_GPRS_apn(ByRef d As String)
        writeKey(keyPos.GPRS_apn, d)
    End Sub

    Public Function load_GPRS_user() As String
        Return readKey(keyPos.GPRS_user)
    End Function
    Public Sub save_GPRS_user(ByRef d As String)
        writeKey(keyPos.GPRS_user, d)
    End Sub

    Public Function load_GPRS_psw() As String
        Return readKey(keyPos.GPRS_psw)
    End Function
    Public Sub save_GPRS_psw(ByRef d As String)
        writeKey(keyPos.GPRS_psw, d)
    End Sub

    Public Function load_GPRS_dns1() As String
        Return readKey(keyPos.GPRS_dns1)
    End Function
    Public Sub save_GPRS_dns1(ByRef d As String)
        writeKey(keyPos.GPRS_dns1, d)
    End Sub

    Public Function load_GPRS_dns2() As String
        Return readKey(keyPos.GPRS_dns2)
    End Function
    Public Sub save_GPRS_dns2(ByRef d As String)
        writeKey(keyPos.GPRS_dns2, d)
    End Sub

    'SMTP ********************************************
    Public Function load_SMTP_server() As String
        ' SMTP accessors pass text through unchanged and read or write the rows 43 to 49 that the
        ' enum names.
        Return readKey(keyPos.SMTP_server)
    End Function
    Public Sub save_SMTP_server(ByRef d As String)
        writeKey(keyPos.SMTP_server, d)
    End Sub

    Public Function load_SMTP_sender() As String
        Return readKey(keyPos.SMTP_sender)
    End Function
    Public Sub save_SMTP_sender(ByRef d As String)
        writeKey(keyPos.SMTP_sender, d)
    End Sub

    Public Function load_SMTP_to() As String
        Return readKey(keyPos.SMTP_to)
    End Function
    Public Sub save_SMTP_to(ByRef d As String)
        writeKey(keyPos.SMTP_to, d)
    End Sub

    Public Function load_SMTP_cc() As String
        Return readKey(keyPos.SMTP_cc)
    End Function
    Public Sub save_SMTP_cc(ByRef d As String)
        writeKey(keyPos.SMTP_cc, d)
    End Sub

    Public Function load_SMTP_user() As String
        Return readKey(keyPos.SMTP_user)
    End Function
    Public Sub save_SMTP_user(ByRef d As String)
        writeKey(keyPos.SMTP_user, d)
    End Sub

    Public Function load_SMTP_psw() As String
        Return readKey(keyPos.SMTP_psw)
    End Function
    Public Sub save_SMTP_psw(ByRef d As String)
        writeKey(keyPos.SMTP_psw, d)
    End Sub

    Public Function load_SMTP_tcpPort() As String
        ' The port is returned as text, not converted with CInt, so callers must parse it
        ' themselves; the POP3 port accessors do the same.
        Return readKey(keyPos.SMTP_tcpPort)
    End Function
    Public Sub save_SMTP_tcpPort(ByRef d As String)
        writeKey(keyPos.SMTP_tcpPort, d)
    End Sub

    Public Function load_FTP_address() As String
        ' The FTP address is a single row, 50, in its own section.
        Return readKey(keyPos.FTP_address)
    End Function
    Public Sub save_FTP_address(ByRef d As String)
        writeKey(keyPos.FTP_address, d)
    End Sub
    ''' <summary>
    ''' The sending mode is stored as an integer.
    ''' </summary>
    Public Function load_Send_Mode() As Integer
        Return CInt(readKey(keyPos.Send_Mode))
    End Function
    Public Sub save_Send_Mode(ByRef d As Integer)
        ' Written as plain digits so that load_Send_Mode's CInt reads it back.
        writeKey(keyPos.Send_Mode, String.Format("{0}", d))
    End Sub

    ' POP3
    Public Function load_POP3_address() As String
        ' POP3 text accessors map to rows 51 to 53 through the same readKey and writeKey path as
        ' the other plain settings.
        Return readKey(keyPos.POP3_address)
    End Function
    Public Sub save_POP3_address(ByRef d As String)
        writeKey(keyPos.POP3_address, d)
    End Sub

    Public Function load_POP3_user() As String
        Return readKey(keyPos.POP3_user)
    End Function
    Public Sub save_POP3_user(ByRef d As String)
        writeKey(keyPos.POP3_user, d)
    End Sub

    Public Function load_POP3_psw() As String
        Return readKey(keyPos.POP3_psw)
    End Function
    Public Sub save_POP3_psw(ByRef d As String)
        writeKey(keyPos.POP3_psw, d)
    End Sub

    Public Function load_POP3_tcpPort() As String
        Return readKey(keyPos.POP3_tcpPort)
    End Function
    Public Sub save_POP3_tcpPort(ByRef d As String)
        writeKey(keyPos.POP3_tcpPort, d)
    End Sub

    Public Function load_POP3_del() As Boolean
        ' The table default for this row is 1, so it loads as True; only text that converts to
        ' integer zero gives False.
        Return toBool(readKey(keyPos.POP3_del))
    End Function
    Public Sub save_POP3_del(ByRef d As Boolean)
        writeKey(keyPos.POP3_del, toStrBool(d))
    End Sub
    Public Function load_Send_File_Delay() As Integer
        ' Reads row File_Send_Delay, the last one in keys. The method name orders its words
        ' differently from the enum member, which matters when searching by name.
        Return CInt(readKey(keyPos.File_Send_Delay))
    End Function
    Public Sub save_Send_File_Delay(ByRef d As Integer)
        writeKey(keyPos.File_Send_Delay, String.Format("{0}", d))
    End Sub
End Class
