' Stand-in for the Controlli library (not available): a GSM modem driven with AT commands over a
' clsSeriale. Data calls (ATD, +++, ATH) and SMS in text mode (AT+CMGL, AT+CMGD, AT+CMGS).
' Every method returns 0 when the modem answered as expected.
Imports System.Text

Public Class clsModem
    Private mSer As clsSeriale
    Private mLog As clsLog
    Private centroServizi As String = ""
    Private pin As String = ""
    Private telefono As String = ""
    Private timeoutMs As Integer = 1500
    ' Milliseconds a data call may take to connect.
    Public TimeoutConnessione As Integer = 60000
    Private rxAbilitato As Boolean = True

    Public Sub Modem_setSerial(ByVal s As clsSeriale)
        mSer = s
    End Sub

    Public Sub setLog(ByVal log As clsLog)
        mLog = log
    End Sub

    Private Sub log(ByVal msg As String)
        If mLog IsNot Nothing Then mLog.addLog("modem: " & msg)
    End Sub

    ''' <summary>
    ''' Keeps the settings and initialises the modem: echo off, PIN and service centre when given.
    ''' </summary>
    Public Function Set_Modem_Config(ByVal cs As String, ByVal pinSim As String, ByVal tel As String, ByVal timeout As Integer) As Integer
        centroServizi = If(cs, "")
        pin = If(pinSim, "")
        telefono = If(tel, "")
        timeoutMs = timeout
        If comando("AT") <> 0 Then Return 1
        If comando("ATE0") <> 0 Then Return 1
        If pin <> "" AndAlso Not risposta("AT+CPIN?").Contains("READY") Then
            If comando("AT+CPIN=""" & pin & """") <> 0 Then Return 1
        End If
        If centroServizi <> "" AndAlso comando("AT+CSCA=""" & centroServizi & """") <> 0 Then Return 1
        Return 0
    End Function

    ''' <summary>
    ''' While enabled the modem owns the incoming bytes (anything pending is dropped when it is
    ''' switched on); while disabled they are left to the Modbus exchange of a data call.
    ''' </summary>
    Public Sub EnableRxHandler(ByVal b As Boolean)
        rxAbilitato = b
        If b AndAlso mSer IsNot Nothing AndAlso mSer.isOpen() Then mSer.Svuota()
    End Sub

    ''' <summary>Data call: 0 on CONNECT.</summary>
    Public Function Connetti(ByVal tel As String) As Integer
        Dim r = attendi("ATD" & tel, TimeoutConnessione, "CONNECT", "NO CARRIER", "BUSY", "NO ANSWER", "ERROR")
        log("ATD" & tel & " -> " & r.Trim())
        Return If(r.Contains("CONNECT"), 0, 1)
    End Function

    ''' <summary>Hangs up: escape to command mode with +++ between guard times, then ATH.</summary>
    Public Function Disconnetti() As Integer
        Try
            Threading.Thread.Sleep(1100)
            mSer.Svuota()
            mSer.Scrivi(Encoding.ASCII.GetBytes("+++"))
            Dim r = leggiFinoA(2500, "OK", "ERROR")
            log("+++ -> " & r.Trim())
            Return If(comando("ATH") = 0, 0, 1)
        Catch ex As Exception
            log(ex.Message)
            Return 1
        End Try
    End Function

    ''' <summary>Appends every stored SMS to list as clsSMS.</summary>
    Public Function Ricevi_SMS(ByVal list As ArrayList) As Integer
        If comando("AT+CMGF=1") <> 0 Then Return 1
        Dim r = attendi("AT+CMGL=""ALL""", Math.Max(timeoutMs, 5000), vbCrLf & "OK" & vbCrLf, "ERROR")
        If Not r.Contains(vbCrLf & "OK") AndAlso Not r.StartsWith("OK") Then Return 1
        Dim righe = r.Split(New String() {vbCrLf}, StringSplitOptions.None)
        For i As Integer = 0 To righe.Length - 2
            If righe(i).StartsWith("+CMGL:") Then
                Dim campi = righe(i).Substring(6).Split(","c)
                Dim s As New clsSMS
                s.index = CInt(campi(0).Trim())
                If campi.Length > 2 Then s.sender = campi(2).Trim(""""c)
                If campi.Length > 5 Then s.timestamp = campi(4) & "," & campi(5)
                s.message = righe(i + 1)
                list.Add(s)
            End If
        Next
        log(list.Count & " SMS")
        Return 0
    End Function

    Public Function Cancella_SMS(ByVal index As Integer) As Integer
        Return comando("AT+CMGD=" & index)
    End Function

    Public Function Invia_SMS(ByVal tel As String, ByVal testo As String) As Integer
        If comando("AT+CMGF=1") <> 0 Then Return 1
        Dim r = attendi("AT+CMGS=""" & tel & """", timeoutMs, ">", "ERROR")
        If Not r.Contains(">") Then Return 1
        mSer.Scrivi(Encoding.ASCII.GetBytes(testo & Chr(26)))
        r = leggiFinoA(Math.Max(timeoutMs, 10000), vbCrLf & "OK", "ERROR")
        log("SMS a " & tel & " -> " & r.Trim())
        Return If(r.Contains("OK"), 0, 1)
    End Function

    Private Function comando(ByVal cmd As String) As Integer
        Dim r = risposta(cmd)
        Return If(r.Contains("OK") AndAlso Not r.Contains("ERROR"), 0, 1)
    End Function

    Private Function risposta(ByVal cmd As String) As String
        Dim r = attendi(cmd, timeoutMs, vbCrLf & "OK" & vbCrLf, "ERROR")
        log(cmd & " -> " & r.Trim().Replace(vbCrLf, " "))
        Return r
    End Function

    Private Function attendi(ByVal cmd As String, ByVal timeout As Integer, ByVal ParamArray fini() As String) As String
        Try
            mSer.Svuota()
            mSer.Scrivi(Encoding.ASCII.GetBytes(cmd & vbCr))
            Return leggiFinoA(timeout, fini)
        Catch ex As Exception
            log(ex.Message)
            Return ""
        End Try
    End Function

    Private Function leggiFinoA(ByVal timeout As Integer, ByVal ParamArray fini() As String) As String
        Dim sb As New StringBuilder
        Dim fine = DateTime.Now.AddMilliseconds(timeout)
        While DateTime.Now < fine
            Dim b = mSer.Leggi(1024, 50)
            If b.Length > 0 Then sb.Append(Encoding.ASCII.GetString(b))
            Dim s = sb.ToString()
            For Each f In fini
                If s.Contains(f) Then
                    ' A final word is whole once its line has ended (">" has no line end).
                    If f = ">" OrElse f.EndsWith(vbLf) OrElse s.Substring(s.IndexOf(f) + f.Length).Contains(vbLf) Then Return s
                End If
            Next
        End While
        Return sb.ToString()
    End Function
End Class
