Public Class clsINI_Datastore

    ''' <summary>
    ''' Values are row indices into keys, so their order must match the rows.
    ''' </summary>
    Enum keyPos
        Avviato
        Progetto_selezionato
        Log_file
    End Enum


    Private Shared secCultura As String = "LANG"
    Private Shared keyCultura As String = "LANGUAGE"
    Private Shared keyDP As String = "DECIMAL POINT"
    Private Shared strDP As String = "."
    Public Shared sezGenerale As String = "GENERAL"
    Public Shared keyLang As String = "LANGUAGE"
    Public Shared keyUpdate As String = "UPDATE"
    Public Shared keyUpdateName As String = "UPDATE-NAME"


    Private Shared culturaIT As String = "it"
    Private Shared culturaEN As String = "en"

    Private filen As String
    Private cultura As String
    Private culturaId As Integer
    ''' <summary>
    ''' A code's position in this array becomes culturaId: 0 for "it", 1 for "en". culturaId stays 0
    ''' until loadCultura or saveCultura matches a code.
    ''' </summary>
    Private cultureDisponibili() As String = {culturaIT, culturaEN}

    Private sepNumeri As String

    ''' <summary>
    ''' Operator lists are kept in one section per language, chosen by culturaId, so changing the
    ''' language reads a different section.
    ''' </summary>
    Private secs() As String = {"CENTRO SERVIZI OPERATORI TELEFONICI", _
                                "TELEPHONE OPERATORS SERVICE CENTRE"}
    Private secsGPRS() As String = {"GPRS OPERATORI TELEFONICI", _
                                    "GPRS TELEPHONE OPERATORS"}


    ''' <summary>
    ''' Each row holds the Italian section and key in columns 0 and 1 and the English ones in 2 and
    ''' 3. culturaId * 2 picks the pair.
    ''' </summary>
    Private keys(,) As String = { _
        {"CONFIGURAZIONE DATASTORE", "AVVIATO", "DATASTORE SETTINGS", "STARTED", "", ""}, _
        {"CONFIGURAZIONE DATASTORE", "PROGETTO SELEZIONATO", "DATASTORE SETTINGS", "SELECTED PROJECT", "", ""}, _
        {"CONFIGURAZIONE DATASTORE", "LOG FILE", "DATASTORE SETTINGS", "LOG FILE", "", ""} _
    }


    ''' <summary>
    ''' The match is exact, so "EN" or "it-IT" fails. On False, culturaId keeps its previous value.
    ''' </summary>
    Public Function loadCultura() As Boolean
        Dim i As Integer
        cultura = clsINI.INI_LEGGI(filen, secCultura, keyCultura, "")
        For i = 1 To cultureDisponibili.Length
            If cultura = cultureDisponibili(i - 1) Then
                culturaId = i - 1
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Nothing is written unless cult is one of cultureDisponibili.
    ''' </summary>
    Public Function saveCultura(ByVal cult As String, ByVal separatoreDecimale As String) As Boolean
        Dim i As Integer
        For i = 1 To cultureDisponibili.Length
            If cult = cultureDisponibili(i - 1) Then
                culturaId = i - 1
                sepNumeri = separatoreDecimale
                clsINI.INI_SCRIVI(filen, secCultura, keyCultura, cult)
                clsINI.INI_SCRIVI(filen, secCultura, keyDP, strDP)
                Return True
            End If
        Next
        Return False
    End Function


    Private Function getSecKey(ByVal v As Integer) As String()
        Dim ss(2) As String
        ss(0) = keys(v, 0 + culturaId * 2)
        ss(1) = keys(v, 1 + culturaId * 2)
        ss(2) = keys(v, 4 + culturaId)
        Return ss
    End Function

    Private Function readKey(ByVal v As Integer) As String
        Dim ss() As String
        ss = getSecKey(v)
        Return clsINI.INI_LEGGI(filen, ss(0), ss(1), ss(2))
    End Function

    Private Sub writeKey(ByVal v As Integer, ByVal str As String)
        Dim ss() As String
        ss = getSecKey(v)
        clsINI.INI_SCRIVI(filen, ss(0), ss(1), str)
    End Sub


    ''' <summary>
    ''' Any non-zero integer is True. CInt rounds first, so "0.4" is False. An empty or non-numeric
    ''' value throws InvalidCastException.
    ''' </summary>
    Private Function toBool(ByVal s As String) As Boolean
        Dim i As Integer
        i = CInt(s)
        If i <> 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Writes "1" or "0", which toBool reads back.
    ''' </summary>
    Private Function toStrBool(ByVal b As Boolean) As String
        Dim i As Integer
        If b = True Then i = 1 Else i = 0
        Return String.Format("{0}", i)
    End Function

    ''' <summary>
    ''' Stored numbers use "." as the separator, which is swapped for the current culture's
    ''' separator before CDbl. For example, "3.5" under a culture using "," becomes "3,5" and parses
    ''' as 3.5. The local sepNumeri hides the field.
    ''' </summary>
    Private Function toDouble(ByVal s As String) As Double
        Dim sepNumeri As String
        sepNumeri = System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator

        s = s.Replace(strDP, sepNumeri)
        Return CDbl(s)
    End Function


    Public Function getOperatori() As String()
        Return clsINI.INI_LEGGI(filen, secs(culturaId))
    End Function

    ''' <summary>
    ''' The value format is "prefix,number", split at the first comma, so "0039,12345" gives "0039"
    ''' and "12345". A value without a comma, including a missing name, makes Substring throw.
    ''' </summary>
    Public Sub getOperatore(ByVal name As String, ByRef prefisso As String, ByRef numTel As String)
        Dim s As String
        s = clsINI.INI_LEGGI(filen, secs(culturaId), name, "")
        Dim i As Integer
        i = s.IndexOf(",")
        prefisso = s.Substring(0, i)
        numTel = s.Substring(i + 1)
    End Sub
    Public Function getOperatorePrefisso(ByVal name As String) As String
        Dim s As String
        s = clsINI.INI_LEGGI(filen, secs(culturaId), name, "")
        Dim i As Integer
        i = s.IndexOf(",")
        Return s.Substring(0, i)
    End Function
    ''' <summary>
    ''' Unlike the prefix reader, a value with no comma returns the whole value.
    ''' </summary>
    Public Function getOperatoreNumeroTelefono(ByVal name As String) As String
        Dim s As String
        s = clsINI.INI_LEGGI(filen, secs(culturaId), name, "")
        Dim i As Integer
        i = s.IndexOf(",")
        Return s.Substring(i + 1)
    End Function

    Function load_Avviato() As Boolean
        Return toBool(readKey(keyPos.Avviato))
    End Function
    Sub save_Avviato(ByRef d As Boolean)
        writeKey(keyPos.Avviato, toStrBool(d))
    End Sub


    Function load_progetto_selezionato() As String
        Return readKey(keyPos.Progetto_selezionato)
    End Function
    Sub save_progetto_selezionato(ByRef d As String)
        writeKey(keyPos.Progetto_selezionato, d)
    End Sub

    ''' <summary>
    ''' GENERAL/LANGUAGE is a separate key from the LANG/LANGUAGE key that loadCultura uses.
    ''' </summary>
    Function load_language() As String
        Return clsINI.INI_LEGGI(filen, sezGenerale, keyLang, "")
    End Function
    Sub save_language(ByRef d As String)
        clsINI.INI_SCRIVI(filen, sezGenerale, keyLang, d)
    End Sub

    Function load_update() As String
        Return clsINI.INI_LEGGI(filen, sezGenerale, keyUpdate, "")
    End Function
    Sub save_update(ByRef d As String)
        clsINI.INI_SCRIVI(filen, sezGenerale, keyUpdate, d)
    End Sub

    Function load_update_name() As String
        Return clsINI.INI_LEGGI(filen, sezGenerale, keyUpdateName, "")
    End Function
    Sub save_update_name(ByRef d As String)
        clsINI.INI_SCRIVI(filen, sezGenerale, keyUpdateName, d)
    End Sub


    ''' <summary>
    ''' The value holds four comma-separated fields: APN, DNS1, DNS2, SMTP. Fewer fields throw
    ''' IndexOutOfRangeException, extra fields are ignored, and spaces are kept.
    ''' </summary>
    Public Sub getOperatoreGPRS(ByVal name As String, ByRef apn As String, ByRef dns1 As String, ByRef dns2 As String, ByRef smtp As String)
        Dim s As String
        s = clsINI.INI_LEGGI(filen, secsGPRS(culturaId), name, "")
        Dim sp As String = s
        Dim ss() As String
        ss = sp.Split(","c)
        apn = ss(0)
        dns1 = ss(1)
        dns2 = ss(2)
        smtp = ss(3)
    End Sub
    Public Function getOperatoriGPRS() As String()
        Return clsINI.INI_LEGGI(filen, secsGPRS(culturaId))
    End Function
    ''' <summary>
    ''' Returns only the APN field. A missing name gives an empty string.
    ''' </summary>
    Public Function getOperatoreGPRS(ByVal name As String) As String
        Dim s As String
        s = clsINI.INI_LEGGI(filen, secsGPRS(culturaId), name, "")
        Dim sp As String = s
        Dim ss() As String
        ss = sp.Split(","c)
        Return ss(0)
    End Function


    Function load_Log_file() As String
        Return readKey(keyPos.Log_file)
    End Function
    Sub save_Log_file(ByRef d As String)
        writeKey(keyPos.Log_file, d)
    End Sub


    Public Sub New(ByVal inifile As String)
        filen = inifile
    End Sub
End Class
