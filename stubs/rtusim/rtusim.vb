' Stand-in for the micro RTU field device and the PC's GSM modem (no device is here).
' It serves the device ends of two pseudo-terminal pairs made by socat (see start.sh):
'  - the local cable: a Modbus RTU slave (address 1, functions 03, 16 and 20);
'  - the modem: an AT command interpreter; ATD connects a data call to the same Modbus slave
'    until +++ and ATH; SMS are read from an inbox file (one message a line) and sent ones are
'    appended to an outbox file.
' Settings (environment): RTUSIM_RTU and RTUSIM_MODEM (the device ends), RTUSIM_INBOX,
' RTUSIM_OUTBOX, RTUSIM_RECORDS (records stored in each data file).
Imports System.Collections.Concurrent
Imports System.Threading

Module rtusim
    Private ReadOnly reg(65535) As Integer
    Private ReadOnly lockReg As New Object
    Private orologio As TimeSpan = TimeSpan.Zero
    Private nRecord As Integer = 48
    Private inbox As String
    Private outbox As String
    Private ReadOnly lockSms As New Object

    Sub Main()
        Dim rtu = Environment.GetEnvironmentVariable("RTUSIM_RTU")
        Dim modem = Environment.GetEnvironmentVariable("RTUSIM_MODEM")
        inbox = If(Environment.GetEnvironmentVariable("RTUSIM_INBOX"), "sms_inbox.txt")
        outbox = If(Environment.GetEnvironmentVariable("RTUSIM_OUTBOX"), "sms_outbox.txt")
        Dim n As Integer
        If Integer.TryParse(Environment.GetEnvironmentVariable("RTUSIM_RECORDS"), n) Then nRecord = n
        reg(0) = &H3C0C
        reg(1) = 1890
        reg(8) = nRecord
        reg(9) = nRecord
        reg(10) = 12
        Dim th As New List(Of Thread)
        ' The device ends are open before the start line is printed.
        Dim lineaRtu = If(rtu <> "", New Linea(rtu), Nothing)
        Dim lineaModem = If(modem <> "", New Linea(modem), Nothing)
        If lineaRtu IsNot Nothing Then th.Add(New Thread(Sub() servi(lineaRtu, False)))
        If lineaModem IsNot Nothing Then th.Add(New Thread(Sub() servi(lineaModem, True)))
        For Each t In th
            t.Start()
        Next
        Console.WriteLine("rtusim: RTU " & rtu & ", modem " & modem)
        For Each t In th
            t.Join()
        Next
    End Sub

    ''' <summary>One device end: bytes read by a thread of its own, taken with a timeout.</summary>
    Private Class Linea
        Private ReadOnly fsLettura As FileStream
        Private ReadOnly fsScrittura As FileStream
        Private ReadOnly coda As New BlockingCollection(Of Byte)
        Sub New(ByVal percorso As String)
            fsLettura = New FileStream(percorso, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
            fsScrittura = New FileStream(percorso, FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
            Dim t As New Thread(Sub()
                                    Dim b(1023) As Byte
                                    While True
                                        Dim n = fsLettura.Read(b, 0, b.Length)
                                        If n <= 0 Then Thread.Sleep(10)
                                        For i As Integer = 0 To n - 1
                                            coda.Add(b(i))
                                        Next
                                    End While
                                End Sub)
            t.IsBackground = True
            t.Start()
        End Sub
        ' A byte that Silenzio read and handed back.
        Private rimesso As Integer = -1
        Function Leggi(ByVal timeoutMs As Integer) As Integer
            Dim b As Byte
            If rimesso >= 0 Then
                b = CByte(rimesso)
                rimesso = -1
                Return b
            End If
            If coda.TryTake(b, timeoutMs) Then Return b
            Return -1
        End Function
        ''' <summary>The bytes that arrive until a pause of gapMs.</summary>
        Function Trama(ByVal gapMs As Integer) As Byte()
            Dim l As New List(Of Byte)
            Dim c = Leggi(Timeout.Infinite)
            While c >= 0
                l.Add(CByte(c))
                c = Leggi(gapMs)
            End While
            Return l.ToArray()
        End Function
        ''' <summary>True when nothing arrives for ms; a byte that does arrive stays to be read.</summary>
        Function Silenzio(ByVal ms As Integer) As Boolean
            rimesso = Leggi(ms)
            Return rimesso < 0
        End Function
        Sub Scrivi(ByVal b() As Byte)
            fsScrittura.Write(b, 0, b.Length)
            fsScrittura.Flush()
        End Sub
        Sub Scrivi(ByVal s As String)
            Scrivi(Encoding.ASCII.GetBytes(s))
        End Sub
    End Class

    Private Sub servi(ByVal l As Linea, ByVal comeModem As Boolean)
        Try
            If comeModem Then
                modem(l)
            Else
                While True
                    Dim r = modbus(l.Trama(30))
                    If r IsNot Nothing Then l.Scrivi(r)
                End While
            End If
        Catch ex As Exception
            Console.WriteLine("rtusim: " & ex.ToString())
        End Try
    End Sub

    ' ---------------------------------------------------------------- Modbus slave
    Private Function chiudi(ByVal l As List(Of Byte)) As Byte()
        Dim crc = Controlli.clsModbus.CRC16(l.ToArray(), l.Count)
        l.Add(CByte(crc And &HFF))
        l.Add(CByte(crc >> 8))
        Return l.ToArray()
    End Function

    Private Function eccezione(ByVal fc As Byte, ByVal codice As Byte) As Byte()
        Return chiudi(New List(Of Byte) From {1, CByte(fc Or &H80), codice})
    End Function

    ''' <summary>The reply to one request frame; Nothing for another slave or a bad CRC.</summary>
    Private Function modbus(ByVal q() As Byte) As Byte()
        If q.Length < 4 OrElse q(0) <> 1 Then Return Nothing
        Dim crc = Controlli.clsModbus.CRC16(q, q.Length - 2)
        If q(q.Length - 2) <> (crc And &HFF) OrElse q(q.Length - 1) <> (crc >> 8) Then Return Nothing
        Dim fc = q(1)
        Select Case fc
            Case 3
                Dim da = q(2) * 256 + q(3), n = q(4) * 256 + q(5)
                If n < 1 OrElse n > 125 OrElse da + n > 10000 Then Return eccezione(fc, 2)
                Dim r As New List(Of Byte) From {1, 3, CByte(2 * n)}
                SyncLock lockReg
                    aggiornaValori()
                    For i As Integer = da To da + n - 1
                        r.Add(CByte(reg(i) >> 8))
                        r.Add(CByte(reg(i) And &HFF))
                    Next
                End SyncLock
                Return chiudi(r)
            Case 16
                Dim da = q(2) * 256 + q(3), n = q(4) * 256 + q(5)
                If n < 1 OrElse n > 123 OrElse da + n > 10000 OrElse q(6) <> 2 * n Then Return eccezione(fc, 2)
                SyncLock lockReg
                    For i As Integer = 0 To n - 1
                        reg(da + i) = q(7 + 2 * i) * 256 + q(8 + 2 * i)
                    Next
                    scritti(da, n)
                End SyncLock
                Return chiudi(New List(Of Byte)(New Byte() {1, 16, q(2), q(3), q(4), q(5)}))
            Case 20
                Dim file = q(4) * 256 + q(5), rec = q(6) * 256 + q(7), n = q(8) * 256 + q(9)
                Dim v = recordFile(file, rec)
                If q(3) <> 6 OrElse v Is Nothing OrElse n <> v.Length Then Return eccezione(fc, 2)
                Dim r As New List(Of Byte) From {1, 20, CByte(2 + 2 * n), CByte(1 + 2 * n), 6}
                For Each x In v
                    r.Add(CByte((x >> 8) And &HFF))
                    r.Add(CByte(x And &HFF))
                Next
                Return chiudi(r)
            Case Else
                Return eccezione(fc, 1)
        End Select
    End Function

    ''' <summary>Live values and the clock, computed when they are read.</summary>
    Private Sub aggiornaValori()
        Dim t = DateTime.Now
        Dim s = t.Second
        reg(2) = If((t.Minute Mod 2) = 0, &H100, 0)
        reg(3) = &H100
        reg(4) = 2500 + 10 * s
        reg(5) = 1200 + 5 * s
        reg(6) = If(s < 10, &H100, 0)
        reg(7) = If(s > 50, 1, 0)
        Dim d = t + orologio
        reg(2000) = d.Year : reg(2001) = d.Month : reg(2002) = d.Day
        reg(2003) = d.Hour : reg(2004) = d.Minute : reg(2005) = d.Second
    End Sub

    Private Sub scritti(ByVal da As Integer, ByVal n As Integer)
        If da <= 2000 AndAlso da + n >= 2006 Then
            Try
                orologio = New DateTime(reg(2000), reg(2001), reg(2002), reg(2003), reg(2004), reg(2005)) - DateTime.Now
            Catch
            End Try
        End If
        If da <= 4000 AndAlso da + n > 4000 Then
            Dim c = reg(4000)
            If c = 10 Then reg(10) = 0
            If c >= 101 AndAlso c <= 200 Then reg(9) += c - 100
            If c >= 201 AndAlso c <= 300 Then reg(8) += c - 200
        End If
        Console.WriteLine("rtusim: scritti " & n & " registri da " & da)
    End Sub

    ''' <summary>
    ''' One record of a data file, made from the clock and the live values; Nothing past the
    ''' stored records. File 1: AIN1 min/avg/max, AIN2 min/avg/max. File 2: 14 day values a
    ''' channel. File 3: 16 samples of time (seconds of the device clock since 1970, high and low word), AIN1, AIN2.
    ''' </summary>
    Private Function recordFile(ByVal file As Integer, ByVal rec As Integer) As Integer()
        If rec < 0 OrElse rec >= nRecord Then Return Nothing
        Dim a1, a2 As Integer
        SyncLock lockReg
            aggiornaValori()
            a1 = reg(4) : a2 = reg(5)
        End SyncLock
        Select Case file
            Case 1
                Return New Integer() {a1 - 20 - rec, a1 - rec, a1 + 20 - rec, a2 - 10 - rec, a2 - rec, a2 + 10 - rec}
            Case 2
                Dim v(27) As Integer
                For i As Integer = 0 To 13
                    v(i) = a1 + i - rec
                    v(14 + i) = a2 + i - rec
                Next
                Return v
            Case 3
                Dim v(63) As Integer
                Dim t0 = CLng((DateTime.Now + orologio - New DateTime(1970, 1, 1)).TotalSeconds) - rec * 16 * 60L
                For i As Integer = 0 To 15
                    Dim t = t0 + i * 60L
                    v(4 * i) = CInt(t >> 16) And &HFFFF
                    v(4 * i + 1) = CInt(t And &HFFFF)
                    v(4 * i + 2) = a1 + i
                    v(4 * i + 3) = a2 + i
                Next
                Return v
        End Select
        Return Nothing
    End Function

    ' ---------------------------------------------------------------- GSM modem
    Private Sub modem(ByVal l As Linea)
        Dim eco As Boolean = True
        Dim riga As New StringBuilder
        While True
            Dim c = l.Leggi(Timeout.Infinite)
            If c = 10 Then Continue While
            If c <> 13 Then
                riga.Append(Chr(c))
                Continue While
            End If
            ' Like a modem, anything before the last "AT" of the line is dropped.
            Dim cmd = riga.ToString()
            riga.Clear()
            Dim inizio = cmd.ToUpperInvariant().LastIndexOf("AT")
            cmd = If(inizio >= 0, cmd.Substring(inizio), cmd).Trim()
            If eco Then l.Scrivi(cmd & vbCr)
            If cmd = "" Then Continue While
            Dim u = cmd.ToUpperInvariant()
            If u = "ATE0" Then
                eco = False
                ok(l)
            ElseIf u = "ATE1" Then
                eco = True
                ok(l)
            ElseIf u = "AT+CPIN?" Then
                l.Scrivi(vbCrLf & "+CPIN: READY" & vbCrLf) : ok(l)
            ElseIf u.StartsWith("ATD") Then
                Threading.Thread.Sleep(300)
                l.Scrivi(vbCrLf & "CONNECT 9600" & vbCrLf)
                chiamata(l)
            ElseIf u = "AT+CMGL=""ALL""" OrElse u = "AT+CMGL" Then
                elencaSms(l)
            ElseIf u.StartsWith("AT+CMGD=") Then
                If cancellaSms(CInt(Val(cmd.Substring(8)))) Then ok(l) Else l.Scrivi(vbCrLf & "ERROR" & vbCrLf)
            ElseIf u.StartsWith("AT+CMGS=") Then
                inviaSms(l, cmd.Substring(8).Trim(""""c))
            ElseIf u.StartsWith("AT") Then
                ok(l)
            Else
                l.Scrivi(vbCrLf & "ERROR" & vbCrLf)
            End If
        End While
    End Sub

    Private Sub ok(ByVal l As Linea)
        l.Scrivi(vbCrLf & "OK" & vbCrLf)
    End Sub

    ''' <summary>Data mode: Modbus frames until +++ (guard times of 1 s), then ATH.</summary>
    Private Sub chiamata(ByVal l As Linea)
        While True
            Dim t = l.Trama(30)
            If Encoding.ASCII.GetString(t) = "+++" AndAlso l.Silenzio(1000) Then
                ok(l)
                Exit While
            End If
            Dim r = modbus(t)
            If r IsNot Nothing Then l.Scrivi(r)
        End While
    End Sub

    Private Function messaggi() As String()
        If Not File.Exists(inbox) Then Return New String() {}
        Return File.ReadAllLines(inbox)
    End Function

    ''' <summary>Line i of the inbox is message i + 1; a deleted one leaves its line empty.</summary>
    Private Sub elencaSms(ByVal l As Linea)
        Dim sb As New StringBuilder
        SyncLock lockSms
            Dim m = messaggi()
            Dim ora = DateTime.Now.ToString("yy\/MM\/dd,HH\:mm\:ss") & "+04"
            For i As Integer = 0 To m.Length - 1
                If m(i).Trim() = "" Then Continue For
                sb.Append(vbCrLf & "+CMGL: " & (i + 1) & ",""REC UNREAD"",""+39333000" & (i + 1).ToString("0000") & """,,""" & ora & """" & vbCrLf & m(i))
            Next
        End SyncLock
        l.Scrivi(sb.ToString() & vbCrLf & vbCrLf & "OK" & vbCrLf)
    End Sub

    Private Function cancellaSms(ByVal indice As Integer) As Boolean
        SyncLock lockSms
            Dim m = messaggi()
            If indice < 1 OrElse indice > m.Length Then Return False
            m(indice - 1) = ""
            If Array.TrueForAll(m, Function(x) x.Trim() = "") Then m = New String() {}
            File.WriteAllLines(inbox, m)
            Return True
        End SyncLock
    End Function

    Private Sub inviaSms(ByVal l As Linea, ByVal numero As String)
        l.Scrivi(vbCrLf & "> ")
        Dim testo As New StringBuilder
        Dim c = l.Leggi(10000)
        While c >= 0 AndAlso c <> 26
            testo.Append(Chr(c))
            c = l.Leggi(10000)
        End While
        If c <> 26 Then
            l.Scrivi(vbCrLf & "ERROR" & vbCrLf)
            Return
        End If
        SyncLock lockSms
            File.AppendAllText(outbox, numero & vbTab & testo.ToString() & vbLf)
        End SyncLock
        l.Scrivi(vbCrLf & "+CMGS: 1" & vbCrLf & vbCrLf & "OK" & vbCrLf)
    End Sub
End Module
