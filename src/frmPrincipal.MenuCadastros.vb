' Runs the main window: on load it closes the login form, waits for a regional to be chosen, and
' hides admin-only menus for other users. It then filters the menu tree by the user's permission
' profile read from MySQL, and starts the auto-update check and the ombudsman and phone-attendance
' timers. Update checks work through shared fields of AutoUpdate.modPrincipal and
' AutoUpdate.modUpdate: a handler fills them, enables TimerCheckUpdate and starts the check, and
' the timer's tick polls strAtualizacaoDisponivel until it holds "S", "N" or "E". Nearly every
' other handler opens a child form owned by this window.
Imports GemBox.Spreadsheet
Imports Modulos
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Modulos.classGeral
Imports System.Reflection

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Private Sub frmPrincipal_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub
    ''' <summary>
    ''' Showing with Me as owner keeps the child form above the main window and closes it when the
    ''' main window closes; the same pattern is used by the other menu handlers below.
    ''' </summary>
    Private Sub ConfiguraçõesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasConfiguracoes.Click

        Dim frm As New Apoio.UI.frmConfiguracoes
        frm.Show(Me)
    End Sub

    Private Sub ConfigurarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasBancoDeDadosConfigurar.Click
        Dim frm As New frmMySqlConfig
        frm.Show(Me)
    End Sub

    Private Sub BackupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasBancoDeDadosBackup.Click
        Dim frm As New frmMySqlBackUp
        frm.Show(Me)
    End Sub

    Private Sub RestaurarBackupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasBancoDeDadosRestaurarBackup.Click
        Dim frm As New frmMySqlRestore
        frm.Show(Me)
    End Sub
    ''' <summary>
    ''' Order matters here: timers are stopped first, the login form is closed, and the regional
    ''' dialog is modal, so the menu filtering, update check and timers below start only after a
    ''' regional has been picked.
    ''' </summary>
    Private Sub frmPrincipal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any exception from licensing the spreadsheet library is swallowed so that loading the
        ' main window carries on.
        Try
            SpreadsheetInfo.SetLicense(classPrincipal.Crypt("ÅÔÆÖ­ÆÔ¸×­¶Ò·È­´ÅÂÂ"))
        Catch ex As System.Exception

        End Try


        ' Both timers start off here; the update timer is re-enabled only when a check is started,
        ' and the ombudsman timer only when its option is configured.
        If TimerCheckUpdate.Enabled Then TimerCheckUpdate.Enabled = False
        If TimerNotificacaoOuvidoria.Enabled Then TimerNotificacaoOuvidoria.Enabled = False

        frmLogin.Close()

        ' confMenus filters permission rows by intIdSistema, so this value must be set before
        ' confMenus runs.
        intIdSistema = 7
        Me.labelVersaoSistema.Text = Application.ProductVersion
        Me.labelHostname.Text = mySqlHostName
        Me.labelUsername.Text = usuario.nome

        frmSelecionarRegional.ShowDialog()

        'Caso não seja o usuário ADMIN
        If usuario.login <> "admin" Then
            'Esconde o menu de backup.
            MenuFerramentasBancoDeDados.Enabled = False
            MenuFerramentasBancoDeDados.Visible = False
            ' For non-admins the database, maintenance and meter-request menus are both disabled
            ' and hidden, so they cannot be reached by shortcut either.
            MenuManutencao.Enabled = False ' manutenção do sistema
            MenuManutencao.Visible = False ' manutenção do sistema
            ' The separator is hidden along with the items around it so no stray divider remains
            ' in the Tools menu.
            MenuFerramentasSeparador4.Visible = False
            MenuFerramentasSolicitacaoMedidores.Enabled = False
            MenuFerramentasSolicitacaoMedidores.Visible = False
        Else
            ' The admin's maintenance menu stays visible only under a debugger, because the branch
            ' below hides it again whenever no debugger is attached.
            MenuManutencao.Enabled = True ' manutenção do sistema
            MenuManutencao.Visible = True ' manutenção do sistema
        End If

        cooperativa = GetConfig("cooperativa", False, "", "")
        cooperativa_localvotacao = GetConfig("cooperativa.comprovantelocalvotacao", False, "", "")

        'Configuração da tela
        Dim strAssemblyName As String
        ' Without a debugger the maintenance menu is hidden for every user and the startup update
        ' check runs; with a debugger no check starts and the menu is shown to everyone, including
        ' non-admins hidden above.
        If Not Debugger.IsAttached Then

            ' CÓDIGO DE AUTO UPDATE
            MenuManutencao.Enabled = False ' manutenção do sistema
            MenuManutencao.Visible = False ' manutenção do sistema

            ' The lowercased entry assembly name is what identifies this program to the update
            ' module.
            strAssemblyName = Assembly.GetEntryAssembly().GetName().Name.ToLower()

            AutoUpdate.modPrincipal.strAssemblyName = strAssemblyName ' Pega nome automaticamente
            AutoUpdate.modPrincipal.strNomeSistema = strNomeSistema
            AutoUpdate.modPrincipal.intIdEmpresa = intIdEmpresa
            AutoUpdate.modPrincipal.intIdUsuario = usuario.id

            AutoUpdate.modUpdate.strAtualizacaoDisponivel = ""
            TimerCheckUpdate.Enabled = True
            ' With bolVerificacaoInicial True, the tick handler stays silent on "N" and "E", so
            ' the startup check speaks to the user only when an update exists.
            AutoUpdate.modUpdate.bolVerificacaoInicial = True

            ' The autoUpdate.redeLocal setting picks the source: false checks over the internet,
            ' true first stores the repository path and then checks the local network.
            If Not GetConfig("autoUpdate.redeLocal", False, "", "") Then
                AutoUpdate.modUpdate.IniciaVerificacao("S", AutoUpdate.modPrincipal.TipoUpdate.tpINTERNET)
            Else
                AutoUpdate.modPrincipal.strRemotePath = GetConfig("autoUpdate.caminhoRepositorio", "", "", "")
                AutoUpdate.modUpdate.IniciaVerificacao("N", AutoUpdate.modPrincipal.TipoUpdate.tpREDE_LOCAL)
            End If

        Else

            MenuManutencao.Enabled = True ' manutenção do sistema
            MenuManutencao.Visible = True ' manutenção do sistema

        End If
        '/Configuração da tela

        'Caso não seja usuário Admin, valida se versão atual é a última versão disponível
        If usuario.login <> "admin" Then
            ' For non-admins an outdated executable triggers the manual check through the menu
            ' item, which clears bolVerificacaoInicial so its result or error is shown to the
            ' user.
            If Not validaVersaoExecutavel() Then
                Me.MenuAjudaVerificarAtualizacoes.PerformClick()
            End If
        End If
        '/Caso não seja usuário Admin, valida se versão atual é a última versão disponível

        If usuario.perfil_menus > 0 Then
            ' A profile of zero or less skips filtering, so every menu keeps the state set above.
            confMenus()
        End If

        'Config Notificação da Ouvidoria
        iblnMenuOuvidoria = GetConfig("sistema.opcao.ouvidoria", False, "", "")
        ' The timer is only ever switched on here, never off; it was already stopped at the start
        ' of the load.
        If Not Me.TimerNotificacaoOuvidoria.Enabled And iblnMenuOuvidoria Then TimerNotificacaoOuvidoria.Enabled = True
        Me.MenuAtendimentoComercialControleDeOuvidoria.Enabled = iblnMenuOuvidoria
        Me.MenuAtendimentoComercialControleDeOuvidoria.Visible = iblnMenuOuvidoria
        Me.btControleOuvidoria.Enabled = iblnMenuOuvidoria
        Me.btControleOuvidoria.Visible = iblnMenuOuvidoria
        '/Config Notificação da Ouvidoria

        'Config Atendimento Telefônico: o timer procura o arquivo na pasta do programa só quando há um nome configurado
        pArquivoAtendimentoTelefonico = GetConfig("atendimento.telefonico.arquivo", "", "", "")
        ' An empty file name leaves the phone-attendance timer off.
        TimerAtendimentoTelefonico.Enabled = (pArquivoAtendimentoTelefonico <> "")

    End Sub
    ''' <summary>
    ''' Each permission row names one menu item and whether it is enabled; rows are applied in
    ''' id_detalhe order, so when two rows name the same item the later one wins.
    ''' </summary>
    Private Sub confMenus()
        Dim strSQL As String = ""
        Dim rs As New ADODB.Recordset

        strSQL = "SELECT * "
        strSQL += "FROM `selteza`.`permissao_menu_det` "
        strSQL += "WHERE `id_sistema` = " & intIdSistema & " "
        strSQL += "AND `id_permissao` = " & usuario.perfil_menus & " "
        strSQL += "ORDER BY `id_detalhe` "
        'Caso a consulta retornar registro
        If classMySQL.Consultar(strSQL, rs, True, True) Then
            'Percorre os registros
            Do While Not rs.EOF
                ' Each row is applied across the whole menu tree; a name that matches no item
                ' changes nothing.
                setMenuEnabled(Me.MenuPrincipal, rs.Fields.Item("name").Value, rs.Fields.Item("habilitado").Value)
                rs.MoveNext()
            Loop
        End If
        ' The recordset is closed only when the query left it open.
        If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
    End Sub
    ''' <summary>
    ''' The search does not stop at the first match: every top-level item is compared by name and
    ''' then every branch below it is searched, so each item carrying that name is changed. Enabled
    ''' and Visible are set together, which means a denied item disappears from the menu rather than
    ''' just being greyed out.
    ''' </summary>
    Sub setMenuEnabled(ByRef pMenu As Modulos.MenuStripEx, ByVal pMenuOptionName As String, ByVal pEnabled As Boolean)
        Dim lItm As ToolStripMenuItem
        For Each lItm In pMenu.Items
            If lItm.Name = pMenuOptionName Then
                lItm.Enabled = pEnabled
                lItm.Visible = pEnabled
            End If
            setChildNodes(lItm, pMenuOptionName, pEnabled)
        Next
    End Sub
    ''' <summary>
    ''' Items are handled through Object with late binding so separators and menu items can share
    ''' one loop. Separators are compared by name but not descended into, since they have no
    ''' drop-down. Every other child is cast to ToolStripDropDownItem and searched recursively, so
    ''' names are matched at any depth.
    ''' </summary>
    Private Sub setChildNodes(ByVal pDropDownItem As ToolStripDropDownItem, ByVal pMenuOptionName As String, ByVal pEnabled As Boolean)
        Dim itm As Object
        For Each itm In pDropDownItem.DropDownItems
            If TypeOf itm Is ToolStripSeparator Then
                If itm.Name = pMenuOptionName Then
                    itm.Enabled = pEnabled
                    itm.Visible = pEnabled
                End If
            Else
                If itm.Name = pMenuOptionName Then
                    itm.Enabled = pEnabled
                    itm.Visible = pEnabled
                End If
                setChildNodes(CType(itm, ToolStripDropDownItem), pMenuOptionName, pEnabled)
            End If
        Next

    End Sub
    Private Sub EquipamentosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EquipamentosToolStripMenuItem.Click
        Dim frm As New Cadastro.UI.frmCadastroEquipamento

        frm.Show(Me)

    End Sub
    Private Sub EquipamentosParaCargaInstaladaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EquipamentosParaCargaInstaladaToolStripMenuItem.Click
        Dim frm As New frmLevantamentoCarga(0, "U", Nothing, Nothing)
        frm.Show(Me)
    End Sub
    Private Sub MenuCadastrosColaborador_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadastrosColaborador.Click
        Dim frm As New Cadastro.UI.frmCadastroColaborador
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' End stops the whole application at once; the forms' closing events are not raised.
    ''' </summary>
    Private Sub MenuCadastrosSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    MenuCadastrosSair.Click

        End

    End Sub
    Private Sub MenuCadastrosBanco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadastrosBanco.Click

        Dim frm As New Cadastro.UI.frmCadastroBanco

        frm.Show(Me)

    End Sub
    Private Sub BancosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BancosToolStripMenuItem.Click
        Dim frm As New frmRelatorioBanco

        frm.Show(Me)
    End Sub
    Private Sub MenuCadastrosDiaVencimento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadastrosDiaVencimento.Click
        Dim frm As New Cadastro.UI.frmCadastroDiaVencimento

        frm.Show(Me)
    End Sub

    Private Sub MenuCadastrosConveniosTaxasOutros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadastrosConveniosTaxasOutros.Click

        Dim frm As New Cadastro.UI.frmCadastroConveniosTaxasDiversos

        frm.Show(Me)

    End Sub
    Private Sub UnidadeConsumidoraToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnidadeConsumidoraToolStripMenuItem1.Click
        Dim frm As New frmRelatorioUnidadeConsumidora

        frm.Show(Me)
    End Sub
    Private Sub MenuCadastrosAgrupamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadastrosAgrupamento.Click

        Dim frm As New Cadastro.UI.frmCadastroAgrupamento

        frm.Show(Me)

    End Sub
    Private Sub ReclamaçãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReclamaçãoToolStripMenuItem.Click
        Dim frm As New frmRelatorioAnexo1Reclamacao

        frm.Show(Me)
    End Sub
    Private Sub MenuCadastrosRota_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadastrosRota.Click

        Dim frm As New Cadastro.UI.frmCadastroRota

        frm.Show(Me)

    End Sub
    ''' <summary>
    ''' Fills the same update fields as the load does, but sets bolVerificacaoInicial False so the
    ''' tick handler also reports "already up to date" and errors.
    ''' </summary>
    Private Sub MenuAjudaVerificarAtualizacoes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAjudaVerificarAtualizacoes.Click

        'Configuração da tela
        Dim strAssemblyName As String = Assembly.GetEntryAssembly().GetName().Name.ToLower()

        AutoUpdate.modPrincipal.strAssemblyName = strAssemblyName ' Pega nome automaticamente
        AutoUpdate.modPrincipal.strNomeSistema = strNomeSistema
        AutoUpdate.modPrincipal.intIdEmpresa = intIdEmpresa
        AutoUpdate.modPrincipal.intIdUsuario = usuario.id

        AutoUpdate.modUpdate.strAtualizacaoDisponivel = ""
        TimerCheckUpdate.Enabled = True
        AutoUpdate.modUpdate.bolVerificacaoInicial = False

        If Not GetConfig("autoUpdate.redeLocal", False, "", "") Then

            AutoUpdate.modUpdate.IniciaVerificacao("S", AutoUpdate.modPrincipal.TipoUpdate.tpINTERNET)

        Else

            AutoUpdate.modPrincipal.strRemotePath = GetConfig("autoUpdate.caminhoRepositorio", "", "", "")
            AutoUpdate.modUpdate.IniciaVerificacao("N", AutoUpdate.modPrincipal.TipoUpdate.tpREDE_LOCAL)

        End If
        '/Configuração da tela


    End Sub
    ''' <summary>
    ''' Always checks the local-network repository, whatever autoUpdate.redeLocal says.
    ''' </summary>
    Private Sub MenuAjudaVerificarAtualizacoesRedeLocal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAjudaVerificarAtualizacoesRedeLocal.Click

        'Configuração da tela
        Dim strAssemblyName As String = Assembly.GetEntryAssembly().GetName().Name.ToLower()

        AutoUpdate.modPrincipal.strAssemblyName = strAssemblyName ' Pega nome automaticamente
        AutoUpdate.modPrincipal.strNomeSistema = strNomeSistema
        AutoUpdate.modPrincipal.intIdEmpresa = intIdEmpresa
        AutoUpdate.modPrincipal.intIdUsuario = usuario.id

        AutoUpdate.modUpdate.strAtualizacaoDisponivel = ""
        TimerCheckUpdate.Enabled = True
        AutoUpdate.modUpdate.bolVerificacaoInicial = False

        AutoUpdate.modPrincipal.strRemotePath = GetConfig("autoUpdate.caminhoRepositorio", "", "", "")
        AutoUpdate.modUpdate.IniciaVerificacao("N", AutoUpdate.modPrincipal.TipoUpdate.tpREDE_LOCAL)
        '/Configuração da tela

    End Sub
    ''' <summary>
    ''' Polls the result written by the update check: "" means it is still running and the timer
    ''' keeps ticking, while each final result turns the timer off so its message appears only once.
    ''' </summary>
    Private Sub TimerCheckUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCheckUpdate.Tick

        Select Case AutoUpdate.modUpdate.strAtualizacaoDisponivel

            Case "S" 'Existe Update
                TimerCheckUpdate.Enabled = False
                ' The admin login and one other fixed login (compared in lowercase) are asked and
                ' may decline. Every other user is only told, and the update starts as soon as
                ' they click OK.
                If LCase(usuario.login) = "admin" Or LCase(usuario.login) = "selteza" Then
                    If MsgBox("Existem atualizações disponíveis!" & vbNewLine & vbNewLine & _
                                "Deseja atualizar agora?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                                "Atualização Automática") = vbYes Then
                        Dim frm As New AutoUpdate.frmAtualizacaoAutomatica
                        frm.Show(Me)
                        frm.ExecutarAtualizacao()
                    End If
                Else
                    MsgBox("Existem atualizações disponíveis!" & vbNewLine & vbNewLine & _
                              "Clique no botão OK para iniciar o processo de atualização. Assim que o processo for concluído, o sistema reiniciará automaticamente.", _
                              MsgBoxStyle.Information, _
                              "Atualização Automática")
                    Dim frm As New AutoUpdate.frmAtualizacaoAutomatica
                    frm.Show(Me)
                    frm.ExecutarAtualizacao()
                End If
                ' The checking thread is aborted after the update is handled; any exception from
                ' aborting it is ignored.
                Try
                    AutoUpdate.modUpdate.threadAutoUpdate.Abort()
                Catch ex As Exception

                End Try

            Case "N" 'Não existem atualizações
                TimerCheckUpdate.Enabled = False
                ' A startup check with no update stays silent.
                If Not AutoUpdate.modUpdate.bolVerificacaoInicial Then _
                    MsgBox("O sistema já está atualizado!", MsgBoxStyle.Information, Nothing)

            Case "E" ' Erro ao verificar existencia de atualizações
                TimerCheckUpdate.Enabled = False
                If Not AutoUpdate.modUpdate.bolVerificacaoInicial Then
                    ' When the update module supplies error text, it is appended below the
                    ' standard message.
                    If AutoUpdate.modUpdate.strMensagemErro = "" Then
                        MsgBox("Ocorreu um erro ao verificar se existem atualizações disponíveis!", _
                                MsgBoxStyle.Exclamation, _
                                "Atualização Automática")
                    Else
                        MsgBox("Ocorreu um erro ao verificar se existem atualizações disponíveis!" & vbNewLine & vbNewLine & AutoUpdate.modUpdate.strMensagemErro, MsgBoxStyle.Exclamation, "Atualização Automática")
                    End If
                End If

            ' Pending state: nothing is done and the timer stays enabled for the next tick.
            Case ""


        End Select

    End Sub
    Private Sub MenuManutencaoGerarUpdateDat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuManutencaoGerarUpdateDat.Click
        ' Both file names are passed in one string separated by a semicolon.
        AutoUpdate.modUpdate.MontaUpdateDat("update.dat;version.dat", "")
    End Sub

    Private Sub MenuFerramentasConfiguracoesProxy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasConfiguracoesProxy.Click

        Dim frm As New frmConfiguracoesProxy()
        frm.Show(Me)

    End Sub
    Private Sub TestesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestesToolStripMenuItem.Click

        Dim frm As New frmTestes
        frm.Show(Me)

    End Sub
    ''' <summary>
    ''' frmAtendimentoComercial is the default instance, so this reuses one window. A minimized
    ''' window is restored maximized, a visible one is brought to the front, and otherwise it is
    ''' shown.
    ''' </summary>
    Private Sub MenuAtendimentoComercialAtendimento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAtendimentoComercialAtendimento.Click

        If frmAtendimentoComercial.Visible Then
            If frmAtendimentoComercial.WindowState = FormWindowState.Minimized Then
                frmAtendimentoComercial.WindowState = FormWindowState.Maximized
            Else
                frmAtendimentoComercial.BringToFront()
            End If
        Else
            frmAtendimentoComercial.Show(Me)
        End If

    End Sub

    Private Sub mnuTipoAtendimento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTipoAtendimento.Click
        Dim frm As New Cadastro.UI.frmCadastroTipoAtendimento
        frm.Show(Me)

    End Sub

    Private Sub MotivoParaAferiçãoDeMedidorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MotivoParaAferiçãoDeMedidorToolStripMenuItem.Click
        Dim frm As New Cadastro.UI.frmCadastroMedidorMotivo

        frm.Show(Me)

    End Sub

    Private Sub MenuCadastrosCaminhoHtmlInformacoes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadastrosCaminhoHtmlInformacoes.Click
        Dim frm As New Cadastro.UI.frmCadastroCaminhoHtmlInformacao

        frm.Show(Me)

    End Sub
    Private Sub OrdensDeServiçoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrdensDeServiçoToolStripMenuItem.Click
        Dim frm As New frmOrdemServico
        frm.Show(Me)

    End Sub

    Private Sub mnuFamilia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFamilia.Click
        Dim frm As New Cadastro.UI.frmCadastroFamilia
        frm.Show(Me)

    End Sub
    Private Sub mnuFamiliaFornecedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFamiliaFornecedor.Click

        ' The family-supplier form receives the shared strBD_Almox value, while the Medicao forms
        ' below receive strBD_Medicao.
        Dim frm As New Cadastro.UI.frmCadastroFamiliaFornecedor(strBD_Almox)
        frm.Show(Me)

    End Sub
    ''' <summary>
    ''' Goes through the menu item so the button keeps the single-window handling of commercial
    ''' attendance.
    ''' </summary>
    Private Sub btAtendimento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAtendimento.Click
        MenuAtendimentoComercialAtendimento.PerformClick()
    End Sub
    ''' <summary>
    ''' Unlike the attendance button, each click opens a new service-order window, matching the menu
    ''' item.
    ''' </summary>
    Private Sub btOrdemServico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOrdemServico.Click
        Dim frm As New frmOrdemServico
        frm.Show(Me)

    End Sub

    Private Sub MenuCadastrosContasUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadastrosContasUsuario.Click

        Dim frm As New Apoio.UI.frmCadastroUsuarios()
        frm.Show(Me)

    End Sub

    Private Sub MenuCadastrosPermissoesMenus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadastrosPermissoesMenus.Click

        ' The permission editor receives MenuPrincipal, the same menu tree that confMenus filters
        ' by item name.
        Dim frm As New Apoio.UI.frmCadastroPermissaoMenu(MenuPrincipal)
        frm.Show(Me)

    End Sub
    Private Sub ImprimirReclamaçãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirReclamaçãoToolStripMenuItem.Click

    End Sub
    Private Sub MedidorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MedidorToolStripMenuItem.Click
        ' Each Medicao form in this group is constructed with strBD_Medicao and shown owned by
        ' this window.
        Dim frm As New Medicao.UI.frmCadastroMedidor(strBD_Medicao)
        frm.Show(Me)
    End Sub
    Private Sub ImprimirAcompanhamentoDeTrocaDeMedidorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirAcompanhamentoDeTrocaDeMedidorToolStripMenuItem.Click
        Relatorio.UI.modImpressao.ImprimirRegistroDeAcompanhamentoDeServicoDeTrocaDeMedidor(Me, 4722, "20130821143224", "1")
    End Sub
    Private Sub CorrenteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CorrenteToolStripMenuItem.Click
        Dim frm As New Medicao.UI.frmCadastroCorrente(strBD_Medicao)
        frm.Show(Me)
    End Sub
    Private Sub DisjuntorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisjuntorToolStripMenuItem.Click
        Dim frm As New Medicao.UI.frmCadastroDisjuntor(strBD_Medicao)
        frm.Show(Me)
    End Sub
    Private Sub FabricanteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FabricanteToolStripMenuItem.Click
        Dim frm As New Medicao.UI.frmCadastroFabricante(strBD_Medicao)
        frm.Show(Me)
    End Sub
    Private Sub FormaçãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormaçãoToolStripMenuItem.Click
        Dim frm As New Medicao.UI.frmCadastroFormacao(strBD_Medicao)
        frm.Show(Me)
    End Sub
    Private Sub GrandezaDeMedidaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrandezaDeMedidaToolStripMenuItem.Click
        Dim frm As New Medicao.UI.frmCadastroGrandezaMedida(strBD_Medicao)
        frm.Show(Me)
    End Sub
    Private Sub IsolaçãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IsolaçãoToolStripMenuItem.Click
        Dim frm As New Medicao.UI.frmCadastroIsolacao(strBD_Medicao)
        frm.Show(Me)
    End Sub
    Private Sub LocalDeInstalaçãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LocalDeInstalaçãoToolStripMenuItem.Click
        Dim frm As New Medicao.UI.frmCadastroLocalInstalacao(strBD_Medicao)
        frm.Show(Me)
    End Sub
    Private Sub MaterialDeRamalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaterialDeRamalToolStripMenuItem.Click
        Dim frm As New Medicao.UI.frmCadastroMaterial(strBD_Medicao)
        frm.Show(Me)
    End Sub
    Private Sub PotênciaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PotênciaToolStripMenuItem.Click
        Dim frm As New Medicao.UI.frmCadastroPotencia(strBD_Medicao)
        frm.Show(Me)
    End Sub
    Private Sub ProprietárioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProprietárioToolStripMenuItem.Click
        Dim frm As New Medicao.UI.frmCadastroProprietario(strBD_Medicao)
        frm.Show(Me)
    End Sub

End Class
