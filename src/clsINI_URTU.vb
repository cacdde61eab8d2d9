Imports System.Threading

Public Class clsINI_URTU

    ''' <summary>
    ''' These are the section and key for the chosen language code, plus the key for the decimal
    ''' separator. Unlike the rows of keys, these names are the same in both languages.
    ''' </summary>
    Private Shared secCultura As String = "LANG"
    Private Shared keyCultura As String = "LANGUAGE"
    Private Shared keyDP As String = "DECIMAL POINT"
    Private Shared strDP As String = "."

    Private Shared culturaIT As String = "it"
    Private Shared culturaEN As String = "en"

    Private cultura As String
    ''' <summary>
    ''' Index into cultureDisponibili: 0 is Italian, 1 is English. A new instance keeps 0 until a
    ''' language matches, so the Italian columns are used by default.
    ''' </summary>
    Private culturaId As Integer
    ''' <summary>
    ''' getSecKey assumes exactly two languages here. Names sit in columns 0 to 3 and defaults in
    ''' columns 4 and 5, so a third language would also need the column arithmetic changed.
    ''' </summary>
    Private cultureDisponibili As String() = {culturaIT, culturaEN}
    Private sepNumeri As String

    ''' <summary>
    ''' readKey and writeKey use this INI path. Only loadCultura and saveCultura set it, so one of
    ''' them must run before any load_ or save_ accessor.
    ''' </summary>
    Private filen As String

    ''' <summary>
    ''' There is one row per keyPos value, in the same order. Each row holds the Italian section and
    ''' key, the English section and key, then the Italian and English defaults. For example, row 1
    ''' (Sensore1_span) under English gives section "uRTU SENSOR 1 SETTINGS", key "SPAN" and default
    ''' "1". Reordering or inserting rows without changing keyPos makes the accessors read the wrong
    ''' setting.
    ''' </summary>
    Dim keys(,) As String = {{"CONFIGURAZIONE SENSORE 1 uRTU", "OFFSET", "uRTU SENSOR 1 SETTINGS", "OFFSET", "0", "0"},
  {"CONFIGURAZIONE SENSORE 1 uRTU", "SPAN", "uRTU SENSOR 1 SETTINGS", "SPAN", "1", "1"},
  {"CONFIGURAZIONE SENSORE 1 uRTU", "UNITA' DI MISURA", "uRTU SENSOR 1 SETTINGS", "MEASURE UNIT", "", ""},
  {"CONFIGURAZIONE SENSORE 1 uRTU", "DESCRIZIONE", "uRTU SENSOR 1 SETTINGS", "DESCRIPTION", "", ""},
  {"CONFIGURAZIONE SENSORE 2 uRTU", "OFFSET", "uRTU SENSOR 2 SETTINGS", "OFFSET", "0", "0"},
  {"CONFIGURAZIONE SENSORE 2 uRTU", "SPAN", "uRTU SENSOR 2 SETTINGS", "SPAN", "1", "1"},
  {"CONFIGURAZIONE SENSORE 2 uRTU", "UNITA' DI MISURA", "uRTU SENSOR 2 SETTINGS", "MEASURE UNIT", "", ""},
  {"CONFIGURAZIONE SENSORE 2 uRTU", "DESCRIZIONE", "uRTU SENSOR 2 SETTINGS", "DESCRIPTION", "", ""},
  {"CONFIGURAZIONE INGRESSO 1 uRTU", "DESCRIZIONE", "uRTU INPUT 1 SETTINGS", "DESCRIPTION", "", ""},
  {"CONFIGURAZIONE INGRESSO 2 uRTU", "DESCRIZIONE", "uRTU INPUT 2 SETTINGS", "DESCRIPTION", "", ""},
  {"CONFIGURAZIONE INGRESSO 3 uRTU", "DESCRIZIONE", "uRTU INPUT 3 SETTINGS", "DESCRIPTION", "", ""},
  {"CONFIGURAZIONE INGRESSO 4 uRTU", "DESCRIZIONE", "uRTU INPUT 4 SETTINGS", "DESCRIPTION", "", ""},
  {"CONFIGURAZIONE USCITA 1 uRTU", "DESCRIZIONE", "uRTU OUTPUT 1 SETTINGS", "DESCRIPTION", "", ""},
  {"CONFIGURAZIONE USCITA 2 uRTU", "DESCRIZIONE", "uRTU OUTPUT 2 SETTINGS", "DESCRIPTION", "", ""},
  {"CONFIGURAZIONE TOTALIZZATORE 1 uRTU", "DESCRIZIONE", "uRTU TOTALIZER 1 SETTINGS", "DESCRIPTION", "", ""},
  {"CONFIGURAZIONE TOTALIZZATORE 1 uRTU", "UNITA' DI MISURA", "uRTU TOTALIZER 1 SETTINGS", "MEASURE UNIT", "", ""},
  {"CONFIGURAZIONE TOTALIZZATORE 2 uRTU", "DESCRIZIONE", "uRTU TOTALIZER 2 SETTINGS", "DESCRIPTION", "", ""},
  {"CONFIGURAZIONE TOTALIZZATORE 2 uRTU", "UNITA' DI MISURA", "uRTU TOTALIZER 2 SETTINGS", "MEASURE UNIT", "", ""},
  {"CONFIGURAZIONE TOTALIZZATORE 3 uRTU", "DESCRIZIONE", "uRTU TOTALIZER 3 SETTINGS", "DESCRIPTION", "", ""},
  {"CONFIGURAZIONE TOTALIZZATORE 3 uRTU", "UNITA' DI MISURA", "uRTU TOTALIZER 3 SETTINGS", "MEASURE UNIT", "", ""},
  {"CONFIGURAZIONE TOTALIZZATORE 4 uRTU", "DESCRIZIONE", "uRTU TOTALIZER 4 SETTINGS", "DESCRIPTION", "", ""},
  {"CONFIGURAZIONE TOTALIZZATORE 4 uRTU", "UNITA' DI MISURA", "uRTU TOTALIZER 4 SETTINGS", "MEASURE UNIT", "", ""},
                 {"CONFIGURAZIONE INTEGRATORE 1 uRTU", "UNITA' TEMPORALE", "uRTU ANALOG TOTALIZER 1 SETTINGS", "TIME UNIT", "0", "0"},
  {"CONFIGURAZIONE INTEGRATORE 1 uRTU", "FONDO SCALA", "uRTU ANALOG TOTALIZER 1 SETTINGS", "FULL SCALE", "0", "0"},
  {"CONFIGURAZIONE INTEGRATORE 2 uRTU", "UNITA' TEMPORALE", "uRTU ANALOG TOTALIZER 2 SETTINGS", "TIME UNIT", "0", "0"},
  {"CONFIGURAZIONE INTEGRATORE 2 uRTU", "FONDO SCALA", "uRTU ANALOG TOTALIZER 2 SETTINGS", "FULL SCALE", "0", "0"}}

    ''' <summary>
    ''' Reads the language code with an empty default and looks it up in cultureDisponibili. On a
    ''' match it sets culturaId and returns True. With no match, including a missing key, it returns
    ''' False and leaves culturaId as it was, though filen is already set.
    ''' </summary>
    Public Function loadCultura(ByVal filename As String) As Boolean

        filen = filename
        cultura = clsINI.INI_LEGGI(filename, secCultura, keyCultura, "")
        ' The loop counts from 1 and indexes with i - 1, so i - 1 is the array position that
        ' becomes culturaId.
        For i As Integer = 1 To cultureDisponibili.Length
            If cultura = cultureDisponibili(i - 1) Then
                culturaId = i - 1
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Accepts cult only if it is in cultureDisponibili. It then switches culturaId, keeps
    ''' separatoreDecimale in sepNumeri, and writes the language code and decimal separator to the
    ''' file. An unknown code writes nothing and returns False, but filen still changes.
    ''' </summary>
    Public Function saveCultura(ByVal filename As String, ByVal cult As String, ByVal separatoreDecimale As String) As Boolean

        filen = filename

        For i As Integer = 1 To cultureDisponibili.Length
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
    ''' Maps a keyPos row to the section, key and default for the current language. Names are at
    ''' columns culturaId*2 and culturaId*2+1, and the default is at column 4+culturaId. With
    ''' culturaId 0, row 0 gives "CONFIGURAZIONE SENSORE 1 uRTU", "OFFSET" and "0".
    ''' </summary>
    Private Function getSecKey(ByVal v As Integer) As String()

        Dim temp(2) As String

        temp(0) = keys(v, 0 + (culturaId * 2))
        temp(1) = keys(v, 1 + (culturaId * 2))
        temp(2) = keys(v, 4 + (culturaId * 1)) 'default value

        Return temp
    End Function
    ''' <summary>
    ''' Returns the stored text, passing the row's default as the fallback argument of INI_LEGGI.
    ''' </summary>
    Private Function readKey(ByVal v As Integer) As String
        Dim arr As String() = getSecKey(v)

        Return clsINI.INI_LEGGI(filen, arr(0), arr(1), arr(2))
    End Function
    ''' <summary>
    ''' Writes only under the current language's section and key. Values saved while English is
    ''' active go to the English sections and are not seen when Italian is selected, and the
    ''' reverse.
    ''' </summary>
    Private Sub writeKey(ByVal v As Integer, ByVal str As String)


        Dim arr As String() = getSecKey(v)

        clsINI.INI_SCRIVI(filen, arr(0), arr(1), str)
    End Sub

    ''' <summary>
    ''' Any nonzero integer text gives True and "0" gives False. Text that CInt cannot convert
    ''' throws.
    ''' </summary>
    Private Function toBool(ByVal s As String) As Boolean
        If CInt(s) <> 0 Then
            Return True
        Else : Return False
        End If
    End Function
    ''' <summary>
    ''' Writes a Boolean as "1" or "0", the form toBool reads back.
    ''' </summary>
    Private Function toStrBool(ByVal b As Boolean) As String
        Dim i As Integer
        If b Then i = 1 Else i = 0
        Return String.Format("{0}", i)
    End Function
    ''' <summary>
    ''' The file always stores a point as the separator, and CDbl parses with the thread culture, so
    ''' the point becomes that culture's separator first. For example, "12.500" under Italian
    ''' becomes "12,500", which gives 12.5. An empty value makes CDbl throw; a missing key reads as
    ''' its default in keys.
    ''' </summary>
    Private Function toDouble(ByVal s As String) As Double

        Dim separatore As String = Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator
        s = s.Replace(strDP, separatore)

        Return CDbl(s)

    End Function
    ''' <summary>
    ''' Builds the file form of a number: three decimals with a point separator. Under Italian, 12.5
    ''' formats as "12,500" and becomes "12.500"; under English it is already "12.500". F3 adds no
    ''' group separators, so the only comma replaced is the decimal one. Saving rounds values to
    ''' three decimals.
    ''' </summary>
    Private Function toDoubleStr(ByRef v As Double) As String
        Dim str As String

        str = v.ToString("F3")
        ' Only a comma is mapped to a point. Under a culture with any other separator, that
        ' separator reaches the file unchanged.
        If Windows.Forms.Application.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "," Then
            str = str.Replace(",", ".")
        End If
        Return str
    End Function

    ''' <summary>
    ''' Each member's value, 0 to 25, is its row index in keys, so both must keep the same order and
    ''' count.
    ''' </summary>
    Enum keyPos

        Sensore1_offset
        Sensore1_span
        Sensore1_unitaMisura
        Sensore1_descrizione
        Sensore2_offset
        Sensore2_span
        Sensore2_unitaMisura
        Sensore2_descrizione
        Ingresso1_descrizione
        Ingresso2_descrizione
        Ingresso3_descrizione
        Ingresso4_descrizione
        Uscita1_descrizione
        Uscita2_descrizione
        Totalizzatore1_descrizione
        Totalizzatore1_unitaMisura
        Totalizzatore2_descrizione
        Totalizzatore2_unitaMisura
        Totalizzatore3_descrizione
        Totalizzatore3_unitaMisura
        Totalizzatore4_descrizione
        Totalizzatore4_unitaMisura
        Integratore1_unitaTemporale
        Integratore1_fondoScala
        Integratore2_unitaTemporale
        Integratore2_fondoScala
    End Enum

    Public Sub save_Sensore1_offset(ByRef d As Double)
        writeKey(keyPos.Sensore1_offset, toDoubleStr(d))
    End Sub

    Public Function load_Sensore1_offset() As Double
        Return toDouble(readKey(keyPos.Sensore1_offset))
    End Function


    Public Sub save_Sensore1_span(ByRef d As Double)
        writeKey(keyPos.Sensore1_span, toDoubleStr(d))
    End Sub

    ''' <summary>
    ''' Span's row default is "1", so an unset span reads as 1 rather than 0.
    ''' </summary>
    Public Function load_Sensore1_span() As Double
        Return toDouble(readKey(keyPos.Sensore1_span))
    End Function

    ''' <summary>
    ''' Text settings are written and read as they are, with no number conversion. Their row default
    ''' is empty text.
    ''' </summary>
    Public Sub save_Sensore1_unitaMisura(ByRef d As String)
        writeKey(keyPos.Sensore1_unitaMisura, d)
    End Sub

    Public Function load_Sensore1_unitaMisura() As String
        Return readKey(keyPos.Sensore1_unitaMisura)
    End Function

    Public Sub save_Sensore1_descrizione(ByRef d As String)
        writeKey(keyPos.Sensore1_descrizione, d)
    End Sub

    Public Function load_Sensore1_descrizione() As String
        Return readKey(keyPos.Sensore1_descrizione)
    End Function

    ''' <summary>
    ''' Sensor 2 uses rows 4 to 7 and follows the sensor 1 pattern.
    ''' </summary>
    Public Sub save_Sensore2_offset(ByRef d As Double)
        writeKey(keyPos.Sensore2_offset, toDoubleStr(d))
    End Sub

    Public Function load_Sensore2_offset() As Double
        Return toDouble(readKey(keyPos.Sensore2_offset))
    End Function

    Public Sub save_Sensore2_span(ByRef d As Double)
        writeKey(keyPos.Sensore2_span, toDoubleStr(d))
    End Sub

    Public Function load_Sensore2_span() As Double
        Return toDouble(readKey(keyPos.Sensore2_span))
    End Function

    Public Sub save_Sensore2_unitaMisura(ByRef d As String)
        writeKey(keyPos.Sensore2_unitaMisura, d)
    End Sub

    Public Function load_Sensore2_unitaMisura() As String
        Return readKey(keyPos.Sensore2_unitaMisura)
    End Function

    Public Sub save_Sensore2_descrizione(ByRef d As String)
        writeKey(keyPos.Sensore2_descrizione, d)
    End Sub

    Public Function load_Sensore2_descrizione() As String
        Return readKey(keyPos.Sensore2_descrizione)
    End Function

    ''' <summary>
    ''' Inputs and outputs store only a description, whose row default is empty text.
    ''' </summary>
    Public Sub save_Ingresso1_descrizione(ByRef d As String)
        writeKey(keyPos.Ingresso1_descrizione, d)
    End Sub

    Public Function load_Ingresso1_descrizione() As String
        Return readKey(keyPos.Ingresso1_descrizione)
    End Function

    Public Sub save_Ingresso2_descrizione(ByRef d As String)
        writeKey(keyPos.Ingresso2_descrizione, d)
    End Sub

    Public Function load_Ingresso2_descrizione() As String
        Return readKey(keyPos.Ingresso2_descrizione)
    End Function

    Public Sub save_Ingresso3_descrizione(ByRef d As String)
        writeKey(keyPos.Ingresso3_descrizione, d)
    End Sub

    Public Function load_Ingresso3_descrizione() As String
        Return readKey(keyPos.Ingresso3_descrizione)
    End Function

    Public Sub save_Ingresso4_descrizione(ByRef d As String)
        writeKey(keyPos.Ingresso4_descrizione, d)
    End Sub

    Public Function load_Ingresso4_descrizione() As String
        Return readKey(keyPos.Ingresso4_descrizione)
    End Function

    Public Sub save_Uscita1_descrizione(ByRef d As String)
        writeKey(keyPos.Uscita1_descrizione, d)
    End Sub

    Public Function load_Uscita1_descrizione() As String
        Return readKey(keyPos.Uscita1_descrizione)
    End Function

    Public Sub save_Uscita2_descrizione(ByRef d As String)
        writeKey(keyPos.Uscita2_descrizione, d)
    End Sub

    Public Function load_Uscita2_descrizione() As String
        Return readKey(keyPos.Uscita2_descrizione)
    End Function

    ''' <summary>
    ''' Each totalizer has a description and a measure unit, both plain text rows.
    ''' </summary>
    Public Sub save_Totalizzatore1_descrizione(ByRef d As String)
        writeKey(keyPos.Totalizzatore1_descrizione, d)
    End Sub

    Public Function load_Totalizzatore1_descrizione() As String
        Return readKey(keyPos.Totalizzatore1_descrizione)
    End Function

    Public Sub save_Totalizzatore1_unitaMisura(ByRef d As String)
        writeKey(keyPos.Totalizzatore1_unitaMisura, d)
    End Sub

    Public Function load_Totalizzatore1_unitaMisura() As String
        Return readKey(keyPos.Totalizzatore1_unitaMisura)
    End Function

    Public Sub save_Totalizzatore2_descrizione(ByRef d As String)
        writeKey(keyPos.Totalizzatore2_descrizione, d)
    End Sub

    Public Function load_Totalizzatore2_descrizione() As String
        Return readKey(keyPos.Totalizzatore2_descrizione)
    End Function

    Public Sub save_Totalizzatore2_unitaMisura(ByRef d As String)
        writeKey(keyPos.Totalizzatore2_unitaMisura, d)
    End Sub

    Public Function load_Totalizzatore2_unitaMisura() As String
        Return readKey(keyPos.Totalizzatore2_unitaMisura)
    End Function
    Public Sub save_Totalizzatore3_descrizione(ByRef d As String)
        writeKey(keyPos.Totalizzatore3_descrizione, d)
    End Sub

    Public Function load_Totalizzatore3_descrizione() As String
        Return readKey(keyPos.Totalizzatore3_descrizione)
    End Function

    Public Sub save_Totalizzatore3_unitaMisura(ByRef d As String)
        writeKey(keyPos.Totalizzatore3_unitaMisura, d)
    End Sub

    Public Function load_Totalizzatore3_unitaMisura() As String
        Return readKey(keyPos.Totalizzatore3_unitaMisura)
    End Function

    Public Sub save_Totalizzatore4_descrizione(ByRef d As String)
        writeKey(keyPos.Totalizzatore4_descrizione, d)
    End Sub

    Public Function load_Totalizzatore4_descrizione() As String
        Return readKey(keyPos.Totalizzatore4_descrizione)
    End Function

    Public Sub save_Totalizzatore4_unitaMisura(ByRef d As String)
        writeKey(keyPos.Totalizzatore4_unitaMisura, d)
    End Sub


    Public Function load_Totalizzatore4_unitaMisura() As String
        Return readKey(keyPos.Totalizzatore4_unitaMisura)
    End Function

    Public Sub save_Integratore1_unitaTemporale(ByRef d As Double)
        writeKey(keyPos.Integratore1_unitaTemporale, toDoubleStr(d))
    End Sub

    Public Function load_Integratore1_unitaTemporale() As Double
        Return toDouble(readKey(keyPos.Integratore1_unitaTemporale))
    End Function

    Public Sub save_Integratore1_fondoScala(ByRef d As Double)
        writeKey(keyPos.Integratore1_fondoScala, toDoubleStr(d))
    End Sub

    Public Function load_Integratore1_fondoScala() As Double
        Return toDouble(readKey(keyPos.Integratore1_fondoScala))
    End Function

    Public Sub save_Integratore2_unitaTemporale(ByRef d As Double)
        writeKey(keyPos.Integratore2_unitaTemporale, toDoubleStr(d))
    End Sub

    Public Function load_Integratore2_unitaTemporale() As Double
        Return toDouble(readKey(keyPos.Integratore2_unitaTemporale))
    End Function

    Public Sub save_Integratore2_fondoScala(ByRef d As Double)
        writeKey(keyPos.Integratore2_fondoScala, toDoubleStr(d))
    End Sub

    ''' <summary>
    ''' This is the last row of keys, row 25. A new setting needs a row appended to keys, a member
    ''' added at the end of keyPos and a matching accessor pair.
    ''' </summary>
    Public Function load_Integratore2_fondoScala() As Double
        Return toDouble(readKey(keyPos.Integratore2_fondoScala))
    End Function
End Class
