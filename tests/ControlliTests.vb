Imports System.IO.Ports
Imports Controlli

Public Class ControlliTests

    ''' <summary>
    ''' Builds a clsModbus on an already open port for one slave address, with a 500 ms reply
    ''' timeout and nRetry of 2. The timing test below relies on these two values.
    ''' </summary>
    Private Function modbusLocale(ByVal s As clsSeriale, ByVal indirizzo As Integer) As clsModbus
        Dim m As New clsModbus
        m.Modbus_setSerial(s)
        m.Address = indirizzo
        m.Timeout = 500
        m.nRetry = 2
        Return m
    End Function

    <Fact>
    Public Sub RegistersWrittenAreReadBack()
        Dim s = apri(LinkRTU, 300)
        Try
            Dim m = modbusLocale(s, 1)
            ' The write reply is checked by length only. Eight elements back means a reply came,
            ' while a refused or unanswered request gives an empty array, as the later asserts
            ' show.
            Dim r = m.Write_Multiple_Register(1001, 3, New Integer() {&H4142, 65535, 7})
            Assert.Equal(8, r.Length)
            Assert.Equal(New Integer() {&H4142, 65535, 7}, m.Read_Holding_Registers(1001, 3))
            ' Integer division by 256 keeps only the high byte of register 0, so the low byte may
            ' differ without failing the check.
            Assert.Equal(&H3C, m.Read_Holding_Registers(0, 1)(0) \ 256)
        Finally
            s.Serial_Close()
        End Try
    End Sub

    <Fact>
    Public Sub FileRecordsAreRead()
        Dim s = apri(LinkRTU, 300)
        Try
            Dim m = modbusLocale(s, 1)
            ' Each length asserted equals the count passed as the third argument, 6 and 64.
            Assert.Equal(6, m.Read_File_Record_Simple(1, 0, 6).Length)
            Assert.Equal(64, m.Read_File_Record_Simple(3, 2, 64).Length)
            ' A record the device does not hold is refused with an exception reply.
            Assert.Empty(m.Read_File_Record_Simple(1, 60000, 6))
        Finally
            s.Serial_Close()
        End Try
    End Sub

    <Fact>
    Public Sub WrongSlaveOrDeadLinkGivesEmptyWithinTimeout()
        Dim s = apri(LinkRTU, 300)
        Dim m = modbusLocale(s, 7)
        Dim sw = Stopwatch.StartNew()
        Dim v = m.Read_Holding_Registers(0, 1)
        sw.Stop()
        Assert.NotNull(v)
        Assert.Empty(v)
        ' The 900 ms floor can only be reached if more than one 500 ms timeout is waited out, so
        ' it checks that the retries happen. 3000 ms bounds the whole wait.
        Assert.InRange(sw.ElapsedMilliseconds, 900, 3000)
        s.Serial_Close()
        ' Closing twice must not throw. After the close, reads and writes return empty arrays
        ' instead of raising.
        s.Serial_Close()
        m.Address = 1
        Assert.Empty(m.Read_Holding_Registers(0, 1))
        Assert.Empty(m.Write_Multiple_Register(1000, 1, New Integer() {1}))
        ' Opening a port that does not exist surfaces as an IOException from apri.
        Assert.Throws(Of IO.IOException)(Sub() apri("/dev/ttyNONE99", 100))
    End Sub

    <Fact>
    Public Sub DataCallCarriesModbusUntilHangUp()
        Dim s = apri(LinkModem, 1000)
        Try
            Dim modem As New clsModem
            modem.Modem_setSerial(s)
            ' Set_Modem_Config, Connetti and Disconnetti report success as 0.
            Assert.Equal(0, modem.Set_Modem_Config("+39330", "1234", "0123", 1500))
            Assert.Equal(0, modem.Connetti("0123"))
            ' Receive handling in clsModem is switched off while clsModbus talks over the same
            ' port. It is switched back on before Disconnetti, which needs the modem's answers.
            modem.EnableRxHandler(False)
            Dim m = modbusLocale(s, 1)
            Assert.Equal(New Integer() {&H3C0C}, m.Read_Holding_Registers(0, 1))
            modem.EnableRxHandler(True)
            Assert.Equal(0, modem.Disconnetti())
            ' Back in command mode: a Modbus frame gets no Modbus reply.
            Assert.Empty(m.Read_Holding_Registers(0, 1))
        Finally
            s.Serial_Close()
        End Try
    End Sub

    <Fact>
    Public Sub SmsAreListedDeletedAndSent()
        ' The second message holds a comma and "OK", so listing must not break the text on either.
        File.WriteAllLines(Inbox, New String() {"primo messaggio", "secondo, con OK dentro"})
        If File.Exists(Outbox) Then File.Delete(Outbox)
        Dim s = apri(LinkModem, 1000)
        Try
            Dim modem As New clsModem
            modem.Modem_setSerial(s)
            Assert.Equal(0, modem.Set_Modem_Config("", "", "", 1500))
            Dim lista As New ArrayList
            Assert.Equal(0, modem.Ricevi_SMS(lista))
            Assert.Equal(2, lista.Count)
            Dim secondo = CType(lista(1), clsSMS)
            Assert.Equal("secondo, con OK dentro", secondo.message)
            ' Deleting by index leaves the other message with the same index it had before, as the
            ' assert after the second listing checks.
            Assert.Equal(0, modem.Cancella_SMS(CType(lista(0), clsSMS).index))
            lista.Clear()
            Assert.Equal(0, modem.Ricevi_SMS(lista))
            Assert.Equal(secondo.index, CType(Assert.Single(lista), clsSMS).index)
            Assert.Equal(0, modem.Invia_SMS("+39333123", "CONF"))
            ' The outbox gets the number, a tab, then the text.
            Assert.Contains("+39333123" & vbTab & "CONF", File.ReadAllText(Outbox))
        Finally
            s.Serial_Close()
        End Try
    End Sub
End Class
