' Turns the text of one station SMS into either an event record or daily statistics for up to two
' analog channels. decode reads the header, handles the event type itself and, for daily types,
' calls decodeDatiGiorno. decodeDatiGiorno decides which channel goes into which of the two slots
' and calls decodeDatoGiorno once per block. decodeDatoGiorno parses twelve six-digit fields and
' scales them through the station configuration. Results are left in the public two-element
' arrays, indexed by slot, with anaSlot telling which channel each slot holds. The constructor
' must receive the station before decode is called, because the scaling reads from it.
Imports System.Math
Public Class clsPCsms

    ''' <summary>
    ''' Station passed to the constructor; its cfg and cfg.mCfg supply every scaling used by
    ''' decodeDatoGiorno.
    ''' </summary>
    Private staz As clsRTUds
    Public tipo As Integer
    Public ngiorni As Integer
    Public nAna As Integer
    Public evento As Integer
    ''' <summary>
    ''' Each array has indices 0 and 1, one per slot, and holds whichever channel anaSlot names for
    ''' that slot despite the ain1 suffix.
    ''' </summary>
    Public media_ain1() As Double = New Double(1) {}
    Public nout_soglia_min_ain1() As Integer = New Integer(1) {}
    Public tout_soglia_min_ain1() As Long = New Long(1) {}
    Public nout_soglia_max_ain1() As Integer = New Integer(1) {}
    Public tout_soglia_max_ain1() As Long = New Long(1) {}
    Public media_minuto_min_ain1() As Double = New Double(1) {}
    Public media_minuto_max_ain1() As Double = New Double(1) {}
    Public media_ora_min_ain1() As Double = New Double(1) {}
    Public media_ora_max_ain1() As Double = New Double(1) {}
    Public sqm_ora_min_ain1() As Double = New Double(1) {}
    Public sqm_ora_max_ain1() As Double = New Double(1) {}
    Public sqm_giorno_ain1() As Double = New Double(1) {}
    ''' <summary>
    ''' The analog input decoded into each slot: 0 for AIN1, 1 for AIN2, -1 when the slot is empty.
    ''' </summary>
    Public anaSlot() As Integer = New Integer() {-1, -1}

    'giorno stato
    Public canaleONOFF As Boolean
    ''' <summary>
    ''' These flags and evento are set only by the event type; a daily message leaves them as they
    ''' were.
    ''' </summary>
    Public batteriaScarica As Boolean
    Public statoRTU As Boolean
    ''' <summary>
    ''' For daily types this is the first day at midnight; for the event type it is the event time
    ''' to the minute.
    ''' </summary>
    Public timestamp As DateTime

    ''' <summary>
    ''' The values are the two-digit codes read from characters 6 and 7 of the message.
    ''' </summary>
    Enum TipoSMS
        DAY1 = 41
        DAY2 = 42
        DAY3 = 43
        DAY4 = 44
        EV_RIPRISTINO_FUNZIONAMENTO = 80
    End Enum

    ''' <summary>
    ''' Decodes one SMS of the station. Header: station code (6 digits), tipo (2), then for the
    ''' daily types 41-44 the first day ddMMyy (6), the number of days g (1) and the channel a (1),
    ''' followed by the 72-character blocks at 16 and 88 (twelve 6-digit fields each); for the
    ''' event type 80 the time ddMMyyHHmm (10), the event code (3) and the ON/OFF, battery and
    ''' state flags (1 each). False when the text does not follow that layout.
    ''' </summary>
    Public Function decode(ByVal msg As String) As Boolean
        Try
            ' Trimming first keeps leading or trailing blanks from shifting the fixed offsets used
            ' below.
            msg = msg.Trim()
            tipo = Integer.Parse(msg.Substring(6, 2))
            ' The event layout needs at least 24 characters after trimming; a shorter text throws
            ' and is reported as False by the Catch.
            If tipo = TipoSMS.EV_RIPRISTINO_FUNZIONAMENTO Then
                timestamp = DateTime.ParseExact(msg.Substring(8, 10), "ddMMyyHHmm", Globalization.CultureInfo.InvariantCulture)
                evento = Integer.Parse(msg.Substring(18, 3))
                canaleONOFF = msg.Substring(21, 1) <> "0"
                batteriaScarica = msg.Substring(22, 1) <> "0"
                statoRTU = msg.Substring(23, 1) <> "0"
                Return True
            End If
            ' Any code other than 41 to 44 or 80 is rejected here, for example 45 returns False.
            If tipo < TipoSMS.DAY1 OrElse tipo > TipoSMS.DAY4 Then Return False
            timestamp = DateTime.ParseExact(msg.Substring(8, 6), "ddMMyy", Globalization.CultureInfo.InvariantCulture)
            ngiorni = Integer.Parse(msg.Substring(14, 1))
            nAna = Integer.Parse(msg.Substring(15, 1))
            ' Clearing both slots keeps a slot that this message does not fill from keeping the
            ' channel left by the previous message.
            anaSlot(0) = -1
            anaSlot(1) = -1
            If Not decodeDatiGiorno(ngiorni, nAna, msg) Then Return False
            ' Every field of each decoded block must be a whole number.
            For i As Integer = 0 To 1
                ' decodeDatoGiorno writes anaSlot before it parses, so a block that failed still
                ' marks its slot. Parsing the fields again here makes decode fail through the
                ' Catch in that case. Field f of slot i starts at 16 + 72*i + 6*f; for i = 1 and f
                ' = 11 that is 154, so a message that fills slot 1 needs 160 characters.
                If anaSlot(i) < 0 Then Continue For
                For f As Integer = 0 To 11
                    Integer.Parse(msg.Substring(16 + 72 * i + 6 * f, 6))
                Next
            Next
            ' Success requires slot 0 to hold a channel.
            Return anaSlot(0) >= 0
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Keeps the station reference; every later decode scales through it.
    ''' </summary>
    Sub New(ByRef s As clsRTUds)
        staz = s
    End Sub

    ''' <summary>
    ''' Maps a signed reading onto an unsigned 16-bit register value. For example, -1 becomes 65536
    ''' - 1 = 65535 and -32768 becomes 32768, while non-negative values are returned unchanged.
    ''' </summary>
    Private Function toRegister(ByRef s As String) As Integer
        Dim r As Integer
        r = CInt(s)

        If r < 0 Then r = &H10000I + r
        Return r
    End Function

    ''' <summary>
    ''' Block 16 always goes to slot 0 and block 88 to slot 1. The tipo, g and a values decide which
    ''' channel each block holds. For example, tipo 42 with g = 2 and a = 3 gives channel 1 in both
    ''' slots. Only an exception thrown here returns False; the results of decodeDatoGiorno are not
    ''' checked.
    ''' </summary>
    Private Function decodeDatiGiorno(ByVal g As Integer, ByVal a As Integer, ByVal msg As String) As Boolean
        Try
            ' Copies the station's tipo into the configuration object, as decodeDatoGiorno also
            ' does before scaling.
            Dim rtu_cfg As clsRTUcfgPC = staz.cfg.mCfg
            rtu_cfg.tipo = staz.tipo

            ' With g = 1, a = 1 decodes channel 0 alone, a = 2 decodes channel 1 alone, and any
            ' other a decodes channel 0 then channel 1. With any other g, a = 2 gives channel 1
            ' twice and everything else gives channel 0 twice.
            If tipo = TipoSMS.DAY1 Then   '36=100 giorno
                If g = 1 Then   '1 giorno
                    If a = 1 Then   'analogico1 giorno1
                        decodeDatoGiorno(0, 0, msg.Substring(16))
                    ElseIf a = 2 Then   'analogico2 giorno1
                        decodeDatoGiorno(1, 0, msg.Substring(16))
                    Else    'digitale giorno1
                        decodeDatoGiorno(0, 0, msg.Substring(16))
                        decodeDatoGiorno(1, 1, msg.Substring(88))
                    End If
                ElseIf a = 2 Then   '2 giorno
                    decodeDatoGiorno(1, 0, msg.Substring(16))
                    decodeDatoGiorno(1, 1, msg.Substring(88))
                Else    '3 giorno digitale
                    decodeDatoGiorno(0, 0, msg.Substring(16))
                    decodeDatoGiorno(0, 1, msg.Substring(88))
                End If
            ElseIf tipo = TipoSMS.DAY2 Then   '37=100 giorno 2
                If g = 3 Then   '3 giorno
                    If a = 1 Then   'analogico1
                        decodeDatoGiorno(0, 0, msg.Substring(16))
                    ElseIf a = 2 Then   'analogico2
                        decodeDatoGiorno(1, 0, msg.Substring(16))
                    Else    'digitale
                        decodeDatoGiorno(0, 0, msg.Substring(16))
                        decodeDatoGiorno(1, 1, msg.Substring(88))
                    End If
                ElseIf (g = 2 And a = 3) Or (g = 4 And a = 2) Then
                    decodeDatoGiorno(1, 0, msg.Substring(16))
                    decodeDatoGiorno(1, 1, msg.Substring(88))
                Else
                    decodeDatoGiorno(0, 0, msg.Substring(16))
                    decodeDatoGiorno(0, 1, msg.Substring(88))
                End If
            Else
                decodeDatoGiorno(1, 0, msg.Substring(16))
                decodeDatoGiorno(1, 1, msg.Substring(88))
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads one 72-character block as twelve 6-digit fields at offsets 0 to 66. The first field
    ''' and the four fields from offset 30 pass through rtu_cfg and then staz.cfg scaling. The three
    ''' fields from offset 54 pass through the sqm scaling of staz.cfg only. The fields at 6 to 24
    ''' are stored unscaled. Channel 0 uses the scaling1 functions and any other value of ana uses
    ''' scaling2.
    ''' </summary>
    Private Function decodeDatoGiorno(ByVal ana As Integer, ByVal ind As Integer, ByVal msg As String) As Boolean
        Try
            Dim rtu_cfg As clsRTUcfgPC = staz.cfg.mCfg
            rtu_cfg.tipo = staz.tipo
            ' The slot is marked before any parsing, so a parse failure leaves the mark with
            ' partly filled arrays.
            anaSlot(ind) = ana

            ' Only the mean goes through toRegister. Like the rest of the block, the mean of the
            ' second channel (ana 1) takes the second scaling, set again below.
            media_ain1(ind) = staz.cfg.scaling1(rtu_cfg.scaling1(toRegister(Integer.Parse(msg.Substring(0, 6)))))
            nout_soglia_min_ain1(ind) = Integer.Parse(msg.Substring(6, 6))
            ' Six digits always fit in Integer, so widening to Long loses nothing.
            tout_soglia_min_ain1(ind) = Integer.Parse(msg.Substring(12, 6))
            nout_soglia_max_ain1(ind) = Integer.Parse(msg.Substring(18, 6))
            tout_soglia_max_ain1(ind) = Integer.Parse(msg.Substring(24, 6))
            If ana = 0 Then
                media_minuto_min_ain1(ind) = staz.cfg.scaling1(rtu_cfg.scaling1(Integer.Parse(msg.Substring(30, 6))))
                media_minuto_max_ain1(ind) = staz.cfg.scaling1(rtu_cfg.scaling1(Integer.Parse(msg.Substring(36, 6))))
                media_ora_min_ain1(ind) = staz.cfg.scaling1(rtu_cfg.scaling1(Integer.Parse(msg.Substring(42, 6))))
                media_ora_max_ain1(ind) = staz.cfg.scaling1(rtu_cfg.scaling1(Integer.Parse(msg.Substring(48, 6))))
                sqm_ora_min_ain1(ind) = staz.cfg.scaling1sqm(Integer.Parse(msg.Substring(54, 6)))
                sqm_ora_max_ain1(ind) = staz.cfg.scaling1sqm(Integer.Parse(msg.Substring(60, 6)))
                sqm_giorno_ain1(ind) = staz.cfg.scaling1sqm(Integer.Parse(msg.Substring(66, 6)))
            Else
                ' Replaces the scaling1 value written above for the same slot.
                media_ain1(ind) = staz.cfg.scaling2(rtu_cfg.scaling2(toRegister(Integer.Parse(msg.Substring(0, 6)))))
                media_minuto_min_ain1(ind) = staz.cfg.scaling2(rtu_cfg.scaling2(Integer.Parse(msg.Substring(30, 6))))
                media_minuto_max_ain1(ind) = staz.cfg.scaling2(rtu_cfg.scaling2(Integer.Parse(msg.Substring(36, 6))))
                media_ora_min_ain1(ind) = staz.cfg.scaling2(rtu_cfg.scaling2(Integer.Parse(msg.Substring(42, 6))))
                media_ora_max_ain1(ind) = staz.cfg.scaling2(rtu_cfg.scaling2(Integer.Parse(msg.Substring(48, 6))))
                sqm_ora_min_ain1(ind) = staz.cfg.scaling2sqm(Integer.Parse(msg.Substring(54, 6)))
                sqm_ora_max_ain1(ind) = staz.cfg.scaling2sqm(Integer.Parse(msg.Substring(60, 6)))
                sqm_giorno_ain1(ind) = staz.cfg.scaling2sqm(Integer.Parse(msg.Substring(66, 6)))
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
