''' <summary>
''' Plain data holder for one machine: a code, a name and a number, each kept in a backing field
''' that starts empty or zero. GetMaquinas builds a list of these objects and returns it ordered by
''' name.
''' </summary>
Public Class Class_SolretorMaquina

    Dim strCodMaquina As String = String.Empty
    Dim strNomeMaquina As String = String.Empty
    Dim intNumeroMaquina As Integer

    Property codMaquina As String
        Get
            Return strCodMaquina
        End Get
        Set(ByVal Value As String)
            strCodMaquina = Value
        End Set
    End Property

    Property nomeMaquina As String
        Get
            Return strNomeMaquina

        End Get
        Set(ByVal Value As String)
            strNomeMaquina = Value
        End Set
    End Property

    Property numeroMaquina As Integer
        Get
            Return intNumeroMaquina
        End Get
        Set(ByVal Value As Integer)
            intNumeroMaquina = Value
        End Set
    End Property

    Function GetMaquinas() As List(Of Class_SolretorMaquina)

        Dim lstMaquinas As New List(Of Class_SolretorMaquina)

        ' Ordering comes from String.CompareTo on nomeMaquina, which is culture-sensitive and
        ' places the names alphabetically in ascending order.
        lstMaquinas.Sort(Function(x, y) x.nomeMaquina.CompareTo(y.nomeMaquina))

        Return lstMaquinas
    End Function

End Class
