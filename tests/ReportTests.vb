''' <summary>
''' Fills a fresh two-station project's database through the data-file and SMS classes and checks
''' which rows select_Report gives per time range, station and day-value source; the second test
''' round-trips trace settings of one ucReportTraccia through a file into a new one.
''' </summary>
Public Class ReportTests

    <Fact>
    Public Sub SelectReturnsTheStationsValuesInTheRangeOnly()
        Dim p = nuovoProgetto(2)
        ' The tables must exist before insertDB writes any record.
        Assert.True(New clsDBdatastore(p, -1, Nothing).creaTabelle())
        Dim t0 As New DateTime(2026, 3, 1, 10, 0, 0)
        For s As Integer = 0 To 1
            Dim f As New clsFileDati_file1_PC(p, s)
            f.init(3)
            For r As Integer = 0 To 2
                ' Record r of station s is stamped r minutes after t0, so station 0 holds first
                ' values 0,1,2 and second values 1000,1001,1002, and station 1 holds the same plus
                ' 100.
                f.addRecord(r, New Integer() {100 * s + r, 1000 + 100 * s + r, 2000, 3000, 4000, 5000}, t0.AddMinutes(r))
            Next
            Assert.True(f.insertDB())
        Next
        Dim staz = CType(p.stazioni(0), clsRTUds)
        Dim c = CType(staz.cfg.mCfg, clsRTUcfgPC)
        Dim db As New clsDBdatastore(p, 0, Nothing)
        ' The range opens 30 seconds after t0 and ends exactly on the third record, so record 0 is
        ' left out and the end bound is included.
        Dim t = db.select_Report(2, 0, t0.AddSeconds(30), t0.AddMinutes(2))
        Assert.Equal(New DateTime() {t0.AddMinutes(1), t0.AddMinutes(2)}, t.Rows.Cast(Of DataRow)().Select(Function(r) CDate(r("DATAORA"))).ToArray())
        ' Row 0 is record 1, whose raw 1001 goes through both scaling steps; the values are
        ' compared to six decimal places.
        Assert.Equal(staz.cfg.scaling1(c.scaling1(1001)), CDbl(t.Rows(0)("VALORE")), 6)
        Assert.Empty(db.select_Report(2, 0, t0.AddDays(1), t0.AddDays(2)).Rows)

        ' Day values: the source chooses SMS, downloaded files or both.
        Dim sms As New clsPCsms(staz)
        Assert.True(sms.decode("000001" & "41" & "010326" & "1" & "1" & DataLayerTests.blocco(2500)))
        Assert.True(db.insert_PC_DAY1(sms))
        Dim f2 As New clsFileDati_file2_PC(p, 0)
        f2.init(1)
        f2.addRecord(0, Enumerable.Range(2600, 28).ToArray(), t0)
        Assert.True(f2.insertDB(Nothing))
        Dim giorno = t0.Date
        ' One day value comes from the SMS and one from the downloaded file on the same day, so
        ' each single source gives one row and source 2 gives both.
        Assert.Equal(1, db.select_Report(8, 0, giorno, giorno).Rows.Count)
        Assert.Equal(1, db.select_Report(8, 1, giorno, giorno).Rows.Count)
        Assert.Equal(2, db.select_Report(8, 2, giorno, giorno).Rows.Count)
        Assert.Empty(New clsDBdatastore(p, 1, Nothing).select_Report(8, 2, giorno, giorno).Rows)
    End Sub

    <Fact>
    Public Sub TraceSettingsAreSavedAndLoadedBack()
        Dim f = IO.Path.Combine(nuovaCartella(), "prova.trcpc")
        Dim stazioni() As String = {"Pozzo", "Sorgente"}
        Dim a As New ucReportTraccia
        a.setStazioni(stazioni)
        a.setVarsGP()
        a.cmbEnable.SelectedIndex = 1
        a.cmbStazione.SelectedIndex = 1
        a.cmbVar.SelectedIndex = 30
        a.chkSmooth.Checked = True
        Assert.True(a.save(f, 2))
        Dim b As New ucReportTraccia
        b.setStazioni(stazioni)
        b.setVarsGP()
        Assert.True(b.loadd(f, 2))
        Assert.True(b.getTracciaSelected())
        Assert.Equal(1, b.getTracciaStazione())
        Assert.Equal(30, b.getTracciaVariabile())
        Assert.True(b.isDigitale())
        Assert.True(b.getInterpola())
        ' Trace slot 0 was never saved, so it reads back unselected.
        Assert.True(b.loadd(f, 0))
        Assert.False(b.getTracciaSelected())
        Assert.Equal(0, b.getTracciaVariabile())
        Assert.False(b.isDigitale())
    End Sub
End Class
