' Picks which station to contact next from each station's daily access window, given by start time
' `oraAcc` and length `durataAcc`. `init` must run after the project's station list is filled,
' because it sizes the per-station "already read" flags. `prossimaStazione` returns True with
' `ind` set when an unread station's window is open now. Otherwise it returns False and may set
' `ind` to the next station due. Once the current time passes the last start time, `giorno` marks
' the day as done and later calls leave `ind` untouched until the day changes.
Option Explicit On 

Public Class clsSchedulerDS

    Dim prj As clsProgetto

    Dim giorno As Integer ' -- giorno Dell anno

    ''' <summary>
    ''' Stations are matched to these flags by index in `prj.stazioni`, so `init` must rerun if that
    ''' list changes.
    ''' </summary>
    Dim stazioniLette() As Boolean = New Boolean() {}

    Sub New(ByRef p As clsProgetto)
        prj = p
    End Sub

    Public Function init() As Boolean
        Try

            ' -1 never equals a `DayOfYear` value (1–366), so the first call after `init` always
            ' scans.
            giorno = -1
            Dim i, c As Integer

            c = prj.stazioni.Count
            ' With no stations, ReDim to -1 yields an empty array and every loop is skipped.
            ReDim stazioniLette(c - 1)

            For i = 0 To c - 1
                stazioniLette(i) = False
            Next

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function prossimaStazione(ByRef ind As Integer) As Boolean
        Try

            Dim t As DateTime = Microsoft.VisualBasic.DateAndTime.Now

            ' primo giro della giornata
            If (giorno <> Microsoft.VisualBasic.DateAndTime.Now.DayOfYear) Then
                Dim i As Integer
                ' controllo se siamo dentro a una finestra di comunicazione
                For i = 0 To stazioniLette.Length - 1

                    If (stazioniLette(i) = False) Then

                        Dim s As clsRTUds = CType(prj.stazioni(i), clsRTUds)
                        Dim r As clsURTU = s.cfg
                        Dim rc As clsRTUcfgPC = CType(r.mCfg, clsRTUcfgPC)

                        ' calcola secondo attuale
                        Dim st As Integer = t.Hour * 3600 + t.Minute * 60

                        ' calcolo se siamo dentro alla finestra
                        Dim t1 As Integer = rc.oraAcc.Hour * 3600 + rc.oraAcc.Minute * 60
                        ' `durataAcc` is added as seconds. Start 14:00 (50400) with 1800 gives the
                        ' inclusive window 50400–52200.
                        Dim t2 As Integer = t1 + rc.durataAcc
                        ' The first unread station in list order whose window contains now wins
                        ' and is marked read.
                        If (st >= t1 And st <= t2) Then
                            ind = i
                            stazioniLette(i) = True
                            Return True
                        End If
                    End If
                Next

                ' siamo all'inizio della giornata
                Dim minI As Integer = -1
                Dim maxI As Integer = -1

                ' 90001 is above any minute-rounded second of the day (at most 86340), so it works
                ' as "nothing found yet". `minH` below uses the same value.
                Dim minD As Integer = 90001

                Dim ts As Integer = t.Hour * 3600 + t.Minute * 60
                For i = 0 To stazioniLette.Length - 1
                    Dim s As clsRTUds = CType(prj.stazioni(i), clsRTUds)
                    Dim r As clsURTU = s.cfg
                    Dim rc As clsRTUcfgPC = CType(r.mCfg, clsRTUcfgPC)

                    Dim d As Integer = rc.oraAcc.Hour * 3600 + rc.oraAcc.Minute * 60
                    ' `maxI` keeps the latest start time of all stations, read or not, despite
                    ' holding a time rather than an index.
                    If (maxI < d) Then
                        maxI = d
                    End If

                    ' cerca prima stazione del periodo a partire da ts
                    If (ts < d And (d - ts) < minD) Then
                        minD = (d - ts)
                        minI = i
                    End If
                Next

                ' siamo oltre all'ultima finestra
                ' ricomincio il giro
                If (ts > maxI) Then
                    giorno = Microsoft.VisualBasic.DateAndTime.Now.DayOfYear
                    For i = 0 To stazioniLette.Length - 1
                        stazioniLette(i) = False
                    Next

                    ' siamo all'inizio della giornata
                    Dim minH As Integer = 90001

                    Dim pi As Integer = -1

                    For i = 0 To stazioniLette.Length - 1
                        Dim s As clsRTUds = CType(prj.stazioni(i), clsRTUds)
                        Dim r As clsURTU = s.cfg
                        Dim rc As clsRTUcfgPC = CType(r.mCfg, clsRTUcfgPC)

                        Dim d As Integer = rc.oraAcc.Hour * 3600 + rc.oraAcc.Minute * 60
                        If (minH > d) Then
                            minH = d
                            pi = i
                        End If
                    Next
                    ind = pi

                Else

                    ' The nearest upcoming station, or -1.
                    ind = minI

                End If

            End If

            ' False means no window is open now. `ind` only carries a hint, or is left unchanged.
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
