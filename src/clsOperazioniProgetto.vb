' Runs one configuration session with a station of a project. It connects to the station either
' over a direct serial line or by a GSM modem call, and accepts the link only after the machine ID
' read over Modbus matches. It then reads and writes configuration, date and time, test data, data
' records and commands through the one shared Modbus master. The serial object mCom is shared by
' the modem and the Modbus master and is reopened on different ports by each connect method.
' setProgetto must come before setStazione, and both before any connect or Modbus call. The SMS
' methods open and close the modem port on mCom by themselves.
Option Explicit On
Imports System.IO.Ports

Imports controlli.clsLog
Imports controlli.clsModbus
Imports controlli.clsMath
Imports MICRO_RTU_PC_CONFIGURATOR.modGlobal

Public Class clsOperazioniProgetto

    ''' <summary>
    ''' Connection kind; stato is set to Locale or Remoto only when the matching connect method
    ''' passes its ID check.
    ''' </summary>
    Private Enum stati
        Locale
        Remoto
    End Enum
    Private stato As stati
    ''' <summary>
    ''' One serial object serves both the modem and the Modbus master; each connect method opens it
    ''' on its own port with its own settings.
    ''' </summary>
    Private mCom As Controlli.clsSeriale    'seriale
    Private mModem As Controlli.clsModem  'modem
    ''' <summary>
    ''' Modbus master used by every register access below; its serial port, address, timeout and
    ''' retry count are set again on each connect.
    ''' </summary>
    Private mModbus As Controlli.clsModbus
    ''' <summary>
    ''' Declared WithEvents so its Updated event reaches mLogModem_Updated.
    ''' </summary>
    Private WithEvents mLogModem As Controlli.clsLog
    Private mStaz As clsRTUds
    Private mModbusGP As clsModbusPC
    Private mPrj As clsProgetto
    ''' <summary>
    ''' Index into mPrj.stazioni of the station held in mStaz, kept in step by setStazione.
    ''' </summary>
    Private mindStazione As Integer
    Private mDsTh As clsDSth
    ''' <summary>
    ''' Must run before setStazione, which indexes mPrj.stazioni.
    ''' </summary>
    Public Sub setProgetto(ByRef p As clsProgetto)
        mPrj = p
    End Sub
    Public Function getProgetto() As clsProgetto
        Return mPrj
    End Function
    ''' <summary>
    ''' The CType fails with an exception if the chosen project entry is not a clsRTUds.
    ''' </summary>
    Public Sub setStazione(ByVal s As Integer)
        mindStazione = s
        mStaz = CType(mPrj.stazioni(s), clsRTUds)
    End Sub
    Public Function getStazione() As clsRTUds
        Return mStaz
    End Function
    Public Function getIndiceStazione() As Integer
        Return mindStazione
    End Function
    ''' <summary>
    ''' The lines that the serial port, the modem and the Modbus master wrote to the program's log
    ''' since the previous call.
    ''' </summary>
    Public Sub getLogModem(ByRef dd() As Date, ByRef ss() As String)
        mLog.getLog(dd, ss)
    End Sub
    ''' <summary>
    ''' Builds a temporary clsModbusPC bound to the shared master and the station's PC
    ''' configuration, and returns the firmware value read or -1 when the read fails. The CType
    ''' requires the station's cfg.mCfg to be a clsRTUcfgPC, as in every method here that builds a
    ''' clsModbusPC.
    ''' </summary>
    Public Function leggiFW_PC() As Integer
        Dim m As New clsModbusPC
        Dim v As Integer
        m.mModbus = mModbus
        m.mPC = CType(mStaz.cfg.mCfg, clsRTUcfgPC)
        v = 0
        If m.read_Versione_Firmware(v) Then
            Return v
        Else
            'errore lettura indice firmware => assumo che sia diverso
            Return -1
        End If
    End Function
    ''' <summary>
    ''' Same pattern as leggiFW_PC: returns the machine ID read over Modbus, or -1 when the read
    ''' fails.
    ''' </summary>
    Public Function leggiID_PC() As Integer
        Dim m As New clsModbusPC
        Dim v As Integer
        m.mModbus = mModbus
        m.mPC = CType(mStaz.cfg.mCfg, clsRTUcfgPC)
        v = 0
        If m.read_Machine_ID(v) Then
            Return v
        Else
            'errore lettura ID macchina => esco
            Return -1
        End If
    End Function
    ''' <summary>
    ''' True only when the ID read equals clsModbusPC.MACHINE_ID; both connect methods use this as
    ''' the gate before accepting a link.
    ''' </summary>
    Public Function checkID_PC() As Boolean
        If leggiID_PC() = clsModbusPC.MACHINE_ID Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Opens the project's local serial port with the station's Modbus baud and parity, 8 data
    ''' bits, one stop bit and no handshake. It then attaches logging, binds the Modbus master and
    ''' checks the machine ID. On a mismatch or any exception the port is closed and False is
    ''' returned, so a failed attempt leaves the port shut.
    ''' </summary>
    Public Function connettiLocale() As Boolean
        Try
            Dim cfg As clsRTUcfgPC
            cfg = CType(mStaz.cfg.mCfg, clsRTUcfgPC)
            mCom.Serial_Open(mPrj.serialeLocalePortn, cfg.getModbusBaud, cfg.getModbusParity, 8, StopBits.One, 300, Handshake.None)
            'seriale
            mCom.setLog(mLog.getLogRef)
            'modbus
            mModbus.Modbus_setSerial(mCom)
            mModbus.setLog(mLog.getLogRef)
            mModbus.nRetry = 3
            mModbus.Address = cfg.getModbusAddress
            ' The local link uses 2000 here, one tenth of the 20000 set for the modem link in
            ' connettiRemoto; retries stay at 3 in both.
            mModbus.Timeout = 2000
            'controllo ID macchina
            If checkID_PC() Then
                stato = stati.Locale
                Return True
            Else
                mCom.Serial_Close()
                Return False
            End If
        Catch ex As Exception
            If Not (mCom Is Nothing) Then
                mCom.Serial_Close()
            End If
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Only closes the port; stato keeps its last value.
    ''' </summary>
    Public Function disconnettiLocale() As Boolean
        Try
            mCom.Serial_Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Opens the modem port with the project's baud and parity and configures the modem with the
    ''' project's getCS and getPIN values and the station's phone number. It binds the Modbus master
    ''' to the same serial object and dials. It succeeds only if the call connects and the machine
    ''' ID matches; every failure path closes the port, hanging up first when the call was up but
    ''' the ID did not match.
    ''' </summary>
    Public Function connettiRemoto() As Boolean
        Try
            Dim cfg As clsRTUcfgPC
            cfg = CType(mStaz.cfg.mCfg, clsRTUcfgPC)
            mCom.Serial_Open(mPrj.modemPortn, mPrj.getModemBaud, mPrj.getModemParity, 8, StopBits.One, 1000, Handshake.None)
            'seriale
            mCom.setLog(mLog.getLogRef)
            'modem
            mModem.Modem_setSerial(mCom)
            mModem.setLog(mLog.getLogRef)
            mModem.Set_Modem_Config(mPrj.getCS, mPrj.getPIN, mStaz.getNumTelefono, 1500)
            'modbus
            mModbus.Modbus_setSerial(mCom)
            mModbus.setLog(mLog.getLogRef)
            mModbus.nRetry = 3
            mModbus.Timeout = 20000
            mModbus.Address = cfg.getModbusAddress
            'chiama
            If mModem.Connetti(mStaz.getNumTelefono) <> 0 Then
                'chiamata persa => esco
                If Not (mCom Is Nothing) Then
                    mCom.Serial_Close()
                End If
                Return False
            End If
            'disabilito gestore seriale modem
            mModem.EnableRxHandler(False)
            'controllo ID macchina
            If checkID_PC() Then
                stato = stati.Remoto
                Return True
            Else
                ' On ID mismatch the call is hung up, with the modem receive handler on again as in
                ' disconnettiRemoto, before the port is closed.
                mModem.EnableRxHandler(True)
                mModem.Disconnetti()
                'seriale
                If Not (mCom Is Nothing) Then
                    mCom.Serial_Close()
                End If
                Return False
            End If
        Catch ex As Exception
            'seriale
            If Not (mCom Is Nothing) Then
                mCom.Serial_Close()
            End If
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Re-enables the modem receive handler, hangs up and closes the port. The result of
    ''' Disconnetti does not change the return value, which is True unless an exception is thrown.
    ''' </summary>
    Public Function disconnettiRemoto() As Boolean
        Try
            'abilito gestore seriale modem
            mModem.EnableRxHandler(True)
            'disconnetto da remoto
            If mModem.Disconnetti = 0 Then
            End If
            'riabilito il gestore seriale
            mModem.EnableRxHandler(True)
            'seriale
            mCom.Serial_Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Opens the modem port for SMS work only: the modem is configured with an empty phone number,
    ''' its receive handler stays on and no call is placed. Unlike the connect methods, it attaches
    ''' the serial log before opening and records the exception text in mLog on failure.
    ''' </summary>
    Private Function connettiModem() As Boolean
        Try
            mCom.setLog(mLog.getLogRef)
            mCom.Serial_Open(mPrj.modemPortn, mPrj.getModemBaud, mPrj.getModemParity, 8, StopBits.One, 1000, Handshake.None)
            mModem.Modem_setSerial(mCom)
            mModem.setLog(mLog.getLogRef)
            mModem.EnableRxHandler(True)
            mModem.Set_Modem_Config(mPrj.getCS, mPrj.getPIN, "", 1500)
            Return True
        Catch ex As Exception
            mLog.addLog(ex.ToString)
            If Not (mCom Is Nothing) Then
                mCom.Serial_Close()
            End If
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Closes the port opened by connettiModem; used by both SMS methods.
    ''' </summary>
    Private Function disconnettiModem() As Boolean
        Try
            'seriale
            mCom.Serial_Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The three date and time methods pass the shared Modbus master to the station object, which
    ''' does the register work, so a connection must already be open.
    ''' </summary>
    Public Function inviaDataOra(ByRef d As Date) As Boolean
        Return mStaz.setData(mModbus, d)
    End Function
    Public Function leggiDataOra(ByRef d As Date) As Boolean
        Return mStaz.getData(mModbus, d)
    End Function
    Public Function sincronizzaOra(ByRef d As Date) As Boolean
        Return mStaz.syncData(mModbus, d)
    End Function
    ''' <summary>
    ''' Writes 36 configuration groups in a fixed order and stops at the first failure with False.
    ''' Groups written before the failure stay written and the bar stays at its last value. After
    ''' each success the bar moves by (pbstop - pbstart) / 36. For example, with 0 and 100 each step
    ''' is about 2.78, so the first write shows 3 and the last shows 100.
    ''' </summary>
    Private Function inviaCFG_PC_Completa(ByRef mbus As clsModbusPC, _
                                            ByRef pb As ProgressBar, _
                                            ByVal pbstart As Integer, ByVal pbstop As Integer) As Boolean
        'run
        Dim l, perc As Double
        pb.Value = pbstart
        ' The divisor must equal the number of steps below. With more steps the bar would pass
        ' pbstop, and a ProgressBar throws when Value goes beyond its Maximum; with fewer steps
        ' the bar would stop short.
        perc = CDbl(pbstop - pbstart) / 36.0#
        l = pbstart
        'scrittura ANA0
        If Not (mbus.write_ANA0) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura ANA1
        If Not (mbus.write_ANA1) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura canaleONOFF
        If Not (mbus.write_canaleONOFF) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura centroservizi
        If Not (mbus.write_centroservizi) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura codice RTU
        If Not (mbus.write_Codice_RTU) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura descr ONOFF
        If Not (mbus.write_descr_canaleONOFF) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura descr_posto1
        If Not (mbus.write_descr_posto1) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura descr posto2
        If Not (mbus.write_descr_posto2) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura localita
        If Not (mbus.write_localita) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura modem gsm
        If Not (mbus.write_Modem_GSM) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura numero misure posto1
        If Not (mbus.write_num_misure_posto1) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura num_misure_posto 2
        If Not (mbus.write_num_misure_posto2) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura pin
        If Not (mbus.write_pin) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura telefono
        If Not (mbus.write_telefono) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura tipo batteria
        If Not (mbus.write_tipo_batteria) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura unita competente
        If Not (mbus.write_unita_Competente) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura user GPRS
        If Not (mbus.write_GPRS_user) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura passw GPRS
        If Not (mbus.write_GPRS_psw) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura apn GPRS
        If Not (mbus.write_GPRS_apn) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura dns1 GPRS
        If Not (mbus.write_GPRS_dns1) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura dns2 GPRS
        If Not (mbus.write_GPRS_dns2) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura user SMTP
        If Not (mbus.write_SMTP_user) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura passw SMTP
        If Not (mbus.write_SMTP_psw) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura server SMTP
        If Not (mbus.write_SMTP_server) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura sender SMTP
        If Not (mbus.write_SMTP_sender) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura TO SMTP
        If Not (mbus.write_SMTP_to) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura CC SMTP
        If Not (mbus.write_SMTP_cc) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura tcpPort SMTP
        If Not (mbus.write_SMTP_tcpPort) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura FTP address
        If Not (mbus.write_FTP_address) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittua mode
        If Not (mbus.write_Send_Mode) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura POP3 address
        If Not (mbus.write_POP3_address) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura POP3_user
        If Not (mbus.write_POP3_user) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittuta POP3_psw
        If Not (mbus.write_POP3_psw) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura POP3_tcpPort
        If Not (mbus.write_POP3_tcpPort) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura POP3_del
        If Not (mbus.write_POP3_del) Then Return False
        l += perc
        pb.Value = CInt(l)
        'scrittura Send_File_delay
        If Not (mbus.write_Send_File_Delay) Then Return False
        l += perc
        pb.Value = CInt(l)
        'fine scrittura
        Return True
    End Function
    ''' <summary>
    ''' Before writing, sets the PC configuration's tipo from the station's tipo, then writes the
    ''' whole configuration through a temporary clsModbusPC on the shared master.
    ''' </summary>
    Public Function inviaCFGcompleta(ByRef pb As ProgressBar, _
                                     ByVal pbstart As Integer, ByVal pbstop As Integer) As Boolean
        'modbus PC
        Dim mPC As New clsModbusPC
        mPC.mModbus = mModbus
        mPC.mPC = CType(mStaz.cfg.mCfg, clsRTUcfgPC)
        mPC.mPC.tipo = CInt(mStaz.tipo)
        'scrittura completa
        Return inviaCFG_PC_Completa(mPC, pb, pbstart, pbstop)
    End Function
    ''' <summary>
    ''' Reads the same 36 groups in the same order as inviaCFG_PC_Completa. It uses the same
    ''' progress step, and the same rule of stopping with False at the first failed read.
    ''' </summary>
    Private Function letturaCFG_PC_Completa(ByRef mbus As clsModbusPC, _
                                            ByRef pb As ProgressBar, _
                                            ByVal pbstart As Integer, ByVal pbstop As Integer) As Boolean
        'run
        Dim l, perc As Double
        pb.Value = pbstart
        perc = CDbl(pbstop - pbstart) / 36.0#
        l = pbstart
        'lettura ANA0
        If Not (mbus.read_ANA0) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura ANA1
        If Not (mbus.read_ANA1) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura canaleONOFF
        If Not (mbus.read_canaleONOFF) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura centroservizi
        If Not (mbus.read_centroservizi) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura codice RTU
        If Not (mbus.read_Codice_RTU) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura descr ONOFF
        If Not (mbus.read_descr_canaleONOFF) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura descr_posto1
        If Not (mbus.read_descr_posto1) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura descr posto2
        If Not (mbus.read_descr_posto2) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura localita
        If Not (mbus.read_localita) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura modem gsm
        If Not (mbus.read_Modem_GSM) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura numero misure posto1
        If Not (mbus.read_num_misure_posto1) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura num_misure_posto 2
        If Not (mbus.read_num_misure_posto2) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura pin
        If Not (mbus.read_pin) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura telefono
        If Not (mbus.read_telefono) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura tipo batteria
        If Not (mbus.read_tipo_batteria) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura unita competente
        If Not (mbus.read_unita_Competente) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura user GPRS
        If Not (mbus.read_GPRS_user) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura passw GPRS
        If Not (mbus.read_GPRS_psw) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura apn GPRS
        If Not (mbus.read_GPRS_apn) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura dns1 GPRS
        If Not (mbus.read_GPRS_dns1) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura dns2 GPRS
        If Not (mbus.read_GPRS_dns2) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura user SMTP
        If Not (mbus.read_SMTP_user) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura passw SMTP
        If Not (mbus.read_SMTP_psw) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura server SMTP
        If Not (mbus.read_SMTP_server) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura sender SMTP
        If Not (mbus.read_SMTP_sender) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura TO SMTP
        If Not (mbus.read_SMTP_to) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura CC SMTP
        If Not (mbus.read_SMTP_cc) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura tcpPort SMTP
        If Not (mbus.read_SMTP_tcpPort) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura FTP address
        If Not (mbus.read_FTP_address) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettuat mode
        If Not (mbus.read_Send_Mode) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura POP3 address
        If Not (mbus.read_POP3_address) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura POP3_user
        If Not (mbus.read_POP3_user) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettuta POP3_psw
        If Not (mbus.read_POP3_psw) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura POP3_tcpPort
        If Not (mbus.read_POP3_tcpPort) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura POP3_del
        If Not (mbus.read_POP3_del) Then Return False
        l += perc
        pb.Value = CInt(l)
        'lettura Send_File_delay
        If Not (mbus.read_Send_File_Delay) Then Return False
        l += perc
        pb.Value = CInt(l)
        'fine lettura
        Return True
    End Function
    ''' <summary>
    ''' Same setup as inviaCFGcompleta, including tipo taken from the station, followed by the full
    ''' read.
    ''' </summary>
    Public Function letturaCFGcompleta(ByRef pb As ProgressBar, _
                                     ByVal pbstart As Integer, ByVal pbstop As Integer) As Boolean
        'modbusPC
        Dim mPC As New clsModbusPC
        mPC.mModbus = mModbus
        mPC.mPC = CType(mStaz.cfg.mCfg, clsRTUcfgPC)
        mPC.mPC.tipo = CInt(mStaz.tipo)
        'lettura completa
        If Not letturaCFG_PC_Completa(mPC, pb, pbstart, pbstop) Then Return False
        'tutto bene!! :)
        Return True
    End Function
    ''' <summary>
    ''' One read of the test data into c, through a temporary clsModbusPC set up like the
    ''' configuration methods.
    ''' </summary>
    Public Function letturaTestPC(ByRef c As clsRTUtestPC) As Boolean
        'modbusPC
        Dim mPC As New clsModbusPC
        mPC.mModbus = mModbus
        mPC.mPC = CType(mStaz.cfg.mCfg, clsRTUcfgPC)
        mPC.mPC.tipo = CInt(mStaz.tipo)
        Return mPC.read_Test(c)
    End Function
    ''' <summary>
    ''' Downloads records recStart to recStop inclusive into slots 0 to n-1 of c. For example, 10 to
    ''' 14 gives n = 5, with record 10 in slot 0 and record 14 in slot 4. th.daFermare is checked
    ''' before each record and makes the method return False. A failed record ends the loop and the
    ''' method then returns True. When recStop is below recStart, n is 0 or less and no record is
    ''' read.
    ''' </summary>
    Public Function letturaPCfile1(ByRef th As clsDSth, ByRef c As clsFileDati_file1_PC, ByVal recStart As Integer, ByVal recStop As Integer) As Boolean
        Dim i, n As Integer
        n = recStop - recStart + 1  'fra recStart e recStop ci sono N dati
        c.init(n)
        For i = 1 To n
            If th.daFermare Then Return False
            If Not c.downloadRecord(mModbus, recStart + i - 1, i - 1) Then Exit For
        Next
        Return True
    End Function
    ''' <summary>
    ''' Same loop as letturaPCfile1 for the second file's record class.
    ''' </summary>
    Public Function letturaPCfile2(ByRef th As clsDSth, ByRef c As clsFileDati_file2_PC, ByVal recStart As Integer, ByVal recStop As Integer) As Boolean
        Dim i, n As Integer
        n = recStop - recStart + 1  'fra recStart e recStop ci sono N dati
        c.init(n)
        For i = 1 To n
            If th.daFermare Then Return False
            If Not c.downloadRecord(mModbus, recStart + i - 1, i - 1) Then Exit For
        Next
        Return True
    End Function
    ''' <summary>
    ''' Same loop as letturaPCfile1 for the third file's record class.
    ''' </summary>
    Public Function letturaPCfile3(ByRef th As clsDSth, ByRef c As clsFileDati_file3_PC, ByVal recStart As Integer, ByVal recStop As Integer) As Boolean
        Dim i, n As Integer
        n = recStop - recStart + 1  'fra recStart e recStop ci sono N dati
        c.init(n)
        For i = 1 To n
            If th.daFermare Then Return False
            If Not c.downloadRecord(mModbus, recStart + i - 1, i - 1) Then Exit For
        Next
        Return True
    End Function
    ''
    ''GESTIONE SMS
    ''
    Public Function getSMS(ByRef sms As ArrayList) As Boolean
        Dim r As Integer
        Dim t As Controlli.clsSMS
        Dim i As Integer
        'connetto modem
        If connettiModem() Then
            'leggo tutti gli sms
            r = mModem.Ricevi_SMS(sms)
            If r = 0 Then
                'cancello tutti gli sms
                For i = 0 To sms.Count - 1
                    t = CType(sms(i), Controlli.clsSMS)
                    mModem.Cancella_SMS(t.index)
                Next
                'disconnetto modem
                Return disconnettiModem()
            Else
                'disconnetto modem
                disconnettiModem()
                Return False
            End If
        Else
            Return False
        End If
    End Function
    ''ROUTINE DI BASE
    Private Sub mLogModem_Updated() Handles mLogModem.Updated

    End Sub
    ''' <summary>
    ''' Creates the serial, modem, Modbus and log objects without opening anything; the project and
    ''' station are set later through setProgetto and setStazione.
    ''' </summary>
    Public Sub New(ByRef dsTh As clsDSth)
        mCom = New Controlli.clsSeriale
        mModem = New Controlli.clsModem
        mModbus = New Controlli.clsModbus
        mLogModem = New Controlli.clsLog(100)
        'gestione PC
        mModbusGP = New clsModbusPC
        mDsTh = dsTh
    End Sub
    ''' <summary>
    ''' Sends one action write through a temporary clsModbusPC on the current connection.
    ''' </summary>
    Public Function azzera() As Boolean
        'modbusPC
        Dim m As New clsModbusPC
        m.mModbus = mModbus
        m.mPC = CType(mStaz.cfg.mCfg, clsRTUcfgPC)
        Return m.write_Azione_Azzera_Giorni_Funzionamento()
    End Function
    ''' <summary>
    ''' The command code is 101 + v, so v = 2 sends 103. With v of 100 or more the code reaches
    ''' addMin's range: v = 100 sends 201, the same as addMin(0).
    ''' </summary>
    Public Function addDay(ByVal v As Integer) As Boolean
        'modbusPC
        Dim m As New clsModbusPC
        m.mModbus = mModbus
        m.mPC = CType(mStaz.cfg.mCfg, clsRTUcfgPC)

        Return m.write_Comando(101 + v)
    End Function
    ''' <summary>
    ''' The command code is 201 + v, so v = 5 sends 206.
    ''' </summary>
    Public Function addMin(ByVal v As Integer) As Boolean
        'modbusPC
        Dim m As New clsModbusPC
        m.mModbus = mModbus
        m.mPC = CType(mStaz.cfg.mCfg, clsRTUcfgPC)

        Return m.write_Comando(201 + v)
    End Function
    ''' <summary>
    ''' One write_flash_rec call with the fixed argument 110 and the date d.
    ''' </summary>
    Public Function inviaFR(ByRef d As Date) As Boolean
        'modbusPC
        Dim m As New clsModbusPC
        m.mModbus = mModbus
        m.mPC = CType(mStaz.cfg.mCfg, clsRTUcfgPC)
        Return m.write_flash_rec(110, d)
    End Function
    ''' <summary>
    ''' Opens the modem port, sends one SMS and closes the port again. True needs both Invia_SMS
    ''' returning 0 and a clean close; the port is closed on a send failure as well.
    ''' </summary>
    Public Function inviaSMS(ByRef tel As String, ByRef sms As String) As Boolean
        Dim r As Integer
        r = 0
        'connetto modem
        If connettiModem() Then
            'invio l'SMS
            r = mModem.Invia_SMS(tel, sms)
            If r = 0 Then
                'disconnetto modem
                Return disconnettiModem()
            Else
                'disconnetto modem
                disconnettiModem()
                Return False
            End If
        Else
            Return False
        End If
    End Function
    Public Function getSMStel() As String
        Return mStaz.getNumTelefono
    End Function
    ''' <summary>
    ''' Appends the current local time as two-digit day and month, four-digit year, a dash, then
    ''' two-digit hour and minute. Day 5 and minute 7 appear as 05 and 07. Every builder except
    ''' buildSMSdataOra ends with this stamp.
    ''' </summary>
    Public Sub addDataOraRichiesta(ByRef sms As String)
        Dim d As Date
        d = Now
        sms &= String.Format("{0:d2}/{1:d2}/{2:d4} - {3:d2}:{4:d2}", d.Day, d.Month, d.Year, d.Hour, d.Minute)
    End Sub
    ''' <summary>
    ''' The start time is sent as minutes since midnight, so 7:30 gives 450 and is padded to 0450.
    ''' The d1/d4/d5 formats only pad and never cut, so wider values print in full. For example,
    ''' freqAcc 2, 7:30, durataAcc 60 and freqInvio 1 give "CONF 2 0450 00060 1 ", followed by the
    ''' stamp.
    ''' </summary>
    Public Sub buildSMSconf(ByRef oraAcc As Date, ByRef durataAcc As Integer, _
                             ByRef freqAcc As Integer, ByRef freqInvio As Integer, ByRef sms As String)
        sms = "CONF " & String.Format("{0:d1} {1:d4} {2:d5} {3:d1} ", freqAcc, (oraAcc.Hour * 60 + oraAcc.Minute), durataAcc, freqInvio)
        addDataOraRichiesta(sms)
    End Sub
    ''' <summary>
    ''' The sign is always written: 42 gives "+00042 " and -42 gives "-00042 ", since D5 pads the
    ''' digits after the minus sign.
    ''' </summary>
    Public Sub addSoglia(ByRef sms As String, ByVal v As Integer)
        Dim s As String
        If v >= 0 Then
            s = String.Format("+{0:d5} ", v)
        Else
            s = String.Format("{0:d5} ", v)
        End If
        sms &= s
    End Sub
    ''' <summary>
    ''' Each threshold is converted twice, first by the station configuration's antiScaling and then
    ''' by the PC configuration's antiScaling. The minimums use antiScaling1 and the maximums
    ''' antiScaling2. They are appended in the order smin1, smin2, smax1, smax2.
    ''' </summary>
    Public Sub buildSMSsoglie(ByRef smin1 As Double, ByRef smax1 As Double, ByRef smin2 As Double, ByRef smax2 As Double, ByRef sms As String)
        Dim c As clsRTUcfgPC
        sms = "SOGL "
        c = CType(mStaz.cfg.mCfg, clsRTUcfgPC)
        addSoglia(sms, c.antiScaling1(mStaz.cfg.antiScaling1(smin1)))
        addSoglia(sms, c.antiScaling1(mStaz.cfg.antiScaling1(smin2)))
        addSoglia(sms, c.antiScaling2(mStaz.cfg.antiScaling2(smax1)))
        addSoglia(sms, c.antiScaling2(mStaz.cfg.antiScaling2(smax2)))
        addDataOraRichiesta(sms)
    End Sub
    ''' <summary>
    ''' Produces "GIOR", the ana index, the padded day/month/year of g and ngiorni, each separated
    ''' by a space, followed by the request stamp.
    ''' </summary>
    Public Sub buildSMSgiorno(ByRef ana As Integer, ByRef g As Date, ByRef ngiorni As Integer, ByRef sms As String)
        sms = "GIOR " & String.Format("{0:d1} {1:d2}/{2:d2}/{3:d4} {4:d1} ", ana, g.Day, g.Month, g.Year, ngiorni)
        addDataOraRichiesta(sms)
    End Sub
    ''' <summary>
    ''' tel is inserted as given, followed by the padded date and time of d and then the request
    ''' stamp.
    ''' </summary>
    Public Sub buildSMSminuto(ByRef d As Date, ByRef tel As String, ByRef sms As String)
        sms = "MINU " & tel & String.Format(" {0:d2}/{1:d2}/{2:d4} - {3:d2}:{4:d2} ", d.Day, d.Month, d.Year, d.Hour, d.Minute)
        addDataOraRichiesta(sms)
    End Sub
    ''' <summary>
    ''' Joins the six parts with single spaces exactly as passed. No padding is applied, and unlike
    ''' the other builders no request stamp is appended.
    ''' </summary>
    Public Sub buildSMSdataOra(ByRef a As String, ByRef m As String, ByRef g As String, ByRef h As String, ByRef min As String, ByRef s As String, ByRef sms As String)
        sms = "DATA " & a & " " & m & " " & g & " " & h & " " & min & " " & s
    End Sub

End Class
