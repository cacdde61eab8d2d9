Imports Mono.Data.Sqlite
Imports Controlli

''' <summary>
''' The project's database (prj.namedb): an SQLite file, reached through Mono.Data.Sqlite (the
''' Access database of the original does not run under Mono). Data files and decoded SMS of one
''' station (indiceStazione; -1 for the tables of no station) and the SMS that were not
''' recognised. Times are stored as "yyyy-MM-dd HH:mm:ss" text, values already scaled with the
''' station's configuration. th, when given, receives the error lines.
''' </summary>
Public Class clsDBdatastore
    Private prj As clsProgetto
    Private staz As clsRTUds
    Private th As clsDSth

    ''' <summary>
    ''' Fixed-width text with the largest unit first, so SQLite's text comparison of two stamps
    ''' gives the same order as the times; select_Report's range filter and ORDER BY depend on this.
    ''' </summary>
    Public Const FormatoData As String = "yyyy-MM-dd HH:mm:ss"

    ''' <summary>
    ''' IF NOT EXISTS lets creaTabelle run at every start. No column is unique, so loading the same
    ''' file or SMS twice stores its rows twice.
    ''' </summary>
    Private Shared ReadOnly tabelle() As String = {
        "CREATE TABLE IF NOT EXISTS PC_MINUTI (ID INTEGER PRIMARY KEY AUTOINCREMENT, STAZIONE TEXT, DATAORA TEXT, " &
            "AIN1_MIN REAL, AIN1_MEDIA REAL, AIN1_MAX REAL, AIN2_MIN REAL, AIN2_MEDIA REAL, AIN2_MAX REAL)",
        "CREATE TABLE IF NOT EXISTS PC_GIORNI (ID INTEGER PRIMARY KEY AUTOINCREMENT, STAZIONE TEXT, DATAORA TEXT, FONTE TEXT, " &
            "TIPO INTEGER, CANALE INTEGER, MEDIA REAL, NSOGLIA_MIN REAL, TSOGLIA_MIN REAL, NSOGLIA_MAX REAL, TSOGLIA_MAX REAL, " &
            "MEDIA_MINUTO_MIN REAL, MEDIA_MINUTO_MAX REAL, MEDIA_ORA_MIN REAL, MEDIA_ORA_MAX REAL, SQM_ORA_MIN REAL, " &
            "SQM_ORA_MAX REAL, SQM_GIORNO REAL)",
        "CREATE TABLE IF NOT EXISTS PC_CAMPIONI (ID INTEGER PRIMARY KEY AUTOINCREMENT, STAZIONE TEXT, DATAORA TEXT, AIN1 REAL, AIN2 REAL)",
        "CREATE TABLE IF NOT EXISTS PC_EVENTI (ID INTEGER PRIMARY KEY AUTOINCREMENT, STAZIONE TEXT, DATAORA TEXT, EVENTO INTEGER, " &
            "CANALE_ONOFF INTEGER, BATTERIA_SCARICA INTEGER, STATO_RTU INTEGER)",
        "CREATE TABLE IF NOT EXISTS SMS_NON_GESTITI (ID INTEGER PRIMARY KEY AUTOINCREMENT, DATAORA TEXT, MITTENTE TEXT, " &
            "INDICE INTEGER, MESSAGGIO TEXT)"}

    ''' <summary>
    ''' The order must match the val indices built in insert_PC_File2 and insertGiorno, because
    ''' rigaGiorno binds val(i) to column i; with 12 columns plus 5 fixed ones the statement takes
    ''' 17 parameters.
    ''' </summary>
    Private Shared ReadOnly colonneGiorno() As String = {"MEDIA", "NSOGLIA_MIN", "TSOGLIA_MIN", "NSOGLIA_MAX", "TSOGLIA_MAX",
        "MEDIA_MINUTO_MIN", "MEDIA_MINUTO_MAX", "MEDIA_ORA_MIN", "MEDIA_ORA_MAX", "SQM_ORA_MIN", "SQM_ORA_MAX", "SQM_GIORNO"}

    ''' <summary>
    ''' With a negative indiceStazione, staz stays Nothing. Everything that reads staz then throws
    ''' NullReferenceException; insert_PC_File1 to 3 and select_Report read it outside their Try
    ''' blocks, so the exception reaches the caller.
    ''' </summary>
    Public Sub New(ByRef p As clsProgetto, ByVal indiceStazione As Integer, ByVal dsTh As clsDSth)
        prj = p
        th = dsTh
        ' CType throws InvalidCastException if the station in that slot is not a clsRTUds.
        If indiceStazione >= 0 Then staz = CType(prj.stazioni(indiceStazione), clsRTUds)
    End Sub

    ''' <summary>
    ''' Every operation opens its own connection and closes it through the caller's Using, so no
    ''' connection outlives a call.
    ''' </summary>
    Private Function apri() As SqliteConnection
        Dim c As New SqliteConnection("Data Source=" & prj.namedb & ";Version=3;Default Timeout=10")
        c.Open()
        Return c
    End Function

    ''' <summary>
    ''' Errors always go to mLog; they also go to th.frm when a form is attached.
    ''' </summary>
    Private Sub errore(ByVal ex As Exception)
        mLog.addLog("DB " & prj.namedb & ": " & ex.Message)
        If th IsNot Nothing AndAlso th.frm IsNot Nothing Then th.frm.addLogDsThread("DB: " & ex.Message)
    End Sub

    Private Shared Function comando(ByVal c As SqliteConnection, ByVal istruzione As String, ByVal ParamArray valori() As Object) As SqliteCommand
        Dim cmd As New SqliteCommand(istruzione, c)
        For i As Integer = 0 To valori.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, valori(i))
        Next
        Return cmd
    End Function

    ''' <summary>Runs the inserts of one call in one transaction: all rows or none.</summary>
    Private Function inserisci(ByVal righe As List(Of KeyValuePair(Of String, Object()))) As Boolean
        ' If any statement throws, Commit is never reached, and disposing the uncommitted
        ' transaction rolls back the earlier rows. An empty list opens, commits nothing and
        ' returns True.
        Try
            Using c = apri()
                Using t = c.BeginTransaction()
                    For Each r In righe
                        Using cmd = comando(c, r.Key, r.Value)
                            cmd.Transaction = t
                            cmd.ExecuteNonQuery()
                        End Using
                    Next
                    t.Commit()
                End Using
            End Using
            Return True
        Catch ex As Exception
            errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>One statement with its values, for inserisci.</summary>
    Private Shared Function riga(ByVal istruzione As String, ByVal ParamArray valori() As Object) As KeyValuePair(Of String, Object())
        ' When a caller passes an Object() as the only argument (rigaGiorno's p.ToArray()), VB
        ' uses that array as the ParamArray itself rather than wrapping it.
        Return New KeyValuePair(Of String, Object())(istruzione, valori)
    End Function

    Private Shared Function parametri(ByVal n As Integer) As String
        Dim p(n - 1) As String
        For i As Integer = 0 To n - 1
            p(i) = "@p" & i
        Next
        Return String.Join(", ", p)
    End Function

    ''' <summary>Creates the tables that are missing; the ones there are kept with their rows.</summary>
    Public Function creaTabelle() As Boolean
        ' The statements run without a transaction, so a failure keeps any tables already created
        ' and skips the rest.
        Try
            Using c = apri()
                For Each istruzione In tabelle
                    Using cmd = comando(c, istruzione)
                        cmd.ExecuteNonQuery()
                    End Using
                Next
            End Using
            Return True
        Catch ex As Exception
            errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Each call writes staz.tipo into the station's configuration object before scala uses it.
    ''' </summary>
    Private Function cfg() As clsRTUcfgPC
        Dim rc As clsRTUcfgPC = CType(staz.cfg.mCfg, clsRTUcfgPC)
        rc.tipo = staz.tipo
        Return rc
    End Function

    ''' <summary>
    ''' Two steps: the configuration's scaling1 or scaling2 table maps the raw register, and
    ''' staz.cfg then turns that result into the stored Double. Any canale other than 1 takes the
    ''' channel-2 path.
    ''' </summary>
    Private Function scala(ByVal canale As Integer, ByVal reg As Integer) As Double
        If canale = 1 Then Return staz.cfg.scaling1(cfg().scaling1(reg))
        Return staz.cfg.scaling2(cfg().scaling2(reg))
    End Function

    ''' <summary>
    ''' SQM values skip the cfg() lookup and go straight to the station's sqm scaling.
    ''' </summary>
    Private Function scalaSqm(ByVal canale As Integer, ByVal reg As Integer) As Double
        If canale = 1 Then Return staz.cfg.scaling1sqm(reg)
        Return staz.cfg.scaling2sqm(reg)
    End Function

    ''' <summary>File 1: per record AIN1 and AIN2 minimum, mean and maximum.</summary>
    Public Function insert_PC_File1(ByRef f As clsFileDati_file1_PC) As Boolean
        Dim righe As New List(Of KeyValuePair(Of String, Object()))
        Dim istruzione = "INSERT INTO PC_MINUTI (STAZIONE, DATAORA, AIN1_MIN, AIN1_MEDIA, AIN1_MAX, AIN2_MIN, AIN2_MEDIA, AIN2_MAX) VALUES (" & parametri(8) & ")"
        ' Record n keeps min, mean and max of each channel at 3n, 3n+1 and 3n+2, in column order;
        ' n = 2 reads indices 6, 7 and 8. Zero records gives an empty list, and inserisci returns
        ' True.
        For n As Integer = 0 To f.mintNrecordInserted - 1
            righe.Add(riga(istruzione, staz.nome, f.mintTimeStamp(n).ToString(FormatoData),
                scala(1, f.mintCanaleAnalogico1(3 * n)), scala(1, f.mintCanaleAnalogico1(3 * n + 1)), scala(1, f.mintCanaleAnalogico1(3 * n + 2)),
                scala(2, f.mintCanaleAnalogico2(3 * n)), scala(2, f.mintCanaleAnalogico2(3 * n + 1)), scala(2, f.mintCanaleAnalogico2(3 * n + 2))))
        Next
        Return inserisci(righe)
    End Function

    ''' <summary>File 2: per record the day values of each channel, as the daily SMS carry them.</summary>
    Public Function insert_PC_File2(ByRef f As clsFileDati_file2_PC) As Boolean
        Dim righe As New List(Of KeyValuePair(Of String, Object()))
        ' Each record produces two PC_GIORNI rows, channel 1 then channel 2, with FONTE "DATI" and
        ' TIPO 0.
        For n As Integer = 0 To f.mintNrecordInserted - 1
            For canale As Integer = 1 To 2
                Dim v = If(canale = 1, f.mintMisureIngressoAnalogico1, f.mintMisureIngressoAnalogico2)
                Dim val(11) As Double
                ' Records are 14 values apart on each channel; record 1 reads from index 14.
                ' Offset 0 (the mean) and offsets 5 to 8 go through scala, offsets 1 to 4 are
                ' stored as read, and offsets 9 to 11 go through the SQM scaling.
                val(0) = scala(canale, v(14 * n))
                For i As Integer = 1 To 4
                    val(i) = v(14 * n + i)
                Next
                For i As Integer = 5 To 8
                    val(i) = scala(canale, v(14 * n + i))
                Next
                For i As Integer = 9 To 11
                    val(i) = scalaSqm(canale, v(14 * n + i))
                Next
                righe.Add(rigaGiorno(f.mintTimeStamp(n), "DATI", 0, canale, val))
            Next
        Next
        Return inserisci(righe)
    End Function

    ''' <summary>File 3: 16 samples a record, each with its time (seconds since 1970) and AIN1, AIN2.</summary>
    Public Function insert_PC_File3(ByRef f As clsFileDati_file3_PC) As Boolean
        Dim righe As New List(Of KeyValuePair(Of String, Object()))
        Dim istruzione = "INSERT INTO PC_CAMPIONI (STAZIONE, DATAORA, AIN1, AIN2) VALUES (" & parametri(4) & ")"
        ' Samples are stored flat, 16 per record, so 3 records give indices 0 to 47 and 48 rows.
        For i As Integer = 0 To 16 * f.mintNrecordInserted - 1
            ' The seconds are added to a DateTime of unspecified kind, so no time zone conversion
            ' takes place.
            Dim t = New DateTime(1970, 1, 1).AddSeconds(f.mintTimeStamp(i))
            righe.Add(riga(istruzione, staz.nome, t.ToString(FormatoData),
                scala(1, f.mintMisureIngressoAnalogico1(i)), scala(2, f.mintMisureIngressoAnalogico2(i))))
        Next
        Return inserisci(righe)
    End Function

    Private Function rigaGiorno(ByVal d As DateTime, ByVal fonte As String, ByVal tipo As Integer, ByVal canale As Integer,
                                ByVal val() As Double) As KeyValuePair(Of String, Object())
        ' Built on each call; 5 fixed values plus one per colonneGiorno entry.
        Dim istruzione = "INSERT INTO PC_GIORNI (STAZIONE, DATAORA, FONTE, TIPO, CANALE, " & String.Join(", ", colonneGiorno) &
                  ") VALUES (" & parametri(5 + colonneGiorno.Length) & ")"
        ' d.Date drops the time, so day rows are stored at 00:00:00. A report range whose start
        ' falls later in that day excludes the row.
        Dim p As New List(Of Object) From {staz.nome, d.Date.ToString(FormatoData), fonte, tipo, canale}
        For Each v In val
            p.Add(v)
        Next
        Return riga(istruzione, p.ToArray())
    End Function

    ''' <summary>
    ''' The decoded blocks of a daily SMS: two blocks of different channels are the same day, two
    ''' of the same channel are the first day and the next.
    ''' </summary>
    Private Function insertGiorno(ByRef d As clsPCsms) As Boolean
        Dim righe As New List(Of KeyValuePair(Of String, Object()))
        ' Block i goes to channel anaSlot(i) + 1. For slots {0, 1} both rows share the timestamp's
        ' day, on channels 1 and 2; for {0, 0} the second row moves to the next day; for {0, -1}
        ' only one row is written. With both slots negative the list is empty and the call returns
        ' True.
        For i As Integer = 0 To 1
            If d.anaSlot(i) < 0 Then Continue For
            Dim giorno = d.timestamp
            If i = 1 AndAlso d.anaSlot(0) = d.anaSlot(1) Then giorno = giorno.AddDays(1)
            righe.Add(rigaGiorno(giorno, "SMS", d.tipo, d.anaSlot(i) + 1, New Double() {d.media_ain1(i),
                d.nout_soglia_min_ain1(i), d.tout_soglia_min_ain1(i), d.nout_soglia_max_ain1(i), d.tout_soglia_max_ain1(i),
                d.media_minuto_min_ain1(i), d.media_minuto_max_ain1(i), d.media_ora_min_ain1(i), d.media_ora_max_ain1(i),
                d.sqm_ora_min_ain1(i), d.sqm_ora_max_ain1(i), d.sqm_giorno_ain1(i)}))
        Next
        Return inserisci(righe)
    End Function

    ''' <summary>
    ''' All four DAY entries store through the same path, so their rows differ only by d.tipo.
    ''' </summary>
    Public Function insert_PC_DAY1(ByRef d As clsPCsms) As Boolean
        Return insertGiorno(d)
    End Function
    Public Function insert_PC_DAY2(ByRef d As clsPCsms) As Boolean
        Return insertGiorno(d)
    End Function
    Public Function insert_PC_DAY3(ByRef d As clsPCsms) As Boolean
        Return insertGiorno(d)
    End Function
    Public Function insert_PC_DAY4(ByRef d As clsPCsms) As Boolean
        Return insertGiorno(d)
    End Function

    Public Function insert_PC_EV(ByRef d As clsPCsms) As Boolean
        ' The three flags are stored as the integers 1 and 0.
        Dim istruzione = "INSERT INTO PC_EVENTI (STAZIONE, DATAORA, EVENTO, CANALE_ONOFF, BATTERIA_SCARICA, STATO_RTU) VALUES (" & parametri(6) & ")"
        Return inserisci(New List(Of KeyValuePair(Of String, Object())) From {riga(istruzione,
            staz.nome, d.timestamp.ToString(FormatoData), d.evento, If(d.canaleONOFF, 1, 0), If(d.batteriaScarica, 1, 0), If(d.statoRTU, 1, 0))})
    End Function

    ''' <summary>The SMS's time: the modem's stamp ("yy/MM/dd,HH:mm:ss+zz") or a stored one.</summary>
    Private Shared Function dataSMS(ByVal s As clsSMS) As String
        ' A Nothing timestamp becomes an empty string. The quotes the modem puts around the stamp
        ' are removed.
        Dim t = If(s.timestamp, "").Trim(""""c)
        Dim d As DateTime
        Dim formati() As String = {"yy/MM/dd,HH:mm:ss", FormatoData}
        ' Only a stamp with a comma is cut, to its first 17 characters, which drops the "+zz"
        ' zone. A stored stamp is 19 characters with no comma and is kept whole.
        If t.Length > 17 AndAlso t.Contains(",") Then t = t.Substring(0, 17)
        If DateTime.TryParseExact(t, formati, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then
            Return d.ToString(FormatoData)
        End If
        ' A stamp that matches neither format is replaced by the current time.
        Return DateTime.Now.ToString(FormatoData)
    End Function

    Private Function insertSMS(ByRef s As clsSMS) As Boolean
        Dim istruzione = "INSERT INTO SMS_NON_GESTITI (DATAORA, MITTENTE, INDICE, MESSAGGIO) VALUES (" & parametri(4) & ")"
        ' A Nothing sender or message is stored as an empty string, which select_Report's
        ' GetString can read back.
        Return inserisci(New List(Of KeyValuePair(Of String, Object())) From {riga(istruzione,
            dataSMS(s), If(s.sender, ""), s.index, If(s.message, ""))})
    End Function

    ''' <summary>An SMS as the modem gave it, kept because it was not recognised.</summary>
    Public Function insert_SMSnonGestito(ByRef s As clsSMS) As Boolean
        Return insertSMS(s)
    End Function

    ''' <summary>A stored SMS, corrected and still not recognised, kept again with its time.</summary>
    Public Function insert_SMSnonGestito2(ByRef s As clsSMS) As Boolean
        Return insertSMS(s)
    End Function

    ''' <summary>
    ''' The unrecognised SMS, oldest first; each clsSMS's index is its row's ID, which
    ''' delete_SMSnonGestito takes.
    ''' </summary>
    Public Function select_SMS(ByRef sms As clsSMS()) As Boolean
        Try
            Dim l As New List(Of clsSMS)
            Using c = apri()
                ' IDs come from AUTOINCREMENT, so ascending ID is insertion order.
                Using cmd = comando(c, "SELECT ID, DATAORA, MITTENTE, MESSAGGIO FROM SMS_NON_GESTITI ORDER BY ID")
                    Using r = cmd.ExecuteReader()
                        While r.Read()
                            l.Add(New clsSMS With {.index = CInt(r.GetInt64(0)), .timestamp = r.GetString(1),
                                                   .sender = r.GetString(2), .message = r.GetString(3)})
                        End While
                    End Using
                End Using
            End Using
            ' sms is assigned only on success; after an error the caller's array keeps its
            ' previous value.
            sms = l.ToArray()
            Return True
        Catch ex As Exception
            errore(ex)
            Return False
        End Try
    End Function

    Public Function delete_SMSnonGestito(ByRef s As clsSMS) As Boolean
        ' The DELETE goes through inserisci to share its error handling. An ID with no row deletes
        ' nothing and still returns True.
        Return inserisci(New List(Of KeyValuePair(Of String, Object())) From {riga("DELETE FROM SMS_NON_GESTITI WHERE ID = @p0", s.index)})
    End Function

    ''' <summary>
    ''' Table and column of each of the report's 31 variables (the order of ucReportTraccia's
    ''' list), and the channel for the day values.
    ''' </summary>
    Private Shared ReadOnly variabiliReport(,) As Object = {
        {"PC_CAMPIONI", "AIN1", 0}, {"PC_CAMPIONI", "AIN2", 0},
        {"PC_MINUTI", "AIN1_MEDIA", 0}, {"PC_MINUTI", "AIN2_MEDIA", 0},
        {"PC_MINUTI", "AIN1_MIN", 0}, {"PC_MINUTI", "AIN2_MIN", 0},
        {"PC_MINUTI", "AIN1_MAX", 0}, {"PC_MINUTI", "AIN2_MAX", 0},
        {"PC_GIORNI", "MEDIA", 1}, {"PC_GIORNI", "MEDIA", 2},
        {"PC_GIORNI", "NSOGLIA_MIN", 1}, {"PC_GIORNI", "NSOGLIA_MIN", 2},
        {"PC_GIORNI", "TSOGLIA_MIN", 1}, {"PC_GIORNI", "TSOGLIA_MIN", 2},
        {"PC_GIORNI", "NSOGLIA_MAX", 1}, {"PC_GIORNI", "NSOGLIA_MAX", 2},
        {"PC_GIORNI", "TSOGLIA_MAX", 1}, {"PC_GIORNI", "TSOGLIA_MAX", 2},
        {"PC_GIORNI", "MEDIA_MINUTO_MIN", 1}, {"PC_GIORNI", "MEDIA_MINUTO_MAX", 1},
        {"PC_GIORNI", "MEDIA_ORA_MIN", 1}, {"PC_GIORNI", "MEDIA_ORA_MIN", 2},
        {"PC_GIORNI", "MEDIA_ORA_MAX", 1}, {"PC_GIORNI", "MEDIA_ORA_MAX", 2},
        {"PC_GIORNI", "SQM_ORA_MIN", 1}, {"PC_GIORNI", "SQM_ORA_MIN", 2},
        {"PC_GIORNI", "SQM_ORA_MAX", 1}, {"PC_GIORNI", "SQM_ORA_MAX", 2},
        {"PC_GIORNI", "SQM_GIORNO", 1}, {"PC_GIORNI", "SQM_GIORNO", 2},
        {"PC_EVENTI", "CANALE_ONOFF", 0}}

    ''' <summary>
    ''' The station's values of one report variable from da to a (both included), oldest first, as
    ''' a table of DATAORA and VALORE. fonte chooses the origin of the day values: 0 SMS, 1 the
    ''' downloaded files, 2 both.
    ''' </summary>
    Public Function select_Report(ByVal variabile As Integer, ByVal fonte As Integer, ByVal da As DateTime, ByVal a As DateTime) As DataTable
        ' A variabile outside 0 to 30 throws IndexOutOfRangeException before the Try and reaches
        ' the caller.
        Dim t As New DataTable
        t.Columns.Add("DATAORA", GetType(DateTime))
        t.Columns.Add("VALORE", GetType(Double))
        Dim tabella = CStr(variabiliReport(variabile, 0))
        ' Table and column names come only from variabiliReport and go into the SQL text. The
        ' user's values go in as parameters.
        Dim istruzione = "SELECT DATAORA, " & CStr(variabiliReport(variabile, 1)) & " FROM " & tabella &
                  " WHERE STAZIONE = @p0 AND DATAORA >= @p1 AND DATAORA <= @p2"
        ' da and a are formatted like the stored stamps, so the text range is a time range. An a
        ' at 00:00:00 includes that day's PC_GIORNI rows but none of its minute rows or samples.
        Dim valori As New List(Of Object) From {staz.nome, da.ToString(FormatoData), a.ToString(FormatoData)}
        ' Only day values are split by channel and source. A fonte of 2, or any value other than 0
        ' and 1, adds no FONTE filter.
        If tabella = "PC_GIORNI" Then
            istruzione &= " AND CANALE = @p3"
            valori.Add(variabiliReport(variabile, 2))
            If fonte = 0 Or fonte = 1 Then
                istruzione &= " AND FONTE = @p4"
                valori.Add(If(fonte = 0, "SMS", "DATI"))
            End If
        End If
        Try
            Using c = apri()
                Using cmd = comando(c, istruzione & " ORDER BY DATAORA", valori.ToArray())
                    Using r = cmd.ExecuteReader()
                        While r.Read()
                            t.Rows.Add(DateTime.ParseExact(r.GetString(0), FormatoData, Globalization.CultureInfo.InvariantCulture), Convert.ToDouble(r.GetValue(1)))
                        End While
                    End Using
                End Using
            End Using
        Catch ex As Exception
            errore(ex)
        End Try
        ' The table is always returned, never Nothing. After an error it holds the rows read up to
        ' that point, or none.
        Return t
    End Function
End Class
