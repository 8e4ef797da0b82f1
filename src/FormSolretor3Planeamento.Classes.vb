' Holds two plain data types for the form: one pairs a size label with produced and missing
' counts, the other keeps start and end dates in private backing fields.
Partial Public Class FormSolretor3Planeamento
    Inherits Form

#Region "Propriedades e Controls Personalizados"
    'CLASSE DO TAMANHO
    Public Class tamanho_qtd
        ''' <summary>
        ''' New instances start with an empty size and zero counts.
        ''' </summary>
        Public Property tamanho As String = String.Empty
        Public Property qtdProd As Integer = 0
        Public Property qtdFalta As Integer = 0
    End Class
    Public Class setup
        ''' <summary>
        ''' Date is a value type, so inicio and fim read as Date.MinValue until they are set.
        ''' </summary>
        Private dtmInicio As Date
        Property inicio As Date
            Get
                Return Me.dtmInicio
            End Get
            Set(ByVal value As Date)
                Me.dtmInicio = value
            End Set
        End Property

        Private dtmFim As Date
        Property fim As Date
            Get
                Return Me.dtmFim
            End Get
            Set(ByVal value As Date)
                Me.dtmFim = value
            End Set
        End Property
    End Class

#End Region
End Class
