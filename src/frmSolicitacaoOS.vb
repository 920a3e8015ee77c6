Imports Modulos
Imports Relatorio.UI

''' <summary>
''' Base das telas de solicitação de serviço que o atendimento comercial abre no protocolo para uma unidade consumidora
''' (frmSolicitacaoOSMedidor e as telas dela, frmOrdemServicoAlterarDataVencto). Como as telas de atendimento, registra
''' "I" ao abrir e "F" ao sair em `atendimento_comercial`, e só Salvar, Cancelar ou Esc encerram o atendimento; dá às
''' telas o histórico da OS aberta, a gravação dos contatos do consumidor alterados e a impressão do protocolo.
''' </summary>
Public Class frmSolicitacaoOS
    Inherits System.Windows.Forms.Form

    Protected protocolo As String = ""
    Protected subProtocolo As Integer = 0
    Protected codigoClassificacaoComercial As String = ""
    Protected descricaoClassificacaoComercial As String = ""
    Protected id_uc As Double = 0
    Protected id_consumidor As Double = 0
    Protected ti As String = ""
    Protected salvo As Boolean = False
    Protected cpfCnpjConsumidor As String = ""
    Protected cpfCnpjUc As String = ""

    '// o consumidor, as caixas dos contatos dele (e-mail, telefone, celular, fax) e os contatos como foram lidos
    Private consumidorContatos As String = ""
    Private caixasContato() As Control
    Private contatosLidos() As String

    Protected Sub New(ByVal pProtocolo As String, ByVal pCodigoClassificacaoComercial As String, ByVal pCodigoConsumidor As Double, ByVal pCodigoUC As Double, ByVal pTI As String)
        protocolo = pProtocolo
        codigoClassificacaoComercial = pCodigoClassificacaoComercial
        id_consumidor = pCodigoConsumidor
        id_uc = pCodigoUC
        ti = pTI

        'Inserir registro na tabela de controle do protocolo
        classPrincipal.InserirRegistro(protocolo, codigoClassificacaoComercial, "I")
    End Sub

    Private Sub frmSolicitacaoOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        descricaoClassificacaoComercial = DescricaoServico(codigoClassificacaoComercial)
        Me.Text = codigoClassificacaoComercial & " - " & descricaoClassificacaoComercial
    End Sub

    '// descrição do serviço em classificacao_comercial (vazia quando não há)
    Protected Function DescricaoServico(ByVal pCodigo As String) As String
        Dim strSQL As String = "SELECT `descricao` FROM `classificacao_comercial` WHERE `id` = ?"
        Dim retorno As String = ""
        Try
            Dim rs As ADODB.Recordset = classMySQL.ExecutarComParametros(strSQL, pCodigo)
            If Not rs.EOF Then retorno = rs.Fields(0).Value.ToString
            rs.Close()
        Catch ex As Exception
            classMySQL.TratarErro(Me.Name, strSQL, ex, True, True)
        End Try
        Return retorno
    End Function

    '// avisa os campos obrigatórios não preenchidos; True quando estão todos
    Protected Function CamposPreenchidos(ByVal ParamArray pCampos() As Control) As Boolean
        Dim msg As String = classPrincipal.TestarCampos(pCampos)
        If msg.Length > 0 Then MsgBox(msg, MsgBoxStyle.Exclamation, "Informação requerida")
        Return msg.Length = 0
    End Function

    '// linha do histórico da OS aberta: "{protocolo-sub} código-descrição: " e o texto
    Protected Sub GravarHistorico(ByVal pTexto As String)
        classPrincipal.GravarHistoricoOs("{" & protocolo & "-" & subProtocolo & "} " & codigoClassificacaoComercial & "-" & descricaoClassificacaoComercial & ": " & pTexto, id_uc, id_consumidor, 0, protocolo, subProtocolo)
    End Sub

