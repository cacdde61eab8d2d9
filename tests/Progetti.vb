Imports Mono.Data.Sqlite

''' <summary>Projects and stations made with the program's own classes, in a folder of their own.</summary>
Public Module Progetti
    Public ReadOnly Property Cartella As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>
    ''' The program finds its data files next to the running exe (Application.StartupPath); under the
    ''' test host that is the host's folder, so the files that ship with the program are put there.
    ''' </summary>
    Public Sub fileProgramma()
        For Each f In New String() {"default.prjdspc", "default.urtupc", "Vuoto.mdb", "MICRO_RTU_PC_CONFIGURATOR.ini"}
            IO.File.Copy(IO.Path.Combine(Cartella, f), IO.Path.Combine(Windows.Forms.Application.StartupPath, f), True)
        Next
    End Sub

    Public Function nuovaCartella() As String
        Dim d = IO.Path.Combine(IO.Path.GetTempPath(), "rtutest_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>A station from the new-station template, saved as the configurator saves it.</summary>
    Public Function salvaStazione(ByVal dir As String, ByVal nome As String, ByVal cod As String) As String
        Dim r As New clsRTUds
        Assert.True(r.load(IO.Path.Combine(Cartella, "default.urtupc")))
        r.nome = nome
        r.descrizione = "Stazione " & nome
        r.numTelefono = "333" & cod
        r.numTelefonoPrefisso = "+39"
        Dim c = CType(r.cfg.mCfg, clsRTUcfgPC)
        c.codRTU = cod
        c.localita = "Loc " & nome
        c.oraAcc = New DateTime(2000, 1, 1, 7, 30, 0)
        c.durataAcc = 900
        Dim f = IO.Path.Combine(dir, nome & ".urtupc")
        Assert.True(r.save(f, "it") AndAlso r.cfg.save(f, "it") AndAlso c.save(f, "it"))
        Return f
    End Function

    ''' <summary>A project from the template with n stations, its links on the stand-in.</summary>
    Public Function nuovoProgetto(ByVal n As Integer) As clsProgetto
        Dim dir = nuovaCartella()
        Dim p As New clsProgetto
        Assert.True(p.load(IO.Path.Combine(Cartella, "default.prjdspc")))
        p.workingdir = dir
        p.descrizione = "Progetto di prova"
        p.namedb = IO.Path.Combine(dir, "dati.mdb")
        IO.File.Copy(IO.Path.Combine(Cartella, "Vuoto.mdb"), p.namedb)
        p.serialeLocalePortn = LinkRTU
        p.modemPortn = LinkModem
        For i As Integer = 1 To n
            p.addStazionePath(salvaStazione(dir, "ST" & i, CStr(i)))
        Next
        Assert.True(p.save(IO.Path.Combine(dir, "prova.prjdspc"), "it"))
        Return p
    End Function

    Public Function conta(ByVal p As clsProgetto, ByVal tabella As String, Optional ByVal dove As String = "1=1") As Integer
        Using c As New SqliteConnection("Data Source=" & p.namedb)
            c.Open()
            Using cmd As New SqliteCommand("SELECT COUNT(*) FROM " & tabella & " WHERE " & dove, c)
                Return CInt(cmd.ExecuteScalar())
            End Using
        End Using
    End Function
End Module
