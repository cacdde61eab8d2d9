''' <summary>
''' The wizard's page states, its delegates, and the handlers of the station's sending pages
''' (GPRS operator, FTP address, SMTP and POP3 switches).
''' </summary>
Partial Public Class ucProgetto

    ''' <summary>One state a page, in the order of the PaginaSetup rows and of the designer's tabs.</summary>
    Public Enum StatiUI
        PaginaProgetto = 0
        PaginaWorkDir
        PaginaSuonoSMS
        PaginaDB
        PaginaModem
        PaginaLocale
        PaginaStazioni
        PaginaStazioneDataOra
        PaginaStazioneInvia
        PaginaStazioneLeggi
        PaginaStazioneGenerale
        PaginaStazioneDownload
        PaginaStazioneAIN1
        PaginaStazioneAIN2
        PaginaStazioneINPDIG
        PaginaStazioneBatteria
        PaginaStazioneModemGSM
        PaginaStazioneInvioSMS
        PaginaStazioneTestPC
        PaginaStazioneTest
        PaginaStazionePostoMisura
        PaginaStazioneInvioCmd
        PaginaStazioneInvioCmdSMS
        PaginaStazioneModemGPRS
        PaginaStazioneModemSMTP
        PaginaStazioneModemFTP
        PaginaStazioneModemPOP3
        PaginaPOP3ds
    End Enum

    Private Enum ucStato
        workDir = 6
        stazioneDataOra = 7
        stazioneInviaCFG = 8
        stazioneLeggiCFG = 9
        modStazione = 10
        stazioneTestGP = 19
    End Enum

    Private Enum ucProgettoStati
        modificaComandi = 21
        modificaSMS = 22
    End Enum

    Private Delegate Sub funzionePagina()
    Public Delegate Sub UscitaEventHandler()
    Public Delegate Sub SuonaEventHandler()

    ' True while the FTP address and its parts are being copied into each other.
    Private aggiornaFTP As Boolean

    Private Function getStazione() As clsRTUds
        Return mOperazioniProgetto.getStazione()
    End Function

    Private Sub setPaginaStazioneModemGPRS()
        getOperatoreGPRS(txtGPRS_APN.Text, cmbOperatoreGPRS)
    End Sub

    Private Sub setPaginaStazioneModemFTP()
        estraiDatiPercorsoFTP()
        chkFTPinvio_CheckedChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Splits txtFTP_address, "ftp://user:password@server:port/path", into its parts; a part the
    ''' address lacks is left empty.
    ''' </summary>
    Private Sub estraiDatiPercorsoFTP()
        Dim s As String = txtFTP_address.Text.Trim()
        Dim user As String = "", psw As String = "", server As String, porta As String = "", percorso As String = ""
        If s.ToLowerInvariant().StartsWith("ftp://") Then s = s.Substring(6)
        Dim i As Integer = s.IndexOf("/")
        If i >= 0 Then
            percorso = s.Substring(i + 1)
            s = s.Substring(0, i)
        End If
        i = s.LastIndexOf("@")
        If i >= 0 Then
            user = s.Substring(0, i)
            s = s.Substring(i + 1)
            Dim j As Integer = user.IndexOf(":")
            If j >= 0 Then
                psw = user.Substring(j + 1)
                user = user.Substring(0, j)
            End If
        End If
        i = s.IndexOf(":")
        If i >= 0 Then
            porta = s.Substring(i + 1)
            s = s.Substring(0, i)
        End If
        server = s
        aggiornaFTP = True
        txtFTP_user.Text = user
        txtFTP_psw.Text = psw
        txtFTP_server.Text = server
        txtFTP_tcpPort.Text = porta
        txtFTP_path.Text = percorso
        aggiornaFTP = False
    End Sub

    ''' <summary>The inverse of estraiDatiPercorsoFTP: the address rebuilt from its parts.</summary>
    Private Sub componiPercorsoFTP(ByVal sender As Object, ByVal e As EventArgs) Handles txtFTP_path.TextChanged, txtFTP_psw.TextChanged, txtFTP_server.TextChanged, txtFTP_tcpPort.TextChanged, txtFTP_user.TextChanged
        If aggiornaFTP Then Return
        Dim s As String = ""
        If txtFTP_server.Text <> "" OrElse txtFTP_user.Text <> "" OrElse txtFTP_path.Text <> "" Then
            s = "ftp://"
            If txtFTP_user.Text <> "" OrElse txtFTP_psw.Text <> "" Then
                s &= txtFTP_user.Text & If(txtFTP_psw.Text <> "", ":" & txtFTP_psw.Text, "") & "@"
            End If
            s &= txtFTP_server.Text
            If txtFTP_tcpPort.Text <> "" Then s &= ":" & txtFTP_tcpPort.Text
            If txtFTP_path.Text <> "" Then s &= "/" & txtFTP_path.Text
        End If
        aggiornaFTP = True
        txtFTP_address.Text = s
        aggiornaFTP = False
    End Sub

    Private Sub btnSalva_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSalva.Click
        salvareProgettoStazione()
    End Sub

    ''' <summary>Adds the project's datastore mailbox to the station's SMTP recipients.</summary>
    Private Sub btnStazioneAddEmailDS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnStazioneAddEmailDS.Click
        Dim indirizzo As String = prj.pop3addr
        If String.IsNullOrEmpty(indirizzo) Then Return
        Dim destinatari As New List(Of String)
        For Each d In txtSMTP_to.Text.Split(New Char() {";"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
            destinatari.Add(d.Trim())
        Next
        If Not destinatari.Contains(indirizzo) Then destinatari.Add(indirizzo)
        txtSMTP_to.Text = String.Join(",", destinatari)
    End Sub

    ''' <summary>The fields of one sending mode, enabled while that mode is on.</summary>
    Private Shared Sub abilita(ByVal b As Boolean, ByVal ParamArray campi() As Control)
        For Each c In campi
            c.Enabled = b
        Next
    End Sub

    Private Sub chkFTPinvio_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkFTPinvio.CheckedChanged
        abilita(chkFTPinvio.Checked, txtFTP_address, txtFTP_server, txtFTP_user, txtFTP_psw, txtFTP_tcpPort, txtFTP_path, chkStazSendFileDelay, numStazSendFileDelay)
    End Sub

    Private Sub chkSMTPinvio_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSMTPinvio.CheckedChanged
        abilita(chkSMTPinvio.Checked, txtSMTP_server, txtSMTP_user, txtSMTP_psw, txtSMTP_sender, txtSMTP_to, txtSMTP_cc, txtSMTP_tcpPort, btnStazioneAddEmailDS)
    End Sub

    Private Sub chkStazionePop3Enable_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkStazionePop3Enable.CheckedChanged
        abilita(chkStazionePop3Enable.Checked, txtPOP3_server, txtPOP3_user, txtPOP3_psw, txtPOP3_tcpPort, numPOP3delayLettura)
    End Sub

    Private Sub cmbOperatoreGPRS_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbOperatoreGPRS.SelectedIndexChanged
        ' Index 0 is the no-operator entry: the fields keep what they hold.
        If cmbOperatoreGPRS.SelectedIndex > 0 Then
            getOperatoreGPRSStazione(CStr(cmbOperatoreGPRS.SelectedItem))
        End If
    End Sub
End Class
