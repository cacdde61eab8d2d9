' Stand-in for the Controlli library (not available): a thread-safe ring buffer of the last
' log lines, with their time, that raises Updated on every new line.
Public Class clsLog
    Public Event Updated()

    Private ReadOnly capacita As Integer
    Private ReadOnly righe As New Queue(Of KeyValuePair(Of DateTime, String))
    ' Lines added since the last getLog call.
    Private nuove As Integer

    Public Sub New(ByVal capacity As Integer)
        capacita = Math.Max(1, capacity)
    End Sub

    Public Function getLogRef() As clsLog
        Return Me
    End Function

    Public Sub addLog(ByVal msg As String)
        SyncLock righe
            If righe.Count = capacita Then righe.Dequeue()
            righe.Enqueue(New KeyValuePair(Of DateTime, String)(DateTime.Now, msg))
            nuove = Math.Min(nuove + 1, capacita)
        End SyncLock
        RaiseEvent Updated()
    End Sub

    ''' <summary>
    ''' Hands over the lines added since the previous call (at most the buffer's capacity), oldest
    ''' first, each line once.
    ''' </summary>
    Public Sub getLog(ByRef dd() As DateTime, ByRef ss() As String)
        SyncLock righe
            Dim tutte = righe.ToArray()
            Dim da As Integer = tutte.Length - nuove
            ReDim dd(nuove - 1)
            ReDim ss(nuove - 1)
            For i As Integer = 0 To nuove - 1
                dd(i) = tutte(da + i).Key
                ss(i) = tutte(da + i).Value
            Next
            nuove = 0
        End SyncLock
    End Sub
End Class
