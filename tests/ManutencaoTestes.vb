Imports System.Reflection
Imports Modulos

''' <summary>
''' Os trabalhos da tela Testes do menu Manutenção (frmTestes, aberta como o menu a abre: New e Show com dono): a
''' junção de consumidores duplicados (frmConsumidorDePara, que ela abre com dono) e a tabela dos medidores das
''' unidades ("medidores vs uc"), sobre linhas dos testes.
''' </summary>
<Collection("MelreLia")>
Public Class ManutencaoTestes

    Private ReadOnly amb As Ambiente

    Public Sub New(amb As Ambiente)
        Me.amb = amb
    End Sub

    '// Digita o texto no campo e sai dele, como o usuário
    Private Shared Sub Digitar(frm As Form, campo As String, texto As String)
        Dim c As Control = Tela.Campo(frm, campo)
        c.Text = texto
        GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub ConsumidorDeParaPassaAsLinhasDoFatwinParaOConsumidorQueFica()
        Dim fatwin = amb.Integracao("fatwin")
        amb.Valor("DELETE FROM `consumidor` WHERE `id` IN (9911, 9912);" &
                  "INSERT INTO `consumidor` (`id`, `nome`, `consreg_fatwin`) VALUES (9911, 'PEDRO DUPLICADO', 7011), (9912, 'PEDRO DUPLICADO', 7012)")
        Ambiente.Sql("INSERT INTO `consum` (`consreg`, `nome`) VALUES (7011, 'PEDRO DUPLICADO'), (7012, 'PEDRO DUPLICADO');" &
                     "INSERT INTO `nf` (`cons_id`, `unid_id`, `numnf`, `mesano`) VALUES (7011, 5911, 1911, '01/2024')", fatwin)
        Dim tela As New Tela
        Dim tabelas As String() = Nothing
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim frm = Tela.Mostrar(New frmConsumidorDePara)
                          Digitar(frm, "txtConsumidorDe", "9911")
                          Digitar(frm, "txtConsumidorPara", "9912")
                          tabelas = CType(Tela.Campo(frm, "dgvFatWinDe"), DataGridView).Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("tabela").Value & "|" & r.Cells("qtde").Value)).ToArray()
                          Tela.Clicar(frm, "btnConsumidorDePara")
                      End Sub)
        Assert.Equal({"Transferido com sucesso."}, tela.Mensagens)
        Assert.Equal({"nf|1", "consum|1"}, tabelas)
        ' As linhas passam ao consumidor que fica; o que sai é apagado.
        Assert.Equal("7012|7012", Ambiente.Sql("SELECT CONCAT_WS('|', (SELECT `cons_id` FROM `nf`), (SELECT GROUP_CONCAT(`consreg`) FROM `consum`))", fatwin))
        Assert.Equal("9912", amb.Valor("SELECT GROUP_CONCAT(`id`) FROM `consumidor` WHERE `id` IN (9911, 9912)"))
    End Sub

    <Fact>
    Public Sub MedidoresVsUcGravaOMedidorDeCadaUnidadeDoBancoDeMedicao()
        ' medicao_pritavex, o banco que a rotina lê pelo nome, mostra os medidores do banco medicao entregue.
        Ambiente.Sql("DELETE FROM `medicao`.`medidor` WHERE `id` = 9962;" &
                     "INSERT INTO `medicao`.`medidor` (`id`, `numero`, `data_instalacao`, `descricao_fabricante`, `tipo_medicao`, `situacao`) VALUES (9962, 'MED-T', '2018-05-01', 'FABRICANTE T', 'E', 'I')")
        amb.Valor("DELETE FROM `uc`; INSERT INTO `uc` (`id`, `zlc`, `nome`, `data_ligacao`, `situacao`, `id_medidor`, `tipo_fase`) VALUES (9961, '00107000961', 'UNIDADE MEDIDA T', '2018-05-10', 'L', 9962, 'T')")
        Dim tela As New Tela
        Try
            tela.Executar(Sub()
                              amb.UsarEmpresa()
                              Dim frm = Tela.Mostrar(New frmTestes)
                              Tela.Clicar(frm, "btnMedidoresUnidadesConsumidoras")
                          End Sub)
        Finally
            Ambiente.Sql("DELETE FROM `medicao`.`medidor` WHERE `id` = 9962")
        End Try
        Assert.Equal({"OK"}, tela.Mensagens)
        Assert.Equal("9961|Trifásico|Ligado|9962|MED-T|2018-05-01|FABRICANTE T|Eletrônica|Imobilizado",
                     amb.Valor("SELECT CONCAT_WS('|', `u_id`, `u_tipo_fase`, `u_situacao`, `m_id`, `m_numero`, `m_data_instalacao`, `m_descricao_fabricante`, `m_tipo_medicao`, `m_situacao`) FROM `medidor_marcos`"))
    End Sub

End Class
