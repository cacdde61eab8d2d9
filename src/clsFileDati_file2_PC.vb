' Buffers PC file 2 records for one station, following the same flow as file 1. The differences
' are that each Modbus read returns 28 registers, 14 per analog input, and that records are
' stamped in days rather than minutes. insertDB passes the calling thread object to
' clsDBdatastore.insert_PC_File2.
Imports Controlli
Public Class clsFileDati_file2_PC
    ' dati file 2
    Private prj As clsProgetto
    Private staz As clsRTUds
    Private indStaz As Integer
    Public mintRecordIniziale As Integer
    Public mintNrecord As Integer
    Public mintNrecordInserted As Integer
    Public mintTimeStamp() As DateTime
    Public mintMisureIngressoAnalogico1() As Int32
    Public mintMisureIngressoAnalogico2() As Int32
    ''' <summary>
    ''' ReDim takes the upper bound, so n gives n+1 timestamps and 14n+1 slots per input.
    ''' </summary>
    Public Sub init(ByVal n As Int32)
        mintNrecord = n
        mintRecordIniziale = 0
        mintNrecordInserted = 0
        ReDim mintTimeStamp(mintNrecord)
        ReDim mintMisureIngressoAnalogico1(mintNrecord * 14)
        ReDim mintMisureIngressoAnalogico2(mintNrecord * 14)
    End Sub
    ''' <summary>
    ''' b(0..13) fill input 1 and b(14..27) fill input 2 at slots 14n..14n+13, so record 1 uses
    ''' slots 14 to 27.
    ''' </summary>
    Public Sub addRecord(ByVal n As Integer, ByRef b() As Integer, ByRef dt As DateTime)
        mintTimeStamp(n) = dt
        For i As Integer = 0 To 13
            mintMisureIngressoAnalogico1(14 * n + i) = b(i)
            mintMisureIngressoAnalogico2(14 * n + i) = b(i + 14)
        Next
        mintNrecordInserted += 1
    End Sub
    Public Sub New(ByRef progetto As clsProgetto, ByVal indiceStazione As Integer)
        prj = progetto
        indStaz = indiceStazione
        staz = prj.stazioni(indStaz)
    End Sub
    Public Function downloadRecord(ByRef mModbus As clsModbus, ByVal p As Integer, ByVal ind As Integer) As Boolean
        Dim b() As Integer
        Dim dta As DateTime = Now
        Dim mDt As Long = dta.Ticks
        ' Uses 86400 seconds per day in ticks, so p = 3 stamps the record three days before now.
        mDt -= p * 10000000L * 86400L
        Dim dtacq As New DateTime(mDt)
        b = mModbus.Read_File_Record_Simple(2, p, 28)
        ' A reply of any other length stores nothing and returns False.
        If b.Length = 28 Then
            addRecord(ind, b, dtacq)
            Return True
        Else
            Return False
        End If
    End Function
    Public Function insertDB(ByRef th As clsDSth) As Boolean
        Dim db As New clsDBdatastore(prj, indStaz, th)
        Return db.insert_PC_File2(Me)
    End Function
End Class
