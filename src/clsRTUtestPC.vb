' Holds one set of RTU test readings: two analog inputs with their threshold flags, channel and
' battery state, firmware version and build, day and minute counters, and a status word.
Option Explicit On 

Public Class clsRTUtestPC
    Public ain1 As Double
    Public ain2 As Double
    Public canaleONOFF As Boolean
    Public batteriaScarica As Boolean
    Public ain1sogliaMax As Boolean
    Public ain1sogliaMin As Boolean
    Public ain2sogliaMax As Boolean
    Public ain2sogliaMin As Boolean
    Public versioneFw As Integer
    Public buildFw As Integer
    Public giorniFunzionamento As Integer
    Public giorniRegistrati As Integer
    Public minutiRegistrati As Integer
    Public statoRTU As Integer

    Public Function getStatoString() As String
        ' Formats the status as at least four lowercase hex digits, for example 255 gives "00ff".
        Return String.Format("{0:x4}", statoRTU)
    End Function
End Class
