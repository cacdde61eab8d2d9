Imports System.IO.Ports

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Where the stand-in of stubs/rtusim (started by the README's test command) is.</summary>
Public Module Standin
    ''' <summary>
    ''' An unset variable and an empty one both fall back to the default.
    ''' </summary>
    Public Function impostazione(ByVal nome As String, ByVal predefinito As String) As String
        Dim v = Environment.GetEnvironmentVariable(nome)
        Return If(String.IsNullOrEmpty(v), predefinito, v)
    End Function
    ''' <summary>
    ''' The four settings are read once, when the module is first used, so later changes to the
    ''' environment have no effect.
    ''' </summary>
    Public ReadOnly Property LinkRTU As String = impostazione("RTUSIM_LINK_RTU", "/dev/ttyUSB50")
    Public ReadOnly Property LinkModem As String = impostazione("RTUSIM_LINK_MODEM", "/dev/ttyUSB51")
    Public ReadOnly Property Inbox As String = impostazione("RTUSIM_INBOX", "/tmp/rtusim/sms_inbox.txt")
    Public ReadOnly Property Outbox As String = impostazione("RTUSIM_OUTBOX", "/tmp/rtusim/sms_outbox.txt")

    ''' <summary>
    ''' Opens at 9600 baud, 8 data bits, no parity, one stop bit and no handshake; the timeout is
    ''' passed through unchanged.
    ''' </summary>
    Public Function apri(ByVal link As String, ByVal timeout As Integer) As Controlli.clsSeriale
        Dim s As New Controlli.clsSeriale
        s.Serial_Open(link, 9600, Parity.None, 8, StopBits.One, timeout, Handshake.None)
        Return s
    End Function
End Module
