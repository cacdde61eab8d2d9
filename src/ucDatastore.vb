''' <summary>
''' Hosts one page at a time in the first panel of SplitContainer1 and a logger in the second,
''' collapsed panel, with a toolbar that shows the datastore's running state, the selected project
''' and pending warnings. The five child controls are created in New, before InitializeComponent, so
''' the Load handler can already place the start page and the logger. Events from the children drive
''' everything: ucPrincipale's events switch to the config, download or report page, each child's
''' exit event returns to the start page, and ucDS's events recolour the toolbar. Sound requests
''' from ucPrj and ucDS are re-raised as Suona and SuonaDS, and the host then reads the file through
''' fileDaSuonare or fileDaSuonareDS.
''' </summary>
Public Class ucDatastore

#Region "Eventi"

    Public Event Suona()
    Public Event SuonaDS()

#End Region
#Region "Variabili Membro"
    ''' <summary>
    ''' setStatoDS handles only NessunProgetto and Fermo, so the other values leave the toolbar as
    ''' it is.
    ''' </summary>
    Private Enum StatiDS
        NessunProgetto = 0
        Fermo = 1
        Attivo = 2
        AttivoConSegnalazioniPendenti = 3
        FermoConSegnalazioniPendenti = 4
    End Enum
    ''' <summary>
    ''' Each value selects one child control in setStatoUI, and a value outside this set selects
    ''' none.
    ''' </summary>
    Private Enum StatiUI
        PaginaPrincipale = 0
        PaginaCfgProgetto = 1
        PaginaDSdownload = 2
        PaginaReport = 3
    End Enum
    Public cult As String
    Public frmMain As frmDatastore
    ''' <summary>
    ''' Both states are Integer rather than the enums, so they are compared against enum members
    ''' through implicit conversion.
    ''' </summary>
    Dim statoUI As Integer
    Dim statoDS As Integer
#End Region
#Region "Moduli di questa pagina"
    ''' <summary>
    ''' WithEvents is needed for the Handles clauses in the events region to bind to these children.
    ''' </summary>
    Private WithEvents ucPrincipale As ucDSprincipale
    Private WithEvents ucPrj As ucProgetto
    Private WithEvents ucDS As ucDSdownload
    Private WithEvents ucLog As ucDsLogger
    Private WithEvents ucRP As ucReport
#End Region
#Region "Costruttore"
    ''' <summary>
    ''' The states start at PaginaPrincipale and NessunProgetto, so Load shows the start page and a
    ''' red toolbar.
    ''' </summary>
    Public Sub New()
        statoUI = StatiUI.PaginaPrincipale
        statoDS = StatiDS.NessunProgetto
        ucPrincipale = New ucDSprincipale()
        ucPrj = New ucProgetto()
        ucDS = New ucDSdownload()
        ucLog = New ucDsLogger()
        ucRP = New ucReport()

        ' inizializza i componenti sulla form.
        InitializeComponent()


    End Sub
#End Region
#Region "Inizializzazioni"
    Private Sub ucDatastore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'start libero del DS
        setStatoUI()    'mette il prima pagina
        setStatoDS()    'setta a fermo il datastore
        ' The logger starts hidden, and only loggerVisibile(True) reopens the panel.
        SplitContainer1.Panel2Collapsed = True
        'aggiunge logger al pannello
        SplitContainer1.Panel2.Controls.Clear()
        SplitContainer1.Panel2.Controls.Add(ucLog)
        'le dimensione del utente control devono essere determinate dal container
        ucLog.Dock = DockStyle.Fill
        ucDS.init()

    End Sub
#End Region
#Region "Set"
    ''' <summary>
    ''' Only ucPrj and ucDS receive the culture string; ucPrincipale, ucLog and ucRP keep theirs.
    ''' </summary>
    Public Sub setCult(ByVal c As String)
        cult = c
        ucPrj.cult = c
        ucDS.cult = c
    End Sub
    ''' <summary>
    ''' Only ucPrj, ucDS and ucRP receive the main form; c is only read, never reassigned.
    ''' </summary>
    Public Sub setMainForm(ByRef c As frmDatastore)
        frmMain = c
        ucPrj.setMainForm(c)
        ucDS.setMainForm(c)
        ucRP.setMainForm(c)
    End Sub
#End Region
#Region "setta Control nel SplitContainer1.panel1"
    ''' <summary>
    ''' Clearing before adding keeps exactly one page in Panel1, and Dock Fill lets the panel size
    ''' it.
    ''' </summary>
    Private Sub setUC(ByRef uc As Control)
        'carica il primo panel con i controlli
        SplitContainer1.Panel1.Controls.Clear()
        SplitContainer1.Panel1.Controls.Add(uc)
        uc.Dock = DockStyle.Fill
    End Sub

#Region "resize"
    Private Sub SplitContainer1_Panel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplitContainer1.Panel1.Resize

    End Sub


#End Region
#End Region
#Region "Gestione Visualizzazione Attuale"
    Private Sub setStatoUI()    'set della visualizzazione dello stato
        ' i is declared as Object and later passed to setUC's Control parameter, so the conversion
        ' happens at run time.
        Dim i As Object = Nothing
        If statoUI = StatiUI.PaginaPrincipale Then
            i = ucPrincipale
        ElseIf statoUI = StatiUI.PaginaCfgProgetto Then
            i = ucPrj
            ' setInizio runs on every entry to the config page, not only the first time it is
            ' shown.
            ucPrj.setInizio()
        ElseIf statoUI = StatiUI.PaginaDSdownload Then
            i = ucDS
        ElseIf statoUI = StatiUI.PaginaReport Then
            i = ucRP
        End If
        setUC(i)
    End Sub
    ''' <summary>
    ''' Stores the new page and immediately redraws Panel1, so every navigation goes through here.
    ''' </summary>
    Private Sub setStatoUI(ByVal st As Integer)
        statoUI = st
        setStatoUI()
    End Sub

