Imports System.Windows.Forms

Public Class DataLayerTests

    <Fact>
    Public Sub ProjectWithTwoStationsIsSavedAndLoadedBack()
        Dim p = nuovoProgetto(2)
        ' modemBaud and modemParity are stored as indexes. The asserts below read index 3 back as
        ' 9600 baud and index 2 as Parity.Odd.
        p.modemPinOn = True : p.modemPin = "1234" : p.modemBaud = 3 : p.modemParity = 2
        ' getCS joins prefix and number, so "+39" and "3000000001" give "+393000000001".
        p.modemCentroServiziOn = True : p.modemCentroServiziPrefisso = "+39" : p.modemCentroServiziTelefono = "3000000001"
        p.pop3addr = "ds@example.org" : p.backupFTP = True
        Assert.True(p.save(p.filename, "it"))
        Dim q As New clsProgetto
        ' Every value asserted from here comes from q, a separate instance filled only from the
        ' saved file.
        Assert.True(q.load(p.filename))
        Assert.Equal("Progetto di prova", q.descrizione)
        Assert.Equal(p.namedb, q.namedb)
        Assert.Equal(9600, q.getModemBaud())
        Assert.Equal(CInt(IO.Ports.Parity.Odd), q.getModemParity())
        Assert.Equal("1234", q.getPIN())
        Assert.Equal("+393000000001", q.getCS())
        Assert.Equal("ds@example.org", q.pop3addr)
        Assert.True(q.backupFTP)
        ' backupSMS was never set, so it must come back False.
        Assert.False(q.backupSMS)
        Assert.Equal(p.stazioniPath, q.stazioniPath)
        Dim s2 = CType(q.stazioni(1), clsRTUds)
        Assert.Equal("ST2", s2.nome)
        Assert.Equal("+393332", s2.getNumTelefono())
        Assert.Equal(3, s2.files.Length)
        Dim c2 = CType(s2.cfg.mCfg, clsRTUcfgPC)
        Assert.Equal("2", c2.codRTU)
        Assert.Equal("Loc ST2", c2.localita)
        ' Only the time of day of oraAcc is compared; the date part plays no role in the check.
        Assert.Equal(New TimeSpan(7, 30, 0), c2.oraAcc.TimeOfDay)
        Dim ind As Integer = -1
        ' ricercaCODRTU finds a station by its code and returns its position through the ByRef
        ' argument, so code 2 gives index 1.
        Assert.True(q.ricercaCODRTU(2, ind))
        Assert.Equal(1, ind)
        ' Loading a path that does not exist returns False rather than throwing.
        Assert.False(New clsProgetto().load(p.filename & ".manca"))
        ' Emptied for a new project, nothing of the mailbox or backups is left.
        q.svuota()
        Assert.Equal("", q.pop3addr)
        Assert.False(q.backupFTP)
        ' A station file without the second channel's A/D number reads channel 0 for it.
        Dim f2 = p.stazioniPath(1)
        ' The station file is rewritten without the one line starting "NUMERO CANALE ANALOGICA 1",
        ' leaving every other line in place.
        File.WriteAllLines(f2, File.ReadAllLines(f2).Where(Function(r) Not r.StartsWith("NUMERO CANALE ANALOGICA 1")))
        Dim ini As New clsINI_PC_RTU_CFG
        ini.loadCultura(f2)
        Assert.Equal(0, ini.load_Ingressi_Analogici_canale_ana1())
    End Sub

    <Fact>
    Public Sub NewProjectTemplateLoads()
        Dim p As New clsProgetto
        Assert.True(p.load(IO.Path.Combine(Cartella, "default.prjdspc")))
        Assert.Equal(19200, p.getModemBaud())
        Assert.Empty(p.stazioni)
        Assert.Equal("", p.getCS())
    End Sub

    ''' <summary>
    ''' Creates clsOperazioniProgetto with Nothing as its constructor argument and selects the
    ''' project and its first station. It fails the test at once if the local link cannot be opened.
    ''' Callers close the link with disconnettiLocale in Finally.
    ''' </summary>
    Private Function connesso(ByVal p As clsProgetto) As clsOperazioniProgetto
        Dim op As New clsOperazioniProgetto(Nothing)
        op.setProgetto(p)
        op.setStazione(0)
        Assert.True(op.connettiLocale())
        Return op
    End Function

    <Fact>
    Public Sub FullConfigurationIsWrittenAndReadBack()
        Dim p = nuovoProgetto(1)
        Dim staz = CType(p.stazioni(0), clsRTUds)
        Dim c = CType(staz.cfg.mCfg, clsRTUcfgPC)
        ' Each field set here is cleared after sending, so a value seen after the read can only
        ' have come from the device.
        c.pinEn = True : c.pin = "4321" : c.csEn = True : c.cs = "3000000002" : c.telefono = "3331234567"
        ' smtp_to is 120 "a" characters plus "@example.org", 132 characters in all. This tests a
        ' long string through both the write and the read.
        c.descrPosto1 = "Posto uno" : c.gprs_apn = "apn.example" : c.smtp_to = New String("a"c, 120) & "@example.org" : c.ftp_address = "ftp://u:p@h:21/d"
        ' durataAcc of 70000 is above 65535, so it cannot fit in one 16-bit register.
        c.freqAcc = 2 : c.durataAcc = 70000 : c.send_mode = 773
        Dim op = connesso(p)
        Try
            Assert.True(op.inviaCFGcompleta(New ProgressBar, 0, 100))
            ' atteso keeps copies of the string values and oraAcc before c is cleared. The numeric
            ' fields are checked against literals instead.
            Dim atteso = New clsRTUcfgPC With {.codRTU = c.codRTU, .pin = c.pin, .cs = c.cs, .telefono = c.telefono, .descrPosto1 = c.descrPosto1,
                                                .gprs_apn = c.gprs_apn, .smtp_to = c.smtp_to, .ftp_address = c.ftp_address, .oraAcc = c.oraAcc}
            c.codRTU = "" : c.pin = "" : c.pinEn = False : c.cs = "" : c.telefono = "" : c.descrPosto1 = "" : c.gprs_apn = ""
            c.smtp_to = "" : c.ftp_address = "" : c.freqAcc = 0 : c.durataAcc = 0 : c.oraAcc = DateTime.MinValue : c.send_mode = 0
            ' letturaCFGcompleta fills the same clsRTUcfgPC object the project holds, which is why
            ' c shows what was read.
            Assert.True(op.letturaCFGcompleta(New ProgressBar, 0, 100))
            Assert.Equal(atteso.codRTU, c.codRTU)
            Assert.True(c.pinEn)
            Assert.Equal(atteso.pin, c.pin)
            Assert.Equal(atteso.cs, c.cs)
            Assert.Equal(atteso.telefono, c.telefono)
            Assert.Equal(atteso.descrPosto1, c.descrPosto1)
            Assert.Equal(atteso.gprs_apn, c.gprs_apn)
            Assert.Equal(atteso.smtp_to, c.smtp_to)
            Assert.Equal(atteso.ftp_address, c.ftp_address)
            Assert.Equal(atteso.oraAcc.TimeOfDay, c.oraAcc.TimeOfDay)
            Assert.Equal(2, c.freqAcc)
            Assert.Equal(70000, c.durataAcc)
            Assert.Equal(773, c.send_mode)
        Finally
            op.disconnettiLocale()
        End Try
    End Sub

    <Fact>
    Public Sub DateTimeIsSentAndReadBack()
        Dim op = connesso(nuovoProgetto(1))
        Try
            Dim d As New DateTime(2031, 5, 6, 7, 8, 9)
            Assert.True(op.inviaDataOra(d))
            Dim letto As Date
            Assert.True(op.leggiDataOra(letto))
            ' The read may lag the write, so 5 s of clock run after d is allowed.
            Assert.InRange(letto, d, d.AddSeconds(5))
            ' After sincronizzaOra, the device time read back must lie within 5 s either side of
            ' the PC clock.
            Assert.True(op.sincronizzaOra(DateTime.Now))
            Assert.True(op.leggiDataOra(letto))
            Assert.InRange(letto, DateTime.Now.AddSeconds(-5), DateTime.Now.AddSeconds(5))
        Finally
            op.disconnettiLocale()
        End Try
    End Sub

    <Fact>
    Public Sub WrongMachineIdRefusesTheConnection()
        Dim s = apri(LinkRTU, 300)
        Dim m As New Controlli.clsModbus
        m.Modbus_setSerial(s)
        m.Timeout = 500
        Try
            ' Register 0 is overwritten with a value other than &H3C0C. The 8-element reply
            ' confirms the write, and the port is then closed so connettiLocale can open it.
            Assert.Equal(8, m.Write_Multiple_Register(0, 1, New Integer() {&H3D0C}).Length)
            s.Serial_Close()
            Dim op As New clsOperazioniProgetto(Nothing)
            op.setProgetto(nuovoProgetto(1))
            op.setStazione(0)
            ' With that value in register 0, connettiLocale reports failure.
            Assert.False(op.connettiLocale())
        Finally
            ' The port is reopened to put &H3C0C back, so later tests connecting to the same
            ' device are not refused.
            s.Serial_Open(LinkRTU, 9600, IO.Ports.Parity.None, 8, IO.Ports.StopBits.One, 300, IO.Ports.Handshake.None)
            m.Write_Multiple_Register(0, 1, New Integer() {&H3C0C})
            s.Serial_Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds twelve six-digit zero-padded numbers counting up from base, 72 characters in all. For
    ''' example, blocco(2500) runs "002500002501" and so on up to "002511". DatastoreTests uses it
    ''' too.
    ''' </summary>
    Friend Shared Function blocco(ByVal base As Integer) As String
        Dim sb As New Text.StringBuilder
        For i As Integer = 0 To 11
            sb.Append((base + i).ToString("000000"))
        Next
        Return sb.ToString()
    End Function

    <Fact>
    Public Sub SmsAreDecodedStoredOrKeptAsUnrecognised()
        Dim p = nuovoProgetto(2)
        ' Tables are created first so insertDB has somewhere to write.
        Assert.True(New clsDBdatastore(p, -1, Nothing).creaTabelle())
        Dim giorno = "000002" & "41" & "151226" & "1" & "3" & blocco(2500) & blocco(1200)
        Dim evento = "000001" & "80" & "1512261030" & "005" & "1" & "0" & "1"
        ' ignoto keeps the body of giorno but changes its first six digits, and it is left
        ' unhandled. Corrected to "000001" below, it is stored for ST1.
        Dim ignoto = "000009" & giorno.Substring(6)
        ' guasto has a letter among its digits, which keeps it in the unhandled list.
        Dim guasto = "000001" & "41" & "151226" & "1" & "1" & "12x456"
        File.WriteAllLines(Inbox, New String() {giorno, evento, ignoto, guasto})
        ' The second channel of ST2 has a scaling of its own, which its daily mean takes.
        Dim s2 = CType(p.stazioni(1), clsRTUds)
        s2.cfg.sensore2_span = 100
        ' media2 runs 1200, the base of the second block, through the clsRTUcfgPC scaling2 and
        ' then the cfg scaling2 with sensore2_span at 100. The mean stored for channel 2 must
        ' match it within 0.0001.
        Dim media2 = s2.cfg.scaling2(CType(s2.cfg.mCfg, clsRTUcfgPC).scaling2(1200))
        Dim ds As New clsDatastoreSMS(p)
        ' getSMS, newSMS and insertDB run in that order, and each must report success.
        Assert.True(ds.getSMS())
        Assert.True(ds.newSMS())
        Assert.True(ds.insertDB())
        Assert.Equal(2, conta(p, "PC_GIORNI", "STAZIONE = 'ST2' AND FONTE = 'SMS'"))
        ' The assert ties "151226" in giorno to DATAORA 2026-12-15, read as day, month and
        ' two-digit year.
        Assert.Equal(1, conta(p, "PC_GIORNI", "CANALE = 2 AND DATAORA = '2026-12-15 00:00:00'"))
        Assert.Equal(1, conta(p, "PC_GIORNI", String.Format(Globalization.CultureInfo.InvariantCulture, "CANALE = 2 AND ABS(MEDIA - {0}) < 0.0001", media2)))
        Assert.Equal(1, conta(p, "PC_EVENTI", "STAZIONE = 'ST1' AND EVENTO = 5 AND CANALE_ONOFF = 1 AND STATO_RTU = 1"))
        Dim nonGestiti() As Controlli.clsSMS = Nothing
        Assert.True(ds.selectSMSnonGestito(nonGestiti))
        ' Unhandled messages come back in inbox order, with ignoto before guasto.
        Assert.Equal(New String() {ignoto, guasto}, nonGestiti.Select(Function(x) x.message).ToArray())
        ' Still wrong after the correction: it stays in the list.
        ds.rielaboraSMS(nonGestiti(1), guasto & "9")
        ' A correction that decodes is stored and drops out of the unhandled list. A failed one
        ' replaces the stored text, as the next assert shows.
        Assert.True(ds.rielaboraSMS(nonGestiti(0), "000001" & giorno.Substring(6)))
        Assert.True(ds.selectSMSnonGestito(nonGestiti))
        Assert.Equal(guasto & "9", Assert.Single(nonGestiti).message)
        ' The corrected message gives ST1 two day rows, as giorno gave ST2.
        Assert.Equal(2, conta(p, "PC_GIORNI", "STAZIONE = 'ST1'"))
        ' The inbox was consumed by the first pass, so fetching and finding new messages no longer
        ' both succeed.
        Assert.False(ds.getSMS() AndAlso ds.newSMS())
    End Sub

    <Fact>
    Public Sub DataFilesDownloadIntoTheDatabase()
        Dim p = nuovoProgetto(1)
        Assert.True(New clsDBdatastore(p, -1, Nothing).creaTabelle())
        Dim th As New clsDSth(New ucDSdownload())
        Dim op = connesso(p)
        Try
            Dim f1 As New clsFileDati_file1_PC(p, 0)
            Assert.True(op.letturaPCfile1(th, f1, 0, 4))
            Assert.True(f1.insertDB())
            Dim f2 As New clsFileDati_file2_PC(p, 0)
            Assert.True(op.letturaPCfile2(th, f2, 0, 1))
            Assert.True(f2.insertDB(th))
            Dim f3 As New clsFileDati_file3_PC(p, 0)
            Assert.True(op.letturaPCfile3(th, f3, 3, 3))
            Assert.True(f3.insertDB(th))
            ' Records past those the device holds are not read, and only read ones are stored.
            Dim f1b As New clsFileDati_file1_PC(p, 0)
            Assert.True(op.letturaPCfile1(th, f1b, 46, 50))
            ' The device stops short of record 50. Only 2 of the records asked for are read, and
            ' only those are inserted.
            Assert.Equal(2, f1b.mintNrecordInserted)
            Assert.True(f1b.insertDB())
        Finally
            op.disconnettiLocale()
        End Try
        ' The seven minute rows agree with five from records 0 to 4 plus the two above.
        Assert.Equal(7, conta(p, "PC_MINUTI", "STAZIONE = 'ST1'"))
        Assert.Equal(4, conta(p, "PC_GIORNI", "FONTE = 'DATI'"))
        Assert.Equal(16, conta(p, "PC_CAMPIONI"))
    End Sub
End Class
