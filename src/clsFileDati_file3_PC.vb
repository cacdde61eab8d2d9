' Buffers PC file 3 records for one station, where each record read over Modbus packs 16 entries
' that carry their own timestamps. init sizes the arrays, and downloadRecord reads 64 registers
' for record p into slot ind. insertDB then hands the object and the calling thread to
' clsDBdatastore.insert_PC_File3.
Imports Controlli
Public Class clsFileDati_file3_PC
    ' dati file 3
    Private prj As clsProgetto
    Private staz As clsRTUds
    Private indStaz As Integer
    Public mintRecordIniziale As Integer
    Public mintNrecord As Integer
    Public mintNrecordInserted As Integer
    'dati
    Public mintTimeStamp() As Long
    Public mintMisureIngressoAnalogico1() As Integer
    Public mintMisureIngressoAnalogico2() As Integer
    ''' <summary>
    ''' Every record takes 16 slots in each array; upper bound 16n gives 16n+1 elements.
    ''' </summary>
    Public Sub init(ByVal n As Int32)
        mintNrecord = n
        mintRecordIniziale = 0
        mintNrecordInserted = 0
        ReDim mintTimeStamp(mintNrecord * 16)
        ReDim mintMisureIngressoAnalogico1(mintNrecord * 16)
        ReDim mintMisureIngressoAnalogico2(mintNrecord * 16)
    End Sub
    ''' <summary>
    ''' Entry i uses registers 4i..4i+3: two words that form the timestamp, then one value per
    ''' input, all stored at slot 16n+i.
    ''' </summary>
    Public Sub addRecord(ByVal n As Integer, ByRef b() As Integer)
        For i As Integer = 0 To 15
            ' High word times 65536 plus low word, computed as Long: b(0) = 1 and b(1) = 2 give
            ' 65538.
            mintTimeStamp(16 * n + i) = b(i * 4 + 0) * 65536L + b(i * 4 + 1)
            mintMisureIngressoAnalogico1(16 * n + i) = b(i * 4 + 2)
            mintMisureIngressoAnalogico2(16 * n + i) = b(i * 4 + 3)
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
        b = mModbus.Read_File_Record_Simple(3, p, 64)
        If b.Length = 64 Then
            addRecord(ind, b)
            Return True
        Else
            Return False
        End If
    End Function
    Public Function insertDB(ByRef th As clsDSth) As Boolean
        Dim db As New clsDBdatastore(prj, indStaz, th)
        Return db.insert_PC_File3(Me)
    End Function
End Class
