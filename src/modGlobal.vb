''' <summary>
''' What the whole program shares: the main window and the log that the serial port, the Modbus
''' master and the modem write to.
''' </summary>
Public Module modGlobal
    Public mFrmMain As frmDatastore
    Public mLog As New Controlli.clsLog(1000)
End Module
