' Keeps the calibration of two analog sensors (offset, span, unit, description) plus a description
' for one input. It stores them through clsINI_URTU and converts between raw channel counts and
' engineering values. load and save handle the local fields first, then pass the same file to the
' clsRTUcfgPC held in mCfg and return its result. The scaling methods turn a 16-bit count into a
' value on the offset–span line, dividing by a full-scale count chosen from mCfg's station type,
' channel number and scale code. The antiScaling methods run the inverse, and the threshold
' setters and getters use these pairs to store and read limits on mCfg.
Imports MICRO_RTU_PC_CONFIGURATOR.clsRTUcfgPC

Public Class clsURTU

    ''' <summary>
    ''' Held as Object, so every delegation and conversion below acts only when it is a clsRTUcfgPC.
    ''' With anything else, scaling uses a divisor of 1 and skips the raw-count step, antiScaling
    ''' returns 0, the threshold methods do nothing, and load and save return True after the local
    ''' fields.
    ''' </summary>
    Public mCfg As Object
    Public sensore1_offset As Double
    Public sensore1_span As Double
    Public sensore1_unitaMisura As String
    Public sensore1_descrizione As String
    Public sensore2_offset As Double
    Public sensore2_span As Double
    Public sensore2_unitaMisura As String
    Public sensore2_descrizione As String

    Public ingresso1_descrizione As String

    ''' <summary>
    ''' The culture is read first, then each field in order. The result is that of mCfg.load when
    ''' mCfg is a clsRTUcfgPC, otherwise True. On an exception a message box shows the error and
    ''' False is returned, and any fields already read keep their new values.
    ''' </summary>
    Public Function load(ByVal filename As String) As Boolean
        Try
            Dim iniURTU As New clsINI_URTU

            iniURTU.loadCultura(filename)

            'ingresso analogico 1
            sensore1_offset = iniURTU.load_Sensore1_offset()
            sensore1_span = iniURTU.load_Sensore1_span()
            sensore1_unitaMisura = iniURTU.load_Sensore1_unitaMisura()
            sensore1_descrizione = iniURTU.load_Sensore1_descrizione()

            'ingresso analogico 2
            sensore2_offset = iniURTU.load_Sensore2_offset()
            sensore2_span = iniURTU.load_Sensore2_span()
            sensore2_unitaMisura = iniURTU.load_Sensore2_unitaMisura()
            sensore2_descrizione = iniURTU.load_Sensore2_descrizione()

            ingresso1_descrizione = iniURTU.load_Ingresso1_descrizione()

            If TypeOf (mCfg) Is clsRTUcfgPC Then
                Dim mCfg0 As clsRTUcfgPC = CType(mCfg, clsRTUcfgPC)
                Return mCfg0.load(filename)
            End If

            Return True

        Catch ex As Exception

            MsgBox(ex.ToString, , "clsURTU load")
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Mirrors load: the same fields in the same order, and then mCfg.save decides the result.
    ''' </summary>
    Public Function save(ByVal filename As String, ByVal cult As String) As Boolean
        Try
            Dim iniURTU As New clsINI_URTU

            ' Writes the culture string together with the current thread's currency decimal
            ' separator before any value.
            iniURTU.saveCultura(filename, cult, System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator)

            'ingresso analogico 1
            iniURTU.save_Sensore1_offset(sensore1_offset)
            iniURTU.save_Sensore1_span(sensore1_span)
            iniURTU.save_Sensore1_unitaMisura(sensore1_unitaMisura)
            iniURTU.save_Sensore1_descrizione(sensore1_descrizione)

            'ingresso analogico 2
            iniURTU.save_Sensore2_offset(sensore2_offset)
            iniURTU.save_Sensore2_span(sensore2_span)
            iniURTU.save_Sensore2_unitaMisura(sensore2_unitaMisura)
            iniURTU.save_Sensore2_descrizione(sensore2_descrizione)

            iniURTU.save_Ingresso1_descrizione(ingresso1_descrizione)

            If TypeOf (mCfg) Is clsRTUcfgPC Then
                Dim mCfg0 As clsRTUcfgPC = CType(mCfg, clsRTUcfgPC)
                Return mCfg0.save(filename, cult)
            End If

            Return True

        Catch ex As Exception

            MsgBox(ex.ToString, , "clsURTU save")
            Return False

        End Try
    End Function

    Public Function scaling1(ByVal x As Double) As Double
        Dim scala As Single = 1.0
        Dim tCfg As clsRTUcfgPC
        If TypeOf (mCfg) Is clsRTUcfgPC Then
            tCfg = CType(mCfg, clsRTUcfgPC)

            ' Recovers the unsigned 16-bit count through the config's own antiScaling1. This is
            ' the inverse of the tCfg.scaling1 call that antiScaling1 here makes.
            x = tCfg.antiScaling1(x) 'recupero un intero senza segno

            ' Bit 15 set marks a negative two's-complement reading, so 40000 becomes 40000 - 65536
            ' = -25536.
            If (x And 32768) Then 'converto da unsigned a signed
                x -= 65536
            End If

            ' With a tipo other than ProtezioneCatodica and a nonzero channel number the scale is
            ' fixed at 5000 and scala_ANA0 is ignored.
            If Not (tCfg.tipo = clsRTUds.TipoStazione.ProtezioneCatodica) And Not (tCfg.numCanaleAD_ANA0 = 0) Then
                scala = 5000
            Else
                ' Scale codes 0, 1 and 2 pick a full-scale count of 5000, 20000 and 2000; any
                ' other code gives 1.
                If (tCfg.scala_ANA0 = 0) Then
                    scala = 5000
                ElseIf (tCfg.scala_ANA0 = 1) Then
                    scala = 20000
                ElseIf (tCfg.scala_ANA0 = 2) Then
                    scala = 2000
                Else
                    scala = 1
                End If

            End If
        End If
        ' Linear map where a count equal to scala lands on span and a count of 0 on offset.
        ' Example: offset 0, span 100, scala 5000 and count 2500 give 50, while count 65036 is
        ' signed to -500 and gives -10.
        Return (sensore1_span - sensore1_offset) * (x / scala) + sensore1_offset
    End Function

    ''' <summary>
    ''' Takes the count directly, with no antiScaling1 step, and ignores sensore1_offset, so the
    ''' result is span times count over scale. Example: span 100, scale code 2 (2000) and x 1000
    ''' give 50.
    ''' </summary>
    Public Function scaling1sqm(ByVal x As Integer) As Double
        Dim scala As Single = 1.0
        Dim tCfg As clsRTUcfgPC
        If TypeOf (mCfg) Is clsRTUcfgPC Then

            tCfg = CType(mCfg, clsRTUcfgPC)


            If (x And 32768) Then 'converto da unsigned a signed
                x -= 65536
            End If

            If Not (tCfg.tipo = clsRTUds.TipoStazione.ProtezioneCatodica) And Not (tCfg.numCanaleAD_ANA0 = 0) Then
                scala = 5000
            Else
                If (tCfg.scala_ANA0 = 0) Then
                    scala = 5000
                ElseIf (tCfg.scala_ANA0 = 1) Then
                    scala = 20000
                ElseIf (tCfg.scala_ANA0 = 2) Then
                    scala = 2000
                Else
                    scala = 1
                End If
            End If
        End If
        Return (sensore1_span - 0) * (x / scala) + 0
    End Function

    ''' <summary>
    ''' Same as scaling1 for the second sensor, using antiScaling2, numCanaleAD_ANA1 and scala_ANA1.
    ''' </summary>
    Public Function scaling2(ByVal x As Double) As Double
        Dim scala As Single = 1.0
        Dim tCfg As clsRTUcfgPC
        If TypeOf (mCfg) Is clsRTUcfgPC Then
            tCfg = CType(mCfg, clsRTUcfgPC)

            x = tCfg.antiScaling2(x) 'x = ad

            If (x And 32768) Then 'converto da unsigned a signed
                x -= 65536
            End If

            If Not (tCfg.tipo = clsRTUds.TipoStazione.ProtezioneCatodica) And Not (tCfg.numCanaleAD_ANA1 = 0) Then
                scala = 5000
            Else
                If (tCfg.scala_ANA1 = 0) Then
                    scala = 5000
                ElseIf (tCfg.scala_ANA1 = 1) Then
                    scala = 20000
                ElseIf (tCfg.scala_ANA1 = 2) Then
                    scala = 2000
                Else
                    scala = 1
                End If

            End If
        End If
        Return (sensore2_span - sensore2_offset) * (x / scala) + sensore2_offset
    End Function

    ''' <summary>
    ''' Same as scaling1sqm for the second sensor, using sensore2_span and the ANA1 channel number
    ''' and scale code.
    ''' </summary>
    Public Function scaling2sqm(ByVal x As Integer) As Double
        Dim scala As Single = 1.0
        Dim tCfg As clsRTUcfgPC

        If TypeOf (mCfg) Is clsRTUcfgPC Then
            tCfg = CType(mCfg, clsRTUcfgPC)

            If (x And 32768) Then 'converto da unsigned a signed
                x -= 65536
            End If

            If Not (tCfg.tipo = clsRTUds.TipoStazione.ProtezioneCatodica) And Not (tCfg.numCanaleAD_ANA1 = 0) Then
                scala = 5000
            Else
                If (tCfg.scala_ANA1 = 0) Then
                    scala = 5000
                ElseIf (tCfg.scala_ANA1 = 1) Then
                    scala = 20000
                ElseIf (tCfg.scala_ANA1 = 2) Then
                    scala = 2000
                Else
                    scala = 1
                End If

            End If
        End If
        Return (sensore2_span - 0) * (x / scala) + 0
    End Function

    Public Function antiScaling1(ByVal y As Double) As Double
        Dim scala As Single = 1.0
        Dim tCfg As clsRTUcfgPC
        If TypeOf (mCfg) Is clsRTUcfgPC Then
            tCfg = CType(mCfg, clsRTUcfgPC)
            If Not (tCfg.tipo = clsRTUds.TipoStazione.ProtezioneCatodica) And Not (tCfg.numCanaleAD_ANA0 = 0) Then
                scala = 5000
            Else
                If (tCfg.scala_ANA0 = 0) Then
                    scala = 5000
                ElseIf (tCfg.scala_ANA0 = 1) Then
                    scala = 20000
                ElseIf (tCfg.scala_ANA0 = 2) Then
                    scala = 2000
                Else
                    scala = 1
                End If
            End If
            ' Inverse of scaling1: y is placed on the offset–span line and multiplied by the
            ' full-scale count, so span must differ from offset. The Double is rounded to Integer
            ' on assignment. Example: offset 0, span 100, scala 5000 and y 50 give 2500.
            Dim tAD As Integer = ((y - sensore1_offset) / (sensore1_span - sensore1_offset)) * scala
            ' Negative counts are stored as 16-bit two's complement. For example, y -10 gives -500
            ' and then 65036, which scaling1 turns back into -500.
            If (tAD < 0) Then tAD += 65536
            ' The count goes through the config's scaling1, and scaling1 here undoes that step
            ' with tCfg.antiScaling1.
            Return tCfg.scaling1(tAD)
        Else
            Return 0
        End If
    End Function

    Public Function antiScaling2(ByVal y As Double) As Double
        Dim scala As Single = 1.0
        Dim tCfg As clsRTUcfgPC
        If TypeOf (mCfg) Is clsRTUcfgPC Then
            tCfg = CType(mCfg, clsRTUcfgPC)
            If Not (tCfg.tipo = clsRTUds.TipoStazione.ProtezioneCatodica) And Not (tCfg.numCanaleAD_ANA1 = 0) Then
                scala = 5000
            Else
                If (tCfg.scala_ANA1 = 0) Then
                    scala = 5000
                ElseIf (tCfg.scala_ANA1 = 1) Then
                    scala = 20000
                ElseIf (tCfg.scala_ANA1 = 2) Then
                    scala = 2000
                Else
                    scala = 1
                End If
            End If
            ' Same inverse as in antiScaling1, using the second sensor's offset and span and the
            ' ANA1 scale.
            Dim tAD As Integer = ((y - sensore2_offset) / (sensore2_span - sensore2_offset)) * scala
            If (tAD < 0) Then tAD += 65536
            Return tCfg.scaling2(tAD)
        Else
            Return 0
        End If
    End Function

    Public Sub setSoglieAIN1(ByVal smax As Double, ByVal smin As Double)
        'imposto sogliaMAX_ANA0 e sogliaMIN_ANA0
        If TypeOf (mCfg) Is clsRTUcfgPC Then
            Dim tCfg As clsRTUcfgPC = CType(mCfg, clsRTUcfgPC)
            ' Limits are converted to the config's representation with antiScaling1 before being
            ' stored.
            tCfg.sogliaMAX_ANA0 = antiScaling1(smax)
            tCfg.sogliaMIN_ANA0 = antiScaling1(smin)
        End If
    End Sub


    Public Sub setSoglieAIN2(ByVal smax As Double, ByVal smin As Double)
        'imposto sogliaMAX_ANA1 e sogliaMIN_ANA1
        If TypeOf (mCfg) Is clsRTUcfgPC Then
            Dim tCfg As clsRTUcfgPC = CType(mCfg, clsRTUcfgPC)
            ' Same as setSoglieAIN1, but through antiScaling2 into the ANA1 thresholds.
            tCfg.sogliaMAX_ANA1 = antiScaling2(smax)
            tCfg.sogliaMIN_ANA1 = antiScaling2(smin)
        End If
    End Sub

    Public Sub getSoglieAIN1(ByRef smax As Double, ByRef smin As Double)
        'estraggo sogliaMAX_ANA0 e sogliaMIN_ANA0
        If TypeOf (mCfg) Is clsRTUcfgPC Then
            Dim tCfg As clsRTUcfgPC = CType(mCfg, clsRTUcfgPC)
            ' Reads back through scaling1, so a set followed by a get returns the limits up to
            ' count rounding. Without a clsRTUcfgPC the ByRef arguments keep their incoming
            ' values.
            smax = scaling1(tCfg.sogliaMAX_ANA0)
            smin = scaling1(tCfg.sogliaMIN_ANA0)
        End If
    End Sub

    Public Sub getSoglieAIN2(ByRef smax As Double, ByRef smin As Double)
        'estraggo sogliaMAX_ANA1 e sogliaMIN_ANA1
        If TypeOf (mCfg) Is clsRTUcfgPC Then
            Dim tCfg As clsRTUcfgPC = CType(mCfg, clsRTUcfgPC)
            ' Same as getSoglieAIN1, but from the ANA1 thresholds through scaling2.
            smax = scaling2(tCfg.sogliaMAX_ANA1)
            smin = scaling2(tCfg.sogliaMIN_ANA1)
        End If
    End Sub

End Class
