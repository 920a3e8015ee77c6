' Handles the main form's menu, toolbar-button and timer events. Most handlers build a new child
' form and show it owned by this form, so each click opens a fresh, independent window. Two
' control screens are instead reused through their default instances and are raised or restored if
' already open. Their toolbar buttons route through the matching menu item with PerformClick. Two
' timers poll in the background: one watches for a flag file in the application folder to open a
' telephone attendance screen, and the other queries MySQL for pending ombudsman forwards
' addressed to the logged-in user and shows a notification window. The handlers share module-level
' values such as the database names, the current user and the notification window reference.
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Modulos.classFuncoes
Imports ADODB
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form
#Region "Variaveis Privadas"

#End Region

#Region "Eventos"

    ''' <summary>
    ''' Passing Me to Show makes this form the owner, so the registration window stays above it and
    ''' is minimized and closed along with it. Nearly every handler below uses this same pattern.
    ''' </summary>
    Private Sub SituaçãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SituaçãoToolStripMenuItem.Click

        ' The constructor receives the current value of strBD_Medicao at click time, so the screen
        ' works against whatever that module value holds then.
        Dim cSituacao As New Medicao.UI.frmCadastroSituacao(strBD_Medicao)
        cSituacao.Show(Me)

    End Sub


    Private Sub TensãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TensãoToolStripMenuItem.Click

        Dim cTensao As New Medicao.UI.frmCadastroTensao(strBD_Medicao)
        cTensao.Show(Me)

    End Sub


    Private Sub RamalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RamalToolStripMenuItem.Click

        ' This screen takes four module-level values plus this form itself, in that order. Because
        ' they are positional, the constructor's parameter order must be matched exactly when the
        ' call is edited.
        Dim cRamal As New Medicao.UI.frmCadastroRamal(strBD_Medicao, strBD_Almox, strBD_Vida, strBancoDados, Me)
        cRamal.Show(Me)

    End Sub


    Private Sub mnuImprimirOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImprimirOS.Click
        ' The wait form is shown without blocking, right before a print call that runs
        ' synchronously on the UI thread. It is closed as soon as that call returns, so it is
        ' visible only while the report is being produced.
        Dim iFrm As New Apoio.UI.frmAguarde()
        iFrm.Show(Me)
        ' Every argument is a fixed literal, so this menu item always issues the identical print
        ' call with the same key, title and table name. Printing anything else means editing these
        ' values.
        Relatorio.UI.modImpressao.ImprimeReprovacaoVistoriaNovaLigacao("20131001134718", 2, "", "Formulário de Vistoria de Unidade Consumidora", Me, False, 2, "uc_nova_ligacao")
        iFrm.Close()
    End Sub

    Private Sub TipoMedidorAlmoxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TipoMedidorAlmoxToolStripMenuItem.Click

        ' The argument order here is strBD_Almox first, then strBD_Medicao, which is the reverse
        ' of how those two values appear in the branch-line call above.
        Dim cTipoMedidorAlmox As New Medicao.UI.frmCadastroTipoMedidorAlmox(strBD_Almox, strBD_Medicao)
        cTipoMedidorAlmox.Show(Me)

    End Sub


    Private Sub MenuCadastrosConsumidor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadastrosConsumidor.Click

        ' The two zeros and two empty strings are passed as they are to the consumer screen's
        ' constructor. What they select is decided inside that form.
        Dim Cadastros_Consumidor As New Cadastro.UI.frmCadastroConsumidor(0, 0, "", "")
        Cadastros_Consumidor.Show(Me)
    End Sub

    Private Sub MenuCadastrosMotivoReprovacaoOs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadastrosMotivoReprovacaoOs.Click

        Dim Cadastros_MotivoReprovacaoOs As New Cadastro.UI.frmCadastroMotivoReprovacaoOS
        Cadastros_MotivoReprovacaoOs.Show(Me)
    End Sub

    Private Sub MenuCadatrosMotivoAlteracaoCarga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadatrosMotivoAlteracaoCarga.Click

        Dim Cadastros_MotivoAlteracaoCarga As New Cadastro.UI.frmCadastroMotivoAlteracaoCarga
        Cadastros_MotivoAlteracaoCarga.Show(Me)
    End Sub

    Private Sub MenuCadastrosCausaPerturbacaoDanoEletrico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadastrosCausaPerturbacaoDanoEletrico.Click

        Dim Cadastros_CausaPerturbacaoDanoEletrico As New Cadastro.UI.frmCadastroDanoEletricoCausaPerturbacao
        Cadastros_CausaPerturbacaoDanoEletrico.Show(Me)
    End Sub

    Private Sub MenuCadastrosServicosDanoEletrico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadastrosServicosDanoEletrico.Click

        Dim Cadastros_ServicosDanoEletrico As New Cadastro.UI.frmCadastroDanoEletricoServicos
        Cadastros_ServicosDanoEletrico.Show(Me)
    End Sub

    Private Sub MenuCadastrosFornecedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadastrosFornecedor.Click

        Dim Cadastros_Fornecedor As New Cadastro.UI.frmCadastroFornecedor
        Cadastros_Fornecedor.Show(Me)
    End Sub

    Private Sub RessarcimentoDeIndDeAtendComercialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RessarcimentoDeIndDeAtendComercialToolStripMenuItem.Click
        Dim tela As New frmCalculoRessarcimentoAtendimento
        tela.Show(Me)
    End Sub

    Private Sub RastreamentoDeErrosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RastreamentoDeErrosToolStripMenuItem.Click

        Dim Apoio_RelErro As New Apoio.UI.frmRelErro
        Apoio_RelErro.Show(Me)
    End Sub

    Private Sub OrdeDeServiçoReclamaçãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrdeDeServiçoReclamaçãoToolStripMenuItem.Click

        Dim novPesquisaOS As New frmRelOS
        novPesquisaOS.Show(Me)
    End Sub


    Private Sub PesquisaDeAlteraçõesEAuditoriaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PesquisaDeAlteraçõesEAuditoriaToolStripMenuItem.Click
        Dim pesquisa As New frmPesquisaAuditoria()
        pesquisa.Show(Me)
    End Sub
    Private Sub SaldoDeMedidoresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaldoDeMedidoresToolStripMenuItem.Click
        Dim Saldo As New Medicao.UI.frmRelSaldoMedidor
        Saldo.Show(Me)
    End Sub

    Private Sub MenuFerramentasTrocarUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasTrocarUsuario.Click
        ' The order matters. The connection is dropped first, the login window is shown next, and
        ' this form is closed last. frmLogin is shown without an owner, so closing this form does
        ' not take the login window down with its owned windows.
        Desconectar()
        frmLogin.Show()
        Me.Close()
    End Sub
    Private Sub MenuFerramentasTrocarEmpresa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasTrocarEmpresa.Click
        Dim frm As New frmSelecionarRegional()
        frm.Show(Me)
    End Sub

    Private Sub PesquisaCobrançaDeTaxasNoFatwinToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PesquisaCobrançaDeTaxasNoFatwinToolStripMenuItem.Click
        Dim frm As New frmPesquisaTaxasFatwin
        frm.Show(Me)
    End Sub
    Private Sub mnuFeriados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFeriados.Click
        Dim Cad_Feriado As New Cadastro.UI.frmCadastroFeriado
        Cad_Feriado.Show(Me)
    End Sub

    Private Sub TimerAtendimentoTelefonico_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerAtendimentoTelefonico.Tick
        ' The timer is stopped while the tick is handled and restarted at the end. This way a tick
        ' cannot start a second check while this one is still opening the form and deleting the
        ' file.
        Me.TimerAtendimentoTelefonico.Enabled = False
        ' The flag file is looked up in the application's own folder, using the name held in
        ' pArquivoAtendimentoTelefonico. Only its existence triggers the screen; its contents are
        ' never read.
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\" & pArquivoAtendimentoTelefonico) Then

            Dim frmAtende As New frmAtendimentoComercial
            ' The flag is assigned before Show so that the attendance form already has it when it
            ' loads.
            frmAtende.pAtendimentoTelefonico = "1"
            frmAtende.Show(Me)

            ' Deleting the file after the form is shown consumes the trigger. Without this, every
            ' tick would open another attendance window for as long as the file existed.
            Kill(My.Application.Info.DirectoryPath & "\" & pArquivoAtendimentoTelefonico)
        End If
        Me.TimerAtendimentoTelefonico.Enabled = True
    End Sub

    Private Sub MenuFerramentasFazerBackupBancoDados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasFazerBackupBancoDados.Click
        Dim frm As New frmBackup
        frm.Show(Me)

    End Sub


    Private Sub UCsDesligadasComRamalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UCsDesligadasComRamalToolStripMenuItem.Click
        Dim rel As New frmRelUCDesligadaRamal
        rel.Show(Me)
    End Sub

    Private Sub ConvêniosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvêniosToolStripMenuItem.Click
        Dim rel As New frmRelConvenios
        rel.Show(Me)
    End Sub


    Private Sub MenuRelatoriosFichaMatriculaSocio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRelatoriosFichaMatriculaSocio.Click
        Dim rel As New frmRelFichaMatricula
        rel.Show(Me)
    End Sub

    Private Sub MenuRelatoriosIndicadoresNovasLigacoes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRelatoriosIndicadoresNovasLigacoes.Click
        ' One report form serves both indicator menus. The TipoOS value passed here (NovaLigacao)
        ' and in the next handler (ReligacaoUrgencia) picks which order type it reports on.
        Dim indicadores As New frmRelatorioIndicadores3001e300202(frmRelatorioIndicadores3001e300202.TipoOS.NovaLigacao)
        indicadores.Show(Me)
    End Sub

    Private Sub MenuRelatoriosIndicadoresReligacoesUrgencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRelatoriosIndicadoresReligacoesUrgencia.Click
        Dim indicadores As New frmRelatorioIndicadores3001e300202(frmRelatorioIndicadores3001e300202.TipoOS.ReligacaoUrgencia)
        indicadores.Show(Me)
    End Sub

    Private Sub NacionalidadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NacionalidadeToolStripMenuItem.Click
        Dim Cadastro_Nacionalidade As New Cadastro.UI.frmCadastroNacionalidade
        Cadastro_Nacionalidade.Show(Me)
    End Sub

    Private Sub AtendimentoComercialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AtendimentoComercialToolStripMenuItem.Click
        Dim rel As New frmRelatorioAnexo3QualidadeAtendimento()
        rel.Show(Me)
    End Sub

    Private Sub MenuRelatoriosCadastrosAdesaoConvenios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRelatoriosCadastrosAdesaoConvenios.Click
        Dim frmAdesao As New frmRelAdesaoConvenio()
        frmAdesao.Show(Me)
    End Sub

    Private Sub MenuCadastroTransferenciaLogradouro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadastroTransferenciaLogradouro.Click
        Dim tran As New frmFerramentasTransferenciaEndereco
        tran.Show(Me)
    End Sub

    Private Sub RessarcimentoDanosElétricosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RessarcimentoDanosElétricosToolStripMenuItem.Click
        Dim Ressarcimento As New frmRelRessarcimento
        Ressarcimento.Show(Me)
    End Sub

    Private Sub MuncípioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MuncípioToolStripMenuItem.Click
        Dim Logracidade As New Cadastro.UI.frmCadastroLograCidade
        Logracidade.Show(Me)
    End Sub

    Private Sub DistritoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DistritoToolStripMenuItem.Click
        Dim Lograbairro As New Cadastro.UI.frmCadastroLograDistrito
        Lograbairro.Show(Me)
    End Sub

    Private Sub BairroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BairroToolStripMenuItem.Click
        Dim Lograbairro As New Cadastro.UI.frmCadastroLograBairro
        Lograbairro.Show(Me)
    End Sub

    Private Sub RuaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RuaToolStripMenuItem.Click
        Dim Lograrua As New Cadastro.UI.frmCadastroLograRua
        Lograrua.Show(Me)
    End Sub

    Private Sub AutoreligaçãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoreligaçãoToolStripMenuItem.Click
        ' This item and ReligaçãoAutomática below open the same form class, and each click creates
        ' a separate instance.
        Dim frm As New frmReligacaoAutomatica()
        frm.Show(Me)
    End Sub

    Private Sub ReligaçãoAutomáticaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReligaçãoAutomáticaToolStripMenuItem.Click
        Dim frm As New frmReligacaoAutomatica()
        frm.Show(Me)
    End Sub

    Private Sub MenuFerramentasSolicitacaoMedidores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasSolicitacaoMedidores.Click
        Dim frm As New frmSolicitacaoMedidor()
        frm.Show(Me)
    End Sub

    Private Sub LocalVotacaoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LocalVotacaoToolStripMenuItem.Click
        ' Both zeros are passed as they are to the polling-place screen's constructor; their
        ' meaning is decided by that form.
        Dim local As New Cadastro.UI.frmCadastroLocalVotacao(0, 0)
        local.Show(Me)
    End Sub

    Private Sub TransformadorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransformadorToolStripMenuItem.Click
        Dim transforma As New Medicao.UI.frmCadastroTransformador(0)
        transforma.Show(Me)
    End Sub

    Private Sub MedidoresLidadosDesligadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MedidoresLidadosDesligadosToolStripMenuItem.Click
        ' MedidoresInstaladosERetirados further down opens this same report class, so both menu
        ' items lead to identical new windows.
        Dim medi As New frmRelMedidores()
        medi.Show(Me)
    End Sub


    Private Sub btControleProjeto_Click(sender As Object, e As EventArgs) Handles btControleProjeto.Click
        ' The button does not duplicate the menu logic. PerformClick raises the menu item's Click
        ' event, so both entry points share the show-or-raise handling below.
        Me.MenuAtendimentoComercialControleDeProjetos.PerformClick()
    End Sub

    Private Sub ControleDeProjetosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAtendimentoComercialControleDeProjetos.Click
        ' frmControleProjeto refers to the form's default instance, so repeated clicks reuse one
        ' window instead of opening new ones as most other handlers do.
        If frmControleProjeto.Visible = True Then
            If frmControleProjeto.WindowState = FormWindowState.Minimized Then
                ' A minimized window is restored to Maximized, not to its earlier normal size. A
                ' window that is visible and not minimized is only brought to the front.
                frmControleProjeto.WindowState = FormWindowState.Maximized
            Else
                frmControleProjeto.BringToFront()
            End If

        Else
            ' If the default instance was closed earlier, referencing it again yields a fresh
            ' instance, which is shown here owned by this form.
            frmControleProjeto.Show(Me)
        End If
    End Sub


    Private Sub MenuAjudaVisualizaHistoricoAtualizacoes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAjudaVisualizaHistoricoAtualizacoes.Click
        Dim historico As New frmAjudaVisualizaHistoricoAtualizacao
        historico.Show(Me)

    End Sub

    Private Sub MenuAtendimentoComercialControleDeOuvidoria_Click(sender As Object, e As EventArgs) Handles MenuAtendimentoComercialControleDeOuvidoria.Click

        ' This is the same show-or-raise pattern as project control, applied to the default
        ' instance of the ombudsman control screen.
        If frmControleOuvidoria.Visible = True Then

            If frmControleOuvidoria.WindowState = FormWindowState.Minimized Then
                frmControleOuvidoria.WindowState = FormWindowState.Maximized
            Else

                frmControleOuvidoria.BringToFront()

            End If

        Else

            frmControleOuvidoria.Show(Me)

        End If

    End Sub

    Private Sub btControleOuvidoria_Click(sender As Object, e As EventArgs) Handles btControleOuvidoria.Click
        ' The click is forwarded to the menu item so the button and the menu share one code path.
        Me.MenuAtendimentoComercialControleDeOuvidoria.PerformClick()
    End Sub

    Private Sub TimerNotificacao_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerNotificacaoOuvidoria.Tick
        ' bMostrar stays False unless the query returns rows and no suitable notification window
        ' is already up. An empty result or an unset database name therefore leaves the screen
        ' untouched.
        Dim bMostrar As Boolean = False
        ' The cutoff time comes from the MySQL server through GetDataHoraMySQL, so
        ' data_notificacao is compared against the database clock rather than the workstation
        ' clock.
        Dim dDataHora As Date = GetDataHoraMySQL()

        Dim rsAux As New ADODB.Recordset
        Dim sSQL As String = ""

        ' With no database name configured, the query is skipped entirely and no notification is
        ' shown.
        If mySqlDataBase <> "" Then
            sSQL = "SELECT `ouvidoria`.`id`, " & vbCrLf
            sSQL = sSQL + "      `ouvidoria`.`protocolo`,  " & vbCrLf
            sSQL = sSQL + "      `ouvidoria`.`protocolo_sub`,  " & vbCrLf
            sSQL = sSQL + "      `ouvidoria`.`descricao_classificacao_comercial`, " & vbCrLf
            sSQL = sSQL + "      `ouvidoria_encaminhamento`.`id` `id_encaminhamento`, " & vbCrLf
            sSQL = sSQL + "      `ouvidoria_encaminhamento`.`descricao_ouvidoria_usuario` " & vbCrLf
            ' The schema name is concatenated in front of each table, so all three tables are read
            ' from the database named in mySqlDataBase. The WHERE conditions join them as an
            ' implicit inner join, linking forward to control row and control row to ombudsman
            ' record.
            sSQL = sSQL + "  FROM " & mySqlDataBase & ".`ouvidoria_encaminhamento`, " & vbCrLf
            sSQL = sSQL + "       " & mySqlDataBase & ".`ouvidoria_controle`, " & vbCrLf
            sSQL = sSQL + "       " & mySqlDataBase & ".`ouvidoria` " & vbCrLf
            sSQL = sSQL + " WHERE `ouvidoria_controle`.`id` = `ouvidoria_encaminhamento`.`id_ouvidoria_controle` " & vbCrLf
            sSQL = sSQL + "   AND `ouvidoria_controle`.`id_ouvidoria` = `ouvidoria_encaminhamento`.`id_ouvidoria_controle_ouvidoria` " & vbCrLf
            sSQL = sSQL + "   AND `ouvidoria`.`id` = `ouvidoria_controle`.`id_ouvidoria` " & vbCrLf
            ' Only ombudsman records whose status_enc is 'PE' qualify; rows of the joined tables
            ' with any other status are excluded.
            sSQL = sSQL + "   AND `ouvidoria`.`status_enc` = 'PE' " & vbCrLf
            ' This fragment and the next one end without vbCrLf, so the trailing space is what
            ' separates this condition from the following AND. The current user's id is inserted
            ' directly as a number.
            sSQL = sSQL + "   AND `ouvidoria_encaminhamento`.`id_ouvidoria_usuario` = " & usuario.id & " "
            ' A forward is due when it has no scheduled time (NULL) or when that time is at or
            ' before the server's now. The 24-hour yyyy-MM-dd HH:mm:ss format makes an afternoon
            ' time such as 14:05 sort correctly against stored values.
            sSQL = sSQL + "   AND (`ouvidoria_encaminhamento`.`data_notificacao` IS NULL OR `ouvidoria_encaminhamento`.`data_notificacao` <= '" & Format(dDataHora, "yyyy-MM-dd HH:mm:ss") & "') "

            If Consultar(sSQL, rsAux, True, True) Then
                With rsAux
                    ' The recordset is read and closed only when it actually opened.
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        ' Any row count above zero leads to the same outcome. Only the count
                        ' matters here; the selected columns are not read.
                        If .RecordCount > 0 Then
                            ' Worked cases: if a notification window named frmNotificacaoOuvidoria
                            ' exists and is visible, it is only raised and bMostrar stays False.
                            ' If it exists but is hidden, it is raised, but the next check sets
                            ' bMostrar, so it gets replaced. If no window exists yet, both checks
                            ' set bMostrar and a new one is created.
                            If ifrmNotificacao IsNot Nothing AndAlso ifrmNotificacao.Name = "frmNotificacaoOuvidoria" Then
                                ifrmNotificacao.BringToFront()
                            Else
                                bMostrar = True
                            End If

                            If ifrmNotificacao Is Nothing OrElse ifrmNotificacao.Visible = False Then
                                bMostrar = True
                            End If
                        End If

                        .Close()
                    End If
                End With
            End If
            ' Dropping the reference after the possible Close lets the COM recordset object be
            ' released.
            rsAux = Nothing
        End If

        If bMostrar = True Then
            ' The new window receives this form in its constructor and is stored in
            ' ifrmNotificacao, which is the reference the next tick inspects.
            ifrmNotificacao = New classNotificacaoOuvidoria(Me)
            ifrmNotificacao.Show()
        End If
    End Sub

    Private Sub RelatorioControleAtendimentosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RelatorioControleAtendimentosToolStripMenuItem.Click
        ' The False argument is passed as it is to the report form's constructor.
        Dim tela As New frmRelatorioControleAtendimentos(False)
        tela.Show(Me)
    End Sub

    Private Sub ModelosCartasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModelosCartasToolStripMenuItem.Click
        Dim tela As New Cadastro.UI.frmCadastroModeloCarta()
        tela.Show(Me)
    End Sub

    Private Sub btRegistroEntrega_Click(sender As Object, e As EventArgs) Handles btRegistroEntrega.Click
        Dim tela As New frmAtendimentoComercialRegistroEntrega
        tela.Show(Me)
    End Sub

    Private Sub MenuRelatoriosIndicadoresGerenciais_Click(sender As Object, e As EventArgs) Handles MenuRelatoriosIndicadoresGerenciais.Click
        Dim tela As frmGeraIndicadoresGerenciais
        tela = New frmGeraIndicadoresGerenciais
        tela.Show(Me)
    End Sub

    Private Sub MenuFerramentasRamalRelacionamentoGIS_Click(sender As Object, e As EventArgs) Handles MenuFerramentasRamalRelacionamentoGIS.Click

        ' Each click builds a new relationship screen, so several copies can be open at the same
        ' time.
        Dim frmRelacionamentoSGD As Medicao.UI.frmRelacionamentoSGD = New Medicao.UI.frmRelacionamentoSGD
        frmRelacionamentoSGD.Show(Me)
    End Sub

    Private Sub MenuFerramentasRamalRelacionamentoRegistros_Click(sender As Object, e As EventArgs) Handles MenuFerramentasRamalRelacionamentoRegistros.Click

        Dim frmRelRegistro As Medicao.UI.frmRelacionamentoRegistros = New Medicao.UI.frmRelacionamentoRegistros
        frmRelRegistro.Show(Me)
    End Sub

    Private Sub MenuFerramentasRamalImportacaoGIS_Click(sender As Object, e As EventArgs) Handles MenuFerramentasRamalImportacaoGIS.Click

        Dim frmImportarRamalSGD As Medicao.UI.frmImportaRamalSGD = New Medicao.UI.frmImportaRamalSGD
        frmImportarRamalSGD.Show(Me)
    End Sub

    Private Sub MedidoresInstaladosERetiradosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MedidoresInstaladosERetiradosToolStripMenuItem.Click
        ' This opens the same report class as MedidoresLidadosDesligados above, as a new instance.
        Dim tela As New frmRelMedidores()
        tela.Show(Me)
    End Sub

    Private Sub MenuRelatoriosIndicadoresAneelExportaAntendimentos_Click(sender As Object, e As EventArgs) Handles MenuRelatoriosIndicadoresAneelExportaAntendimentos.Click
        Dim tela As New frmAneelGerarAtendimentos()
        tela.Show(Me)
    End Sub

    Private Sub MenuAtendimentoComercialSuspendeFornecimento_Click(sender As Object, e As EventArgs) Handles MenuAtendimentoComercialSuspendeFornecimento.Click
        Dim tela As New frmRegistraCorte()
        tela.Show(Me)
    End Sub


    Private Sub EstornaOrdensServiçosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EstornaOrdensServiçosToolStripMenuItem.Click

        Dim tela As New frmOrdensServicosEstorno
        tela.Show(Me)

    End Sub

    Private Sub OSAtendimentoComercialProtocoloToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OSAtendimentoComercialProtocoloToolStripMenuItem.Click

        Dim tela As New frmRelOSAtendimentoComercial
        tela.Show(Me)

    End Sub

    Private Sub ReclamaçõesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReclamaçõesToolStripMenuItem.Click
        Dim tela As New frmPACReclamacoes
        tela.Show(Me)
    End Sub

    Private Sub LigaçõesReligaçõesEDesligamentosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LigaçõesReligaçõesEDesligamentosToolStripMenuItem.Click
        Dim tela As New frmPacLigReligDeslig
        tela.Show(Me)
    End Sub

    Private Sub INDGERToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles INDGERToolStripMenuItem.Click

    End Sub

    Private Sub EQTRMToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EQTRMToolStripMenuItem.Click

    End Sub

    Private Sub EspelhoDaTabelaMedidorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EspelhoDaTabelaMedidorToolStripMenuItem.Click
        Dim tela As New frmEspelhoTabelaMedidor
        tela.Show(Me)
    End Sub

    Private Sub MenuCadastrosDanoEletricosEquipamentosFamilia_Click(sender As Object, e As EventArgs) Handles MenuCadastrosDanoEletricosEquipamentosFamilia.Click
        Dim tela As New Cadastro.UI.frmCadastroDanEleEqFamilia
        tela.Show(Me)
    End Sub


    Private Sub MenuAtendimentoComercialControleParcelamentos_Click(sender As Object, e As EventArgs) Handles MenuAtendimentoComercialControleParcelamentos.Click
        Dim frmControleDePag As New frmControleParcelamento
        frmControleDePag.Show(Me)

    End Sub

    Private Sub MenuCadastrosMedicao_TipoPadraoMedicao_Click(sender As Object, e As EventArgs) Handles MenuCadastrosMedicao_TipoPadraoMedicao.Click

        ' Like most handlers here, each click creates another independent instance of this
        ' registration screen and shows it owned by the main form.
        Dim cTipoPadraoMedicao As New Medicao.UI.frmCadastroTipoPadraoMedicao
        cTipoPadraoMedicao.Show(Me)

    End Sub
#End Region

End Class
