Namespace Global.Apoio.UI

    ''' <summary>
    ''' Janela "Aguarde" mostrada (Show) antes de um trabalho demorado e fechada (Close) ao fim.
    ''' </summary>
    Public Class frmAguarde

        Public Sub New()
            InitializeComponent()
        End Sub

        Public Sub New(ByVal mensagem As String)
            Me.New()
            labelMensagem.Text = mensagem
        End Sub

        ''' <summary>
        ''' Aparece sem tomar o foco da janela que a mostrou.
        ''' </summary>
        Protected Overrides ReadOnly Property ShowWithoutActivation() As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Quem mostra esta janela ocupa a thread da interface logo em seguida, então ela atende às
        ''' mensagens pendentes (e se pinta) assim que fica visível.
        ''' </summary>
        Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
            MyBase.SetVisibleCore(value)
            If value Then Application.DoEvents()
        End Sub

    End Class

End Namespace
