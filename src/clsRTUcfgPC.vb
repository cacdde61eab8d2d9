Option Explicit On 

''' <summary>
''' Configuration of one unit, mirrored to and from the INI file. tipo is neither loaded nor saved
''' here; the caller sets it.
''' </summary>
Public Class clsRTUcfgPC
    ''' <summary>
    ''' tipo is compared with clsRTUds.TipoStazione.ProtezioneCatodica in all four scaling
    ''' functions, so it must be set before any of them is called or the wrong divisor is chosen.
    ''' </summary>
    Public tipo As Integer
    ''' <summary>
    ''' Every field from here down is read in load and written in save in the same section order; a
    ''' new setting needs a line in both methods, or it will not round-trip.
    ''' </summary>
    Public codRTU As String
    Public unitaCompetente As String
    Public localita As String
    Public tipoBatteria As Integer
    Public telefono As String
    Public telefonoPrefisso As String
    Public pin As String
    Public pinEn As Boolean
    Public cs As String
    Public csPrefisso As String
    Public csEn As Boolean
    ''' <summary>
    ''' Held as a DateTime and passed as one to save_Modem_OraAccensione; any conversion to text is
    ''' left to the INI reader.
    ''' </summary>
    Public oraAcc As DateTime
    Public durataAcc As Integer
    Public freqAcc As Integer
    Public freqInvio As Integer
    Public descrPosto1 As String
    Public quantitaMisurePosto1 As Integer
    Public descrPosto2 As String
    Public quantitaMisurePosto2 As Integer
    Public descrCanaleONOFF As String
    Public allarmeCanaleONOFF As Integer
    Public tipoContattoCanaleONOFF As Integer
    Public descrMisuraANA0 As String
    ''' <summary>
    ''' A non-zero channel number, together with a tipo other than ProtezioneCatodica, makes
    ''' scaling1 and antiScaling1 ignore scala_ANA0.
    ''' </summary>
    Public numCanaleAD_ANA0 As Integer
    ''' <summary>
    ''' Divisor selector for ANA0: 0 means /100, while 1 and 2 both mean /1000; any other value
    ''' makes scaling1 and antiScaling1 yield 0.
    ''' </summary>
    Public scala_ANA0 As Integer
    Public fattoreConv_ANA0 As Single
    Public sogliaMIN_ANA0 As Double
    Public sogliaMAX_ANA0 As Double
    Public tempoFuoriSogliaMINperAllarme_ANA0 As Integer
    Public tempoFuoriSogliaMAXperAllarme_ANA0 As Integer
    Public descrMisuraANA1 As String
    Public numCanaleAD_ANA1 As Integer
    Public scala_ANA1 As Integer
    Public fattoreConv_ANA1 As Single
    Public sogliaMIN_ANA1 As Double
    Public sogliaMAX_ANA1 As Double
    Public tempoFuoriSogliaMINperAllarme_ANA1 As Integer
    Public tempoFuoriSogliaMAXperAllarme_ANA1 As Integer
    Public gprs_apn As String
    Public gprs_user As String
    Public gprs_psw As String
    Public gprs_dns1 As String
    Public gprs_dns2 As String
    Public smtp_server As String
    Public smtp_user As String
    Public smtp_psw As String
    Public smtp_sender As String
    Public smtp_to As String
    Public smtp_cc As String
    ''' <summary>
    ''' Kept as a String and written back as given, so nothing here checks that it is a number.
    ''' </summary>
    Public smtp_tcpPort As String
    Public ftp_address As String
    Public pop3_server As String
    Public pop3_user As String
    Public pop3_psw As String
    Public pop3_tcpPort As String
    Public pop3_del As Boolean
    Public send_mode As Integer
    Public file_send_delay As Integer

    ''' <summary>
    ''' On an exception the fields read so far keep their new values and the rest keep their old
    ''' ones.
    ''' </summary>
    Public Function load(ByVal filename As String) As Boolean
        Try
            ' A new reader is created on each call, so no reader state is shared between load and
            ' save.
            Dim inircc As clsINI_PC_RTU_CFG = New clsINI_PC_RTU_CFG

            ' The load_ calls below take no filename, so this call has to come first to point the
            ' reader at the file; any exception from it or from a later read jumps to the Catch
            ' block.
            inircc.loadCultura(filename)

            codRTU = inircc.load_Generale_codRTU()
            unitaCompetente = inircc.load_Generale_unitaCompetente()
            localita = inircc.load_Generale_localita()
            tipoBatteria = inircc.load_Generale_tipoBatteria()

            telefono = inircc.load_Modem_Telefono()
            telefonoPrefisso = inircc.load_Modem_Telefono_Prefisso()
            pin = inircc.load_Modem_PIN()
            pinEn = inircc.load_Modem_PIN_Attivo()
            cs = inircc.load_Modem_CentroServizi()
            csEn = inircc.load_Modem_CentroServizi_Attivo()
            csPrefisso = inircc.load_Modem_CentroServizi_Prefisso()
            oraAcc = inircc.load_Modem_OraAccensione()
            durataAcc = inircc.load_Modem_DurataAccensione()
            freqAcc = inircc.load_Modem_FrequenzaAccensione()
            freqInvio = inircc.load_Modem_FrequenzaInvio()

            descrPosto1 = inircc.load_Ingressi_Analogici_descr_posto1()
            quantitaMisurePosto1 = inircc.load_Ingressi_Analogici_num_misure_posto1()
            descrPosto2 = inircc.load_Ingressi_Analogici_descr_posto2()
            quantitaMisurePosto2 = inircc.load_Ingressi_Analogici_num_misure_posto2()

            descrCanaleONOFF = inircc.load_Ingressi_Digitali_descr_canaleONOFF()
            allarmeCanaleONOFF = inircc.load_Ingressi_Digitali_allarme_canaleONOFF()
            tipoContattoCanaleONOFF = inircc.load_Ingressi_Digitali_tipoContatto_canaleONOFF()

            descrMisuraANA0 = inircc.load_Ingressi_Analogici_descr_ana0()
            numCanaleAD_ANA0 = inircc.load_Ingressi_Analogici_canale_ana0()
            scala_ANA0 = inircc.load_Ingressi_Analogici_Scala_ANA0()
            ' Narrowed to Single, so only about seven significant digits survive a load.
            fattoreConv_ANA0 = CType(inircc.load_Ingressi_Analogici_FattoreConv_ANA0(), Single)
            sogliaMIN_ANA0 = inircc.load_Ingressi_Analogici_SogliaMIN_ANA0()
            sogliaMAX_ANA0 = inircc.load_Ingressi_Analogici_SogliaMAX_ANA0()
            tempoFuoriSogliaMINperAllarme_ANA0 = inircc.load_Ingressi_Analogici_Tempo_FuoriSogliaMIN_Allarme_ANA0()
            tempoFuoriSogliaMAXperAllarme_ANA0 = inircc.load_Ingressi_Analogici_Tempo_FuoriSogliaMAX_Allarme_ANA0()

            descrMisuraANA1 = inircc.load_Ingressi_Analogici_descr_ana1()
            numCanaleAD_ANA1 = inircc.load_Ingressi_Analogici_canale_ana1()
            scala_ANA1 = inircc.load_Ingressi_Analogici_Scala_ANA1()
            ' Narrowed to Single the same way as ANA0, so both conversion factors lose the same
            ' precision.
            fattoreConv_ANA1 = CType(inircc.load_Ingressi_Analogici_FattoreConv_ANA1(), Single)
            sogliaMIN_ANA1 = inircc.load_Ingressi_Analogici_SogliaMIN_ANA1()
            sogliaMAX_ANA1 = inircc.load_Ingressi_Analogici_SogliaMAX_ANA1()
            tempoFuoriSogliaMINperAllarme_ANA1 = inircc.load_Ingressi_Analogici_Tempo_FuoriSogliaMIN_Allarme_ANA1()
            tempoFuoriSogliaMAXperAllarme_ANA1 = inircc.load_Ingressi_Analogici_Tempo_FuoriSogliaMAX_Allarme_ANA1()

            gprs_apn = inircc.load_GPRS_apn()
            gprs_user = inircc.load_GPRS_user()
            gprs_psw = inircc.load_GPRS_psw()
            gprs_dns1 = inircc.load_GPRS_dns1()
            gprs_dns2 = inircc.load_GPRS_dns2()

            smtp_server = inircc.load_SMTP_server()
            smtp_user = inircc.load_SMTP_user()
            smtp_psw = inircc.load_SMTP_psw()
            smtp_sender = inircc.load_SMTP_sender()
            smtp_to = inircc.load_SMTP_to()
            smtp_cc = inircc.load_SMTP_cc()
            smtp_tcpPort = inircc.load_SMTP_tcpPort()

            ' Called without parentheses, which Visual Basic allows for a method with no
            ' parameters; it is still a method call.
            ftp_address = inircc.load_FTP_address

            pop3_server = inircc.load_POP3_address()
            pop3_user = inircc.load_POP3_user()
            pop3_psw = inircc.load_POP3_psw()
            pop3_tcpPort = inircc.load_POP3_tcpPort()
            pop3_del = inircc.load_POP3_del()

            send_mode = inircc.load_Send_Mode()
            file_send_delay = inircc.load_Send_File_Delay()

            ' True is returned only when every read above has succeeded.
            Return True
        Catch ex As Exception
            ' A modal message box is shown on each failure before False is returned, so the caller
            ' only gets the result after the user dismisses it.
            MsgBox(ex.ToString, Microsoft.VisualBasic.MsgBoxStyle.OkOnly, "clsRTUcfgPC load")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Unlike clsRTUds.save, the file is not deleted first.
    ''' </summary>
    Public Function save(ByVal filename As String, ByVal cult As String) As Boolean
        Try
            Dim inircc As clsINI_PC_RTU_CFG = New clsINI_PC_RTU_CFG

            ' The decimal separator written comes from the current thread's culture and not from
            ' cult, so the same cult saved under two thread cultures can record different
            ' separators.
            inircc.saveCultura(filename, cult, System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator)

            ' Sections are written in the same order load reads them.
            inircc.save_Generale_codRTU(codRTU)
            inircc.save_Generale_unitaCompetente(unitaCompetente)
            inircc.save_Generale_localita(localita)
            inircc.save_Generale_tipoBatteria(tipoBatteria)

            inircc.save_Modem_Telefono(telefono)
            inircc.save_Modem_Telefono_Prefisso(telefonoPrefisso)
            inircc.save_Modem_PIN(pin)
            inircc.save_Modem_PIN_Attivo(pinEn)
            inircc.save_Modem_CentroServizi(cs)
            inircc.save_Modem_CentroServizi_Attivo(csEn)
            inircc.save_Modem_CentroServizi_Prefisso(csPrefisso)
            inircc.save_Modem_OraAccensione(oraAcc)
            inircc.save_Modem_DurataAccensione(durataAcc)
            inircc.save_Modem_FrequenzaAccensione(freqAcc)
            inircc.save_Modem_FrequenzaInvio(freqInvio)

            inircc.save_Ingressi_Analogici_descr_posto1(descrPosto1)
            inircc.save_Ingressi_Analogici_num_misure_posto1(quantitaMisurePosto1)
            inircc.save_Ingressi_Analogici_descr_posto2(descrPosto2)
            inircc.save_Ingressi_Analogici_num_misure_posto2(quantitaMisurePosto2)

            inircc.save_Ingressi_Digitali_descr_canaleONOFF(descrCanaleONOFF)
            inircc.save_Ingressi_Digitali_allarme_canaleONOFF(allarmeCanaleONOFF)
            inircc.save_Ingressi_Digitali_tipoContatto_canaleONOFF(tipoContattoCanaleONOFF)

            inircc.save_Ingressi_Analogici_descr_ana0(descrMisuraANA0)
            inircc.save_Ingressi_Analogici_canale_ana0(numCanaleAD_ANA0)
            inircc.save_Ingressi_Analogici_Scala_ANA0(scala_ANA0)
            ' The Single field is passed as it is, so the value written carries only the precision
            ' left after load narrowed it.
            inircc.save_Ingressi_Analogici_FattoreConv_ANA0(fattoreConv_ANA0)
            inircc.save_Ingressi_Analogici_SogliaMIN_ANA0(sogliaMIN_ANA0)
            inircc.save_Ingressi_Analogici_SogliaMAX_ANA0(sogliaMAX_ANA0)
            inircc.save_Ingressi_Analogici_Tempo_FuoriSogliaMIN_Allarme_ANA0(tempoFuoriSogliaMINperAllarme_ANA0)
            inircc.save_Ingressi_Analogici_Tempo_FuoriSogliaMAX_Allarme_ANA0(tempoFuoriSogliaMAXperAllarme_ANA0)

            inircc.save_Ingressi_Analogici_descr_ana1(descrMisuraANA1)
            inircc.save_Ingressi_Analogici_canale_ana1(numCanaleAD_ANA1)
            inircc.save_Ingressi_Analogici_Scala_ANA1(scala_ANA1)
            inircc.save_Ingressi_Analogici_FattoreConv_ANA1(fattoreConv_ANA1)
            inircc.save_Ingressi_Analogici_SogliaMIN_ANA1(sogliaMIN_ANA1)
            inircc.save_Ingressi_Analogici_SogliaMAX_ANA1(sogliaMAX_ANA1)
            inircc.save_Ingressi_Analogici_Tempo_FuoriSogliaMIN_Allarme_ANA1(tempoFuoriSogliaMINperAllarme_ANA1)
            inircc.save_Ingressi_Analogici_Tempo_FuoriSogliaMAX_Allarme_ANA1(tempoFuoriSogliaMAXperAllarme_ANA1)

            inircc.save_GPRS_apn(gprs_apn)
            inircc.save_GPRS_user(gprs_user)
            inircc.save_GPRS_psw(gprs_psw)
            inircc.save_GPRS_dns1(gprs_dns1)
            inircc.save_GPRS_dns2(gprs_dns2)

            inircc.save_SMTP_server(smtp_server)
            inircc.save_SMTP_user(smtp_user)
            inircc.save_SMTP_psw(smtp_psw)
            inircc.save_SMTP_sender(smtp_sender)
            inircc.save_SMTP_to(smtp_to)
            inircc.save_SMTP_cc(smtp_cc)
            inircc.save_SMTP_tcpPort(smtp_tcpPort)

            inircc.save_FTP_address(ftp_address)

            inircc.save_POP3_address(pop3_server)
            inircc.save_POP3_user(pop3_user)
            inircc.save_POP3_psw(pop3_psw)
            inircc.save_POP3_tcpPort(pop3_tcpPort)
            inircc.save_POP3_del(pop3_del)

            inircc.save_Send_Mode(send_mode)
            inircc.save_Send_File_Delay(file_send_delay)

            ' True is returned only after every write has succeeded; on an exception, the writes
            ' already made are not undone here.
            Return True
        Catch ex As Exception
            ' Failures are reported the same way as in load.
            MsgBox(ex.ToString, Microsoft.VisualBasic.MsgBoxStyle.OkOnly, "clsRTUcfgPC save")

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Converts a raw 16-bit register of ANA0 to its engineering value. reg is expected in
    ''' 0..65535; higher bits are not masked.
    ''' </summary>
    Public Function scaling1(ByVal reg As Integer) As Double
        ' check if negative
        Dim negative As Boolean = (reg And &H8000) <> 0
        ' Bit 15 set means two's complement: 65336 becomes -200, which reads as -2.00 with scala 0
        ' and -0.200 with scala 1 or 2.
        If (negative = True) Then
            ' This maps 32768..65535 onto -32768..-1. Because higher bits are kept, 98304 (bit 15
            ' set) becomes 32768 and not a negative value.
            reg = reg - 65536
        End If

        ' For a non-zero type with a non-zero A/D channel, the divisor is 1000 whatever scala_ANA0
        ' holds.
        If ((tipo <> clsRTUds.TipoStazione.ProtezioneCatodica) And (numCanaleAD_ANA0 <> 0)) Then
            ' A register of 65036 becomes -500 above and is returned as -0.5 here.
            Return (reg / 1000.0)
        ElseIf (scala_ANA0 = 0) Then
            ' The / operator gives a Double, so 1234 returns 12.34 and nothing is truncated.
            Return (reg / 100.0)
        ElseIf (scala_ANA0 = 1) Then
            ' Scala 1 and scala 2 give the same result, so 1234 returns 1.234 with either.
            Return (reg / 1000.0)
        ElseIf (scala_ANA0 = 2) Then
            Return (reg / 1000.0)
        End If
        ' A scala outside 0..2 yields 0 without any error.
        Return 0
    End Function

    ''' <summary>
    ''' Same rules as scaling1 but driven by the ANA1 channel and scale; the two functions and their
    ''' inverses must change together.
    ''' </summary>
    Public Function scaling2(ByVal reg As Integer) As Double
        ' check if negative
        Dim negative As Boolean = (reg And &H8000) <> 0
        ' The sign handling is the same as in scaling1, so 65336 also becomes -200 here.
        If (negative = True) Then
            reg = reg - 65536
        End If

        ' Only the ANA1 channel and scale fields are read here; changing ANA0 settings has no
        ' effect on this function.
        If ((tipo <> clsRTUds.TipoStazione.ProtezioneCatodica) And (numCanaleAD_ANA1 <> 0)) Then
            Return (reg / 1000.0)
        ElseIf (scala_ANA1 = 0) Then
            Return (reg / 100.0)
        ElseIf (scala_ANA1 = 1) Then
            Return (reg / 1000.0)
        ElseIf (scala_ANA1 = 2) Then
            Return (reg / 1000.0)
        End If
        ' As in scaling1, a scala_ANA1 outside 0..2 returns 0.
        Return 0
    End Function

    ''' <summary>
    ''' Inverse of scaling1. The Double-to-Integer conversion rounds to nearest with ties to even,
    ''' and throws OverflowException beyond the Integer range.
    ''' </summary>
    Public Function antiScaling1(ByVal v As Double) As Integer
        ' The inverse must choose the branch exactly as scaling1 does, or a value written and read
        ' back changes by a factor of ten.
        Dim ret As Integer
        If ((tipo <> clsRTUds.TipoStazione.ProtezioneCatodica) And (numCanaleAD_ANA0 <> 0)) Then
            ' Both 1.5 and 0.0015 map through here: 1.5 becomes 1500, and 0.0015 becomes 2 after
            ' rounding.
            ret = CType((v * 1000.0), Integer)
        ElseIf (scala_ANA0 = 0) Then
            ' With scala 0, 0.125 gives 12.5, which rounds to 12, while 0.375 gives 37.5, which
            ' rounds to 38, because ties go to the even integer.
            ret = CType((v * 100.0), Integer)
        ElseIf (scala_ANA0 = 1) Then
            ret = CType((v * 1000.0), Integer)
        ElseIf (scala_ANA0 = 2) Then
            ret = CType((v * 1000.0), Integer)
        Else
            ' The 0 written for an unknown scale matches the 0 that scaling1 returns for it.
            ret = 0
        End If

        ' Negatives wrap to 16-bit two's complement: -2.00 with scala 0 gives -200, then 65336.
        ' Results are not clamped, so 400 with scala 0 gives 40000, which scaling1 reads back as
        ' -255.36.
        If (ret < 0) Then
            ' -1 becomes 65535. A product below -65536 stays negative after the addition: -700
            ' with scala 0 gives -70000, then -4464.
            ret = 65536 + ret
        End If
        ' The result is meant for a 16-bit register, but nothing limits it to 0..65535 before
        ' returning.
        Return ret
    End Function

    ''' <summary>
    ''' Inverse of scaling2, with the same rounding and wrapping as antiScaling1.
    ''' </summary>
    Public Function antiScaling2(ByVal v As Double) As Integer
        Dim ret As Integer
        ' The branch order matches scaling2, so the same ANA1 fields must be used for the round
        ' trip to hold.
        If ((tipo <> clsRTUds.TipoStazione.ProtezioneCatodica) And (numCanaleAD_ANA1 <> 0)) Then
            ret = CType((v * 1000.0), Integer)
        ElseIf (scala_ANA1 = 0) Then
            ret = CType((v * 100.0), Integer)
        ElseIf (scala_ANA1 = 1) Then
            ret = CType((v * 1000.0), Integer)
        ElseIf (scala_ANA1 = 2) Then
            ret = CType((v * 1000.0), Integer)
        Else
            ret = 0
        End If

        ' Wrapping is the same as in antiScaling1: -200 becomes 65336.
        If (ret < 0) Then
            ret = 65536 + ret
        End If
        Return ret
    End Function

    ''' <summary>
    ''' The Modbus link settings are fixed values, not taken from the loaded configuration.
    ''' </summary>
    Function getModbusBaud() As Integer
        ' Declared without an access modifier, which makes a class Function Public in Visual
        ' Basic; each call returns the same constant.
        Return 9600
    End Function

    Function getModbusParity() As Integer
        ' The same constant is returned whatever was loaded from the file.
        Return 0
    End Function

    Function getModbusAddress() As Integer
        ' The same constant is returned on every call, however many units are configured.
        Return 1
    End Function
End Class
