Imports System.IO
Imports System.Reflection
Imports Modulos

''' <summary>A escolha da empresa (frmSelecionarRegional) e um relatório mostrado por Apoio.UI.frmRelatorio.</summary>
<Collection("MelreLia")>
Public Class EmpresaTestes

    ''' <summary>
    ''' Shared fixture of the "MelreLia" collection, which xUnit passes to the constructor. xUnit
    ''' runs the classes of one collection one after another, and these tests need that because they
    ''' change classPrincipal's shared fields and the schema's tables.
    ''' </summary>
    Private ReadOnly amb As Ambiente

    Public Sub New(amb As Ambiente)
        Me.amb = amb
    End Sub

    ''' <summary>
    ''' Runs sql through classMySQL.Consultar and fails the test unless it reports success, then
    ''' returns the first column of the current row. The query must yield at least one row, as
    ''' SELECT DATABASE() does.
    ''' </summary>
    Private Shared Function Valor(sql As String) As Object
        Dim rs As New ADODB.Recordset
        Assert.True(classMySQL.Consultar(sql, rs, True, True))
        Return rs.Fields(0).Value
    End Function

    <Fact>
    Public Sub SelecionarRegionalUsaAEmpresaECarregaSeusDados()
        Dim tela As New Tela
        ' When frmSelecionarRegional opens, the fixture's EscolherEmpresa makes the choice, so the
        ' ShowDialog below returns without a user.
        tela.AoAbrir("frmSelecionarRegional", AddressOf amb.EscolherEmpresa)
        tela.Executar(Sub()
                          classPrincipal.usuario.id = 0
                          classPrincipal.usuario.login = "admin"
                          Tela.Padrao("frmSelecionarRegional").ShowDialog()
                          ' Checked inside Executar, right after the dialog, to prove that the
                          ' open connection itself moved to the test schema, not just the name
                          ' kept in classPrincipal.
                          Assert.Equal(amb.Esquema, Valor("SELECT DATABASE()"))
                      End Sub)
        Assert.Empty(tela.Mensagens)
        Assert.Equal(amb.Esquema, classPrincipal.mySqlDataBase)
        Assert.Equal("EMPRESA DOS TESTES", classPrincipal.strRazaoSocial)
        Assert.Equal(1, classPrincipal.intIdEmpresa)
        ' Each of the eight base names goes through amb.Banco and is compared in order with the
        ' matching field, so both lists must keep the same order.
        Assert.Equal({"fatwin", "medicao", "almox", "veiculos", "vida", "arquivamento", "contab", "imob"}.Select(AddressOf amb.Banco),
                     {classPrincipal.strBD_FatWin, classPrincipal.strBD_Medicao, classPrincipal.strBD_Almox, classPrincipal.strBD_Veiculos,
                      classPrincipal.strBD_Vida, classPrincipal.strBD_ArquivamentoEletronico, classPrincipal.strBD_Contab, classPrincipal.strBD_Imob})
    End Sub

    <Fact>
    Public Sub ImprimirVistoriaMostraORelatorioOuAvisaQueOArquivoFalta()
        ' Deletes run child-first (os, uc, consumidor), and the inserts chain os 2024000123 to uc
        ' 8 and uc 8 to consumidor 7, the rows the report reads.
        Ambiente.Sql("DELETE FROM `os`; DELETE FROM `uc`; DELETE FROM `consumidor`;" &
                     "INSERT INTO `consumidor` (`id`, `nome`) VALUES (7, 'JOANA DA SILVA');" &
                     "INSERT INTO `uc` (`id`, `id_consumidor`, `endereco`, `numero`, `bairro`, `cidade`) VALUES (8, 7, 'RUA DAS FLORES', '123', 'CENTRO', 'CIDADE DOS TESTES');" &
                     "INSERT INTO `os` (`id`, `id_uc`, `solicitante`) VALUES (2024000123, 8, 'JOSE SOLICITANTE')", amb.Esquema)
        ' Reached by reflection and invoked with Nothing as the target, so ImprimirVistoria must
        ' be a Shared method taking the OS number and the owner form.
        Dim imprimir = GetType(frmLogin).Assembly.GetType("MelreLia.modPrincipal").GetMethod("ImprimirVistoria")
        Dim rpt = Path.Combine(Ambiente.PastaPrograma(), "rel", "RelVistoriaReligacao.rpt")
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          classPrincipal.strNomeEmpresa = amb.Empresa
                          Dim dono As New Form
                          dono.Show()
                          ' The first call, with the .rpt in place, opens the report, which
                          ' becomes the single entry in Dialogos.
                          imprimir.Invoke(Nothing, {"2024000123", dono})
                          ' Moving the file aside sends the second call into the missing-file
                          ' branch. The Finally restores it even if the call throws, so later
                          ' tests still find the report.
                          File.Move(rpt, rpt & ".fora")
                          Try
                              imprimir.Invoke(Nothing, {"2024000123", dono})
                          Finally
                              File.Move(rpt & ".fora", rpt)
                          End Try
                      End Sub)
        Dim relatorio = Assert.Single(tela.Dialogos)
        ' The report text must hold its file name, the parameter names with their values, the
        ' upper-cased company name and the seeded OS, UC and consumer fields.
        For Each esperado In {"RelVistoriaReligacao.rpt", "pAtendente", UCase(amb.Empresa), "pFone", "(11) 2222-3333", "pCidade",
                              "CIDADE DOS TESTES", "2024000123", "JOSE SOLICITANTE", "RUA DAS FLORES", "JOANA DA SILVA",
                              "FORMULÁRIO DE VISTORIA DA UNIDADE CONSUMIDORA"}
            Assert.Contains(esperado, relatorio)
        Next
        Assert.Equal({"Não foi possível localizar o arquivo `RelVistoriaReligacao.rpt`!"}, tela.Mensagens)
    End Sub

End Class
