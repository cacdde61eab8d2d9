Imports System.Windows.Forms

Public Class MainWindowTests

    ''' <summary>
    ''' Answers OK to the program's message boxes while a modal loop runs; their texts go to visti.
    ''' </summary>
    Friend Shared Function confermaMessaggi(Optional ByVal visti As List(Of String) = Nothing) As Timer
        ' Every 100 ms the handler scans the open forms. ToList copies them first because setting
        ' DialogResult closes a modal form and changes OpenForms mid-loop.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                                   If TypeOf f Is frmVisualizzaMessaggio AndAlso f.Visible Then
                                       ' The text recorded is that of the first Label on the
                                       ' message form.
                                       If visti IsNot Nothing Then visti.Add(f.Controls.OfType(Of Label)().First().Text)
                                       f.DialogResult = DialogResult.OK
                                   End If
                               Next
                           End Sub
        ' The caller disposes the returned Timer, as the Using below does, to stop the answering.
        t.Start()
        Return t
    End Function

    Friend Shared Function paginaAttuale(ByVal uc As ucDatastore) As Control
        ' DoEvents lets pending page changes finish before the first control of Panel1 is taken as
        ' the page on show.
        Application.DoEvents()
        Return uc.SplitContainer1.Panel1.Controls(0)
    End Function

    <Fact>
    Public Sub StartPageOpensAndClosesEveryPage()
        fileProgramma()
        Dim frm = MICRO_RTU_PC_CONFIGURATOR.My.MyProject.Forms.frmDatastore
        frm.Show()
        Try
            ' Showing frmDatastore makes it the form the program holds as mFrmMain.
            Assert.Same(frm, mFrmMain)
            Dim uc = frm.Controls.OfType(Of ucDatastore)().Single()
            Assert.Equal("Fermo", uc.ToolStripStatoDS.Text)
            Dim inizio = CType(paginaAttuale(uc), ucDSprincipale)
            Dim pulsanti = inizio.Controls(0).Controls.OfType(Of Button)().ToArray()
            Assert.Equal(3, pulsanti.Length)

            pulsanti(0).PerformClick()
            Dim cfg = Assert.IsType(Of ucProgetto)(paginaAttuale(uc))
            ' Message boxes raised while the project page works are answered OK until the Using
            ' block ends.
            Using confermaMessaggi()
                ' The first page has no exit: a new project opens the next one.
                cfg.btnNuovoPrj.PerformClick()
                Assert.True(cfg.btnEsci.Enabled)
                cfg.btnEsci.PerformClick()
            End Using
            ' Leaving a page brings back the same start page object, not a new one.
            Assert.Same(inizio, paginaAttuale(uc))

            pulsanti(1).PerformClick()
            Assert.IsType(Of ucDSdownload)(paginaAttuale(uc)).btnEsci.PerformClick()
            Assert.Same(inizio, paginaAttuale(uc))

            pulsanti(2).PerformClick()
            Assert.IsType(Of ucReport)(paginaAttuale(uc)).btnEsci.PerformClick()
            Assert.Same(inizio, paginaAttuale(uc))
        Finally
            frm.Close()
        End Try
    End Sub
End Class