#Region "Contatos"
    ''' <summary>
    ''' Mostra nas caixas pCaixas (e-mail, telefone, celular, fax) os contatos do consumidor lidos em rs, dos telefones só
    ''' os dígitos, como AtualizarContatos compara.
    ''' </summary>
    Protected Sub MostrarContatos(ByVal rs As ADODB.Recordset, ByVal ParamArray pCaixas() As Control)
        consumidorContatos = rs.Fields("id_consumidor").Value.ToString
        caixasContato = pCaixas
        contatosLidos = New String() {Trim(rs.Fields("email").Value.ToString), classPrincipal.GetNumericFromString(rs.Fields("telefone").Value.ToString),
                                      classPrincipal.GetNumericFromString(rs.Fields("celular").Value.ToString), classPrincipal.GetNumericFromString(rs.Fields("fax").Value.ToString)}
        For i As Integer = 0 To 3
            caixasContato(i).Text = contatosLidos(i)
        Next
    End Sub

    '// o contato i da tela como se compara: o e-mail sem os espaços das pontas, os telefones só os dígitos
    Private Function Contato(ByVal i As Integer) As String
        If i = 0 Then Return Trim(caixasContato(0).Text)
        Return classPrincipal.GetNumericFromString(caixasContato(i).Text)
    End Function

    ''' <summary>
    ''' Grava no consumidor os contatos alterados na tela.
    ''' </summary>
    Protected Sub AtualizarContatos()
        Dim strSQL As String = "UPDATE `consumidor` SET `email` = ?, `telefone` = ?, `celular` = ?, `fax` = ? WHERE `id` = ?"

        If consumidorContatos = "" OrElse Enumerable.Range(0, 4).All(Function(i) Contato(i) = contatosLidos(i)) Then Exit Sub

        Try
            classMySQL.ExecutarComParametros(strSQL, Contato(0), caixasContato(1).Text, caixasContato(2).Text, caixasContato(3).Text, consumidorContatos)
            classPrincipal.GravarHistoricoOs("AS INFORMAÇÕES PARA CONTATO DO CONSUMIDOR FORAM ALTERADAS EM " & Format(classPrincipal.GetDataHoraMySQL(), "dd/MM/yyyy") & " ÀS " & Format(classPrincipal.GetDataHoraMySQL(), "HH:mm:ss") & ".", id_uc, id_consumidor, 0, protocolo, subProtocolo)
        Catch ex As Exception
            classMySQL.TratarErro(Me.Name, strSQL, ex, False, True)
            MsgBox("Ocorreu um erro ao realizar a alteração cadastral do consumidor " & consumidorContatos & "!", MsgBoxStyle.Exclamation)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Imprime o protocolo de atendimento, se habilitado, com o solicitante, o documento do consumidor e pTexto; devolve
    ''' se imprimiu.
    ''' </summary>
    Protected Function ImprimirProtocolo(ByVal pSolicitante As String, ByVal pTexto As String) As Boolean
        Dim exibirAguarde As Apoio.UI.frmAguarde

        If classPrincipal.GetConfig("atendimento.ImprimeProtocolo", Nothing, "", "") <> "S" Then Return False

        exibirAguarde = New Apoio.UI.frmAguarde("Aguarde! Imprimindo protocolo de atendimento...")
        exibirAguarde.Show(Me)
        modImpressao.AtendimentoProtocolo(Me, protocolo, subProtocolo, Me.Text, "", True, pSolicitante, cpfCnpjConsumidor, pTexto)
        exibirAguarde.Close()
        Return True
    End Function

#Region "Cancelar"
    ''' <summary>
    ''' Encerra o atendimento sem OS (o "F" do "I" aberto com a tela); depois de salvar, só fecha.
    ''' </summary>
    Protected Sub Cancelar()
        If Not salvo Then classPrincipal.InserirRegistro(protocolo, codigoClassificacaoComercial, "F")
        salvo = True
        Close()
    End Sub

    Private Sub frmSolicitacaoOS_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not salvo Then
            MsgBox("Clique em Salvar ou Cancelar para encerar esse atendimento corretamente.", MsgBoxStyle.Exclamation, "Atenção")
            e.Cancel = True
        End If
    End Sub

    Private Sub frmSolicitacaoOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Private Sub frmSolicitacaoOS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control Then Exit Sub
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            Cancelar()
        End If
    End Sub
#End Region

End Class
