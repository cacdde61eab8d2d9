' Buffers PC file 1 records for one station, read over Modbus, and writes them to the datastore
' database. init must run first to size the arrays. downloadRecord then fetches six registers for
' record p, stamps the record p minutes before now and stores it at slot ind. Finally, insertDB
' passes the filled object to clsDBdatastore.insert_PC_File1.
Imports Controlli
Public Class clsFileDati_file1_PC
    ' dati file 1
    Private prj As clsProgetto
    Private staz As clsRTUds
    Private indStaz As Integer
    Public mintRecordIniziale As Integer
    Public mintNrecordInserted As Integer
    'dati
    Public mintNrecord As Int32
    Public mintTimeStamp() As DateTime
    Public mintCanaleAnalogico1() As Int32
    Public mintCanaleAnalogico2() As Int32
    ''' <summary>
    ''' ReDim takes the upper bound, so n gives n+1 timestamps and 3n+1 slots per channel.
    ''' </summary>
    Public Sub init(ByVal n As Int32)
        mintNrecord = n
        mintRecordIniziale = 0
        mintNrecordInserted = 0
        ReDim mintTimeStamp(mintNrecord)
        ReDim mintCanaleAnalogico1(mintNrecord * 3)
        ReDim mintCanaleAnalogico2(mintNrecord * 3)
    End Sub
    ''' <summary>
    ''' Record n holds three values per channel: b(0..2) go to channel 1 slots 3n..3n+2 and b(3..5)
    ''' to the same slots of channel 2, so n = 2 uses slots 6, 7 and 8.
    ''' </summary>
    Public Sub addRecord(ByVal n As Integer, ByRef b() As Integer, ByRef dt As DateTime)
        mintTimeStamp(n) = dt
        mintCanaleAnalogico1(3 * n) = b(0)
        mintCanaleAnalogico1(3 * n + 1) = b(1)
        mintCanaleAnalogico1(3 * n + 2) = b(2)
        mintCanaleAnalogico2(3 * n) = b(3)
        mintCanaleAnalogico2(3 * n + 1) = b(4)
        mintCanaleAnalogico2(3 * n + 2) = b(5)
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
        ' Uses 10,000,000 ticks per second times 60, so p = 5 stamps the record five minutes
        ' before now.
        mDt -= p * 10000000L * 60L
        Dim dtacq As New DateTime(mDt)
        b = mModbus.Read_File_Record_Simple(1, p, 6)
        ' A reply of any other length adds nothing and returns False.
        If b.Length = 6 Then
            addRecord(ind, b, dtacq)
            Return True
        Else
            Return False
        End If
    End Function
    Public Function insertDB() As Boolean
        Dim dbd As New clsDBdatastore(prj, indStaz, Nothing)
        Return dbd.insert_PC_File1(Me)
    End Function
End Class
