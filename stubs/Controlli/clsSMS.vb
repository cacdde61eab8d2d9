' Stand-in for the Controlli library (not available): one SMS read from the modem.
Public Class clsSMS
    ' Position of the message in the modem's memory (AT+CMGD takes it).
    Public index As Integer
    Public message As String
    Public sender As String
    ' The modem's time stamp as sent, quotes included: "yy/MM/dd,HH:mm:ss+zz".
    Public timestamp As String
End Class
