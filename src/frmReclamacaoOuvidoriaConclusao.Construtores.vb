Partial Public Class frmReclamacaoOuvidoriaConclusao
    Inherits System.Windows.Forms.Form

#Region "[  CONSTRUTORES  ]"

    ''' <summary>
    ''' Only stores the arguments. The state values decide which buttons Load enables, so they must
    ''' be passed before the form is shown.
    ''' </summary>
    Public Sub New(ByVal pintIdOuvidoria As Long, ByVal pstrEstado As String, ByVal pstrEstado_Setor As String)

        ' Chamada exigida pelo Windows Form Designer.
        InitializeComponent()

        ' Every call to Pesquisar loads this id, including the one the owner's refresh triggers
        ' after closing.
        ilngIdOuvidoria = pintIdOuvidoria
        istrEstado = pstrEstado
        istrEstadoSetor = pstrEstado_Setor

    End Sub

#End Region

#Region "[  EVENTOS  ]"

    ''' <summary>
    ''' Calls the owner's Pesquisar by name at run time, so the owner must expose a public method
    ''' with that name. Otherwise closing this form throws.
    ''' </summary>
    Private Sub frmReclamacaoOuvidoriaConclusao_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If Not Owner Is Nothing Then
            CallByName(Owner, "Pesquisar", CallType.Method)
            Me.Owner.BringToFront()
        End If
        ' Disposes the form after it closes, so a closed instance must not be shown again.
        Me.Dispose()
    End Sub

    Private Sub frmReclamacaoOuvidoriaConclusao_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Suppressing the key stops Escape from reaching the focused control. Going through
            ' tsbFechar keeps one closing path for the button and the key.
            e.SuppressKeyPress = True

            ' Fecha o formulário.
            tsbFechar.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Owner must be set before this runs, because the icon is read from it without a Nothing
    ''' check, unlike in FormClosed.
    ''' </summary>
    Private Sub frmReclamacaoOuvidoriaConclusao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' 1 - Carrega ícone do formulário principal.
        Me.Icon = Owner.Icon

        ' 2 - Preenche o zoom do conteudo.
        tsplBarraFerramentasTamanhoFonte.Text = CStr(richtbTextoEncerramento.Font.SizeInPoints)

        ' 3 - Se atendimento estiver na fase de encerramento e setor encerramento, então habilita botões.
        If istrEstado = "PE" Then
            ' In state "PE" the text is concluded or cancelled, not saved. So saving is off here
            ' and the editing toolbar keeps its designer state.
            tsbCancelar.Enabled = True
            tsbConcluir.Enabled = True
            tsbSalvarTextoEncerramento.Enabled = False
        Else
            tsbCancelar.Enabled = False
            tsbConcluir.Enabled = False
            tsbSalvarTextoEncerramento.Enabled = True
            ' Permite edição do texto se o estado novo não for aguardando encerramento.
            richtbTextoEncerramento.ReadOnly = False

            ' In any other state only free-text editing and saving remain. Letter templates and
            ' the outcome choice are locked.
            tspBarraFerramentas.Enabled = True
            pnlModeloConclusao.Enabled = False
            pnlConclusaoProcImprScri.Enabled = False
        End If

        ' 4 - Carrega dados.
        Pesquisar()

        ' 5 - Carrega os modelos de cartas.
        btnRecarregaModelosCartas.PerformClick()

    End Sub

#End Region

#Region "[  ATRIBUTOS  ]"

    ' Armazena o id do atendimento associado a tela.
    Private ilngIdOuvidoria As Long = 0

    ' Armazena o estado do atendimento.
    Private istrEstado As String = ""

    ' Armazena o estado do atendimento no Setor.
    Private istrEstadoSetor As String = ""

    ' Armazena o tamanho da fonte padrão do texto.
    Private isngTamanhoFonte As Single = 9.0

    ' Armazena a fonte selecionado no bloco de texto.
    Private isngFonte As Single = 0.0

#End Region

End Class
