''' <summary>
''' Holds a name, a value list and a private index; the Campo, inizializza and reset methods only
''' set the name to empty or the index to zero.
''' </summary>
Public Class Campo

    Public nome As String
    Public val As ArrayList
    Dim ind As Integer

    '----------CAMPO GENERICO--------------------------------
    Sub Campo()
        nome = ""
    End Sub
    Public Sub inizializza()
    End Sub

    '----------CAMPO COMPOSTO--------------------------------
    Sub Campo(ByVal lista As ArrayList)
        nome = ""
        ind = 0
    End Sub
    Public Sub inizializza(ByVal lista As ArrayList)
        ind = 0
    End Sub
    Public Overloads Sub reset()
        ind = 0
    End Sub


End Class
