''' <summary>
''' Pairs any value with a description for combo boxes; ToString returns the description, so the
''' list shows text while the value stays attached.
''' </summary>
Public Class clsMeuItemData

    ' CLASSE PARA COLOCAR NO COMBO
    Public pobjValor As Object
    Public pstrDescricao As String


    Public Sub New(ByVal aobjNovoValor As Object, ByVal astrNovaDescricao As String)
        Me.pobjValor = aobjNovoValor
        Me.pstrDescricao = astrNovaDescricao
    End Sub

    Public Overrides Function ToString() As String
        Return Me.pstrDescricao
    End Function

End Class
