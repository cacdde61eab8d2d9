<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucDSdownload
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New System.Windows.Forms.ListViewItem.ListViewSubItem() {New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Nome", System.Drawing.SystemColors.WindowText, System.Drawing.SystemColors.Window, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "OK", System.Drawing.SystemColors.WindowText, System.Drawing.Color.Lime, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "12:10", System.Drawing.SystemColors.WindowText, System.Drawing.Color.White, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Segnalazione", System.Drawing.SystemColors.WindowText, System.Drawing.Color.Red, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))}, -1)
        Me.pnlBack = New System.Windows.Forms.Panel()
        Me.btnAvviaManSMS = New System.Windows.Forms.Button()
        Me.btnSMSnonGestiti = New System.Windows.Forms.Button()
        Me.txtDsStato = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDsStatoSMS = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDsDataOra = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lvStazioni = New System.Windows.Forms.ListView()
        Me.Nome = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.StatoStazione = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.OraStazione = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.msgStazione = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnSelPrj = New System.Windows.Forms.Button()
        Me.btnAzzeraSegnalazioniPendenti = New System.Windows.Forms.Button()
        Me.btnFerma = New System.Windows.Forms.Button()
        Me.btnAvviaMan = New System.Windows.Forms.Button()
        Me.btnAvviaAut = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnEsci = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerSec = New System.Windows.Forms.Timer(Me.components)
        Me.pnlBack.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBack
        '
        Me.pnlBack.BackgroundImage = My.Resources.Sfondo
        Me.pnlBack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBack.Controls.Add(Me.btnAvviaManSMS)
        Me.pnlBack.Controls.Add(Me.btnSMSnonGestiti)
        Me.pnlBack.Controls.Add(Me.txtDsStato)
        Me.pnlBack.Controls.Add(Me.Label4)
        Me.pnlBack.Controls.Add(Me.txtDsStatoSMS)
        Me.pnlBack.Controls.Add(Me.Label3)
        Me.pnlBack.Controls.Add(Me.txtDsDataOra)
        Me.pnlBack.Controls.Add(Me.Label2)
        Me.pnlBack.Controls.Add(Me.lvStazioni)
        Me.pnlBack.Controls.Add(Me.btnSelPrj)
        Me.pnlBack.Controls.Add(Me.btnAzzeraSegnalazioniPendenti)
        Me.pnlBack.Controls.Add(Me.btnFerma)
        Me.pnlBack.Controls.Add(Me.btnAvviaMan)
        Me.pnlBack.Controls.Add(Me.btnAvviaAut)
        Me.pnlBack.Controls.Add(Me.Label1)
        Me.pnlBack.Controls.Add(Me.btnEsci)
        Me.pnlBack.Location = New System.Drawing.Point(3, 3)
        Me.pnlBack.Name = "pnlBack"
        Me.pnlBack.Size = New System.Drawing.Size(963, 472)
        Me.pnlBack.TabIndex = 0
        '
        'btnAvviaManSMS
        '
        Me.btnAvviaManSMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAvviaManSMS.Location = New System.Drawing.Point(391, 421)
        Me.btnAvviaManSMS.Name = "btnAvviaManSMS"
        Me.btnAvviaManSMS.Size = New System.Drawing.Size(109, 36)
        Me.btnAvviaManSMS.TabIndex = 63
        Me.btnAvviaManSMS.Text = "DOWNLOAD MANUALE SMS"
        Me.btnAvviaManSMS.UseVisualStyleBackColor = True
        '
        'btnSMSnonGestiti
        '
        Me.btnSMSnonGestiti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSMSnonGestiti.Location = New System.Drawing.Point(759, 77)
        Me.btnSMSnonGestiti.Name = "btnSMSnonGestiti"
        Me.btnSMSnonGestiti.Size = New System.Drawing.Size(199, 23)
        Me.btnSMSnonGestiti.TabIndex = 62
        Me.btnSMSnonGestiti.Text = "LISTA SMS NON GESTITI"
        Me.btnSMSnonGestiti.UseVisualStyleBackColor = True
        '
        'txtDsStato
        '
        Me.txtDsStato.BackColor = System.Drawing.Color.White
        Me.txtDsStato.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDsStato.Location = New System.Drawing.Point(196, 12)
        Me.txtDsStato.Name = "txtDsStato"
        Me.txtDsStato.ReadOnly = True
        Me.txtDsStato.Size = New System.Drawing.Size(762, 20)
        Me.txtDsStato.TabIndex = 61
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(317, 13)
        Me.Label4.TabIndex = 60
        Me.Label4.Text = "Stato Acquisizione MICRO_RTU_PC_CONFIGURATOR"
        '
        'txtDsStatoSMS
        '
        Me.txtDsStatoSMS.BackColor = System.Drawing.Color.White
        Me.txtDsStatoSMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDsStatoSMS.Location = New System.Drawing.Point(196, 38)
        Me.txtDsStatoSMS.Name = "txtDsStatoSMS"
        Me.txtDsStatoSMS.ReadOnly = True
        Me.txtDsStatoSMS.Size = New System.Drawing.Size(395, 20)
        Me.txtDsStatoSMS.TabIndex = 59
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(109, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 58
        Me.Label3.Text = "Stato Modem"
        '
        'txtDsDataOra
        '
        Me.txtDsDataOra.BackColor = System.Drawing.Color.White
        Me.txtDsDataOra.Location = New System.Drawing.Point(814, 38)
        Me.txtDsDataOra.Name = "txtDsDataOra"
        Me.txtDsDataOra.ReadOnly = True
        Me.txtDsDataOra.Size = New System.Drawing.Size(144, 20)
        Me.txtDsDataOra.TabIndex = 57
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(688, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 13)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = "Data e Ora corrente"
        '
        'lvStazioni
        '
        Me.lvStazioni.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Nome, Me.StatoStazione, Me.OraStazione, Me.msgStazione})
        Me.lvStazioni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvStazioni.FullRowSelect = True
        Me.lvStazioni.GridLines = True
        Me.lvStazioni.HideSelection = False
        ListViewItem1.UseItemStyleForSubItems = False
        Me.lvStazioni.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.lvStazioni.Location = New System.Drawing.Point(3, 106)
        Me.lvStazioni.MultiSelect = False
        Me.lvStazioni.Name = "lvStazioni"
        Me.lvStazioni.Size = New System.Drawing.Size(955, 304)
        Me.lvStazioni.TabIndex = 54
        Me.lvStazioni.UseCompatibleStateImageBehavior = False
        Me.lvStazioni.View = System.Windows.Forms.View.Details
        '
        'Nome
        '
        Me.Nome.Text = "Nome Stazione"
        Me.Nome.Width = 151
        '
        'StatoStazione
        '
        Me.StatoStazione.Text = "Stato Download"
        Me.StatoStazione.Width = 137
        '
        'OraStazione
        '
        Me.OraStazione.Text = "Ora di Accensione Stazione"
        Me.OraStazione.Width = 175
        '
        'msgStazione
        '
        Me.msgStazione.Text = "Stato di Acquisizione"
        Me.msgStazione.Width = 488
        '
        'btnSelPrj
        '
        Me.btnSelPrj.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelPrj.Location = New System.Drawing.Point(4, 421)
        Me.btnSelPrj.Name = "btnSelPrj"
        Me.btnSelPrj.Size = New System.Drawing.Size(109, 36)
        Me.btnSelPrj.TabIndex = 23
        Me.btnSelPrj.Text = "SELEZIONA PROGETTO"
        Me.btnSelPrj.UseVisualStyleBackColor = True
        '
        'btnAzzeraSegnalazioniPendenti
        '
        Me.btnAzzeraSegnalazioniPendenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAzzeraSegnalazioniPendenti.Location = New System.Drawing.Point(734, 421)
        Me.btnAzzeraSegnalazioniPendenti.Name = "btnAzzeraSegnalazioniPendenti"
        Me.btnAzzeraSegnalazioniPendenti.Size = New System.Drawing.Size(109, 36)
        Me.btnAzzeraSegnalazioniPendenti.TabIndex = 20
        Me.btnAzzeraSegnalazioniPendenti.Text = "AZZERA SEGNALAZIONI"
        Me.btnAzzeraSegnalazioniPendenti.UseVisualStyleBackColor = True
        '
        'btnFerma
        '
        Me.btnFerma.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFerma.Location = New System.Drawing.Point(506, 421)
        Me.btnFerma.Name = "btnFerma"
        Me.btnFerma.Size = New System.Drawing.Size(109, 36)
        Me.btnFerma.TabIndex = 19
        Me.btnFerma.Text = "FERMA"
        Me.btnFerma.UseVisualStyleBackColor = True
        '
        'btnAvviaMan
        '
        Me.btnAvviaMan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAvviaMan.Location = New System.Drawing.Point(276, 421)
        Me.btnAvviaMan.Name = "btnAvviaMan"
        Me.btnAvviaMan.Size = New System.Drawing.Size(109, 36)
        Me.btnAvviaMan.TabIndex = 18
        Me.btnAvviaMan.Text = "DOWNLOAD MANUALE"
        Me.btnAvviaMan.UseVisualStyleBackColor = True
        '
        'btnAvviaAut
        '
        Me.btnAvviaAut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAvviaAut.Location = New System.Drawing.Point(161, 421)
        Me.btnAvviaAut.Name = "btnAvviaAut"
        Me.btnAvviaAut.Size = New System.Drawing.Size(109, 36)
        Me.btnAvviaAut.TabIndex = 17
        Me.btnAvviaAut.Text = "AVVIA DATASTORE"
        Me.btnAvviaAut.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(252, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Attività MICRO_RTU_PC_CONFIGURATOR"
        '
        'btnEsci
        '
        Me.btnEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEsci.Location = New System.Drawing.Point(849, 421)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(109, 36)
        Me.btnEsci.TabIndex = 5
        Me.btnEsci.Text = "ESCI"
        Me.btnEsci.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 300
        '
        'TimerSec
        '
        Me.TimerSec.Interval = 1000
        '
        'ucDSdownload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.pnlBack)
        Me.Name = "ucDSdownload"
        Me.Size = New System.Drawing.Size(969, 485)
        Me.pnlBack.ResumeLayout(False)
        Me.pnlBack.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBack As System.Windows.Forms.Panel
    Friend WithEvents btnEsci As System.Windows.Forms.Button
    Friend WithEvents btnAzzeraSegnalazioniPendenti As System.Windows.Forms.Button
    Friend WithEvents btnFerma As System.Windows.Forms.Button
    Friend WithEvents btnAvviaMan As System.Windows.Forms.Button
    Friend WithEvents btnAvviaAut As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSelPrj As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lvStazioni As System.Windows.Forms.ListView
    Friend WithEvents Nome As System.Windows.Forms.ColumnHeader
    Friend WithEvents StatoStazione As System.Windows.Forms.ColumnHeader
    Friend WithEvents OraStazione As System.Windows.Forms.ColumnHeader
    Friend WithEvents msgStazione As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TimerSec As System.Windows.Forms.Timer
    Friend WithEvents txtDsDataOra As System.Windows.Forms.TextBox
    Friend WithEvents txtDsStatoSMS As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDsStato As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnSMSnonGestiti As System.Windows.Forms.Button
    Friend WithEvents btnAvviaManSMS As System.Windows.Forms.Button

End Class
