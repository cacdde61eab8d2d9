' User control that shows one page at a time in a tab control, chosen by a state value. The public
' entry methods stop the serial timers where needed and call setStato, which stores the state,
' updates the toolbar, enables the navigation buttons from the PaginaSetup values for that state,
' runs the page's optional function, then swaps in the page. Loading hands prj to
' mOperazioniProgetto and starts on the project page.
Partial Public Class ucProgetto
    Inherits System.Windows.Forms.UserControl

    Public Shared nomeStazioneDefault = "default.urtupc"
    Public Shared nomeProgettoDefault = "default.prjdspc"

    'variabili di gestione suono

    ' evento torna la stringa contenente il file da suonare
    Public Function getSuona() As String
        getSuona = fileDaSuonare
    End Function




#Region "gestione stato"

    'assegna la pagina da visualizzare nei tabs


#End Region

#Region "inizializzazione pagine"
    ''' <summary>
    ''' Clearing first leaves exactly one page, so it is always at index 0 and gets a blank caption.
    ''' </summary>
    Private Sub setPagina()
        If TabControl1.TabPages.Count > 0 Then
            TabControl1.TabPages.Clear()
        End If
        TabControl1.TabPages.Add(tabs(stato))
        TabControl1.TabPages(0).Text = ""
    End Sub

    Public Sub setInizio()

        tmrModemSeriali.Stop()
        tmrLocaleSeriali.Stop()
        setStato(StatiUI.PaginaProgetto)
    End Sub
    Public Sub setInizioProgetto()

        tmrModemSeriali.Stop()
        tmrLocaleSeriali.Stop()
        setStato(StatiUI.PaginaWorkDir)
    End Sub
Public Sub setInizioStazione()

         setStato(ucStato.modStazione)
     End Sub
'funzione stati
    Private Sub setStato(ByVal st As Integer)

        ' Stored first because the PaginaSetup lookups and setPagina all read stato, not st.
        stato = st

        'inizializzazione toolbar
        If st = StatiUI.PaginaProgetto Then
            ToolStripProgetto.Text = ""
            ToolStripStazione.Visible = False
            ToolStripLabelStazione.Visible = False
        Else
            setProgettoStazione()
        End If
        'inizializzazione pannello
        btnAvanti.Enabled = PaginaSetup(stato, 1)
        btnIndietro.Enabled = PaginaSetup(stato, 2)
        btnHome.Enabled = PaginaSetup(stato, 3)
        ' Save shares entry 3 with Home, so the two are always enabled together.
        btnSalva.Enabled = PaginaSetup(stato, 3)
        btnEsci.Enabled = PaginaSetup(stato, 4)
        'funzione pagina
        Dim f As funzionePagina = PaginaSetup(stato, 5)
        If Not f Is Nothing Then
            f()
        End If
        setPagina()

    End Sub


#End Region

    Private Sub ucProgetto_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout

    End Sub

    Private Sub ucProgetto_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub ucProgetto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The project is handed over before setInizio, so the first page's function already has
        ' it.
        mOperazioniProgetto.setProgetto(prj)

        setInizio()
    End Sub
    Public Sub setMainForm(ByRef c As frmDatastore)
        Me.frmMain = c
    End Sub

#Region "pannello"
#End Region



End Class
