''' <summary>
''' Wraps the settings of one report trace: an on/off choice, a station, a variable and a smoothing
''' flag. setStazioni and setVarsGP must run before any selection is read, since they fill the
''' station and variable lists. Each user change to a combo or to the smoothing box raises Cambiato
''' through sendCambiato, unless blockEvent is set while the code refills the lists. save and loadd
''' copy the selected indexes to and from slot ind of a settings file through clsINI_TracciaReport.
''' </summary>
Public Class ucReportTraccia
    Public Event Cambiato()

    ''' <summary>
    ''' Routes every change notification through one gate, so a refill that sets blockEvent raises
    ''' no Cambiato at all.
    ''' </summary>
    Private Sub sendCambiato()
        If (blockEvent = False) Then
            RaiseEvent Cambiato()
        End If
    End Sub

#Region "Assign property"
    Public mStaz() As String = New String() {}
    Public mVars() As String = New String() {}
    Public mNome As String

    ''' <summary>
    ''' Set only inside setStazioni and setVarsGP, and cleared at their end, so their changes to the
    ''' lists and indexes do not reach listeners.
    ''' </summary>
    Private blockEvent As Boolean

    Public Property nome() As String
        Get
            Return mNome
        End Get
        Set(ByVal value As String)
            mNome = value
            gbTraccia.Text = mNome
        End Set
    End Property

    ''' <summary>
    ''' staz must hold at least one entry, because index 0 is selected right after the refill;
    ''' cmbDati must also already hold items.
    ''' </summary>
    Public Sub setStazioni(ByRef staz() As String)
        blockEvent = True

        ' Keeps a copy, so later changes to the caller's array leave mStaz and the list unchanged.
        mStaz = CType(staz.Clone(), String())

        cmbStazione.Items.Clear()
        cmbStazione.Items.AddRange(mStaz)
        cmbStazione.SelectedIndex = 0

        cmbDati.SelectedIndex = 0
        blockEvent = False
    End Sub

    ''' <summary>
    ''' Holds 31 entries, indexes 0 to 29 for the analog quantities and index 30 for the last one,
    ''' which isDigitale depends on.
    ''' </summary>
    Private varsGP() As String = New String() {My.Resources.RP_AIN1, My.Resources.RP_AIN2, _
                                           My.Resources.RP_MINUTO_MEDIA_AIN1, My.Resources.RP_MINUTO_MEDIA_AIN2, _
                                           My.Resources.RP_MINUTO_MEDIA_MIN_AIN1, My.Resources.RP_MINUTO_MEDIA_MIN_AIN2, _
                                           My.Resources.RP_MINUTO_MEDIA_MAX_AIN1, My.Resources.RP_MINUTO_MEDIA_MAX_AIN2, _
                                           My.Resources.RP_GIORNO_MEDIA_AIN1, My.Resources.RP_GIORNO_MEDIA_AIN2, _
                                           My.Resources.RP_GIORNO_NSOGLIA_MIN_AIN1, My.Resources.RP_GIORNO_NSOGLIA_MIN_AIN2, _
                                           My.Resources.RP_GIORNO_TSOGLIA_MIN_AIN1, My.Resources.RP_GIORNO_TSOGLIA_MIN_AIN2, _
                                           My.Resources.RP_GIORNO_NSOGLIA_MAX_AIN1, My.Resources.RP_GIORNO_NSOGLIA_MAX_AIN2, _
                                           My.Resources.RP_GIORNO_TSOGLIA_MAX_AIN1, My.Resources.RP_GIORNO_TSOGLIA_MAX_AIN2, _
                                           My.Resources.RP_GIORNO_MEDIA_MINUTO_MIN_AIN1, _
                                           My.Resources.RP_GIORNO_MEDIA_MINUTO_MAX_AIN1, _
                                           My.Resources.RP_GIORNO_MEDIA_ORA_MIN_AIN1, My.Resources.RP_GIORNO_MEDIA_ORA_MIN_AIN2, _
                                           My.Resources.RP_GIORNO_MEDIA_ORA_MAX_AIN1, My.Resources.RP_GIORNO_MEDIA_ORA_MAX_AIN2, _
                                           My.Resources.RP_GIORNO_SQM_ORA_MIN_AIN1, My.Resources.RP_GIORNO_SQM_ORA_MIN_AIN2, _
                                           My.Resources.RP_GIORNO_SQM_ORA_MAX_AIN1, My.Resources.RP_GIORNO_SQM_ORA_MAX_AIN2, _
                                           My.Resources.RP_GIORNO_SQM_AIN1, My.Resources.RP_GIORNO_SQM_AIN2, _
                                           My.Resources.RP_CANALE_ONOFF}
    ''' <summary>
    ''' Loads the fixed variable list and selects its first entry without raising Cambiato.
    ''' </summary>
    Public Sub setVarsGP()
        blockEvent = True

        cmbVar.Items.Clear()
        cmbVar.Items.AddRange(varsGP)
        cmbVar.SelectedIndex = 0

        blockEvent = False
    End Sub

    Public Sub setTracciaColor(ByVal c As Color)
        pnlTraccia.BackColor = c
    End Sub

    ''' <summary>
    ''' Index 0 of cmbEnable means the trace is off, and any other index means it is on.
    ''' </summary>
    Public Function getTracciaSelected() As Boolean
        If (cmbEnable.SelectedIndex = 0) Then
            Return False
        End If
        Return True
    End Function

    Public Function getTracciaStazione() As Integer
        Return cmbStazione.SelectedIndex
    End Function

    Public Function getTracciaVariabile() As Integer
        Return cmbVar.SelectedIndex
    End Function

    ''' <summary>
    ''' With the list from setVarsGP, only index 30 (the last entry) gives True; index 29 or below
    ''' gives False, and so does -1 when nothing is selected.
    ''' </summary>
    Public Function isDigitale() As Boolean
        If getTracciaVariabile() > 29 Then
            Return True
        End If
        Return False
    End Function

    Private Sub cmbVar_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVar.SelectedIndexChanged
        sendCambiato()
    End Sub

    Public Sub getAINflags(ByRef sms As Boolean, ByRef dati As Boolean)
        Return
    End Sub

    Public Function getInterpola() As Boolean
        Return chkSmooth.Checked
    End Function

    Private Sub chkTraccia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sendCambiato()
    End Sub

    Private Sub chkSmooth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSmooth.CheckedChanged
        sendCambiato()
    End Sub

    Private Sub chkSMS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sendCambiato()
    End Sub

    Private Sub chkDati_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sendCambiato()
    End Sub

    Private Sub cmbStazione_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStazione.SelectedIndexChanged
        sendCambiato()
    End Sub

    ''' <summary>
    ''' Writes the culture, then each trace setting, to slot ind of file f. Any exception from the
    ''' settings class is caught and returns False, and settings written before it stay in the file.
    ''' </summary>
    Public Function save(ByVal f As String, ByVal ind As Integer) As Boolean
        Dim ret As Boolean
        Dim sms As Boolean

        Try
            Dim f_ini As New clsINI_TracciaReport()
            ' Stores the culture name and the currency decimal separator next to the trace
            ' settings.
            f_ini.saveCultura(f, Application.CurrentCulture.Name, Application.CurrentCulture.NumberFormat.CurrencyDecimalSeparator)

            If cmbEnable.SelectedIndex = 0 Then
                f_ini.save_attiva(ind, False)
            Else
                f_ini.save_attiva(ind, True)
            End If

            f_ini.save_interpola(ind, chkSmooth.Checked)
            f_ini.save_sms(ind, sms)
            f_ini.save_stazione(ind, cmbStazione.SelectedIndex)
            f_ini.save_variabile(ind, cmbVar.SelectedIndex)

            ret = True
        Catch ex As Exception
            ret = False
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Reads slot ind of file f back into the controls. These assignments are not blocked, so each
    ''' control whose value changes raises Cambiato.
    ''' </summary>
    Public Function loadd(ByVal f As String, ByVal ind As Integer) As Boolean
        Dim ret As Boolean

        Try
            Dim f_ini As New clsINI_TracciaReport()

            ' Reads the stored culture before any trace value is read.
            f_ini.loadCultura(f)

            ' Maps the stored flag back to the two cmbEnable entries: True selects 1 and False
            ' selects 0.
            If f_ini.load_attiva(ind) = True Then
                cmbEnable.SelectedIndex = 1
            Else
                cmbEnable.SelectedIndex = 0
            End If

            chkSmooth.Checked = (f_ini.load_interpola(ind))
            ' A stored index outside the current list makes this assignment throw. The method then
            ' returns False, and the controls set before it keep their new values.
            cmbStazione.SelectedIndex = f_ini.load_stazione(ind)
            cmbVar.SelectedIndex = f_ini.load_variabile(ind)

            ret = True
        Catch ex As Exception
            ret = False
        End Try

        Return ret
    End Function

#End Region

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Starts with the trace off. No listener can be attached yet, so the Cambiato raised here
        ' reaches nobody.
        cmbEnable.SelectedIndex = 0
    End Sub

    Private Sub cmbEnable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEnable.SelectedIndexChanged
        sendCambiato()
    End Sub

    Private Sub cmbDati_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDati.SelectedIndexChanged
        sendCambiato()
    End Sub
End Class
