''' <summary>
''' Structure holding a name; initialize sets it to the empty string.
''' </summary>
Public Structure elemento_campo
    Public nome As String
    Sub initialize()
        nome = ""
    End Sub
End Structure