#End Region
#Region "Gestione Toolbar"
    Private Sub setStatoDS()
        'prima volta che parte non ancora un progetto selezionato
        If statoDS = StatiDS.NessunProgetto Then
            ToolStripStatoDS.Text = My.Resources.DS_Fermo  'fermo
            ToolStripStatoDS.BackColor = Color.Red
            ToolStripProgetto.Text = My.Resources.DS_noProgetto
            ToolStripProgetto.BackColor = Color.Red
            ToolStripAvvertimenti.Text = My.Resources.DS_noAvvertimenti
            ToolStripAvvertimenti.BackColor = Color.LightGreen
        ElseIf statoDS = StatiDS.Fermo Then
            ToolStripStatoDS.Text = My.Resources.DS_Fermo  'fermo
            ToolStripStatoDS.BackColor = Color.Red
        End If
    End Sub
    ''' <summary>
    ''' For example, "" shows DS_noProgetto in red, while "P1" shows "P1" in light green.
    ''' </summary>
    Private Sub setDSprogettoSelezionato(ByVal pname As String)
        If pname.Length = 0 Then
            ToolStripProgetto.Text = My.Resources.DS_noProgetto
            ToolStripProgetto.BackColor = Color.Red
        Else
            ToolStripProgetto.Text = pname
            ToolStripProgetto.BackColor = Color.LightGreen
        End If
    End Sub
    Private Sub setDSsegnalazioniPendenti(ByVal b As Boolean)
        If b Then
            ToolStripAvvertimenti.Text = My.Resources.DS_Avvertimenti
            ToolStripAvvertimenti.BackColor = Color.Red
        Else
            ToolStripAvvertimenti.Text = My.Resources.DS_noAvvertimenti
            ToolStripAvvertimenti.BackColor = Color.LightGreen
        End If

    End Sub
    ''' <summary>
    ''' True shows DS_Avviato in light green, and False shows DS_Fermo in red, the same as the Fermo
    ''' state.
    ''' </summary>
    Private Sub setDS(ByVal b As Boolean)
        If b Then
            ToolStripStatoDS.Text = My.Resources.DS_Avviato
            ToolStripStatoDS.BackColor = Color.LightGreen
        Else
            ToolStripStatoDS.Text = My.Resources.DS_Fermo  'fermo
            ToolStripStatoDS.BackColor = Color.Red
        End If

    End Sub

#End Region
#Region "logger Controol"
    Public Sub loggerVisibile(ByVal b As Boolean)
        ' Passing True gives Panel2Collapsed = False, which makes the logger visible.
        SplitContainer1.Panel2Collapsed = Not b
    End Sub
#End Region
#Region "file suona"
    Public Function fileDaSuonare() As String
        ' The value comes from ucPrj on each call, so a caller reacting to Suona gets the file
        ' ucPrj reports at that moment.
        Return ucPrj.getSuona
    End Function
    Public Function fileDaSuonareDS() As String
        Return ucDS.getFileSuonoSMS
    End Function
#End Region

#Region "Eventi Provenienti dagli uc"
    Private Sub ucPrincipale_cfg() Handles ucPrincipale.cfgRTU
        setStatoUI(StatiUI.PaginaCfgProgetto)
    End Sub
    Private Sub ucPrincipale_ds() Handles ucPrincipale.datastore
        setStatoUI(StatiUI.PaginaDSdownload)
    End Sub
    Private Sub ucPrincipale_rp() Handles ucPrincipale.report
        setStatoUI(StatiUI.PaginaReport)
    End Sub
    'dall uc progetto
    Private Sub ucPrj_esci() Handles ucPrj.Uscita
        setStatoUI(StatiUI.PaginaPrincipale)
    End Sub
    Private Sub ucPrj_suona() Handles ucPrj.Suona
        RaiseEvent Suona()

    End Sub
    Private Sub ucDS_esci() Handles ucDS.Esci
        setStatoUI(StatiUI.PaginaPrincipale)
    End Sub
    Private Sub ucDS_cambiatoProgetto() Handles ucDS.CambioProgetto
        ' The event carries no data, so the project name is read back from ucDS after it changes.
        setDSprogettoSelezionato(ucDS.getProgettoSelezionato)
    End Sub
    Private Sub ucDS_avvertimentiPendenti() Handles ucDS.NuoveSegnalazioniPendenti
        setDSsegnalazioniPendenti(True)
    End Sub
    Private Sub ucDS_no_avvertimentiPendenti() Handles ucDS.AzzeraSegnalazioniPendenti
        setDSsegnalazioniPendenti(False)
    End Sub
    Private Sub ucDS_avviato() Handles ucDS.Avviato
        setDS(True)
    End Sub
    Private Sub ucDS_fermo() Handles ucDS.Fermo
        setDS(False)
    End Sub
    Private Sub ucDS_suona() Handles ucDS.Suona
        RaiseEvent SuonaDS()
    End Sub

    Private Sub ucRP_esci() Handles ucRP.Esci
        setStatoUI(StatiUI.PaginaPrincipale)
    End Sub

#End Region


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        'dopo il ultimo log click arriva qui
        Timer1.Stop()

        SplitContainer1.Panel1.Show()
    End Sub
    Public Sub addLog(ByVal msg As String)
        ucLog.addLog(msg)
    End Sub
    Public Sub addLog(ByVal ts As DateTime, ByVal msg As String)
        ucLog.addLog(ts, msg)
    End Sub
End Class
