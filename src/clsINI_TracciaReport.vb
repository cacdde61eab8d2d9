''' <summary>
''' The report's trace settings: one set of keys a trace index, all in one file, named in Italian
''' or English after the file's language, as in clsINI_DS_RTU_CFG.
''' </summary>
Public Class clsINI_TracciaReport

    ''' <summary>Values are row indices into keys.</summary>
    Enum keyPos
        ''' <summary>
        ''' Each member's value, 0 to 4, must equal its row in keys, so members and rows have to be
        ''' added together.
        ''' </summary>
        Attiva
        Interpola
        Sms
        Stazione
        Variabile
    End Enum

    Private Shared secCultura As String = "LANG"
    Private Shared keyCultura As String = "LANGUAGE"
    Private Shared keyDP As String = "DECIMAL POINT"
    Private Shared strDP As String = "."

    Private Shared culturaIT As String = "it"
    Private Shared culturaEN As String = "en"

    ''' <summary>
    ''' Set by loadCultura or saveCultura; each load_ and save_ method reads and writes this file,
    ''' so one of the two calls must come first.
    ''' </summary>
    Private filen As String
    Private cultura As String
    Private culturaId As Integer
    Private cultureDisponibili() As String = {culturaIT, culturaEN}

    Private sepNumeri As String

    ''' <summary>
    ''' Italian section and key, English section and key, Italian and English default. The trace
    ''' index is appended to the section name.
    ''' </summary>
    Private keys(,) As String = { _
    {"TRACCIA ", "ATTIVA", "TRACE ", "ENABLED", "0", "0"}, _
    {"TRACCIA ", "INTERPOLATA", "TRACE ", "SMOOTHED", "0", "0"}, _
    {"TRACCIA ", "SMS", "TRACE ", "SMS", "0", "0"}, _
    {"TRACCIA ", "STAZIONE", "TRACE ", "STATION", "0", "0"}, _
    {"TRACCIA ", "VARIABILE", "TRACE ", "VARIABLE", "0", "0"} _
    }

    ''' <summary>
    ''' There is no existence check here. The language read is matched exactly, and a non-match
    ''' returns False with culturaId unchanged.
    ''' </summary>
    Public Function loadCultura(ByVal filename As String) As Boolean
        Dim i As Integer
        filen = filename
        cultura = clsINI.INI_LEGGI(filename, secCultura, keyCultura, "")
        For i = 1 To cultureDisponibili.Length
            If cultura = cultureDisponibili(i - 1) Then
                culturaId = i - 1
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' cult may be a culture name such as "it-IT": its language part is what is matched.
    ''' </summary>
    Public Function saveCultura(ByVal filename As String, ByVal cult As String, ByVal separatoreDecimale As String) As Boolean
        filen = filename
        Dim i As Integer
        ' If(cult, "") turns Nothing into "" before Split. "it-IT" gives "it", "en" stays "en",
        ' and "" matches nothing, so the method returns False.
        Dim lingua As String = If(cult, "").Split("-"c)(0)
        For i = 1 To cultureDisponibili.Length
            If lingua = cultureDisponibili(i - 1) Then
                culturaId = i - 1
                sepNumeri = separatoreDecimale
                ' The language part is written, "it" rather than "it-IT", so loadCultura's exact
                ' comparison finds it later.
                clsINI.INI_SCRIVI(filename, secCultura, keyCultura, lingua)
                clsINI.INI_SCRIVI(filename, secCultura, keyDP, strDP)
                Return True
            End If
        Next
        Return False
    End Function

    Private Function getSecKey(ByVal v As Integer, ByVal ind As Integer) As String()
        Dim ss(2) As String
        ' The trace index is appended to the section name: index 3 gives "TRACCIA 3" in Italian
        ' and "TRACE 3" in English. The trailing space in keys is the separator.
        ss(0) = keys(v, 0 + culturaId * 2) & ind
        ss(1) = keys(v, 1 + culturaId * 2)
        ss(2) = keys(v, 4 + culturaId)
        Return ss
    End Function

    Private Function readKey(ByVal v As Integer, ByVal ind As Integer) As String
        Dim ss() As String = getSecKey(v, ind)
        Return clsINI.INI_LEGGI(filen, ss(0), ss(1), ss(2))
    End Function

    Private Sub writeKey(ByVal v As Integer, ByVal ind As Integer, ByVal str As String)
        Dim ss() As String = getSecKey(v, ind)
        clsINI.INI_SCRIVI(filen, ss(0), ss(1), str)
    End Sub

    Public Function load_attiva(ByVal ind As Integer) As Boolean
        ' With the default "0" an absent flag reads False; text CInt cannot convert throws
        ' InvalidCastException.
        Return CInt(readKey(keyPos.Attiva, ind)) <> 0
    End Function
    Public Sub save_attiva(ByVal ind As Integer, ByVal b As Boolean)
        writeKey(keyPos.Attiva, ind, If(b, "1", "0"))
    End Sub

    Public Function load_interpola(ByVal ind As Integer) As Boolean
        Return CInt(readKey(keyPos.Interpola, ind)) <> 0
    End Function
    Public Sub save_interpola(ByVal ind As Integer, ByVal b As Boolean)
        writeKey(keyPos.Interpola, ind, If(b, "1", "0"))
    End Sub

    Public Sub save_sms(ByVal ind As Integer, ByVal b As Boolean)
        writeKey(keyPos.Sms, ind, If(b, "1", "0"))
    End Sub

    ''' <summary>
    ''' The station and variable are stored as integer text with default "0" and read back with
    ''' CInt.
    ''' </summary>
    Public Function load_stazione(ByVal ind As Integer) As Integer
        Return CInt(readKey(keyPos.Stazione, ind))
    End Function
    Public Sub save_stazione(ByVal ind As Integer, ByVal i As Integer)
        writeKey(keyPos.Stazione, ind, CStr(i))
    End Sub

    Public Function load_variabile(ByVal ind As Integer) As Integer
        Return CInt(readKey(keyPos.Variabile, ind))
    End Function
    Public Sub save_variabile(ByVal ind As Integer, ByVal i As Integer)
        writeKey(keyPos.Variabile, ind, CStr(i))
    End Sub
End Class
