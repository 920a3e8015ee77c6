Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports Modulos

''' <summary>
''' 10.xx — informação ao consumidor: mostra o arquivo de instruções (HTML) que `classificacao_comercial`.`caminho_html`
''' indica para o serviço e registra no protocolo que a informação foi dada ("I" ao mostrar, "F" ao fechar, em
''' `atendimento_comercial`, como a informação 10.07). O texto do HTML vai numa caixa de texto simples: o WebBrowser do
''' Mono não desenha páginas.
''' </summary>
Public Class frmInformacao

    Private caminhoHtml As String = ""
    Private protocolo As String = ""
    Private codigoClassificacaoComercial As String = ""
    Private idConsumidor As Integer = 0
    Private nomeConsumidor As String = ""
    Private idUc As Integer = 0
    Private nomeUc As String = ""
    Private idReclamante As Integer = 0
    Private nomeReclamante As String = ""
    Private registrado As Boolean = False

    Public Sub New(ByVal pCaminhoHtml As String, ByVal pProtocolo As String, ByVal pCodigoClassificacaoComercial As String, _
                   ByVal pIdConsumidor As Integer, ByVal pNomeConsumidor As String, _
                   ByVal pIdUc As Integer, ByVal pNomeUc As String, _
                   ByVal pIdReclamante As Integer, ByVal pNomeReclamante As String)

        ' Chamada necessária pelo Windows Form Designer.
        InitializeComponent()

        caminhoHtml = pCaminhoHtml
        protocolo = pProtocolo
        codigoClassificacaoComercial = pCodigoClassificacaoComercial
        idConsumidor = pIdConsumidor
        nomeConsumidor = pNomeConsumidor
        idUc = pIdUc
        nomeUc = pNomeUc
        idReclamante = pIdReclamante
        nomeReclamante = pNomeReclamante
    End Sub

    Private Sub frmInformacao_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not File.Exists(caminhoHtml) Then
            MsgBox("O arquivo de instruções não existe no local especificado!", MsgBoxStyle.Exclamation)
            ' O resultado encerra o ShowDialog do chamador (um Close dentro do Load o deixaria sem janela).
            DialogResult = DialogResult.Cancel
            Exit Sub
        End If

        rtbInformacao.Text = TextoDoHtml(File.ReadAllText(caminhoHtml, System.Text.Encoding.Default))

        'Registra no protocolo a informação dada
        classPrincipal.InserirRegistro(protocolo, codigoClassificacaoComercial, "I", 0, idConsumidor, nomeConsumidor, idUc, nomeUc, idReclamante, nomeReclamante)
        registrado = True
    End Sub

    '// o texto da página: sem cabeçalho, scripts e estilos; quebra de linha onde o HTML quebra; entidades decodificadas
    Private Shared Function TextoDoHtml(ByVal pHtml As String) As String
        Dim texto As String = Regex.Replace(pHtml, "<(head|script|style)\b.*?</\1\s*>", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        texto = Regex.Replace(texto, "\s+", " ")
        texto = Regex.Replace(texto, "<(br|/li)\b[^>]*>", vbCrLf, RegexOptions.IgnoreCase)
        texto = Regex.Replace(texto, "</?(p|div|h[1-6]|ul|ol|table|tr)\b[^>]*>", vbCrLf & vbCrLf, RegexOptions.IgnoreCase)
        texto = WebUtility.HtmlDecode(Regex.Replace(texto, "<[^>]*>", ""))
        texto = Regex.Replace(texto, " *\r\n *", vbCrLf)
        Return Regex.Replace(texto, "(\r\n){3,}", vbCrLf & vbCrLf).Trim()
    End Function

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Close()
    End Sub

    Private Sub frmInformacao_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control Then Exit Sub
        If e.KeyCode = Keys.Escape Then Close()
    End Sub

    Private Sub frmInformacao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If registrado Then classPrincipal.InserirRegistro(protocolo, codigoClassificacaoComercial, "F")
        If Me.Owner IsNot Nothing Then Me.Owner.BringToFront()
    End Sub

End Class
