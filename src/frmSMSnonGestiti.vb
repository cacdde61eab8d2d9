Imports Controlli

''' <summary>
''' The SMS of the project's database that were not recognised: the user corrects one's text and
''' processes it again; recognised, it goes to its table, otherwise it stays in the list.
''' </summary>
Public Class frmSMSnonGestiti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' prj is loaded in the constructor before ds is built from it, so the order of those two lines
    ''' matters.
    ''' </summary>
    Private ReadOnly prj As New clsProgetto
    Private ReadOnly ds As clsDatastoreSMS
    ''' <summary>
    ''' Starts as an empty array, never Nothing. Row i of lvSMS is always sms(i), because elenca
    ''' adds the rows in array order.
    ''' </summary>
    Private sms() As clsSMS = New clsSMS() {}
    Friend WithEvents lvSMS As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True,
                                                  .MultiSelect = False, .HideSelection = False}
    Friend ReadOnly txtMessaggio As New TextBox With {.Dock = DockStyle.Fill}
    Friend WithEvents btnRielabora As New Button With {.Text = "Rielabora", .Dock = DockStyle.Right, .Width = 100, .Enabled = False}

    Public Sub New(ByVal progetto As String)
        prj.load(progetto)
        ds = New clsDatastoreSMS(prj)
        Text = "SMS non gestiti - " & IO.Path.GetFileNameWithoutExtension(progetto)
        ClientSize = New Size(760, 420)
        StartPosition = FormStartPosition.CenterScreen
        lvSMS.Columns.Add("Data/ora", 140)
        lvSMS.Columns.Add("Mittente", 120)
        lvSMS.Columns.Add("Messaggio", 480)
        Dim correzione As New Panel With {.Dock = DockStyle.Bottom, .Height = 28}
        correzione.Controls.Add(txtMessaggio)
        correzione.Controls.Add(btnRielabora)
        Dim chiudi As New Button With {.Text = "Chiudi", .Dock = DockStyle.Right, .Width = 80, .DialogResult = DialogResult.Cancel}
        correzione.Controls.Add(chiudi)
        CancelButton = chiudi
        Controls.Add(lvSMS)
        Controls.Add(correzione)
        ' The first load; every reprocess calls elenca again.
        elenca()
    End Sub

    Private Sub elenca()
        lvSMS.Items.Clear()
        ' On failure the array is emptied, so the list and the array keep the same length.
        If Not ds.selectSMSnonGestito(sms) Then sms = New clsSMS() {}
        For Each s In sms
            lvSMS.Items.Add(New ListViewItem(New String() {s.timestamp, s.sender, s.message}))
        Next
        ' Clearing the list drops the selection, so the text box and the button are reset to
        ' match.
        txtMessaggio.Text = ""
        btnRielabora.Enabled = False
    End Sub

    Private Sub lvSMS_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvSMS.SelectedIndexChanged
        btnRielabora.Enabled = lvSMS.SelectedIndices.Count > 0
        ' The selected row's index goes straight into sms, which relies on the rows being in array
        ' order.
        If btnRielabora.Enabled Then txtMessaggio.Text = sms(lvSMS.SelectedIndices(0)).message
    End Sub

    Private Sub btnRielabora_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRielabora.Click
        If lvSMS.SelectedIndices.Count = 0 Then Return
        ' The corrected text goes alongside the original clsSMS. The list is then reloaded from
        ' the database, not edited in place, so it shows what is still unhandled after
        ' rielaboraSMS.
        ds.rielaboraSMS(sms(lvSMS.SelectedIndices(0)), txtMessaggio.Text)
        elenca()
    End Sub
End Class
