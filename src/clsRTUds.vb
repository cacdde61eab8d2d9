' Holds one station's settings and its `clsURTU` configuration, and talks to the station over
' Modbus. `load` fills the public fields from a settings file through `clsINI_DS_RTU_CFG`, then
' builds a `clsRTUcfgPC` and `clsURTU` from the same file and stores them in `cfg`. `save` writes
' the same fields back through `clsINI_DS_RTU_CFG`, but not `cfg`. `Compare` reads `cfg`, so
' stations must be loaded before they are sorted. The date/time methods wrap a new `clsModbusPC`
' around a Modbus connection owned by the caller.
Option Explicit On 

Imports System.IO

Public Class clsRTUds
    Implements IComparer

    Public Enum TipoStazione
        ProtezioneCatodica = 0
        ProtezioneCatodica2 = 1
    End Enum
    Public tipo As TipoStazione
    Public nome As String
    Public descrizione As String
    Public abilitatoDownload As Boolean
    Public numTelefono As String
    Public numTelefonoPrefisso As String
    Public syncDataOra As Boolean
    Public files() As clsDSfile = New clsDSfile() {}
    Public cfg As clsURTU

    ''' <summary>
    ''' Orders stations by the raw Ticks of `oraAcc`, so a station at 06:00 sorts before one at
    ''' 07:30. Both stations need a loaded `cfg` whose `mCfg` is a `clsRTUcfgPC`, or the cast or
    ''' access throws.
    ''' </summary>
    Public Function Compare(x As Object, y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim v1, v2 As Long
        Dim stazione1, stazione2 As clsRTUds
        stazione1 = CType(x, clsRTUds)
        stazione2 = CType(y, clsRTUds)

        Dim rcfg1 As clsRTUcfgPC = CType(stazione1.cfg.mCfg, clsRTUcfgPC)
        v1 = rcfg1.oraAcc.Ticks

        Dim rcfg2 As clsRTUcfgPC = CType(stazione2.cfg.mCfg, clsRTUcfgPC)
        v2 = rcfg2.oraAcc.Ticks

        If v1 < v2 Then Return -1
        If v1 = v2 Then Return 0

        Return 1
    End Function

    Public Function load(ByVal fn As String) As Boolean
        Try

            Dim inidsrtu As clsINI_DS_RTU_CFG = New clsINI_DS_RTU_CFG

            ' The culture is read from the file before any station field is read.
            inidsrtu.loadCultura(fn)

            tipo = CType(inidsrtu.load_Stazione_Tipo(), clsRTUds.TipoStazione)
            nome = inidsrtu.load_Stazione_Nome()
            descrizione = inidsrtu.load_Stazione_Descrizione()
            abilitatoDownload = inidsrtu.load_Stazione_Abilitato_Download()
            numTelefono = inidsrtu.load_Stazione_Telefono()
            numTelefonoPrefisso = inidsrtu.load_Stazione_Telefono_Prefisso()
            syncDataOra = inidsrtu.load_Stazione_Sync()
            files = inidsrtu.load_Files()

            Dim c As clsURTU = New clsURTU
            Dim rc As clsRTUcfgPC = New clsRTUcfgPC
            rc.load(fn)
            ' Overwrites whatever type `rc.load` found with the station type read above, so the
            ' station section decides the type.
            rc.tipo = CType(tipo, Integer)
            c.mCfg = rc
            ' `cfg` is replaced only when `c.load` succeeds. On failure the fields above are
            ' already overwritten while the old `cfg` stays.
            If (c.load(fn) = True) Then
                cfg = c
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Any exception is shown to the user and reported as False. Fields set before the
            ' failure keep their new values.
            MsgBox(ex.ToString, Microsoft.VisualBasic.MsgBoxStyle.OkOnly, "clsRTUds load")
            Return False
        End Try
    End Function

    Public Function save(ByVal fn As String, ByVal cult As String) As Boolean
        Try

            Dim inidsrtu As clsINI_DS_RTU_CFG = New clsINI_DS_RTU_CFG

            ' Deleting first means the file is rewritten from scratch rather than merged with old
            ' contents.
            If (System.IO.File.Exists(fn) = True) Then
                System.IO.File.Delete(fn)
            End If

            ' Stores the given culture together with the current thread's currency decimal
            ' separator.
            inidsrtu.saveCultura(fn, cult, System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator)

            inidsrtu.save_Stazione_Tipo(tipo)
            inidsrtu.save_Stazione_Nome(nome)
            inidsrtu.save_Stazione_Descrizione(descrizione)
            inidsrtu.save_Stazione_Abilitato_Download(abilitatoDownload)
            inidsrtu.save_Stazione_Telefono(numTelefono)
            inidsrtu.save_Stazione_Telefono_Prefisso(numTelefonoPrefisso)
            inidsrtu.save_Stazione_Sync(syncDataOra)
            inidsrtu.save_Files(files)

            Return True
        Catch ex As Exception
            MsgBox(ex.ToString, Microsoft.VisualBasic.MsgBoxStyle.OkOnly, "clsRTUds save")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds a temporary `clsModbusPC` on the caller's connection and writes `d` as the station
    ''' date/time. Exceptions become False.
    ''' </summary>
    Public Function syncData(ByRef mModbus As Controlli.clsModbus, ByVal d As DateTime) As Boolean
        Try
            Dim mRTU As clsModbusPC = New clsModbusPC
            mRTU.mModbus = mModbus
            Return mRTU.write_DataOra(d)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The station's date/time comes back through the `ByRef` argument `d`. It is meaningful only
    ''' when True is returned.
    ''' </summary>
    Public Function getData(ByRef mModbus As Controlli.clsModbus, ByRef d As DateTime) As Boolean
        Try
            Dim mRTU As clsModbusPC = New clsModbusPC
            mRTU.mModbus = mModbus
            Return mRTU.read_DataOra(d)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Does the same write as `syncData`.
    ''' </summary>
    Public Function setData(ByRef mModbus As Controlli.clsModbus, ByVal d As DateTime) As Boolean
        Try
            Dim mRTU As clsModbusPC = New clsModbusPC
            mRTU.mModbus = mModbus
            Return mRTU.write_DataOra(d)
        Catch ex As Exception
            Return False
        End Try

    End Function

    Public Function getNumTelefono() As String
        ' The prefix goes in front: prefix "02" and number "1234" give "021234".
        Return numTelefonoPrefisso + numTelefono
    End Function

    Public Sub addFile(ByRef f As clsDSfile)
        ' Grows the array by one slot. Starting from the empty array, the first call gives length
        ' 1 and stores at index 0.
        ReDim Preserve files(files.Length)
        files(files.Length - 1) = f
    End Sub

End Class
