''' <summary>
''' Pairs a size label with a quantity; they start as an empty string and zero, and both properties
''' read and write without checks.
''' </summary>
Public Class tamanhos_desenho

    Dim _Tamanho As String = String.Empty
    Dim _Qtd As Integer = 0

    Property Tamanho As String
        Get
            Return _Tamanho
        End Get
        Set(ByVal Value As String)
            _Tamanho = Value
        End Set
    End Property

    Property Qtd As Integer
        Get
            Return _Qtd
        End Get
        Set(ByVal Value As Integer)
            _Qtd = Value
        End Set
    End Property

End Class
