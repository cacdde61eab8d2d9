Imports System.IO

''' <summary>
''' A field read from KEY=VALUE text lines: name, measure name, type, default and up to 25 choices,
''' ITEM0 to ITEM24. A choice's display text is in combo and its output value is in combo_out at the
''' same index.
''' </summary>
Public Class CampoTipo

    Inherits Campo
    ''' <summary>
    ''' Set only from a NOMEMEASURE line. The last such line in the input wins, and the value stays
    ''' "" when none appears.
    ''' </summary>
    Public nomemeasure As String
    ''' <summary>
    ''' Set from a TIPO line and reset to "" at each parse, so a reload without a TIPO line clears
    ''' an earlier value.
    ''' </summary>
    Public tipo As String
    ''' <summary>
    ''' Declared as String but assigned the number 0 at every parse. A DEFAULT line replaces it with
    ''' the raw text after the first "=", with no conversion or range check.
    ''' </summary>
    Public default_val As String
    ''' <summary>
    ''' Holds the display texts. After parsing, its length equals that of combo_out, because every
    ''' item step resizes both to ndim + 1 together. It is Nothing only after the parameterless
    ''' constructor.
    ''' </summary>
    Public combo() As elemento_campo
    ''' <summary>
    ''' Output value for the choice at the same index in combo. For example, after ITEM0=x=Off=0,
    ''' combo_out(0) is "0".
    ''' </summary>
    Public combo_out() As String
    ''' <summary>
    ''' Neither parsing routine reads this field or the two below it from the input, so they hold
    ''' only what a caller stores.
    ''' </summary>
    Public minval As String
    Public maxval As String
    Public multiplier As String


    ''' <summary>
    ''' Builds a field with no choice arrays. Code that indexes combo or combo_out must expect
    ''' Nothing here, whereas after parsing both arrays always hold at least one slot.
    ''' </summary>
    Public Sub New()
        ' nome and val are inherited from Campo.
        nome = ""
        val = Nothing
        tipo = ""
        nomemeasure = ""
        ' default_val is a String, so this stores "0".
        default_val = 0
        combo = Nothing
        combo_out = Nothing
        minval = ""
        maxval = ""
        multiplier = ""
    End Sub

    ''' <summary>
    ''' Reads from the reader's current position to the end of the stream. The first line must have
    ''' the form key=name, and the part after "=" becomes nome. A line without "=" throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public Sub New(ByVal lettore As StreamReader)
        Dim riga As String
        ' campo(0) is the key and campo(1) the value. Item lines also use campo(2) and campo(3).
        Dim campo() As String
        Dim ndim As Integer
        ' minval, maxval and multiplier are not set here and stay Nothing, unlike in the
        ' parameterless constructor.
        val = Nothing
        tipo = ""
        nomemeasure = ""
        ' As in the parameterless constructor, this stores the string "0" until a DEFAULT line
        ' replaces it.
        default_val = 0
        ' ReadLine returns Nothing at the end of the stream, so an empty or exhausted reader makes
        ' the Split call below throw NullReferenceException.
        riga = lettore.ReadLine
        campo = riga.Split("=")
        ' Split breaks the line at every "=", so only the second part becomes nome. For example,
        ' "FIELD=Modo=x" gives nome "Modo" and the third part is discarded.
        nome = campo(1)
        ' Presized arrays: Modo gets 25 slots, Analog_func 4, Direction 2 and any other name 1.
        ' These empty slots remain only when no ITEM line follows.
        Select Case campo(1)
            Case "Modo"
                ReDim combo(24)
                ReDim combo_out(24)
            Case "Analog_func"
                ReDim combo(3)
                ReDim combo_out(3)
            Case "Direction"
                ReDim combo(1)
                ReDim combo_out(1)
            ' One slot in each array, and combo_out(0) stays Nothing unless an item line
            ' overwrites it.
            Case Else
                ReDim combo(0)
                ReDim combo_out(0)
        End Select
        ' ndim is the index of the last choice filled. -1 means none yet.
        ndim = -1
        ' Keys may repeat. A later NOMEMEASURE, TIPO or DEFAULT line overwrites the earlier value,
        ' while each item line adds one more choice.
        Do While Not lettore.EndOfStream
            riga = lettore.ReadLine
            ' A blank line gives a single empty key and is skipped. A NOMEMEASURE, TIPO or DEFAULT
            ' line with no "=" throws IndexOutOfRangeException on campo(1).
            campo = riga.Split("=")
            ' Only the text before the first "=" is matched. Unknown keys, including ITEM25 and
            ' above, are skipped.
            Select Case campo(0)
                Case "NOMEMEASURE"
                    Me.nomemeasure = campo(1)
                Case "TIPO"
                    Me.tipo = campo(1)
                Case "DEFAULT"
                    ' Only the text between the first and second "=" is kept.
                    Me.default_val = campo(1)
                ' ITEM0 restarts the list at index 0 and shrinks both arrays to one slot. A
                ' repeated ITEM0 therefore drops every choice read before it.
                Case "ITEM0"
                    ' Resetting ndim before the increment makes this case always write slot 0. For
                    ' example, with three choices already read, ReDim Preserve combo(0) keeps only
                    ' the first slot and then overwrites it.
                    ndim = -1
                    ' An item line has the form ITEMn=x=display=output. Fewer than four parts
                    ' throws IndexOutOfRangeException.
                    If Not campo.Length = Nothing Then
                        ' campo.Length is compared with Nothing, which for an Integer is 0. Split
                        ' returns at least one element, so this branch runs for every item line
                        ' and only the indexing below can fail.
                        ndim = ndim + 1
                        ' Both arrays grow by one slot per item. The order of the lines in the
                        ' file decides the index, not the number in the key.
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        ' elemento_campo is a structure, so this sets the array slot itself.
                        combo(ndim).nome = campo(2)
                        ' Only the fourth part is stored, so text after a fourth "=" is dropped.
                        ' For example, ITEM2=x=Gain=a=b stores "a".
                        combo_out(ndim) = campo(3)
                    End If
                ' ITEM1 to ITEM24 append after the last choice. Without an earlier ITEM0 the first
                ' one still lands at index 0, because ndim starts at -1.
                Case "ITEM1"
                    If Not campo.Length = Nothing Then
                        ' With ITEM0=x=Off=0 followed by ITEM1=x=On=1, ndim goes from 0 to 1. Both
                        ' arrays grow to two slots, combo(1).nome becomes "On" and combo_out(1)
                        ' becomes "1".
                        ndim = ndim + 1
                        ' ReDim Preserve shrinks as well as grows. For Modo, the 25 presized slots
                        ' drop to one on the first item line, so the final length is the number of
                        ' item lines read since the last ITEM0, counting that ITEM0.
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM2"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM3"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM4"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM5"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM6"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM7"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM8"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM9"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                ' Keys are compared as whole strings, so ITEM10 has its own case and is never
                ' matched by the ITEM1 case.
                Case "ITEM10"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM11"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM12"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM13"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM14"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM15"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM16"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM17"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM18"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM19"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM20"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM21"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM22"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM23"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                ' ITEM24 is the highest key admitted. Because each line appends, repeated keys can
                ' still grow the arrays past 25 slots; for example, two ITEM5 lines add two
                ' choices.
                Case "ITEM24"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
            End Select
        Loop
    End Sub

    ''' <summary>
    ''' Same parsing as the StreamReader constructor, and any format change has to be made in both.
    ''' Reloading replaces nome, tipo, nomemeasure, default_val and the choice arrays. minval,
    ''' maxval and multiplier keep their earlier values.
    ''' </summary>
    Public Overloads Sub inizializza(ByVal lettore As StreamReader)
        ' The locals are new on each call, so ndim restarts at -1 and nothing from an earlier
        ' parse is counted.
        Dim riga As String
        Dim campo() As String
        Dim ndim As Integer
        ' val is cleared on every reload, so a value set before this call is lost.
        val = Nothing
        tipo = ""
        nomemeasure = ""
        default_val = 0
        ' The caller positions the reader. This method neither seeks nor closes it, and leaves it
        ' at the end of the stream after the loop.
        riga = lettore.ReadLine
        campo = riga.Split("=")
        nome = campo(1)
        ' ReDim without Preserve replaces the arrays, so choices from an earlier parse never
        ' survive a reload, even when no ITEM0 line follows.
        Select Case campo(1)
            Case "Modo"
                ReDim combo(24)
                ReDim combo_out(24)
            Case "Analog_func"
                ReDim combo(3)
                ReDim combo_out(3)
            Case "Direction"
                ReDim combo(1)
                ReDim combo_out(1)
            Case Else
                ReDim combo(0)
                ReDim combo_out(0)
        End Select
        ndim = -1
        ' Same loop as in the constructor. A later duplicate key overwrites, and unknown keys,
        ' blank lines and ITEM25 or above are ignored.
        Do While Not lettore.EndOfStream
            riga = lettore.ReadLine
            campo = riga.Split("=")
            ' The key must match exactly with no trimming, so " TIPO=x" or "tipo=x" is skipped.
            Select Case campo(0)
                Case "NOMEMEASURE"
                    Me.nomemeasure = campo(1)
                Case "TIPO"
                    Me.tipo = campo(1)
                Case "DEFAULT"
                    ' Receives the raw text after the first "=", for example "5" from DEFAULT=5,
                    ' and replaces the "0" stored above.
                    Me.default_val = campo(1)
                ' As in the constructor, ITEM0 restarts the list at index 0 and drops earlier
                ' choices.
                Case "ITEM0"
                    ' Example: ITEM0=x=A=1, then ITEM1=x=B=2, then ITEM0=x=C=3 ends with a single
                    ' choice, "C" mapped to "3".
                    ndim = -1
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                ' Appends after the last choice; the line order, not the key number, sets the
                ' index.
                Case "ITEM1"
                    ' campo(2) is read before campo(3). A line with exactly three parts therefore
                    ' stores its display text in a new slot and then throws, leaving the fields
                    ' partly updated after a reload.
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM2"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM3"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM4"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM5"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM6"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM7"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM8"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM9"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                ' Each case from ITEM1 to ITEM24 runs these same steps. A change to the item
                ' format must be applied to every case, here and in the constructor.
                Case "ITEM10"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM11"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM12"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM13"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM14"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM15"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM16"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM17"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM18"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM19"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM20"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM21"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM22"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                Case "ITEM23"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
                ' When the loop ends and at least one item line was read, ndim + 1 equals the
                ' length of both arrays.
                Case "ITEM24"
                    If Not campo.Length = Nothing Then
                        ndim = ndim + 1
                        ReDim Preserve combo(ndim)
                        ReDim Preserve combo_out(ndim)
                        combo(ndim).nome = campo(2)
                        combo_out(ndim) = campo(3)
                    End If
            End Select
        Loop
    End Sub

    ''' <summary>
    ''' Shadows hides Campo.reset. A call through a Campo reference runs the base method, which here
    ''' does the same thing.
    ''' </summary>
    Public Shadows Sub reset()
        ' Only the base reset runs. Nothing here clears tipo, nomemeasure, default_val or the
        ' choice arrays, which change only through a new parse or a direct assignment.
        MyBase.reset()
    End Sub
End Class
