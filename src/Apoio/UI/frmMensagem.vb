Namespace Global.Apoio.UI

    ''' <summary>
    ''' Aviso que se fecha sozinho pMilissegundos depois de aparecer.
    ''' </summary>
    Public Class frmMensagem

        ''' <summary>
        ''' The timer interval is the whole time the message stays up.
        ''' </summary>
        Public Sub New(ByVal pMilissegundos As Integer, ByVal pMensagem As String)
            InitializeComponent()
            labelMensagem.Text = pMensagem
            tmrFechar.Interval = pMilissegundos
        End Sub

        Private Sub frmMensagem_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
            ' Starting on Shown rather than in New counts the time from when the form appears.
            tmrFechar.Start()
        End Sub

        Private Sub tmrFechar_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrFechar.Tick
            ' Stopping first keeps a further tick from calling Close again.
            tmrFechar.Stop()
            Me.Close()
        End Sub

    End Class

End Namespace
