<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucReportTraccia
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
        Me.cmbStazione = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbVar = New System.Windows.Forms.ComboBox
        Me.gbTraccia = New System.Windows.Forms.GroupBox
        Me.cmbDati = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbEnable = New System.Windows.Forms.ComboBox
        Me.chkSmooth = New System.Windows.Forms.CheckBox
        Me.pnlTraccia = New System.Windows.Forms.Panel
        Me.gbTraccia.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbStazione
        '
        Me.cmbStazione.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStazione.FormattingEnabled = True
        Me.cmbStazione.Location = New System.Drawing.Point(9, 81)
        Me.cmbStazione.Name = "cmbStazione"
        Me.cmbStazione.Size = New System.Drawing.Size(210, 21)
        Me.cmbStazione.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Stazione"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(222, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Variabile"
        '
        'cmbVar
        '
        Me.cmbVar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVar.FormattingEnabled = True
        Me.cmbVar.Location = New System.Drawing.Point(225, 81)
        Me.cmbVar.Name = "cmbVar"
        Me.cmbVar.Size = New System.Drawing.Size(347, 21)
        Me.cmbVar.TabIndex = 2
        '
        'gbTraccia
        '
        Me.gbTraccia.Controls.Add(Me.cmbDati)
        Me.gbTraccia.Controls.Add(Me.Label3)
        Me.gbTraccia.Controls.Add(Me.cmbEnable)
        Me.gbTraccia.Controls.Add(Me.chkSmooth)
        Me.gbTraccia.Controls.Add(Me.pnlTraccia)
        Me.gbTraccia.Controls.Add(Me.Label2)
        Me.gbTraccia.Controls.Add(Me.cmbVar)
        Me.gbTraccia.Controls.Add(Me.cmbStazione)
        Me.gbTraccia.Controls.Add(Me.Label1)
        Me.gbTraccia.Location = New System.Drawing.Point(3, 3)
        Me.gbTraccia.Name = "gbTraccia"
        Me.gbTraccia.Size = New System.Drawing.Size(579, 108)
        Me.gbTraccia.TabIndex = 5
        Me.gbTraccia.TabStop = False
        Me.gbTraccia.Text = "Traccia 1"
        '
        'cmbDati
        '
        Me.cmbDati.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDati.FormattingEnabled = True
        Me.cmbDati.Items.AddRange(New Object() {"SMS", "DATI", "SMS+DATI"})
        Me.cmbDati.Location = New System.Drawing.Point(251, 32)
        Me.cmbDati.Name = "cmbDati"
        Me.cmbDati.Size = New System.Drawing.Size(122, 21)
        Me.cmbDati.TabIndex = 12
        Me.cmbDati.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(248, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Recupera Dati da:"
        Me.Label3.Visible = False
        '
        'cmbEnable
        '
        Me.cmbEnable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEnable.FormattingEnabled = True
        Me.cmbEnable.Items.AddRange(New Object() {"NASCONDI", "VISUALIZZA"})
        Me.cmbEnable.Location = New System.Drawing.Point(75, 16)
        Me.cmbEnable.Name = "cmbEnable"
        Me.cmbEnable.Size = New System.Drawing.Size(144, 21)
        Me.cmbEnable.TabIndex = 10
        '
        'chkSmooth
        '
        Me.chkSmooth.AutoSize = True
        Me.chkSmooth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSmooth.Location = New System.Drawing.Point(75, 43)
        Me.chkSmooth.Name = "chkSmooth"
        Me.chkSmooth.Size = New System.Drawing.Size(87, 17)
        Me.chkSmooth.TabIndex = 7
        Me.chkSmooth.Text = "Interpolata"
        Me.chkSmooth.UseVisualStyleBackColor = True
        '
        'pnlTraccia
        '
        Me.pnlTraccia.BackColor = System.Drawing.Color.Red
        Me.pnlTraccia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTraccia.Location = New System.Drawing.Point(9, 23)
        Me.pnlTraccia.Name = "pnlTraccia"
        Me.pnlTraccia.Size = New System.Drawing.Size(60, 8)
        Me.pnlTraccia.TabIndex = 6
        '
        'ucReportTraccia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gbTraccia)
        Me.Name = "ucReportTraccia"
        Me.Size = New System.Drawing.Size(587, 117)
        Me.gbTraccia.ResumeLayout(False)
        Me.gbTraccia.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbStazione As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbVar As System.Windows.Forms.ComboBox
    Friend WithEvents gbTraccia As System.Windows.Forms.GroupBox
    Friend WithEvents pnlTraccia As System.Windows.Forms.Panel
    Friend WithEvents chkSmooth As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbEnable As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDati As System.Windows.Forms.ComboBox

End Class
