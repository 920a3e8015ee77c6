Namespace Global.Apoio.UI

    ''' <summary>
    ''' Listas de colunas das pesquisas que as telas pedem a Apoio.UI. Elas estão uma vez só, em
    ''' MelreLia.modPesquisa; estas propriedades devolvem aquelas mesmas listas.
    ''' </summary>
    Public Module modPesquisa

        Public ReadOnly Property p6AnalisePerturbacao As String(,)
            Get
                Return Global.MelreLia.modPesquisa.p6AnalisePerturbacao
            End Get
        End Property

        Public ReadOnly Property p7AnalisePerturbacao As String()
            Get
                Return Global.MelreLia.modPesquisa.p7AnalisePerturbacao
            End Get
        End Property

        Public ReadOnly Property p8AnalisePerturbacao As String()
            Get
                Return Global.MelreLia.modPesquisa.p8AnalisePerturbacao
            End Get
        End Property

    End Module

End Namespace
