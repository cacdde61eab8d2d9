Partial Class ucProgetto
    Inherits System.Windows.Forms.UserControl

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucProgetto))
        Me.GroupBox44.Controls.Add(Me.Label159)
        Me.GroupBox44.Controls.Add(Me.txtSMTP_sender)
        Me.GroupBox44.Controls.Add(Me.Label160)
        Me.GroupBox44.Controls.Add(Me.txtSMTP_psw)
        Me.GroupBox44.Controls.Add(Me.Label165)
        Me.GroupBox44.Controls.Add(Me.txtSMTP_user)
        Me.GroupBox44.Controls.Add(Me.Label166)
        Me.GroupBox44.Controls.Add(Me.txtSMTP_server)
        Me.GroupBox44.Controls.Add(Me.Label168)
        Me.GroupBox44.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox44, "GroupBox44")
        Me.GroupBox44.Name = "GroupBox44"
        Me.GroupBox44.TabStop = False
        '
        'btnStazioneAddEmailDS
        '
        resources.ApplyResources(Me.btnStazioneAddEmailDS, "btnStazioneAddEmailDS")
        Me.btnStazioneAddEmailDS.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneAddEmailDS.Name = "btnStazioneAddEmailDS"
        Me.btnStazioneAddEmailDS.UseVisualStyleBackColor = True
        '
        'Label177
        '
        resources.ApplyResources(Me.Label177, "Label177")
        Me.Label177.Name = "Label177"
        '
        'chkSMTPinvio
        '
        resources.ApplyResources(Me.chkSMTPinvio, "chkSMTPinvio")
        Me.chkSMTPinvio.Name = "chkSMTPinvio"
        Me.chkSMTPinvio.UseVisualStyleBackColor = True
        '
        'txtSMTP_tcpPort
        '
        resources.ApplyResources(Me.txtSMTP_tcpPort, "txtSMTP_tcpPort")
        Me.txtSMTP_tcpPort.Name = "txtSMTP_tcpPort"
        '
        'Label173
        '
        resources.ApplyResources(Me.Label173, "Label173")
        Me.Label173.Name = "Label173"
        '
        'txtSMTP_cc
        '
        resources.ApplyResources(Me.txtSMTP_cc, "txtSMTP_cc")
        Me.txtSMTP_cc.Name = "txtSMTP_cc"
        '
        'Label171
        '
        resources.ApplyResources(Me.Label171, "Label171")
        Me.Label171.Name = "Label171"
        '
        'txtSMTP_to
        '
        resources.ApplyResources(Me.txtSMTP_to, "txtSMTP_to")
        Me.txtSMTP_to.Name = "txtSMTP_to"
        '
        'Label159
        '
        resources.ApplyResources(Me.Label159, "Label159")
        Me.Label159.Name = "Label159"
        '
        'txtSMTP_sender
        '
        resources.ApplyResources(Me.txtSMTP_sender, "txtSMTP_sender")
        Me.txtSMTP_sender.Name = "txtSMTP_sender"
        '
        'Label160
        '
        resources.ApplyResources(Me.Label160, "Label160")
        Me.Label160.Name = "Label160"
        '
        'txtSMTP_psw
        '
        resources.ApplyResources(Me.txtSMTP_psw, "txtSMTP_psw")
        Me.txtSMTP_psw.Name = "txtSMTP_psw"
        '
        'Label165
        '
        resources.ApplyResources(Me.Label165, "Label165")
        Me.Label165.Name = "Label165"
        '
        'txtSMTP_user
        '
        resources.ApplyResources(Me.txtSMTP_user, "txtSMTP_user")
        Me.txtSMTP_user.Name = "txtSMTP_user"
        '
        'Label166
        '
        resources.ApplyResources(Me.Label166, "Label166")
        Me.Label166.Name = "Label166"
        '
        'txtSMTP_server
        '
        resources.ApplyResources(Me.txtSMTP_server, "txtSMTP_server")
        Me.txtSMTP_server.Name = "txtSMTP_server"
        '
        'Label168
        '
        resources.ApplyResources(Me.Label168, "Label168")
        Me.Label168.Name = "Label168"
        '
        'TabPage26
        '
        Me.TabPage26.BackgroundImage = My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage26, "TabPage26")
        Me.TabPage26.Controls.Add(Me.Label178)
        Me.TabPage26.Controls.Add(Me.GroupBox45)
        Me.TabPage26.ForeColor = System.Drawing.Color.White
        Me.TabPage26.Name = "TabPage26"
        Me.TabPage26.UseVisualStyleBackColor = True
        '
        'Label178
        '
        resources.ApplyResources(Me.Label178, "Label178")
        Me.Label178.Name = "Label178"
        '
        'GroupBox45
        '
        Me.GroupBox45.Controls.Add(Me.txtFTP_tcpPort)
        Me.GroupBox45.Controls.Add(Me.Label210)
        Me.GroupBox45.Controls.Add(Me.txtFTP_path)
        Me.GroupBox45.Controls.Add(Me.Label211)
        Me.GroupBox45.Controls.Add(Me.txtFTP_psw)
        Me.GroupBox45.Controls.Add(Me.Label212)
        Me.GroupBox45.Controls.Add(Me.txtFTP_user)
        Me.GroupBox45.Controls.Add(Me.Label213)
        Me.GroupBox45.Controls.Add(Me.txtFTP_server)
        Me.GroupBox45.Controls.Add(Me.Label214)
        Me.GroupBox45.Controls.Add(Me.Label181)
        Me.GroupBox45.Controls.Add(Me.chkFTPinvio)
        Me.GroupBox45.Controls.Add(Me.txtFTP_address)
        Me.GroupBox45.Controls.Add(Me.Label180)
        Me.GroupBox45.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox45, "GroupBox45")
        Me.GroupBox45.Name = "GroupBox45"
        Me.GroupBox45.TabStop = False
        '
        'txtFTP_tcpPort
        '
        resources.ApplyResources(Me.txtFTP_tcpPort, "txtFTP_tcpPort")
        Me.txtFTP_tcpPort.Name = "txtFTP_tcpPort"
        '
        'Label210
        '
        resources.ApplyResources(Me.Label210, "Label210")
        Me.Label210.Name = "Label210"
        '
        'txtFTP_path
        '
        resources.ApplyResources(Me.txtFTP_path, "txtFTP_path")
        Me.txtFTP_path.Name = "txtFTP_path"
        '
        'Label211
        '
        resources.ApplyResources(Me.Label211, "Label211")
        Me.Label211.Name = "Label211"
        '
        'txtFTP_psw
        '
        resources.ApplyResources(Me.txtFTP_psw, "txtFTP_psw")
        Me.txtFTP_psw.Name = "txtFTP_psw"
        '
        'Label212
        '
        resources.ApplyResources(Me.Label212, "Label212")
        Me.Label212.Name = "Label212"
        '
        'txtFTP_user
        '
        resources.ApplyResources(Me.txtFTP_user, "txtFTP_user")
        Me.txtFTP_user.Name = "txtFTP_user"
        '
        'Label213
        '
        resources.ApplyResources(Me.Label213, "Label213")
        Me.Label213.Name = "Label213"
        '
        'txtFTP_server
        '
        resources.ApplyResources(Me.txtFTP_server, "txtFTP_server")
        Me.txtFTP_server.Name = "txtFTP_server"
        '
        'Label214
        '
        resources.ApplyResources(Me.Label214, "Label214")
        Me.Label214.Name = "Label214"
        '
        'Label181
        '
        resources.ApplyResources(Me.Label181, "Label181")
        Me.Label181.Name = "Label181"
        '
        'chkFTPinvio
        '
        resources.ApplyResources(Me.chkFTPinvio, "chkFTPinvio")
        Me.chkFTPinvio.Name = "chkFTPinvio"
        Me.chkFTPinvio.UseVisualStyleBackColor = True
        '
        'txtFTP_address
        '
        resources.ApplyResources(Me.txtFTP_address, "txtFTP_address")
        Me.txtFTP_address.Name = "txtFTP_address"
        Me.txtFTP_address.ReadOnly = True
        '
        'Label180
        '
        resources.ApplyResources(Me.Label180, "Label180")
        Me.Label180.Name = "Label180"
        '
        'TabPage27
        '
        Me.TabPage27.BackgroundImage = My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage27, "TabPage27")
        Me.TabPage27.Controls.Add(Me.Label182)
        Me.TabPage27.Controls.Add(Me.GroupBox46)
        Me.TabPage27.Name = "TabPage27"
        Me.TabPage27.UseVisualStyleBackColor = True
        '
        'Label182
        '
        resources.ApplyResources(Me.Label182, "Label182")
        Me.Label182.ForeColor = System.Drawing.Color.White
        Me.Label182.Name = "Label182"
        '
        'GroupBox46
        '
        Me.GroupBox46.Controls.Add(Me.numPOP3delayLettura)
        Me.GroupBox46.Controls.Add(Me.Label215)
        Me.GroupBox46.Controls.Add(Me.Label209)
        Me.GroupBox46.Controls.Add(Me.chkStazionePop3Enable)
        Me.GroupBox46.Controls.Add(Me.Label183)
        Me.GroupBox46.Controls.Add(Me.chkPOP3_del)
        Me.GroupBox46.Controls.Add(Me.txtPOP3_tcpPort)
        Me.GroupBox46.Controls.Add(Me.Label184)
        Me.GroupBox46.Controls.Add(Me.txtPOP3_psw)
        Me.GroupBox46.Controls.Add(Me.Label204)
        Me.GroupBox46.Controls.Add(Me.txtPOP3_user)
        Me.GroupBox46.Controls.Add(Me.Label205)
        Me.GroupBox46.Controls.Add(Me.txtPOP3_server)
        Me.GroupBox46.Controls.Add(Me.Label206)
        Me.GroupBox46.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox46, "GroupBox46")
        Me.GroupBox46.Name = "GroupBox46"
        Me.GroupBox46.TabStop = False
        '
        'numPOP3delayLettura
        '
        resources.ApplyResources(Me.numPOP3delayLettura, "numPOP3delayLettura")
        Me.numPOP3delayLettura.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numPOP3delayLettura.Name = "numPOP3delayLettura"
        Me.numPOP3delayLettura.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label215
        '
        resources.ApplyResources(Me.Label215, "Label215")
        Me.Label215.Name = "Label215"
        '
        'Label209
        '
        resources.ApplyResources(Me.Label209, "Label209")
        Me.Label209.Name = "Label209"
        '
        'chkStazionePop3Enable
        '
        resources.ApplyResources(Me.chkStazionePop3Enable, "chkStazionePop3Enable")
        Me.chkStazionePop3Enable.Name = "chkStazionePop3Enable"
        Me.chkStazionePop3Enable.UseVisualStyleBackColor = True
        '
        'Label183
        '
        resources.ApplyResources(Me.Label183, "Label183")
        Me.Label183.Name = "Label183"
        '
        'chkPOP3_del
        '
        resources.ApplyResources(Me.chkPOP3_del, "chkPOP3_del")
        Me.chkPOP3_del.Name = "chkPOP3_del"
        Me.chkPOP3_del.UseVisualStyleBackColor = True
        '
        'txtPOP3_tcpPort
        '
        resources.ApplyResources(Me.txtPOP3_tcpPort, "txtPOP3_tcpPort")
        Me.txtPOP3_tcpPort.Name = "txtPOP3_tcpPort"
        '
        'Label184
        '
        resources.ApplyResources(Me.Label184, "Label184")
        Me.Label184.Name = "Label184"
        '
        'txtPOP3_psw
        '
        resources.ApplyResources(Me.txtPOP3_psw, "txtPOP3_psw")
        Me.txtPOP3_psw.Name = "txtPOP3_psw"
        '
        'Label204
        '
        resources.ApplyResources(Me.Label204, "Label204")
        Me.Label204.Name = "Label204"
        '
        'txtPOP3_user
        '
        resources.ApplyResources(Me.txtPOP3_user, "txtPOP3_user")
        Me.txtPOP3_user.Name = "txtPOP3_user"
        '
        'Label205
        '
        resources.ApplyResources(Me.Label205, "Label205")
        Me.Label205.Name = "Label205"
        '
        'txtPOP3_server
        '
        resources.ApplyResources(Me.txtPOP3_server, "txtPOP3_server")
        Me.txtPOP3_server.Name = "txtPOP3_server"
        '
        'Label206
        '
        resources.ApplyResources(Me.Label206, "Label206")
        Me.Label206.Name = "Label206"
        '
        'TabPage28
        '
        Me.TabPage28.BackgroundImage = My.Resources.Resources.Sfondo
        resources.ApplyResources(Me.TabPage28, "TabPage28")
        Me.TabPage28.Controls.Add(Me.Label224)
        Me.TabPage28.Controls.Add(Me.GroupBox50)
        Me.TabPage28.ForeColor = System.Drawing.Color.White
        Me.TabPage28.Name = "TabPage28"
        Me.TabPage28.UseVisualStyleBackColor = True
        '
        'Label224
        '
        resources.ApplyResources(Me.Label224, "Label224")
        Me.Label224.Name = "Label224"
        '
        'GroupBox50
        '
        Me.GroupBox50.Controls.Add(Me.txtPOP3emailAddr)
        Me.GroupBox50.Controls.Add(Me.Label217)
        Me.GroupBox50.Controls.Add(Me.txtPOP3tcpPort)
        Me.GroupBox50.Controls.Add(Me.Label220)
        Me.GroupBox50.Controls.Add(Me.txtPOP3psw)
        Me.GroupBox50.Controls.Add(Me.Label221)
        Me.GroupBox50.Controls.Add(Me.txtPOP3user)
        Me.GroupBox50.Controls.Add(Me.Label222)
        Me.GroupBox50.Controls.Add(Me.txtPOP3server)
        Me.GroupBox50.Controls.Add(Me.Label223)
        Me.GroupBox50.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox50, "GroupBox50")
        Me.GroupBox50.Name = "GroupBox50"
        Me.GroupBox50.TabStop = False
        '
        'txtPOP3emailAddr
        '
        resources.ApplyResources(Me.txtPOP3emailAddr, "txtPOP3emailAddr")
        Me.txtPOP3emailAddr.Name = "txtPOP3emailAddr"
        '
        'Label217
        '
        resources.ApplyResources(Me.Label217, "Label217")
        Me.Label217.Name = "Label217"
        '
        'txtPOP3tcpPort
        '
        resources.ApplyResources(Me.txtPOP3tcpPort, "txtPOP3tcpPort")
        Me.txtPOP3tcpPort.Name = "txtPOP3tcpPort"
        '
        'Label220
        '
        resources.ApplyResources(Me.Label220, "Label220")
        Me.Label220.Name = "Label220"
        '
        'txtPOP3psw
        '
        resources.ApplyResources(Me.txtPOP3psw, "txtPOP3psw")
        Me.txtPOP3psw.Name = "txtPOP3psw"
        '
        'Label221
        '
        resources.ApplyResources(Me.Label221, "Label221")
        Me.Label221.Name = "Label221"
        '
        'txtPOP3user
        '
        resources.ApplyResources(Me.txtPOP3user, "txtPOP3user")
        Me.txtPOP3user.Name = "txtPOP3user"
        '
        'Label222
        '
        resources.ApplyResources(Me.Label222, "Label222")
        Me.Label222.Name = "Label222"
        '
        'txtPOP3server
        '
        resources.ApplyResources(Me.txtPOP3server, "txtPOP3server")
        Me.txtPOP3server.Name = "txtPOP3server"
        '
        'Label223
        '
        resources.ApplyResources(Me.Label223, "Label223")
        Me.Label223.Name = "Label223"
        '
        'tmrModemSeriali
        '
        Me.tmrModemSeriali.Interval = 2000
        '
        'tmrLocaleSeriali
        '
        Me.tmrLocaleSeriali.Interval = 2000
        '
        'tmrTest
        '
        Me.tmrTest.Interval = 1000
        '
        'Label248
        '
        resources.ApplyResources(Me.Label248, "Label248")
        Me.Label248.ForeColor = System.Drawing.Color.White
        Me.Label248.Name = "Label248"
        '
        'Label129
        '
        resources.ApplyResources(Me.Label129, "Label129")
        Me.Label129.ForeColor = System.Drawing.Color.White
        Me.Label129.Name = "Label129"
        '
        'Label130
        '
        resources.ApplyResources(Me.Label130, "Label130")
        Me.Label130.ForeColor = System.Drawing.Color.White
        Me.Label130.Name = "Label130"
        '
        'Label131
        '
        resources.ApplyResources(Me.Label131, "Label131")
        Me.Label131.ForeColor = System.Drawing.Color.White
        Me.Label131.Name = "Label131"
        '
        'Label254
        '
        resources.ApplyResources(Me.Label254, "Label254")
        Me.Label254.ForeColor = System.Drawing.Color.White
        Me.Label254.Name = "Label254"
        '
        'Label132
        '
        resources.ApplyResources(Me.Label132, "Label132")
        Me.Label132.ForeColor = System.Drawing.Color.White
        Me.Label132.Name = "Label132"
        '
        'Label133
        '
        resources.ApplyResources(Me.Label133, "Label133")
        Me.Label133.ForeColor = System.Drawing.Color.White
        Me.Label133.Name = "Label133"
        '
        'Label134
        '
        resources.ApplyResources(Me.Label134, "Label134")
        Me.Label134.ForeColor = System.Drawing.Color.White
        Me.Label134.Name = "Label134"
        '
        'Label250
        '
        resources.ApplyResources(Me.Label250, "Label250")
        Me.Label250.ForeColor = System.Drawing.Color.White
        Me.Label250.Name = "Label250"
        '
        'Label249
        '
        resources.ApplyResources(Me.Label249, "Label249")
        Me.Label249.ForeColor = System.Drawing.Color.White
        Me.Label249.Name = "Label249"
        '
        'Label135
        '
        resources.ApplyResources(Me.Label135, "Label135")
        Me.Label135.ForeColor = System.Drawing.Color.White
        Me.Label135.Name = "Label135"
        '
        'Label136
        '
        resources.ApplyResources(Me.Label136, "Label136")
        Me.Label136.ForeColor = System.Drawing.Color.White
        Me.Label136.Name = "Label136"
        '
        'Label137
        '
        resources.ApplyResources(Me.Label137, "Label137")
        Me.Label137.ForeColor = System.Drawing.Color.White
        Me.Label137.Name = "Label137"
        '
        'Label138
        '
        resources.ApplyResources(Me.Label138, "Label138")
        Me.Label138.ForeColor = System.Drawing.Color.White
        Me.Label138.Name = "Label138"
        '
        'Label139
        '
        resources.ApplyResources(Me.Label139, "Label139")
        Me.Label139.ForeColor = System.Drawing.Color.White
        Me.Label139.Name = "Label139"
        '
        'Label140
        '
        resources.ApplyResources(Me.Label140, "Label140")
        Me.Label140.ForeColor = System.Drawing.Color.White
        Me.Label140.Name = "Label140"
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        resources.ApplyResources(Me.Button4, "Button4")
        Me.Button4.Name = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        resources.ApplyResources(Me.Button5, "Button5")
        Me.Button5.Name = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        resources.ApplyResources(Me.Button6, "Button6")
        Me.Button6.Name = "Button6"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        resources.ApplyResources(Me.Button7, "Button7")
        Me.Button7.Name = "Button7"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        resources.ApplyResources(Me.Button8, "Button8")
        Me.Button8.Name = "Button8"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        resources.ApplyResources(Me.Button9, "Button9")
        Me.Button9.Name = "Button9"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        resources.ApplyResources(Me.ListView1, "ListView1")
        Me.ListView1.ForeColor = System.Drawing.Color.White
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {CType(resources.GetObject("ListView1.Items"), System.Windows.Forms.ListViewItem)})
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        resources.ApplyResources(Me.ColumnHeader1, "ColumnHeader1")
        '
        'ColumnHeader2
        '
        resources.ApplyResources(Me.ColumnHeader2, "ColumnHeader2")
        '
        'ColumnHeader3
        '
        resources.ApplyResources(Me.ColumnHeader3, "ColumnHeader3")
        '
        'Label142
        '
        resources.ApplyResources(Me.Label142, "Label142")
        Me.Label142.ForeColor = System.Drawing.Color.White
        Me.Label142.Name = "Label142"
        '
        'Label143
        '
        resources.ApplyResources(Me.Label143, "Label143")
        Me.Label143.ForeColor = System.Drawing.Color.White
        Me.Label143.Name = "Label143"
        '
        'Label144
        '
        resources.ApplyResources(Me.Label144, "Label144")
        Me.Label144.ForeColor = System.Drawing.Color.White
        Me.Label144.Name = "Label144"
        '
        'Label145
        '
        resources.ApplyResources(Me.Label145, "Label145")
        Me.Label145.ForeColor = System.Drawing.Color.White
        Me.Label145.Name = "Label145"
        '
        'Label146
        '
        resources.ApplyResources(Me.Label146, "Label146")
        Me.Label146.ForeColor = System.Drawing.Color.White
        Me.Label146.Name = "Label146"
        '
        'Label147
        '
        resources.ApplyResources(Me.Label147, "Label147")
        Me.Label147.ForeColor = System.Drawing.Color.White
        Me.Label147.Name = "Label147"
        '
        'Label148
        '
        resources.ApplyResources(Me.Label148, "Label148")
        Me.Label148.ForeColor = System.Drawing.Color.White
        Me.Label148.Name = "Label148"
        '
        'Label149
        '
        resources.ApplyResources(Me.Label149, "Label149")
        Me.Label149.ForeColor = System.Drawing.Color.White
        Me.Label149.Name = "Label149"
        '
        'Label150
        '
        resources.ApplyResources(Me.Label150, "Label150")
        Me.Label150.ForeColor = System.Drawing.Color.White
        Me.Label150.Name = "Label150"
        '
        'Label151
        '
        resources.ApplyResources(Me.Label151, "Label151")
        Me.Label151.ForeColor = System.Drawing.Color.White
        Me.Label151.Name = "Label151"
        '
        'Label152
        '
        resources.ApplyResources(Me.Label152, "Label152")
        Me.Label152.ForeColor = System.Drawing.Color.White
        Me.Label152.Name = "Label152"
        '
        'Label153
        '
        resources.ApplyResources(Me.Label153, "Label153")
        Me.Label153.ForeColor = System.Drawing.Color.White
        Me.Label153.Name = "Label153"
        '
        'Label154
        '
        resources.ApplyResources(Me.Label154, "Label154")
        Me.Label154.ForeColor = System.Drawing.Color.White
        Me.Label154.Name = "Label154"
        '
        'Label155
        '
        resources.ApplyResources(Me.Label155, "Label155")
        Me.Label155.ForeColor = System.Drawing.Color.White
        Me.Label155.Name = "Label155"
        '
        'Label161
        '
        resources.ApplyResources(Me.Label161, "Label161")
        Me.Label161.ForeColor = System.Drawing.Color.White
        Me.Label161.Name = "Label161"
        '
        'Label164
        '
        resources.ApplyResources(Me.Label164, "Label164")
        Me.Label164.ForeColor = System.Drawing.Color.White
        Me.Label164.Name = "Label164"
        '
        'Label167
        '
        resources.ApplyResources(Me.Label167, "Label167")
        Me.Label167.ForeColor = System.Drawing.Color.White
        Me.Label167.Name = "Label167"
        '
        'Button12
        '
        resources.ApplyResources(Me.Button12, "Button12")
        Me.Button12.Name = "Button12"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        resources.ApplyResources(Me.Button13, "Button13")
        Me.Button13.Name = "Button13"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        resources.ApplyResources(Me.Button14, "Button14")
        Me.Button14.Name = "Button14"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        resources.ApplyResources(Me.Button15, "Button15")
        Me.Button15.Name = "Button15"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        resources.ApplyResources(Me.Button16, "Button16")
        Me.Button16.Name = "Button16"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        resources.ApplyResources(Me.Button17, "Button17")
        Me.Button17.Name = "Button17"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        resources.ApplyResources(Me.Button18, "Button18")
        Me.Button18.Name = "Button18"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        resources.ApplyResources(Me.Button19, "Button19")
        Me.Button19.Name = "Button19"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'ListView2
        '
        Me.ListView2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        resources.ApplyResources(Me.ListView2, "ListView2")
        Me.ListView2.ForeColor = System.Drawing.Color.White
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.HideSelection = False
        Me.ListView2.Items.AddRange(New System.Windows.Forms.ListViewItem() {CType(resources.GetObject("ListView2.Items"), System.Windows.Forms.ListViewItem)})
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        resources.ApplyResources(Me.ColumnHeader4, "ColumnHeader4")
        '
        'ColumnHeader5
        '
        resources.ApplyResources(Me.ColumnHeader5, "ColumnHeader5")
        '
        'ColumnHeader6
        '
        resources.ApplyResources(Me.ColumnHeader6, "ColumnHeader6")
        '
        'Label186
        '
        resources.ApplyResources(Me.Label186, "Label186")
        Me.Label186.ForeColor = System.Drawing.Color.White
        Me.Label186.Name = "Label186"
        '
        'GroupBox51
        '
        Me.GroupBox51.Controls.Add(Me.Label257)
        Me.GroupBox51.Controls.Add(Me.Label141)
        Me.GroupBox51.Controls.Add(Me.Label255)
        Me.GroupBox51.Controls.Add(Me.Label256)
        Me.GroupBox51.Controls.Add(Me.btnStazioneDisattivaDownloadPeriodico)
        Me.GroupBox51.Controls.Add(Me.Button1)
        Me.GroupBox51.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox51, "GroupBox51")
        Me.GroupBox51.Name = "GroupBox51"
        Me.GroupBox51.TabStop = False
        '
        'Label257
        '
        resources.ApplyResources(Me.Label257, "Label257")
        Me.Label257.ForeColor = System.Drawing.Color.White
        Me.Label257.Name = "Label257"
        '
        'Label141
        '
        resources.ApplyResources(Me.Label141, "Label141")
        Me.Label141.ForeColor = System.Drawing.Color.White
        Me.Label141.Name = "Label141"
        '
        'Label255
        '
        resources.ApplyResources(Me.Label255, "Label255")
        Me.Label255.ForeColor = System.Drawing.Color.White
        Me.Label255.Name = "Label255"
        '
        'Label256
        '
        resources.ApplyResources(Me.Label256, "Label256")
        Me.Label256.ForeColor = System.Drawing.Color.White
        Me.Label256.Name = "Label256"
        '
        'btnStazioneDisattivaDownloadPeriodico
        '
        resources.ApplyResources(Me.btnStazioneDisattivaDownloadPeriodico, "btnStazioneDisattivaDownloadPeriodico")
        Me.btnStazioneDisattivaDownloadPeriodico.ForeColor = System.Drawing.Color.Black
        Me.btnStazioneDisattivaDownloadPeriodico.Name = "btnStazioneDisattivaDownloadPeriodico"
        Me.btnStazioneDisattivaDownloadPeriodico.UseVisualStyleBackColor = True
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label169)
        Me.GroupBox15.Controls.Add(Me.Label170)
        Me.GroupBox15.Controls.Add(Me.Label175)
        Me.GroupBox15.Controls.Add(Me.Label179)
        Me.GroupBox15.Controls.Add(Me.Button10)
        Me.GroupBox15.Controls.Add(Me.Button11)
        Me.GroupBox15.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox15, "GroupBox15")
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.TabStop = False
        '
        'Label169
        '
        resources.ApplyResources(Me.Label169, "Label169")
        Me.Label169.ForeColor = System.Drawing.Color.White
        Me.Label169.Name = "Label169"
        '
        'Label170
        '
        resources.ApplyResources(Me.Label170, "Label170")
        Me.Label170.ForeColor = System.Drawing.Color.White
        Me.Label170.Name = "Label170"
        '
        'Label175
        '
        resources.ApplyResources(Me.Label175, "Label175")
        Me.Label175.ForeColor = System.Drawing.Color.White
        Me.Label175.Name = "Label175"
        '
        'Label179
        '
        resources.ApplyResources(Me.Label179, "Label179")
        Me.Label179.ForeColor = System.Drawing.Color.White
        Me.Label179.Name = "Label179"
        '
        'Button10
        '
        resources.ApplyResources(Me.Button10, "Button10")
        Me.Button10.ForeColor = System.Drawing.Color.Black
        Me.Button10.Name = "Button10"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        resources.ApplyResources(Me.Button11, "Button11")
        Me.Button11.ForeColor = System.Drawing.Color.Black
        Me.Button11.Name = "Button11"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'ucProgetto
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlBack)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "ucProgetto"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pnlBack.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox52.ResumeLayout(False)
        Me.GroupBox52.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.gbStazioneRemotoDataOra.ResumeLayout(False)
        Me.gbStazioneLocaleDataOra.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.gbStazioneInviaRemoto.ResumeLayout(False)
        Me.gbStazioneInviaLocale.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        Me.gbStazioneRemotoLettura.ResumeLayout(False)
        Me.gbStazioneLocaleLettura.ResumeLayout(False)
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        Me.GroupBox47.ResumeLayout(False)
        Me.GroupBox47.PerformLayout()
        CType(Me.numStazSendFileDelay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox43.ResumeLayout(False)
        Me.GroupBox43.PerformLayout()
        CType(Me.numStazionePCFile3RecStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStazionePCFile3RecStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.numStazionePCFile2RecStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStazionePCFile2RecStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.numStazionePCFile1RecStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStazionePCFile1RecStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage13.ResumeLayout(False)
        Me.TabPage13.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.numStazioneAIN1fuoriSogliaMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStazioneAIN1span, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStazioneAIN1offset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStazioneAIN1fuoriSogliaMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStazioneAIN1sogliaMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStazioneAIN1sogliaMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage14.ResumeLayout(False)
        Me.TabPage14.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.numStazioneAIN2fuoriSogliaMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStazioneAIN2fuoriSogliaMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStazioneAIN2span, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStazioneAIN2offset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStazioneAIN2sogliaMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStazioneAIN2sogliaMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage15.ResumeLayout(False)
        Me.TabPage15.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.TabPage16.ResumeLayout(False)
        Me.TabPage16.PerformLayout()
        Me.GroupBox38.ResumeLayout(False)
        Me.GroupBox38.PerformLayout()
        Me.TabPage17.ResumeLayout(False)
        Me.TabPage17.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        CType(Me.numStazioneModemDurataAccensione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage18.ResumeLayout(False)
        Me.TabPage18.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.TabPage19.ResumeLayout(False)
        Me.TabPage19.PerformLayout()
        Me.gbStazioneTestSTATO.ResumeLayout(False)
        Me.gbStazioneTestSTATO.PerformLayout()
        Me.gbStazioneTestINFO.ResumeLayout(False)
        Me.gbStazioneTestINFO.PerformLayout()
        Me.gbStazioneTestDIN.ResumeLayout(False)
        Me.gbStazioneTestAIN.ResumeLayout(False)
        Me.gbStazioneTestAIN.PerformLayout()
        Me.TabPage20.ResumeLayout(False)
        Me.TabPage20.PerformLayout()
        Me.GroupBox48.ResumeLayout(False)
        Me.GroupBox49.ResumeLayout(False)
        Me.TabPage21.ResumeLayout(False)
        Me.TabPage21.PerformLayout()
        Me.gbStazionePosto2.ResumeLayout(False)
        Me.gbStazionePosto2.PerformLayout()
        Me.gbStazionePosto1.ResumeLayout(False)
        Me.gbStazionePosto1.PerformLayout()
        Me.TabPage22.ResumeLayout(False)
        Me.TabPage22.PerformLayout()
        Me.gbStazioneFR.ResumeLayout(False)
        Me.gbStazioneFR.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.TabPage23.ResumeLayout(False)
        Me.TabPage23.PerformLayout()
        Me.gbStazioneInviaSMSdataOra.ResumeLayout(False)
        Me.gbStazioneInviaSMSdataOra.PerformLayout()
        Me.gbStazioneInviaSMSminuto.ResumeLayout(False)
        Me.gbStazioneInviaSMSminuto.PerformLayout()
        Me.gbStazioneInviaSMSgiorno.ResumeLayout(False)
        Me.gbStazioneInviaSMSgiorno.PerformLayout()
        Me.gbStazioneInviaSMSsoglie.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        CType(Me.numStazioneInvioSMSsogliaMinAIN2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStazioneInvioSMSsogliaMaxAIN2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        CType(Me.numStazioneInvioSMSsogliaMinAIN1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStazioneInvioSMSsogliaMaxAIN1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbStazioneInviaSMSacc.ResumeLayout(False)
        Me.gbStazioneInviaSMSacc.PerformLayout()
        CType(Me.numStazioneInvioSMSdurataAcc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage24.ResumeLayout(False)
        Me.TabPage24.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.TabPage25.ResumeLayout(False)
        Me.TabPage25.PerformLayout()
        Me.GroupBox44.ResumeLayout(False)
        Me.GroupBox44.PerformLayout()
        Me.TabPage26.ResumeLayout(False)
        Me.TabPage26.PerformLayout()
        Me.GroupBox45.ResumeLayout(False)
        Me.GroupBox45.PerformLayout()
        Me.TabPage27.ResumeLayout(False)
        Me.TabPage27.PerformLayout()
        Me.GroupBox46.ResumeLayout(False)
        Me.GroupBox46.PerformLayout()
        CType(Me.numPOP3delayLettura, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage28.ResumeLayout(False)
        Me.TabPage28.PerformLayout()
        Me.GroupBox50.ResumeLayout(False)
        Me.GroupBox50.PerformLayout()
        Me.GroupBox51.ResumeLayout(False)
        Me.GroupBox51.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
