''' <summary>
''' Describes one PC data file to download from a station: which of the three file kinds it is, and
''' the first and last record numbers to read.
''' </summary>
Public Class clsDSfile
    Public Enum TipoFile
        File1_PC = 0
        File2_PC = 1
        File3_PC = 2
    End Enum
    Public fileTipo As TipoFile
    Public recordStart As Integer
    Public recordStop As Integer
    Public Sub New()
        fileTipo = TipoFile.File1_PC
        recordStart = 0
        recordStop = 0
    End Sub
    ''' <summary>
    ''' The record bounds are stored as given, and downloadStazioneFiles in clsDSth passes them
    ''' unchanged to the matching letturaPCfile call.
    ''' </summary>
    Public Sub New(ByVal tipofile As TipoFile, ByVal recStart As Integer, ByVal recStop As Integer)
        fileTipo = tipofile
        recordStart = recStart
        recordStop = recStop
    End Sub
End Class
