' Stand-in for the Controlli library (not available): a Modbus RTU master over a clsSeriale.
' Function codes 03 (read holding registers), 16 (write multiple registers) and 20 (read file
' record, reference type 6), CRC-16/MODBUS. Any failure gives an empty array: never Nothing,
' never an exception.
Public Class clsModbus
    Public nRetry As Integer = 3
    Public Address As Integer = 1
    ' Milliseconds allowed for each reply.
    Public Timeout As Integer = 1000
    Private mSer As clsSeriale
    Private mLog As clsLog

    Public Sub Modbus_setSerial(ByVal s As clsSeriale)
        mSer = s
    End Sub

    Public Sub setLog(ByVal log As clsLog)
        mLog = log
    End Sub

    Public Shared Function CRC16(ByVal b() As Byte, ByVal n As Integer) As Integer
        Dim crc As Integer = &HFFFF
        For i As Integer = 0 To n - 1
            crc = crc Xor b(i)
            For j As Integer = 1 To 8
                If (crc And 1) <> 0 Then crc = (crc >> 1) Xor &HA001 Else crc >>= 1
            Next
        Next
        Return crc
    End Function

    Private Shared Function conCRC(ByVal pdu As List(Of Byte)) As Byte()
        Dim b = pdu.ToArray()
        Dim crc = CRC16(b, b.Length)
        pdu.Add(CByte(crc And &HFF))
        pdu.Add(CByte(crc >> 8))
        Return pdu.ToArray()
    End Function

    ''' <summary>
    ''' Sends a request and returns the whole checked reply (address, function, data, CRC), or an
    ''' empty array after nRetry failed tries.
    ''' </summary>
    Private Function scambia(ByVal req() As Byte, ByVal lunghezzaAttesa As Integer) As Byte()
        For tentativo As Integer = 1 To Math.Max(1, nRetry)
            Try
                If mSer Is Nothing OrElse Not mSer.isOpen() Then Exit For
                mSer.Svuota()
                mSer.Scrivi(req)
                Dim r = riceviRisposta(req(1), lunghezzaAttesa)
                If r.Length > 0 Then Return r
            Catch ex As Exception
                log("modbus: " & ex.Message)
            End Try
        Next
        Return New Byte() {}
    End Function

    Private Function riceviRisposta(ByVal fc As Byte, ByVal lunghezzaAttesa As Integer) As Byte()
        Dim buf As New List(Of Byte)
        Dim fine = DateTime.Now.AddMilliseconds(Timeout)
        While DateTime.Now < fine
            Dim attesa As Integer = lunghezzaAttesa
            If buf.Count >= 2 AndAlso (buf(1) And &H80) <> 0 Then attesa = 5
            If buf.Count >= 3 AndAlso fc = 20 AndAlso (buf(1) And &H80) = 0 Then attesa = buf(2) + 5
            If buf.Count >= attesa Then Exit While
            Dim resto = CInt(Math.Max(1, (fine - DateTime.Now).TotalMilliseconds))
            buf.AddRange(mSer.Leggi(attesa - buf.Count, resto))
        End While
        Dim r = buf.ToArray()
        If r.Length < 5 Then
            log("modbus: timeout")
            Return New Byte() {}
        End If
        Dim crc = CRC16(r, r.Length - 2)
        If r(r.Length - 2) <> (crc And &HFF) OrElse r(r.Length - 1) <> (crc >> 8) Then
            log("modbus: CRC errato")
            Return New Byte() {}
        End If
        If r(0) <> Address OrElse (r(1) And &H7F) <> fc Then
            log("modbus: risposta di un altro slave o funzione")
            Return New Byte() {}
        End If
        If (r(1) And &H80) <> 0 Then
            log("modbus: eccezione " & r(2))
            Return New Byte() {}
        End If
        Return r
    End Function

    Private Sub log(ByVal msg As String)
        If mLog IsNot Nothing Then mLog.addLog(msg)
    End Sub

    Private Shared Function registri(ByVal r() As Byte, ByVal da As Integer, ByVal n As Integer) As Integer()
        Dim v(n - 1) As Integer
        For i As Integer = 0 To n - 1
            v(i) = r(da + 2 * i) * 256 + r(da + 2 * i + 1)
        Next
        Return v
    End Function

    ''' <summary>FC 03: n registers from start, unsigned 0..65535.</summary>
    Public Function Read_Holding_Registers(ByVal start As Integer, ByVal n As Integer) As Integer()
        Try
            Dim req = conCRC(New List(Of Byte) From {CByte(Address), 3, CByte(start >> 8), CByte(start And &HFF), CByte(n >> 8), CByte(n And &HFF)})
            Dim r = scambia(req, 5 + 2 * n)
            If r.Length <> 5 + 2 * n OrElse r(2) <> 2 * n Then Return New Integer() {}
            Return registri(r, 3, n)
        Catch ex As Exception
            Return New Integer() {}
        End Try
    End Function

    ''' <summary>FC 16: writes n values from start; returns the slave's reply frame.</summary>
    Public Function Write_Multiple_Register(ByVal start As Integer, ByVal n As Integer, ByVal values() As Integer) As Byte()
        Try
            Dim pdu As New List(Of Byte) From {CByte(Address), 16, CByte(start >> 8), CByte(start And &HFF), CByte(n >> 8), CByte(n And &HFF), CByte(2 * n)}
            For i As Integer = 0 To n - 1
                pdu.Add(CByte((values(i) >> 8) And &HFF))
                pdu.Add(CByte(values(i) And &HFF))
            Next
            Dim r = scambia(conCRC(pdu), 8)
            If r.Length <> 8 Then Return New Byte() {}
            Return r
        Catch ex As Exception
            Return New Byte() {}
        End Try
    End Function

    ''' <summary>FC 20, reference type 6: n registers of one record of a file.</summary>
    Public Function Read_File_Record_Simple(ByVal file As Integer, ByVal record As Integer, ByVal n As Integer) As Integer()
        Try
            Dim req = conCRC(New List(Of Byte) From {CByte(Address), 20, 7, 6, CByte(file >> 8), CByte(file And &HFF),
                                                    CByte(record >> 8), CByte(record And &HFF), CByte(n >> 8), CByte(n And &HFF)})
            Dim r = scambia(req, 7 + 2 * n)
            If r.Length <> 7 + 2 * n OrElse r(3) <> 1 + 2 * n OrElse r(4) <> 6 Then Return New Integer() {}
            Return registri(r, 5, n)
        Catch ex As Exception
            Return New Integer() {}
        End Try
    End Function
End Class
