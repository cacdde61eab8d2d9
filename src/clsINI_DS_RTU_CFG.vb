''' <summary>
''' Keeps a station's settings in an INI file through clsINI, using either Italian or English
''' section and key names. loadCultura or saveCultura must run first: they store the file path and
''' set culturaId, which selects the language columns of the keys table. Each typed load_ and save_
''' pair passes a keyPos value to readKey or writeKey, which look up that row's section, key and
''' default via getSecKey, and the pair converts strings to booleans, station type indexes or record
''' ranges. Because names differ per language, values written under one culture are not found while
''' the other is active.
''' </summary>
Public Class clsINI_DS_RTU_CFG

    ''' <summary>
    ''' Each member is a row index into keys; Download_File is row 7, the first of six rows holding
    ''' start and end records for three download files.
    ''' </summary>
    Enum keyPos
        Stazione_Tipo
        Stazione_Nome
        Stazione_Descrizione
        Stazione_Abilitato_Download
        Stazione_Telefono
        Stazione_Telefono_Prefisso
        Stazione_Sync
        Download_File
    End Enum

    ''' <summary>
    ''' The LANG section is read and written under the same names whatever the culture.
    ''' </summary>
    Private Shared secCultura As String = "LANG"
    Private Shared keyCultura As String = "LANGUAGE"
    Private Shared keyDP As String = "DECIMAL POINT"
    Private Shared strDP As String = "."

    Private Shared culturaIT As String = "it"
    Private Shared culturaEN As String = "en"

    Private filen As String
    Private cultura As String
    ''' <summary>
    ''' Stays 0, the Italian column, until loadCultura or saveCultura matches a culture.
    ''' </summary>
    Private culturaId As Integer
    ''' <summary>
    ''' Position in this array is the culture index: 'it' is 0, 'en' is 1.
    ''' </summary>
    Private cultureDisponibili() As String = {culturaIT, culturaEN}

    Private sepNumeri As String


    ''' <summary>
    ''' Columns per row: Italian section and key, English section and key, then the Italian and
    ''' English default values.
    ''' </summary>
    Private keys(,) As String = { _
    {"CONFIGURAZIONE STAZIONE", "TIPOLOGIA", "STATION SETTINGS", "STATION TYPE", "0", "0"}, _
    {"CONFIGURAZIONE STAZIONE", "NOME STAZIONE", "STATION SETTINGS", "STATION NAME", "", ""}, _
    {"CONFIGURAZIONE STAZIONE", "DESCRIZIONE STAZIONE", "STATION SETTINGS", "STATION DESCRIPTION", "", ""}, _
    {"CONFIGURAZIONE STAZIONE", "DOWNLOAD ABILITATO", "STATION SETTINGS", "ENABLED DOWNLOAD", "0", "0"}, _
    {"CONFIGURAZIONE STAZIONE", "TELEFONO", "STATION SETTINGS", "TELEPHONE NUMBER", "", ""}, _
    {"CONFIGURAZIONE STAZIONE", "TELEFONO PREFISSO", "STATION SETTINGS", "TELEPHONE NUMBER PREFIX", "", ""}, _
    {"CONFIGURAZIONE STAZIONE", "SINCRONIZZA DATA/ORA", "STATION SETTINGS", "SYNC. DATE/TIME", "0", "0"}, _
    {"CONFIGURAZIONE DOWNLOAD FILE 1 PC", "RECORD INIZIALE", "DOWNLOAD FILE 1 PC SETTINGS", "START RECORD", "0", "0"}, _
    {"CONFIGURAZIONE DOWNLOAD FILE 1 PC", "RECORD FINALE", "DOWNLOAD FILE 1 PC SETTINGS", "END RECORD", "0", "0"}, _
    {"CONFIGURAZIONE DOWNLOAD FILE 2 PC", "RECORD INIZIALE", "DOWNLOAD FILE 2 PC SETTINGS", "START RECORD", "0", "0"}, _
    {"CONFIGURAZIONE DOWNLOAD FILE 2 PC", "RECORD FINALE", "DOWNLOAD FILE 2 PC SETTINGS", "END RECORD", "0", "0"}, _
    {"CONFIGURAZIONE DOWNLOAD FILE 3 PC", "RECORD INIZIALE", "DOWNLOAD FILE 3 PC SETTINGS", "START RECORD", "0", "0"}, _
    {"CONFIGURAZIONE DOWNLOAD FILE 3 PC", "RECORD FINALE", "DOWNLOAD FILE 3 PC SETTINGS", "END RECORD", "0", "0"} _
    }
    ''' <summary>
    ''' Rows are station type indexes; column 0 holds the Italian name and column 1 the English one.
    ''' </summary>
    Private TipoStazione(,) As String = { _
    {"Protezione Catodica", "Cathodic Protection"}, _
    {"Protezione Catodica ingresso corrente", "Cathodic Protection current input"} _
    }
    Public Function loadCultura(ByVal filename As String) As Boolean
        Dim i As Integer
        filen = filename
        cultura = clsINI.INI_LEGGI(filename, secCultura, keyCultura, "")
        ' A language missing from the file or not listed returns False and leaves culturaId
        ' unchanged; filen is set either way.
        For i = 1 To cultureDisponibili.Length
            If cultura = cultureDisponibili(i - 1) Then
                culturaId = i - 1
                Return True
            End If
        Next
        Return False
    End Function

    Public Function saveCultura(ByVal filename As String, ByVal cult As String, ByVal separatoreDecimale As String) As Boolean
        filen = filename
        Dim i As Integer
        For i = 1 To cultureDisponibili.Length
            If cult = cultureDisponibili(i - 1) Then
                culturaId = i - 1
                ' The decimal point written below is always strDP, while the separator passed in
                ' is kept only in sepNumeri; an unsupported culture writes nothing.
                sepNumeri = separatoreDecimale
                clsINI.INI_SCRIVI(filename, secCultura, keyCultura, cult)
                clsINI.INI_SCRIVI(filename, secCultura, keyDP, strDP)
                Return True
            End If
        Next
        Return False
    End Function


    Private Function getSecKey(ByVal v As Integer) As String()
        Dim ss(2) As String
        ' With culturaId 1 and row 3 this gives 'STATION SETTINGS', 'ENABLED DOWNLOAD' and default
        ' '0'; the default column steps by 1, not 2, because defaults sit in columns 4 and 5.
        ss(0) = keys(v, 0 + culturaId * 2)
        ss(1) = keys(v, 1 + culturaId * 2)
        ss(2) = keys(v, 4 + culturaId * 1)
        Return ss
    End Function

    Private Function readKey(ByVal v As Integer) As String
        Dim ss() As String
        ss = getSecKey(v)
        ' A missing key returns the row's default; a missing file or a path not yet set also
        ' yields the default because INIRead catches the failure.
        Return clsINI.INI_LEGGI(filen, ss(0), ss(1), ss(2))
    End Function

    Private Sub writeKey(ByVal v As Integer, ByVal str As String)
        Dim ss() As String
        ss = getSecKey(v)
        clsINI.INI_SCRIVI(filen, ss(0), ss(1), str)
    End Sub


    Private Function toBool(ByVal s As String) As Boolean
        Dim i As Integer
        ' CInt throws on empty or non-numeric text, so the '0' defaults keep missing keys from
        ' failing here.
        i = CInt(s)
        If i <> 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Writes '1' or '0', the form toBool reads back.
    ''' </summary>
    Private Function toStrBool(ByVal b As Boolean) As String
        Dim i As Integer
        If b = True Then i = 1 Else i = 0
        Return String.Format("{0}", i)
    End Function

    Private Function toDouble(ByVal s As String) As Double
        Dim sepNumeri As String
        ' This local hides the field; the stored '.' is swapped for the current culture's currency
        ' decimal separator before CDbl, so '3.5' under a ',' culture becomes '3,5' and parses as
        ' 3.5.
        sepNumeri = System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator

        s = s.Replace(strDP, sepNumeri)
        Return CDbl(s)
    End Function

    Private Function encodeTipo(ByVal d As Integer) As String
        ' d must be 0 or 1, otherwise the array access throws.
        Return TipoStazione(d, culturaId)
    End Function

    Private Function decodeTipo(ByVal s As String) As Integer
        Dim i As Integer
        For i = 0 To TipoStazione.GetUpperBound(0)
            If TipoStazione(i, culturaId) = s Then
                Return i
            End If
        Next
        ' Gives -1 when the text matches no name in the active language, including the '0' default
        ' returned for a missing key.
        Return -1
    End Function

    Public Function load_Stazione_Tipo() As Integer
        Return decodeTipo(readKey(keyPos.Stazione_Tipo))
    End Function
    Public Sub save_Stazione_Tipo(ByRef d As Integer)
        writeKey(keyPos.Stazione_Tipo, encodeTipo(d))
    End Sub

    Public Function load_Stazione_Nome() As String
        Return readKey(keyPos.Stazione_Nome)
    End Function
    Public Sub save_Stazione_Nome(ByRef d As String)
        writeKey(keyPos.Stazione_Nome, d)
    End Sub

    Public Function load_Stazione_Descrizione() As String
        Return readKey(keyPos.Stazione_Descrizione)
    End Function
    Public Sub save_Stazione_Descrizione(ByRef d As String)
        writeKey(keyPos.Stazione_Descrizione, d)
    End Sub

    Public Function load_Stazione_Abilitato_Download() As Boolean
        Return toBool(readKey(keyPos.Stazione_Abilitato_Download))
    End Function
    Public Sub save_Stazione_Abilitato_Download(ByRef d As Boolean)
        writeKey(keyPos.Stazione_Abilitato_Download, toStrBool(d))
    End Sub

    Public Function load_Stazione_Telefono() As String
        Return readKey(keyPos.Stazione_Telefono)
    End Function
    Public Sub save_Stazione_Telefono(ByRef d As String)
        writeKey(keyPos.Stazione_Telefono, d)
    End Sub

    Public Function load_Stazione_Telefono_Prefisso() As String
        Return readKey(keyPos.Stazione_Telefono_Prefisso)
    End Function
    Public Sub save_Stazione_Telefono_Prefisso(ByRef d As String)
        writeKey(keyPos.Stazione_Telefono_Prefisso, d)
    End Sub

    Public Function load_Stazione_Sync() As Boolean
        Return toBool(readKey(keyPos.Stazione_Sync))
    End Function
    Public Sub save_Stazione_Sync(ByRef d As Boolean)
        writeKey(keyPos.Stazione_Sync, toStrBool(d))
    End Sub

    Public Function load_Files() As clsDSfile()
        ' File 1
        Dim ds(-1) As clsDSfile
        Dim s, s1 As String
        Dim f As clsDSfile
        s = readKey(keyPos.Download_File)
        ' The start default is '0', so an entry is skipped only when the key exists with an empty
        ' value; CInt throws on non-numeric text and nothing here catches it.
        If s <> "" Then
            s1 = readKey(keyPos.Download_File + 1)
            f = New clsDSfile(clsDSfile.TipoFile.File1_PC, CInt(s), CInt(s1))
            ReDim Preserve ds(ds.Length)
            ds(ds.Length - 1) = f
        End If

        s = readKey(keyPos.Download_File + 2)
        If s <> "" Then
            s1 = readKey(keyPos.Download_File + 3)
            f = New clsDSfile(clsDSfile.TipoFile.File2_PC, CInt(s), CInt(s1))
            ReDim Preserve ds(ds.Length)
            ds(ds.Length - 1) = f
        End If

        s = readKey(keyPos.Download_File + 4)
        If s <> "" Then
            s1 = readKey(keyPos.Download_File + 5)
            f = New clsDSfile(clsDSfile.TipoFile.File3_PC, CInt(s), CInt(s1))
            ReDim Preserve ds(ds.Length)
            ds(ds.Length - 1) = f
        End If

        Return ds
    End Function

    Public Sub save_Files(ByRef d As clsDSfile())
        Dim j As Integer
        ' Passing Nothing writes no keys.
        If d IsNot Nothing Then
            For j = 0 To d.Length - 1
                ' The row is Download_File plus twice the type's integer value, one more for the
                ' end record; this matches the rows load_Files reads when the type values are 0, 1
                ' and 2 for files 1 to 3.
                writeKey(keyPos.Download_File + CInt(d(j).fileTipo) * 2, CStr(d(j).recordStart))
                writeKey(keyPos.Download_File + (CInt(d(j).fileTipo) * 2 + 1), CStr(d(j).recordStop))
            Next
        End If
    End Sub


End Class
