' Sorts SMS messages received through the modem into per-station database records, and stores any
' message it cannot place as "not handled". getSMS fills the shared sms list, and insertDB then
' walks that list. The first six characters of each message give a station code, which is looked
' up in the project. The message is then decoded and stored according to its type. rielaboraSMS
' gives a stored unhandled message a second pass using corrected text. Every database call goes
' through a new clsDBdatastore.
Imports Controlli

Public Class clsDatastoreSMS
    Private prj As clsProgetto

    Private op As clsOperazioniProgetto

    ''' <summary>
    ''' Filled only by getSMS, so newSMS and insertDB need getSMS to have run first.
    ''' </summary>
    Private sms As ArrayList

    Public Sub New(ByRef p As clsProgetto)
        prj = p
        ' The operations object works on the same project instance passed to this class.
        op = New clsOperazioniProgetto(Nothing)
        op.setProgetto(prj)
    End Sub

    Public Sub getLogModem(ByRef dd As DateTime(), ByRef ss As String())
        op.getLogModem(dd, ss)
    End Sub

    Public Function getSMS() As Boolean
        ' A new list on each call, so the previous batch is dropped even when op.getSMS fails.
        sms = New ArrayList
        If op.getSMS(sms) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function newSMS() As Boolean
        If sms.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function insertDB() As Boolean
        Dim i As Integer = 0
        ' Per-message results are ignored and the function returns True. A failed message has
        ' already been written as unhandled by the private overload.
        For i = 0 To Me.sms.Count - 1
            If insertDB(i) Then

            Else

            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Any failure falls through to insertSMSnonGestito: an unparsable code, an unknown station or
    ''' a failed decode or insert.
    ''' </summary>
    Private Function insertDB(ByVal indsms As Integer) As Boolean
        Dim s As clsSMS = sms(indsms)
        Dim codrtu As Integer
        Dim indrtu As Integer
        If estraiCODRTU(s, codrtu) Then
            Dim rtu As clsRTUds
            If prj.ricercaCODRTU(codrtu, indrtu) Then
                rtu = prj.stazioni(indrtu)
                If insertDB_PC(s, indrtu) Then
                    Return True
                Else

                End If
            Else

            End If
        Else

        End If
        Return insertSMSnonGestito(s)
    End Function

    ''' <summary>
    ''' The old unhandled record is deleted before the new text is routed. A message that fails
    ''' again is stored through insertSMSnonGestito2, not insertSMSnonGestito.
    ''' </summary>
    Public Function rielaboraSMS(ByRef c As clsSMS, ByRef newmsg As String) As Boolean
        deleteSMSnonGestito(c)
        c.message = newmsg
        Dim codrtu As Integer
        Dim indrtu As Integer
        If estraiCODRTU(c, codrtu) Then
            Dim rtu As clsRTUds
            If prj.ricercaCODRTU(codrtu, indrtu) Then
                rtu = prj.stazioni(indrtu)
                If insertDB_PC(c, indrtu) Then
                    Return True
                Else

                End If
            Else

            End If
        Else

        End If
        Return insertSMSnonGestito2(c)
    End Function

    Private Function estraiCodRTU(ByRef sms As clsSMS, ByRef codrtu As Integer) As Boolean
        Try
            Dim msg As String = sms.message

            ' Integer.Parse of "000042ABC".Substring(0, 6) gives 42. A message shorter than six
            ' characters makes Substring throw, which lands in the catch below and returns False.
            codrtu = Integer.Parse(msg.Substring(0, 6))

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function insertDB_PC(ByRef sms As clsSMS, ByVal ind As Integer) As Boolean
        Dim stazione As clsRTUds = prj.stazioni(ind)
        Dim dati As New clsPCsms(stazione)
        ' Decoding uses the station object, so the same text may decode differently for different
        ' stations.
        If dati.decode(sms.message) Then

            If dati.tipo = clsPCsms.TipoSMS.DAY1 Then
                Return insertDB_PC_DAY1(dati, ind)
            ElseIf dati.tipo = clsPCsms.TipoSMS.DAY2 Then
                Return insertDB_PC_DAY2(dati, ind)
            ElseIf dati.tipo = clsPCsms.TipoSMS.DAY3 Then
                Return insertDB_PC_DAY3(dati, ind)
            ElseIf dati.tipo = clsPCsms.TipoSMS.DAY4 Then
                Return insertDB_PC_DAY4(dati, ind)
            ElseIf dati.tipo = clsPCsms.TipoSMS.EV_RIPRISTINO_FUNZIONAMENTO Then
                Return insertDB_PC_EV(dati, ind)
            Else
                ' Decoded types other than DAY1–DAY4 and EV_RIPRISTINO_FUNZIONAMENTO count as
                ' handled but store nothing.
                Return True
            End If

        Else
            Return False
        End If
    End Function

    Private Function insertDB_PC_DAY1(ByRef dati As clsPCsms, ByVal ind As Integer) As Boolean
        Dim lds As New clsDBdatastore(prj, ind, Nothing)
        Return lds.insert_PC_DAY1(dati)
    End Function

    Private Function insertDB_PC_DAY2(ByRef dati As clsPCsms, ByVal ind As Integer) As Boolean
        Dim lds As New clsDBdatastore(prj, ind, Nothing)
        Return lds.insert_PC_DAY2(dati)
    End Function

    Private Function insertDB_PC_DAY3(ByRef dati As clsPCsms, ByVal ind As Integer) As Boolean
        Dim lds As New clsDBdatastore(prj, ind, Nothing)
        Return lds.insert_PC_DAY3(dati)
    End Function

    Private Function insertDB_PC_DAY4(ByRef dati As clsPCsms, ByVal ind As Integer) As Boolean
        Dim lds As New clsDBdatastore(prj, ind, Nothing)
        Return lds.insert_PC_DAY4(dati)
    End Function

    Private Function insertDB_PC_EV(ByRef dati As clsPCsms, ByVal ind As Integer) As Boolean
        Dim lds As New clsDBdatastore(prj, ind, Nothing)
        Return lds.insert_PC_EV(dati)
    End Function

    Private Function insertSMSnonGestito(ByRef sms As clsSMS) As Boolean
        ' An index of -1 is passed for records that belong to no station.
        Dim lds As New clsDBdatastore(prj, -1, Nothing)
        Return lds.insert_SMSnonGestito(sms)
    End Function

    Private Function insertSMSnonGestito2(ByRef sms As clsSMS) As Boolean
        Dim lds As New clsDBdatastore(prj, -1, Nothing)
        Return lds.insert_SMSnonGestito2(sms)
    End Function

    Public Function selectSMSnonGestito(ByRef sms As clsSMS()) As Boolean
        Dim lds As New clsDBdatastore(prj, -1, Nothing)
        Return lds.select_SMS(sms)
    End Function

    Private Function deleteSMSnonGestito(ByRef sms As clsSMS) As Boolean
        Dim lds As New clsDBdatastore(prj, -1, Nothing)
        Return lds.delete_SMSnonGestito(sms)
    End Function
End Class
