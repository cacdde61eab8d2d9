''' <summary>
''' Maps device settings and live readings onto numbered holding registers and moves them over
''' mModbus, one method per register block. Read methods request a fixed count, reject any reply of
''' a different length, and decode into the shared mPC object or into ByRef arguments. Write methods
''' encode from mPC and count a non-empty reply as success. Text travels two characters per register
''' through toStr and antiToStr, floats through getFloat and setFloat, and analog values through
''' mPC's scaling helpers. Every failure, exceptions included, becomes a False return, so callers
''' get no error detail, and two-block transfers can stop halfway.
''' </summary>
Public Class clsModbusPC
    ''' <summary>
    ''' Link used by every register read and write. If it is Nothing, each call raises an exception
    ''' that the method catches and turns into False.
    ''' </summary>
    Public WithEvents mModbus As Controlli.clsModbus
    ''' <summary>
    ''' Both the source that write methods encode from and the target that read methods fill. It
    ''' also supplies scaling1/scaling2 and their write counterparts, so the analog reads and writes
    ''' need it set too.
    ''' </summary>
    Public mPC As clsRTUcfgPC
    ''' <summary>
    ''' Code written to command register 4000 by write_Azione_Reset.
    ''' </summary>
    Public Shared cmdReset As Integer = 1
    ''' <summary>
    ''' Code written to command register 4000 by write_Azione_Azzera_Giorni_Funzionamento.
    ''' </summary>
    Public Shared cmdClearGiorniFunz As Integer = 10

    Public Shared FW_CODE As Integer = 1890
    Public Shared MACHINE_ID As Integer = 60

    Public Function read_AIN1(ByRef ain1 As Double) As Boolean
        ' Starts as an empty array and is replaced by the reply. Only a reply holding exactly the
        ' requested number of registers counts as success; otherwise ain1 is left unchanged.
        Dim v(-1) As Integer
        Try
            ' Register 4 holds the raw reading of the first analog input. It goes through
            ' mPC.scaling1, the same conversion read_ANA0 applies to that channel's thresholds, so
            ' the reading and its limits share units.
            v = mModbus.Read_Holding_Registers(4, 1)
            If v.Length = 1 Then
                ain1 = mPC.scaling1(v(0))
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_AIN2(ByRef ain2 As Double) As Boolean
        Dim v(-1) As Integer
        Try
            ' Register 5 holds the raw second input, converted with scaling2 as read_ANA1 does for
            ' its thresholds.
            v = mModbus.Read_Holding_Registers(5, 1)
            If v.Length = 1 Then
                ain2 = mPC.scaling2(v(0))
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_Stato(ByRef st As Integer, ByRef canaleONOFF As Boolean, ByRef batteria As Boolean) As Boolean
        Dim v(-1) As Integer
        Try
            ' Reads registers 2 and 3 in one request. Register 2 carries two flags, one per byte,
            ' and the high byte of register 3 is the state; the low byte of register 3 is
            ' discarded.
            v = mModbus.Read_Holding_Registers(2, 2)
            If v.Length = 2 Then
                ' Integer division by &H100 keeps the high byte, e.g. &H0312 gives 3.
                st = v(1) \ &H100
                ' A numeric condition is True for any nonzero value, so any nonzero high byte sets
                ' the flag, not only 1.
                If v(0) \ &H100 Then
                    canaleONOFF = True
                Else
                    canaleONOFF = False
                End If
                ' Mod &H100 isolates the low byte, e.g. &H0101 gives 1 and sets batteria.
                If v(0) Mod &H100 Then
                    batteria = True
                Else
                    batteria = False
                End If
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function
    Public Function read_Versione_Firmware(ByRef fw As Integer) As Boolean
        Dim v(-1) As Integer
        Try
            ' Register 1 holds the firmware version as one whole 16-bit value, unlike register 0,
            ' which is split into two bytes.
            v = mModbus.Read_Holding_Registers(1, 1)
            If v.Length = 1 Then
                fw = v(0)
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_Build_Firmware(ByRef build As Integer) As Boolean
        Dim v(-1) As Integer
        Try
            ' Register 0 is shared with read_Machine_ID: the low byte is the build and the high
            ' byte the id, e.g. &H0A05 gives build 5.
            v = mModbus.Read_Holding_Registers(0, 1)
            If v.Length = 1 Then
                build = v(0) Mod &H100
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_Machine_ID(ByRef machine_id As Integer) As Boolean
        Dim v(-1) As Integer
        Try
            v = mModbus.Read_Holding_Registers(0, 1)
            If v.Length = 1 Then
                ' Same register as read_Build_Firmware; \ 256 keeps the high byte, so &H0A05 gives
                ' 10.
                machine_id = v(0) \ 256
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_Flag_Soglie(ByRef fs_min_ana1 As Boolean, ByRef fs_min_ana2 As Boolean, ByRef fs_max_ana1 As Boolean, ByRef fs_max_ana2 As Boolean) As Boolean
        Dim v(-1) As Integer
        Try
            ' Registers 6 and 7 hold four flags, one per byte. The high byte is input 1 and the
            ' low byte input 2; register 6 holds the minimum flags and register 7 the maximum
            ' flags.
            v = mModbus.Read_Holding_Registers(6, 2)
            If v.Length = 2 Then
                ' Nonzero high byte of register 6 is read as True, by the same implicit
                ' Integer-to-Boolean rule as in read_Stato.
                If v(0) \ &H100 Then
                    fs_min_ana1 = True
                Else
                    fs_min_ana1 = False
                End If
                If v(0) Mod &H100 Then
                    fs_min_ana2 = True
                Else
                    fs_min_ana2 = False
                End If
                If v(1) \ &H100 Then
                    fs_max_ana1 = True
                Else
                    fs_max_ana1 = False
                End If
                If v(1) Mod &H100 Then
                    fs_max_ana2 = True
                Else
                    fs_max_ana2 = False
                End If
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function


    Public Function read_Campioni_Minuti(ByRef minuti As Integer) As Boolean
        Dim v(-1) As Integer
        Try
            ' Registers 8, 9 and 10 each hold a plain count copied unchanged. read_Test fetches
            ' the same three in its single block read.
            v = mModbus.Read_Holding_Registers(8, 1)
            If v.Length = 1 Then
                minuti = v(0)
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_Campioni_Giorni(ByRef giorni As Integer) As Boolean
        Dim v(-1) As Integer
        Try
            v = mModbus.Read_Holding_Registers(9, 1)
            If v.Length = 1 Then
                giorni = v(0)
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_Giorni_di_Funzionamento(ByRef giorni As Integer) As Boolean
        Dim v(-1) As Integer
        Try
            ' Register 10 is the counter that write_Azione_Azzera_Giorni_Funzionamento asks the
            ' device to clear.
            v = mModbus.Read_Holding_Registers(10, 1)
            If v.Length = 1 Then
                giorni = v(0)
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sends one command code to register 4000. A non-empty reply from Write_Multiple_Register
    ''' counts as accepted; an empty reply or an exception counts as refused.
    ''' </summary>
    Public Function write_Comando(ByVal cmd As Integer) As Boolean
        Try
            ' v(0) declares a single element, index 0, matching the register count of 1 below.
            Dim v(0) As Integer
            v(0) = cmd
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(4000, 1, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_Azione_Reset() As Boolean
        Return write_Comando(cmdReset)
    End Function
    Public Function write_Azione_Azzera_Giorni_Funzionamento() As Boolean
        Return write_Comando(cmdClearGiorniFunz)
    End Function
    Public Function read_Codice_RTU() As Boolean
        Dim v(-1) As Integer
        Try
            ' Register 1000 holds the code as a number, which mPC keeps as decimal text, e.g. 1234
            ' becomes "1234".
            v = mModbus.Read_Holding_Registers(1000, 1)
            If v.Length = 1 Then
                mPC.codRTU = String.Format("{0}", v(0))
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_Codice_RTU() As Boolean
        Try
            Dim v(0) As Integer
            ' Integer.Parse throws on empty or non-numeric text. The Catch then returns False
            ' before anything is sent.
            v(0) = Integer.Parse(mPC.codRTU)
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(1000, 1, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_unita_Competente() As Boolean
        Dim v(-1) As Integer
        Try
            ' Two registers hold the text; antiToStr stores at most three characters in them, and
            ' toStr reads high byte first up to the first zero byte.
            v = mModbus.Read_Holding_Registers(1001, 2)
            If v.Length = 2 Then
                mPC.unitaCompetente = toStr(v)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_unita_Competente() As Boolean
        Try
            ' v(1) gives two elements. New Integer arrays start at zero, so registers that
            ' antiToStr does not reach go out as zero.
            Dim v(1) As Integer
            antiToStr(v, mPC.unitaCompetente)
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(1001, 2, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_localita() As Boolean
        Dim v(-1) As Integer
        Try
            ' Eleven registers from 1003, directly after the two at 1001. write_localita stores at
            ' most 21 characters here.
            v = mModbus.Read_Holding_Registers(1003, 11)
            If v.Length = 11 Then
                mPC.localita = toStr(v)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_localita() As Boolean
        Try
            Dim v(10) As Integer
            ' Text longer than 21 characters is cut by antiToStr so the last register keeps a zero
            ' low byte.
            antiToStr(v, mPC.localita)
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(1003, 11, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_tipo_batteria() As Boolean
        Dim v(-1) As Integer
        Try
            ' Register 1014 is a single numeric setting, copied unchanged both ways.
            v = mModbus.Read_Holding_Registers(1014, 1)
            If v.Length = 1 Then
                mPC.tipoBatteria = v(0)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_tipo_batteria() As Boolean
        Try
            Dim v(0) As Integer
            v(0) = mPC.tipoBatteria
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(1014, 1, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_telefono() As Boolean
        Dim v(-1) As Integer
        Try
            ' Ten registers from 1015 hold up to 19 characters.
            v = mModbus.Read_Holding_Registers(1015, 10)
            If v.Length = 10 Then
                mPC.telefono = toStr(v)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_telefono() As Boolean
        Try
            Dim v(9) As Integer
            antiToStr(v, mPC.telefono)
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(1015, 10, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_pin() As Boolean
        Dim v(-1) As Integer
        Try
            ' Five registers from 1025 hold up to nine characters. Empty text read back marks the
            ' feature off through mPC.pinEn, so the text and the flag stay consistent.
            v = mModbus.Read_Holding_Registers(1025, 5)
            If v.Length = 5 Then
                mPC.pin = toStr(v)
                If mPC.pin.Length = 0 Then
                    mPC.pinEn = False
                Else
                    mPC.pinEn = True
                End If

                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_pin() As Boolean
        Try
            Dim v(4) As Integer
            ' When pinEn is False, all five registers go out as zero, so a later read_pin decodes
            ' an empty string and clears pinEn again. The loop only restates the zeros a new array
            ' already holds.
            If mPC.pinEn Then
                antiToStr(v, mPC.pin)
            Else
                For i As Integer = 0 To 4
                    v(i) = 0
                Next
            End If

            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(1025, 5, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_centroservizi() As Boolean
        Dim v(-1) As Integer
        Try
            ' Same pattern as read_pin, for ten registers at 1030: empty text sets mPC.csEn to
            ' False, anything else sets it to True.
            v = mModbus.Read_Holding_Registers(1030, 10)
            If v.Length = 10 Then
                mPC.cs = toStr(v)
                If mPC.cs.Length = 0 Then
                    mPC.csEn = False
                Else
                    mPC.csEn = True
                End If
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_centroservizi() As Boolean
        Try
            Dim v(9) As Integer
            ' When csEn is False, the ten registers are zeroed, so read_centroservizi later
            ' reports the value as empty and off.
            If mPC.csEn Then
                antiToStr(v, mPC.cs)
            Else
                For i As Integer = 0 To 9
                    v(i) = 0
                Next
            End If
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(1030, 10, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reads the five modem registers at 1040, the mirror of write_Modem_GSM.
    ''' </summary>
    Public Function read_Modem_GSM() As Boolean
        Dim v(-1) As Integer
        Try
            ' Five registers from 1040: a time of day, a 32-bit value split over two registers,
            ' and two single-register numbers.
            v = mModbus.Read_Holding_Registers(1040, 5)
            If v.Length = 5 Then
                ' Register 1040 is minutes since midnight, e.g. 450 gives hour 7 and minute 30.
                ' Mod 24 keeps the hour in range for the DateTime constructor. The date part is
                ' fixed, so only hour and minute carry data.
                mPC.oraAcc = New DateTime(2000, 1, 1, (v(0) \ 60) Mod 24, v(0) Mod 60, 0)
                ' Registers 1041 and 1042 form one value, high word first: 1 and 4464 give 1 *
                ' 65536 + 4464 = 70000.
                mPC.durataAcc = v(1) * &H10000 + v(2)
                mPC.freqAcc = v(3)
                mPC.freqInvio = v(4)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_Modem_GSM() As Boolean
        Try
            Dim v(4) As Integer
            ' Reverses the decoding in read_Modem_GSM: 7:30 goes out as 450. Seconds and the date
            ' part of oraAcc are dropped.
            v(0) = mPC.oraAcc.Hour * 60 + mPC.oraAcc.Minute
            ' Splits durataAcc into high and low 16-bit words, e.g. 70000 becomes 1 and 4464,
            ' which read_Modem_GSM joins back.
            v(1) = CInt(mPC.durataAcc \ &H10000)
            v(2) = CInt(mPC.durataAcc Mod &H10000)
            v(3) = mPC.freqAcc
            v(4) = mPC.freqInvio

            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(1040, 5, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_descr_posto1() As Boolean
        Dim v(-1) As Integer
        Try
            ' Fourteen registers from 1045 hold up to 27 characters.
            v = mModbus.Read_Holding_Registers(1045, 14)
            If v.Length = 14 Then
                mPC.descrPosto1 = toStr(v)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_descr_posto1() As Boolean
        Try
            Dim v(13) As Integer
            antiToStr(v, mPC.descrPosto1)
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(1045, 14, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_num_misure_posto1() As Boolean
        Dim v(-1) As Integer
        Try
            ' Register 1059 comes straight after the description block at 1045-1058.
            v = mModbus.Read_Holding_Registers(1059, 1)
            If v.Length = 1 Then
                mPC.quantitaMisurePosto1 = v(0)
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_num_misure_posto1() As Boolean
        Try
            Dim v(0) As Integer
            v(0) = mPC.quantitaMisurePosto1

            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(1059, 1, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_descr_posto2() As Boolean
        Dim v(-1) As Integer
        Try
            ' Second description block, 1060-1073, with the same 14-register size as the first.
            v = mModbus.Read_Holding_Registers(1060, 14)
            If v.Length = 14 Then
                mPC.descrPosto2 = toStr(v)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_descr_posto2() As Boolean
        Try
            Dim v(13) As Integer
            antiToStr(v, mPC.descrPosto2)
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(1060, 14, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_num_misure_posto2() As Boolean
        Dim v(-1) As Integer
        Try
            ' Register 1074 follows the second description block, as 1059 follows the first.
            v = mModbus.Read_Holding_Registers(1074, 1)
            If v.Length = 1 Then
                mPC.quantitaMisurePosto2 = v(0)
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_num_misure_posto2() As Boolean
        Try
            Dim v(0) As Integer
            v(0) = mPC.quantitaMisurePosto2

            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(1074, 1, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_descr_canaleONOFF() As Boolean
        Dim v(-1) As Integer
        Try
            ' Twelve registers from 1075 hold up to 23 characters.
            v = mModbus.Read_Holding_Registers(1075, 12)
            If v.Length = 12 Then
                mPC.descrCanaleONOFF = toStr(v)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_descr_canaleONOFF() As Boolean
        Try
            Dim v(11) As Integer
            antiToStr(v, mPC.descrCanaleONOFF)
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(1075, 12, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_canaleONOFF() As Boolean
        Dim v(-1) As Integer
        Try
            ' Registers 1087 and 1088 hold two separate numeric settings, copied unchanged in both
            ' directions.
            v = mModbus.Read_Holding_Registers(1087, 2)
            If v.Length = 2 Then
                mPC.allarmeCanaleONOFF = v(0)
                mPC.tipoContattoCanaleONOFF = v(1)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_canaleONOFF() As Boolean
        Try
            Dim v(1) As Integer
            v(0) = mPC.allarmeCanaleONOFF
            v(1) = mPC.tipoContattoCanaleONOFF

            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(1087, 2, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_ANA0() As Boolean
        Dim v(-1) As Integer
        Try
            ' One 20-register block: positions 0-11 hold the description, 12 and 13 integers,
            ' 14-15 a float, 16-17 thresholds in raw units, and 18-19 times.
            v = mModbus.Read_Holding_Registers(1089, 20)
            If v.Length = 20 Then
                ' toStr scans from position 0 and stops at the first zero byte. The writer places
                ' that byte within the first 12 registers for descriptions of up to 23 characters.
                mPC.descrMisuraANA0 = toStr(v)
                mPC.numCanaleAD_ANA0 = v(12)
                mPC.scala_ANA0 = v(13)
                ' Registers 14 and 15 combine into one Single, high word first.
                mPC.fattoreConv_ANA0 = getFloat(v, 14)
                ' Thresholds use scaling1, the same conversion as the live value from read_AIN1.
                mPC.sogliaMIN_ANA0 = mPC.scaling1(v(16))
                mPC.sogliaMAX_ANA0 = mPC.scaling1(v(17))
                mPC.tempoFuoriSogliaMINperAllarme_ANA0 = v(18)
                mPC.tempoFuoriSogliaMAXperAllarme_ANA0 = v(19)

                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_ANA0() As Boolean
        Try
            Dim v(19) As Integer
            ' antiToStr runs first, over the whole 20-element array. The assignments below then
            ' overwrite positions 12-19, so only a description of at most 23 characters survives
            ' intact.
            antiToStr(v, mPC.descrMisuraANA0)
            v(12) = mPC.numCanaleAD_ANA0
            v(13) = mPC.scala_ANA0
            ' Writes the float's four bytes into positions 14 and 15, high word first, matching
            ' getFloat in read_ANA0.
            setFloat(v, 14, mPC.fattoreConv_ANA0)
            ' antiScaling1 is the write-side counterpart of scaling1 in read_ANA0. It turns the
            ' stored engineering value back into raw register units.
            v(16) = mPC.antiScaling1(mPC.sogliaMIN_ANA0)
            v(17) = mPC.antiScaling1(mPC.sogliaMAX_ANA0)
            v(18) = mPC.tempoFuoriSogliaMINperAllarme_ANA0
            v(19) = mPC.tempoFuoriSogliaMAXperAllarme_ANA0
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(1089, 20, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_ANA1() As Boolean
        Dim v(-1) As Integer
        Try
            ' Same 20-register layout as read_ANA0, placed right after it at 1109-1128, using
            ' scaling2 for the thresholds.
            v = mModbus.Read_Holding_Registers(1109, 20)
            If v.Length = 20 Then
                mPC.descrMisuraANA1 = toStr(v)
                mPC.numCanaleAD_ANA1 = v(12)
                mPC.scala_ANA1 = v(13)
                mPC.fattoreConv_ANA1 = getFloat(v, 14)
                mPC.sogliaMIN_ANA1 = mPC.scaling2(v(16))
                mPC.sogliaMAX_ANA1 = mPC.scaling2(v(17))
                mPC.tempoFuoriSogliaMINperAllarme_ANA1 = v(18)
                mPC.tempoFuoriSogliaMAXperAllarme_ANA1 = v(19)

                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_ANA1() As Boolean
        Try
            Dim v(19) As Integer
            ' Same ordering as write_ANA0: the packed description is written first and then
            ' overwritten from position 12 on.
            antiToStr(v, mPC.descrMisuraANA1)
            v(12) = mPC.numCanaleAD_ANA1
            v(13) = mPC.scala_ANA1
            setFloat(v, 14, mPC.fattoreConv_ANA1)
            v(16) = mPC.antiScaling2(mPC.sogliaMIN_ANA1)
            v(17) = mPC.antiScaling2(mPC.sogliaMAX_ANA1)
            v(18) = mPC.tempoFuoriSogliaMINperAllarme_ANA1
            v(19) = mPC.tempoFuoriSogliaMAXperAllarme_ANA1
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(1109, 20, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Six registers from 2000 take year, month, day, hour, minute and second, each as a plain
    ''' number. d is declared ByRef but is only read.
    ''' </summary>
    Public Function write_DataOra(ByRef d As Date) As Boolean
        Dim v(5) As Integer
        Dim b(-1) As Byte
        Try
            v(0) = d.Year
            v(1) = d.Month
            v(2) = d.Day
            v(3) = d.Hour
            v(4) = d.Minute
            v(5) = d.Second
            b = mModbus.Write_Multiple_Register(2000, 6, v)
            ' An empty reply means the device did not confirm the write.
            If b.Length = 0 Then Return False

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reads the six clock registers from 2000, the mirror of write_DataOra. d is set only from a
    ''' full reply holding a valid date.
    ''' </summary>
    Public Function read_DataOra(ByRef d As Date) As Boolean
        Dim v(-1) As Integer
        Try
            v = mModbus.Read_Holding_Registers(2000, 6)
            If v.Length <> 6 Then Return False
            ' The DateTime constructor throws on out-of-range fields such as month 0 or hour 24,
            ' and the Catch turns that into False.
            d = New DateTime(v(0), v(1), v(2), v(3), v(4), v(5))
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Six registers from 3000: mode first, then year, month, day, hour and minute, with no
    ''' seconds. Setting v(0) last does not matter, since the whole array is sent in one call.
    ''' </summary>
    Public Function write_flash_rec(ByRef mode As Integer, ByRef d As Date) As Boolean
        Dim v(5) As Integer
        Dim b(-1) As Byte
        Try
            v(1) = d.Year
            v(2) = d.Month
            v(3) = d.Day
            v(4) = d.Hour
            v(5) = d.Minute
            v(0) = mode
            b = mModbus.Write_Multiple_Register(3000, 6, v)
            If b.Length = 0 Then Return False

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Decodes packed text, two characters per register, high byte first. It stops at a register
    ''' whose high byte is zero, or after the high character of a register whose low byte is zero,
    ''' e.g. &amp;H4142, &amp;H4300 give "AB" then "C", so "ABC". A block with no zero byte is read
    ''' to its end.
    ''' </summary>
    Private Function toStr(ByRef v() As Integer, Optional ByVal offset As Integer = 0) As String
        Dim s As String = ""
        Dim i As Integer
        For i = 0 To v.Length - 1

            ' A zero high byte ends the text before this register adds anything, so an all-zero
            ' block yields an empty string.
            If v(offset + i) \ &H100 = 0 Then Exit For
            ' Text of odd length ends with a zero low byte, so only the high character of that
            ' register is kept.
            If v(offset + i) Mod &H100 = 0 Then
                s &= Chr(v(offset + i) \ &H100)
                Exit For
            End If
            s &= Chr(v(offset + i) \ &H100) & Chr(v(offset + i) Mod &H100)
        Next
        Return s
    End Function
    ''' <summary>
    ''' Packs s two characters per register, high byte first, and leaves a zero byte right after the
    ''' text. Registers past that terminator are not touched, so callers passing new arrays send
    ''' zeros there.
    ''' </summary>
    Private Sub antiToStr(ByRef v() As Integer, ByVal s As String, Optional ByVal offset As Integer = 0)
        Dim sing As String = ""
        Dim i As Integer, idx As Integer
        Dim imax As Integer
        imax = s.Length
        ' At most 2 * length - 1 characters are stored, which keeps room for the terminator, e.g.
        ' 64 registers take 127 characters. Longer input is cut without any signal.
        If imax > (v.Length * 2) - 1 Then
            imax = (v.Length * 2) - 1
        End If
        idx = 0
        For i = 0 To imax - 1
            If i Mod 2 = 0 Then
                ' Even positions set the high byte by assignment, replacing whatever the register
                ' held. This also leaves its low byte zero until the next character is added.
                v(offset + idx) = Asc(s.Chars(i)) * &H100
            Else
                ' Odd positions add the low byte and move on to the next register.
                v(offset + idx) = Asc(s.Chars(i)) + v(offset + idx)
                idx += 1
            End If
        Next

        ' After the loop, i equals imax. An even count means the text ended on a register
        ' boundary, so the next register is zeroed, e.g. "AB" in three registers gives &H4142 and
        ' then 0. An empty string gives i = 0 and v(0) = 0. Because imax is capped, idx stays
        ' inside the array.
        If i Mod 2 = 0 Then
            v(offset + idx) = 0
        End If
    End Sub

    ''' <summary>
    ''' Reads registers 0-10 in one request and decodes them as the single-purpose methods above do,
    ''' but into dati instead of mPC. mPC is still needed for the two scalings.
    ''' </summary>
    Public Function read_Test(ByRef dati As clsRTUtestPC) As Boolean
        Dim v(-1) As Integer
        Try
            v = mModbus.Read_Holding_Registers(0, 11)
            If v.Length = 11 Then
                ' Register 1 gives the version and the low byte of register 0 the build, as in
                ' read_Versione_Firmware and read_Build_Firmware.
                dati.versioneFw = v(1)
                dati.buildFw = v(0) Mod &H100
                ' The flags in register 2 and the state in the high byte of register 3 follow
                ' read_Stato.
                If v(2) \ &H100 Then
                    dati.canaleONOFF = True
                Else
                    dati.canaleONOFF = False
                End If
                If v(2) Mod &H100 Then
                    dati.batteriaScarica = True
                Else
                    dati.batteriaScarica = False
                End If
                dati.statoRTU = v(3) \ &H100
                dati.ain1 = mPC.scaling1(v(4))
                dati.ain2 = mPC.scaling2(v(5))
                ' The four threshold flags in registers 6 and 7 follow read_Flag_Soglie.
                If v(6) \ &H100 Then
                    dati.ain1sogliaMin = True
                Else
                    dati.ain1sogliaMin = False
                End If
                If v(6) Mod &H100 Then
                    dati.ain2sogliaMin = True
                Else
                    dati.ain2sogliaMin = False
                End If
                If v(7) \ &H100 Then
                    dati.ain1sogliaMax = True
                Else
                    dati.ain1sogliaMax = False
                End If
                If v(7) Mod &H100 Then
                    dati.ain2sogliaMax = True
                Else
                    dati.ain2sogliaMax = False
                End If

                ' Registers 8-10 are the same counts read one by one in read_Campioni_Minuti,
                ' read_Campioni_Giorni and read_Giorni_di_Funzionamento.
                dati.minutiRegistrati = v(8)
                dati.giorniRegistrati = v(9)
                dati.giorniFunzionamento = v(10)

                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Rebuilds a Single from two registers, high word and high byte first, by writing the bytes
    ''' into vb in reverse for BitConverter, which uses the machine's byte order (little-endian on
    ''' common PCs). Example: &amp;H3F80, &amp;H0000 give bytes 00 00 80 3F, which is 1.0. Only the
    ''' first four of vb's five bytes are used.
    ''' </summary>
    Public Function getFloat(ByRef v() As Integer, ByVal pos As Integer) As Single
        Dim vb(4) As Byte
        Try
            ' Assigning to a Byte throws if the register value is above 255 * 256 + 255. That, or
            ' a missing index, ends in the Catch, so -1 also signals failure.
            vb(3) = v(pos + 0) \ &H100
            vb(2) = v(pos + 0) Mod &H100
            vb(1) = v(pos + 1) \ &H100
            vb(0) = v(pos + 1) Mod &H100
            Return BitConverter.ToSingle(vb, 0)
        Catch ex As Exception
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Encodes value for getFloat: GetBytes returns the machine-order bytes, and bytes 3 and 2 fill
    ''' the first register and 1 and 0 the second, so 1.0 gives &amp;H3F80, &amp;H0000. It returns
    ''' False when v has no index pos + 1.
    ''' </summary>
    Public Function setFloat(ByRef v() As Integer, ByVal pos As Integer, ByVal value As Single) As Boolean
        Try
            Dim buff() As Byte
            buff = BitConverter.GetBytes(value)
            ' A Byte multiplied by the Integer &H100 widens to Integer, so the shift cannot
            ' overflow.
            v(pos + 0) = CInt(buff(3) * &H100 + buff(2))
            v(pos + 1) = CInt(buff(1) * &H100 + buff(0))
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_GPRS_user() As Boolean
        Dim v(-1) As Integer
        Try
            ' Sixteen registers from 6000 hold up to 31 characters.
            v = mModbus.Read_Holding_Registers(6000, 16)
            If v.Length = 16 Then
                mPC.gprs_user = toStr(v)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_GPRS_user() As Boolean
        Try
            Dim v(15) As Integer
            antiToStr(v, mPC.gprs_user)
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(6000, 16, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_GPRS_psw() As Boolean
        Dim v(-1) As Integer
        Try
            ' Sixteen registers from 6016, right after the block at 6000, hold up to 31
            ' characters.
            v = mModbus.Read_Holding_Registers(6016, 16)
            If v.Length = 16 Then
                mPC.gprs_psw = toStr(v)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_GPRS_psw() As Boolean
        Try
            Dim v(15) As Integer
            antiToStr(v, mPC.gprs_psw)
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(6016, 16, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_GPRS_apn() As Boolean
        Dim v(-1) As Integer
        Try
            ' Twenty registers from 6032 hold up to 39 characters.
            v = mModbus.Read_Holding_Registers(6032, 20)
            If v.Length = 20 Then
                mPC.gprs_apn = toStr(v)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_GPRS_apn() As Boolean
        Try
            Dim v(19) As Integer
            antiToStr(v, mPC.gprs_apn)
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(6032, 20, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_GPRS_dns1() As Boolean
        Dim v(-1) As Integer
        Try
            ' Six registers from 6052 hold up to 11 characters; the second value follows at 6058
            ' with the same size.
            v = mModbus.Read_Holding_Registers(6052, 6)
            If v.Length = 6 Then
                mPC.gprs_dns1 = toStr(v)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_GPRS_dns1() As Boolean
        Try
            Dim v(5) As Integer
            antiToStr(v, mPC.gprs_dns1)
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(6052, 6, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_GPRS_dns2() As Boolean
        Dim v(-1) As Integer
        Try
            v = mModbus.Read_Holding_Registers(6058, 6)
            If v.Length = 6 Then
                mPC.gprs_dns2 = toStr(v)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_GPRS_dns2() As Boolean
        Try
            Dim v(5) As Integer
            antiToStr(v, mPC.gprs_dns2)
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(6058, 6, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_SMTP_user() As Boolean
        Dim v(-1) As Integer
        Try
            ' One 64-register block at 6100 holds up to 127 characters. The server, sender, to and
            ' cc texts below span two blocks each.
            v = mModbus.Read_Holding_Registers(6100, 64)
            If v.Length = 64 Then
                mPC.smtp_user = toStr(v)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_SMTP_user() As Boolean
        Try
            Dim v(63) As Integer
            antiToStr(v, mPC.smtp_user)
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(6100, 64, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_SMTP_psw() As Boolean
        Dim v(-1) As Integer
        Try
            ' 64 registers from 6164, directly after the user block, hold up to 127 characters.
            v = mModbus.Read_Holding_Registers(6164, 64)
            If v.Length = 64 Then
                mPC.smtp_psw = toStr(v)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_SMTP_psw() As Boolean
        Try
            Dim v(63) As Integer
            antiToStr(v, mPC.smtp_psw)
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(6164, 64, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_SMTP_server() As Boolean
        Dim v(-1) As Integer
        Try
            ' The server text spans two 64-register blocks, 6228 and 6292, and the halves are
            ' joined. If the first read succeeds and the second does not, mPC.smtp_server keeps
            ' the first half while the method returns False.
            v = mModbus.Read_Holding_Registers(6228, 64)
            If v.Length = 64 Then
                mPC.smtp_server = toStr(v)
                v = mModbus.Read_Holding_Registers(6292, 64)
                If v.Length = 64 Then
                    ' A zeroed second block adds nothing, so short text comes back unchanged. A
                    ' first block filled to 127 characters ends in a zero low byte, so both halves
                    ' join without a gap.
                    mPC.smtp_server &= toStr(v)
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_SMTP_server() As Boolean
        Try
            ' Both blocks start zeroed, so a short value also clears any text left in the second
            ' block. The loop restates what new arrays already hold.
            Dim v1(63) As Integer
            Dim v2(63) As Integer
            'azzera variabili
            For i As Integer = 0 To 63
                v1(i) = 0
                v2(i) = 0
            Next
            'suddivide eventualmente su più registri la stringa d'invio
            If mPC.smtp_server.Length > 127 Then
                'scrive entrambi i registri
                antiToStr(v1, mPC.smtp_server.Substring(0, 127))
                ' Text from index 127 on goes to the second block, which holds at most 127
                ' characters.
                antiToStr(v2, mPC.smtp_server.Substring(127))
            Else
                'scrive il primo registro
                antiToStr(v1, mPC.smtp_server)
            End If
            Dim b(-1) As Byte
            ' The first block is written before the second. If the second write fails, the first
            ' block has already been sent when False is returned.
            b = mModbus.Write_Multiple_Register(6228, 64, v1)
            If b.Length > 0 Then
                b = mModbus.Write_Multiple_Register(6292, 64, v2)
                If b.Length > 0 Then
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_SMTP_sender() As Boolean
        Dim v(-1) As Integer
        Try
            ' Same two-block scheme as read_SMTP_server, with blocks at 6356 and 6420.
            v = mModbus.Read_Holding_Registers(6356, 64)
            If v.Length = 64 Then
                mPC.smtp_sender = toStr(v)
                v = mModbus.Read_Holding_Registers(6420, 64)
                If v.Length = 64 Then
                    mPC.smtp_sender &= toStr(v)
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_SMTP_sender() As Boolean
        Try
            Dim v1(63) As Integer
            Dim v2(63) As Integer
            'azzera variabili
            For i As Integer = 0 To 63
                v1(i) = 0
                v2(i) = 0
            Next
            'suddivide eventualmente su più registri la stringa d'invio
            If mPC.smtp_sender.Length > 127 Then
                'scrive entrambi i registri
                antiToStr(v1, mPC.smtp_sender.Substring(0, 127))
                ' Each block takes at most 127 characters, so text beyond 254 characters is
                ' dropped by antiToStr.
                antiToStr(v2, mPC.smtp_sender.Substring(127))
            Else
                'scrive il primo registro
                antiToStr(v1, mPC.smtp_sender)
            End If
            Dim b(-1) As Byte
            ' As in write_SMTP_server, the second block is sent only after the first is confirmed.
            b = mModbus.Write_Multiple_Register(6356, 64, v1)
            If b.Length > 0 Then
                b = mModbus.Write_Multiple_Register(6420, 64, v2)
                If b.Length > 0 Then
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_SMTP_to() As Boolean
        Dim v(-1) As Integer
        Try
            ' Same two-block scheme, with blocks at 6484 and 6548.
            v = mModbus.Read_Holding_Registers(6484, 64)
            If v.Length = 64 Then
                mPC.smtp_to = toStr(v)
                v = mModbus.Read_Holding_Registers(6548, 64)
                If v.Length = 64 Then
                    mPC.smtp_to &= toStr(v)
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_SMTP_to() As Boolean
        Try
            Dim v1(63) As Integer
            Dim v2(63) As Integer
            'azzera variabili
            For i As Integer = 0 To 63
                v1(i) = 0
                v2(i) = 0
            Next
            'suddivide eventualmente su più registri la stringa d'invio
            If mPC.smtp_to.Length > 127 Then
                'scrive entrambi i registri
                antiToStr(v1, mPC.smtp_to.Substring(0, 127))
                ' The second block gets the remainder, capped at 127 characters like the first.
                antiToStr(v2, mPC.smtp_to.Substring(127))
            Else
                'scrive il primo registro
                antiToStr(v1, mPC.smtp_to)
            End If
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(6484, 64, v1)
            If b.Length > 0 Then
                b = mModbus.Write_Multiple_Register(6548, 64, v2)
                If b.Length > 0 Then
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_SMTP_cc() As Boolean
        Dim v(-1) As Integer
        Try
            ' Same two-block scheme, with blocks at 6612 and 6676.
            v = mModbus.Read_Holding_Registers(6612, 64)
            If v.Length = 64 Then
                mPC.smtp_cc = toStr(v)
                v = mModbus.Read_Holding_Registers(6676, 64)
                If v.Length = 64 Then
                    mPC.smtp_cc &= toStr(v)
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_SMTP_cc() As Boolean
        Try
            Dim v1(63) As Integer
            Dim v2(63) As Integer
            'azzera variabili
            For i As Integer = 0 To 63
                v1(i) = 0
                v2(i) = 0
            Next
            'suddivide eventualmente su più registri la stringa d'invio
            If mPC.smtp_cc.Length > 127 Then
                'scrive entrambi i registri
                antiToStr(v1, mPC.smtp_cc.Substring(0, 127))
                ' The split point of 127 matches the most antiToStr stores in 64 registers, so no
                ' character is lost between the blocks.
                antiToStr(v2, mPC.smtp_cc.Substring(127))
            Else
                'scrive il primo registro
                antiToStr(v1, mPC.smtp_cc)
            End If
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(6612, 64, v1)
            If b.Length > 0 Then
                b = mModbus.Write_Multiple_Register(6676, 64, v2)
                If b.Length > 0 Then
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_SMTP_tcpPort() As Boolean
        Dim v(-1) As Integer
        Try
            ' Three registers hold up to five characters. The port is kept as text, e.g. "25"
            ' packs as &H3235 followed by a zero register.
            v = mModbus.Read_Holding_Registers(6740, 3)
            If v.Length = 3 Then
                mPC.smtp_tcpPort = toStr(v)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_SMTP_tcpPort() As Boolean
        Try
            Dim v(2) As Integer
            antiToStr(v, mPC.smtp_tcpPort)
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(6740, 3, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_FTP_address() As Boolean
        Dim v(-1) As Integer
        Try
            ' Same two-block scheme as the SMTP texts, with blocks at 7000 and 7064.
            v = mModbus.Read_Holding_Registers(7000, 64)
            If v.Length = 64 Then
                mPC.ftp_address = toStr(v)
                v = mModbus.Read_Holding_Registers(7064, 64)
                If v.Length = 64 Then
                    mPC.ftp_address &= toStr(v)
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_FTP_address() As Boolean
        Try
            Dim v1(63) As Integer
            Dim v2(63) As Integer
            'azzera variabili
            For i As Integer = 0 To 63
                v1(i) = 0
                v2(i) = 0
            Next
            'suddivide eventualmente su più registri la stringa d'invio
            If mPC.ftp_address.Length > 127 Then
                'scrive entrambi i registri
                antiToStr(v1, mPC.ftp_address.Substring(0, 127))
                ' The remainder after 127 characters goes to the block at 7064.
                antiToStr(v2, mPC.ftp_address.Substring(127))
            Else
                'scrive il primo registro
                antiToStr(v1, mPC.ftp_address)
            End If
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(7000, 64, v1)
            If b.Length > 0 Then
                b = mModbus.Write_Multiple_Register(7064, 64, v2)
                If b.Length > 0 Then
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_Send_Mode() As Boolean
        Dim v(-1) As Integer
        Try
            ' Register 1129 follows the read_ANA1 block at 1109-1128; register 1130, read by
            ' read_Send_File_Delay, comes next.
            v = mModbus.Read_Holding_Registers(1129, 1)
            If v.Length = 1 Then
                mPC.send_mode = v(0)
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_Send_Mode() As Boolean
        Try
            Dim v(0) As Integer
            v(0) = mPC.send_mode

            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(1129, 1, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_POP3_address() As Boolean
        Dim v(-1) As Integer
        Try
            ' Same two-block scheme, with blocks at 6864 and 6928; the result is stored in
            ' mPC.pop3_server.
            v = mModbus.Read_Holding_Registers(6864, 64)
            If v.Length = 64 Then
                mPC.pop3_server = toStr(v)
                v = mModbus.Read_Holding_Registers(6928, 64)
                If v.Length = 64 Then
                    mPC.pop3_server &= toStr(v)
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_POP3_address() As Boolean
        Try
            Dim v1(63) As Integer
            Dim v2(63) As Integer
            'azzera variabili
            For i As Integer = 0 To 63
                v1(i) = 0
                v2(i) = 0
            Next
            'suddivide eventualmente su più registri la stringa d'invio
            If mPC.pop3_server.Length > 127 Then
                'scrive entrambi i registri
                antiToStr(v1, mPC.pop3_server.Substring(0, 127))
                antiToStr(v2, mPC.pop3_server.Substring(127))
            Else
                'scrive il primo registro
                antiToStr(v1, mPC.pop3_server)
            End If
            Dim b(-1) As Byte
            ' The first block at 6864 goes out before the second at 6928, as in the other split
            ' writes.
            b = mModbus.Write_Multiple_Register(6864, 64, v1)
            If b.Length > 0 Then
                b = mModbus.Write_Multiple_Register(6928, 64, v2)
                If b.Length > 0 Then
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_POP3_user() As Boolean
        Dim v(-1) As Integer
        Try
            ' Sixteen registers from 6800 hold up to 31 characters; the password block follows at
            ' 6816.
            v = mModbus.Read_Holding_Registers(6800, 16)
            If v.Length = 16 Then
                mPC.pop3_user = toStr(v)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_POP3_user() As Boolean
        Try
            Dim v(15) As Integer
            antiToStr(v, mPC.pop3_user)
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(6800, 16, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_POP3_psw() As Boolean
        Dim v(-1) As Integer
        Try
            ' Sixteen registers from 6816 end just before the server blocks starting at 6864.
            v = mModbus.Read_Holding_Registers(6816, 16)
            If v.Length = 16 Then
                mPC.pop3_psw = toStr(v)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_POP3_psw() As Boolean
        Try
            Dim v(15) As Integer
            antiToStr(v, mPC.pop3_psw)
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(6816, 16, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_POP3_tcpPort() As Boolean
        Dim v(-1) As Integer
        Try
            ' Register 6992 comes right after the second server block, which ends at 6991. Up to
            ' five characters are kept as text, as with the SMTP port.
            v = mModbus.Read_Holding_Registers(6992, 3)
            If v.Length = 3 Then
                mPC.pop3_tcpPort = toStr(v)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_POP3_tcpPort() As Boolean
        Try
            Dim v(2) As Integer
            antiToStr(v, mPC.pop3_tcpPort)
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(6992, 3, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_POP3_del() As Boolean
        Dim v(-1) As Integer
        Try
            ' Register 6995 holds the flag as one character, "0" or "1". Any text other than "0",
            ' including an empty register, reads as True.
            v = mModbus.Read_Holding_Registers(6995, 1)
            If v.Length = 1 Then
                Dim out As String
                out = toStr(v)
                If out = "0" Then
                    mPC.pop3_del = False
                Else
                    mPC.pop3_del = True
                End If
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_POP3_del() As Boolean
        Try
            Dim v(0) As Integer
            If mPC.pop3_del Then
                ' With one register, antiToStr stores just one character, so "1" packs as &H3100
                ' and "0" as &H3000, both ending in a zero low byte.
                antiToStr(v, "1")
            Else
                antiToStr(v, "0")
            End If
            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(6995, 1, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function read_Send_File_Delay() As Boolean
        Dim v(-1) As Integer
        Try
            ' Register 1130 is a plain number copied unchanged, the last of the settings that
            ' follow the analog blocks.
            v = mModbus.Read_Holding_Registers(1130, 1)
            If v.Length = 1 Then
                mPC.file_send_delay = v(0)
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function write_Send_File_Delay() As Boolean
        Try
            Dim v(0) As Integer
            v(0) = mPC.file_send_delay

            Dim b(-1) As Byte
            b = mModbus.Write_Multiple_Register(1130, 1, v)
            If b.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
