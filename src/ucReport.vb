Imports ZedGraph

''' <summary>
''' The report page: up to four traces (station, variable, smoothing) of the project selected for
''' the datastore, drawn with ZedGraph over a time range from the project's database. The trace
''' settings are kept in a file beside the project.
''' </summary>
Public Class ucReport
    Inherits System.Windows.Forms.UserControl

    Public Event Esci()

    Public frmMain As frmDatastore
    Private ReadOnly colori() As Color = {Color.Blue, Color.Red, Color.Green, Color.DarkOrange}
    Private ReadOnly tracce As New List(Of ucReportTraccia)
    Private ReadOnly dtpDa As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy HH:mm", .Width = 140}
    Private ReadOnly dtpA As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy HH:mm", .Width = 140}
    Private WithEvents btnDisegna As New Button With {.Text = "Disegna", .Width = 90}
    Friend WithEvents btnEsci As New Button With {.Text = "Esci", .Width = 90}
    Private ReadOnly lblMessaggio As New System.Windows.Forms.Label With {.AutoSize = True, .ForeColor = Color.DarkRed, .Padding = New Padding(0, 6, 0, 0)}
    Friend ReadOnly grafico As New ZedGraphControl With {.Dock = DockStyle.Fill}
    Private prj As clsProgetto

    Public Sub New()
        Dim pannelloTracce As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 280, .AutoScroll = True, .FlowDirection = FlowDirection.LeftToRight}
        For i As Integer = 0 To colori.Length - 1
            Dim t As New ucReportTraccia
            t.nome = "Traccia " & (i + 1)
            t.setTracciaColor(colori(i))
            t.setVarsGP()
            tracce.Add(t)
            pannelloTracce.Controls.Add(t)
        Next
        Dim comandi As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True}
        comandi.Controls.AddRange(New Control() {New System.Windows.Forms.Label With {.Text = "Dal", .AutoSize = True, .Padding = New Padding(0, 6, 0, 0)}, dtpDa,
                                                 New System.Windows.Forms.Label With {.Text = "al", .AutoSize = True, .Padding = New Padding(0, 6, 0, 0)}, dtpA,
                                                 btnDisegna, btnEsci, lblMessaggio})
        dtpA.Value = DateTime.Now
        dtpDa.Value = DateTime.Now.AddDays(-7)
        grafico.GraphPane.Title.Text = My.Resources.RP_Grafico
        grafico.GraphPane.XAxis.Type = AxisType.Date
        grafico.GraphPane.XAxis.Title.Text = My.Resources.RP_tempo
        grafico.GraphPane.YAxis.Title.Text = ""
        Controls.Add(grafico)
        Controls.Add(comandi)
        Controls.Add(pannelloTracce)
    End Sub

    Public Sub setMainForm(ByRef c As frmDatastore)
        frmMain = c
    End Sub

    Private Function fileTracce() As String
        Return IO.Path.ChangeExtension(prj.filename, ".trcpc")
    End Function

    ''' <summary>Loads the selected project, lists its stations and the saved trace settings.</summary>
    Private Sub ucReport_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged, Me.ParentChanged
        If Not Visible OrElse Parent Is Nothing OrElse mFrmMain Is Nothing Then Return
        lblMessaggio.Text = ""
        prj = New clsProgetto
        If Not prj.load(New clsINI_Datastore(mFrmMain.inifile).load_progetto_selezionato()) OrElse prj.stazioni.Count = 0 Then
            prj = Nothing
            lblMessaggio.Text = My.Resources.CFG_nessunProgetto
            btnDisegna.Enabled = False
            Return
        End If
        btnDisegna.Enabled = True
        Dim nomi(prj.stazioni.Count - 1) As String
        For i As Integer = 0 To nomi.Length - 1
            nomi(i) = CType(prj.stazioni(i), clsRTUds).nome
        Next
        For i As Integer = 0 To tracce.Count - 1
            tracce(i).setStazioni(nomi)
            tracce(i).loadd(fileTracce(), i)
        Next
    End Sub

    Private Sub btnDisegna_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDisegna.Click
        disegna(dtpDa.Value, dtpA.Value)
    End Sub

    ''' <summary>Saves the trace settings and draws every shown trace; says which have no data.</summary>
    Friend Sub disegna(ByVal da As DateTime, ByVal a As DateTime)
        Dim pane = grafico.GraphPane
        pane.CurveList.Clear()
        Dim vuote As New List(Of String)
        For i As Integer = 0 To tracce.Count - 1
            Dim t = tracce(i)
            t.save(fileTracce(), i)
            If Not t.getTracciaSelected() OrElse t.getTracciaStazione() < 0 Then Continue For
            Dim db As New clsDBdatastore(prj, t.getTracciaStazione(), Nothing)
            ' While the trace hides its source selector, day values come from both sources.
            Dim dati = db.select_Report(t.getTracciaVariabile(), If(t.cmbDati.Visible, t.cmbDati.SelectedIndex, 2), da, a)
            If dati.Rows.Count = 0 Then
                vuote.Add(t.nome)
                Continue For
            End If
            Dim punti As New PointPairList
            For Each r As DataRow In dati.Rows
                punti.Add(New XDate(CDate(r("DATAORA"))), CDbl(r("VALORE")))
            Next
            Dim curva = pane.AddCurve(t.cmbStazione.Text & " - " & t.cmbVar.Text, punti, colori(i), SymbolType.Circle)
            curva.Line.IsSmooth = t.getInterpola()
        Next
        lblMessaggio.Text = If(vuote.Count = 0, "", "Nessun dato nell'intervallo: " & String.Join(", ", vuote))
        grafico.AxisChange()
        grafico.Invalidate()
    End Sub

    Private Sub btnEsci_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEsci.Click
        RaiseEvent Esci()
    End Sub
End Class
