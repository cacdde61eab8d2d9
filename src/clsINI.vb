' Reads and writes key=value settings in INI text files by loading the whole file into a string
' array, scanning it line by line, and writing the full array back on each change. Each scan trims
' a line and cuts it at the first ';' before checking for a '[' section header or a '=' key line.
' The small private helpers pull the section name, key name or value out of such a line. Reading
' returns a default or an empty array on any exception, and writing swallows exceptions, so
' callers never see I/O errors.
#Region " Imports "

Imports System
Imports System.IO
Imports System.IO.Ports
Imports System.Xml.XPath
Imports System.Data.OleDb
Imports System.ComponentModel
Imports Microsoft.VisualBasic

#End Region

Public Class clsINI
    ' clsINI Class
    '-------------

    ' Visual Basic code to read and write in INI files
    '--------------------------------------

    ' Piccola funzione per estrarre da una linea contenente il nome della Sezione([SEZIONE])
    ' il nome della sezione.
    Private Shared Function getSezione(ByVal s As String) As String

        Dim i, j As Integer

        i = s.IndexOf("[")
        j = s.IndexOf("]")

        ' Only called on lines starting with '[', so i is 0; for '[LANG]' j is 5 and Substring(1,
        ' 4) gives 'LANG'. A header without ']' makes the length negative and throws, which the
        ' callers' Try blocks catch.
        Return s.Substring(i + 1, j - i - 1)
    End Function

    ' Récupère tous les clés d'une sesion dans un INI
    ' -----------------------------------------------
    Public Shared Function INIRead(ByVal INIPath As String, ByVal SectionName As String) As String()
        ' Starts as an empty array and grows by one per key found, so a missing or empty section
        ' yields zero elements.
        Dim Clés(-1) As String
        Dim I, J, K As Integer, Key, LaSection, La_Clé As String, Astr_File_Ini() As String, Flg As Boolean
        Try
            Astr_File_Ini = File.ReadAllLines(INIPath) : Flg = False
            For I = 0 To Astr_File_Ini.Length - 1
                Key = Astr_File_Ini(I).Trim
                J = Key.IndexOf(";")
                ' Everything after the first ';' is dropped, so a value containing ';' is cut
                ' short there.
                If J <> -1 Then Key = Key.Substring(0, J)
                If Key.StartsWith("[") Then
                    LaSection = getSezione(Key)
                    If LaSection = SectionName Then Flg = True : Exit For
                End If
            Next
            For K = I + 1 To Astr_File_Ini.Length - 1
                If Flg Then
                    Key = Astr_File_Ini(K).Trim
                    J = Key.IndexOf(";")
                    If J <> -1 Then Key = Key.Substring(0, J)
                    ' The next section header ends this section.
                    If Key.StartsWith("[") Then Return Clés
                    J = Key.IndexOf("=")
                    If J <> -1 Then
                        La_Clé = getKey(Key)
                        ReDim Preserve Clés(Clés.Length) : Clés(Clés.Length - 1) = La_Clé
                    End If
                End If
            Next
            Return Clés
        Catch ex As Exception
            ' On a read error, or a header without ']', the keys gathered up to that point are
            ' returned.
            Return Clés
        End Try
    End Function

    ' Piccola funzione per estrarre da una linea di INI il valore della chiave
    Private Shared Function getValue(ByVal s As String) As String

        Dim i As Integer
        i = s.IndexOf("=")

        ' Everything after the first '=' is the value, so 'NAME = Pump 1' gives 'Pump 1' and any
        ' further '=' signs stay in the value.
        Return s.Substring(i + 1).Trim()

    End Function

    ' Récupère une variable dans un INI
    ' ---------------------------------
    Public Shared Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal DefaultValue As String) As String
        Dim I, J As Integer, Key, LaSection, Clé As String, Astr_File_Ini() As String, Flg As Boolean
        Try
            Astr_File_Ini = File.ReadAllLines(INIPath) : Flg = False
            For I = 0 To Astr_File_Ini.Length - 1
                Key = Astr_File_Ini(I).Trim
                J = Key.IndexOf(";")
                If J <> -1 Then Key = Key.Substring(0, J)
                If Key.StartsWith("[") Then
                    LaSection = getSezione(Key)
                    ' Flg is recomputed at every header, so every block with this section name is
                    ' searched and the first matching key in file order wins.
                    Flg = (LaSection = SectionName) : Continue For
                End If
                If Flg Then
                    J = Key.IndexOf("=")
                    If J <> -1 Then
                        Clé = getKey(Key)
                        If Clé = KeyName Then Return getValue(Key)
                    End If
                End If
            Next
            ' A missing file, section or key all fall back to DefaultValue.
            Return DefaultValue
        Catch ex As Exception
            Return DefaultValue
        End Try
    End Function

    ' Enregistre une variable dans un INI
    ' -----------------------------------
    Public Shared Sub INIWrite(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal TheValue As String)
        Dim I, J As Integer, Astr_File_Ini() As String, F As Boolean, Key, newSection, newKey As String
        Try
            ' A missing file is created holding just this one section and key.
            If IO.File.Exists(INIPath) = False Then
                ReDim Astr_File_Ini(1)
                Astr_File_Ini(0) = "[" & SectionName & "]" : Astr_File_Ini(1) = KeyName & "=" & TheValue
                File.WriteAllLines(INIPath, Astr_File_Ini) : Exit Sub
            End If
            Astr_File_Ini = File.ReadAllLines(INIPath) : F = False
            ' On récupère les Sections de Niveau 1 (les noms de sections sans espace)
            For I = 0 To Astr_File_Ini.Length - 1
                Key = Astr_File_Ini(I).Trim
                J = Key.IndexOf(";")
                If J <> -1 Then Key = Key.Substring(0, J)
                If Key.StartsWith("[") Then
                    newSection = getSezione(Key)
                    If newSection = SectionName Then F = True : Exit For
                End If
            Next
            ' Only the first header with this name is edited.
            If F Then
                For J = I + 1 To Astr_File_Ini.Length - 1
                    Key = Astr_File_Ini(J).Trim
                    I = Key.IndexOf(";")
                    If I <> -1 Then Key = Key.Substring(0, I)
                    If Key.StartsWith("[") Then
                        ' Reaching the next header without finding the key inserts the new line
                        ' just before it: the array grows by one and lines from J onward shift
                        ' down. For '[A]', 'x=1', '[B]', writing y=2 into A gives '[A]', 'x=1',
                        ' 'y=2', '[B]'.
                        ReDim Preserve Astr_File_Ini(Astr_File_Ini.Length)
                        For I = Astr_File_Ini.Length - 1 To J + 1 Step -1
                            Astr_File_Ini(I) = Astr_File_Ini(I - 1)
                        Next
                        newKey = KeyName & "=" & TheValue
                        Astr_File_Ini(J) = newKey
                        File.WriteAllLines(INIPath, Astr_File_Ini) : Exit Sub
                    End If
                    I = Key.IndexOf("=")
                    If I <> -1 Then
                        Dim Key1 As String = getKey(Key)
                        If Key1 = KeyName Then
                            newKey = KeyName & "=" & TheValue
                            ' The whole line is replaced, so any trailing ';' comment on it is
                            ' lost.
                            Astr_File_Ini(J) = newKey
                            File.WriteAllLines(INIPath, Astr_File_Ini) : Exit Sub
                        End If
                    End If
                Next
            End If
            ' Reached when the section is the last one and lacks the key, or when no such section
            ' exists; the key line, or header plus key line, goes at the end of the file.
            If F Then
                ReDim Preserve Astr_File_Ini(Astr_File_Ini.Length)
                Astr_File_Ini(Astr_File_Ini.Length - 1) = KeyName & "=" & TheValue
            Else
                ReDim Preserve Astr_File_Ini(Astr_File_Ini.Length + 1)
                Astr_File_Ini(Astr_File_Ini.Length - 2) = "[" & SectionName & "]"
                Astr_File_Ini(Astr_File_Ini.Length - 1) = KeyName & "=" & TheValue
            End If
            File.WriteAllLines(INIPath, Astr_File_Ini)
        Catch ex As Exception
        End Try
    End Sub

    ' Piccola funzione per estrarre dalla linea contenente il nome della
    ' chiave la stringa identificante il nome.
    Private Shared Function getKey(ByVal s As String) As String

        Dim i As Integer
        i = s.IndexOf("=")

        ' Callers check for '=' first; the key is the trimmed text before it.
        Return s.Substring(0, i).Trim()

    End Function

    ''' <summary>
    ''' Italian-named wrappers that forward unchanged to INIWrite and to both INIRead overloads.
    ''' </summary>
    Public Shared Sub INI_SCRIVI(ByVal pstrFile As String, ByVal pstrSezione As String, ByVal pstrChiave As String, ByVal pstrValore As String)
        INIWrite(pstrFile, pstrSezione, pstrChiave, pstrValore)
    End Sub

    Public Shared Function INI_LEGGI(ByVal pstrFile As String, ByVal pstrSezione As String, ByVal pstrChiave As String, ByVal pstrDefault As String) As String
        Return INIRead(pstrFile, pstrSezione, pstrChiave, pstrDefault)
    End Function

    Public Shared Function INI_LEGGI(ByVal pstrFile As String, ByVal pstrSezione As String) As String()
        Return INIRead(pstrFile, pstrSezione)
    End Function
End Class
