Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Ajuda dos testes: roda o trabalho de Windows Forms numa única thread de interface (o Mono exige uma
''' só) e responde às caixas de mensagem e diálogos modais que se abrirem, guardando o texto de cada um.
''' </summary>
Public Class Tela

    ''' <summary>Quanto um corpo pode durar; passado esse tempo, a Tela fecha os diálogos dele para que termine.</summary>
    Private Shared ReadOnly Limite As TimeSpan = TimeSpan.FromMinutes(2)

    Private Shared ReadOnly fila As New BlockingCollection(Of Action)
    Private Shared threadTela As Thread
    Private Shared atual As Tela
    ' O fim do corpo que deixou a thread parada, se algum: enquanto não vem, os outros nem começam.
    Private Shared parada As ManualResetEventSlim
    ' Os diálogos modais abertos, na ordem em que se abriram: o último é o que espera resposta (lista do Mono).
    Private Shared ReadOnly modais As IList = CType(GetType(Form).GetField("modal_dialogs", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), IList)
    ' Marcado, o laço modal do formulário termina (o Mono o confere a cada mensagem).
    Private Shared ReadOnly fechando As FieldInfo = GetType(Form).GetField("closing", BindingFlags.NonPublic Or BindingFlags.Instance)

    ''' <summary>Texto de cada caixa de mensagem respondida com OK, na ordem em que se abriram.</summary>
    Public ReadOnly Mensagens As New List(Of String)
    ''' <summary>Nome e texto (com o dos controles) de cada diálogo fechado.</summary>
    Public ReadOnly Dialogos As New List(Of String)
    ''' <summary>O relatório de cada Apoio.UI.frmRelatorio modal fechado, na ordem.</summary>
    Public ReadOnly Relatorios As New List(Of CrystalDecisions.CrystalReports.Engine.ReportDocument)

    Private ReadOnly acoes As New Dictionary(Of String, Action(Of Form))
    Private ReadOnly tratados As New HashSet(Of Form)
    ' Os formulários mostrados pelo corpo: fechado, um diálogo só se esconde, e o Mono falha ao finalizar os que
    ' ficam para o coletor; todos são descartados ao fim.
    Private ReadOnly mostrados As New List(Of Form)
    Private sim As List(Of String)
    Private simVezes As Integer
    Private abortado As Form
    Private abortadoEm As Date
    Private prazo As Date
    Private erro As Exception

    ''' <summary>Faz o que a ação manda quando se abrir, modal, o formulário com este nome.</summary>
    Public Sub AoAbrir(nomeFormulario As String, acao As Action(Of Form))
        acoes(nomeFormulario) = acao
    End Sub

    ''' <summary>Roda o corpo na thread de interface; ao fim fecha e descarta os formulários abertos.</summary>
    Public Sub Executar(corpo As Action)
        If parada IsNot Nothing AndAlso Not parada.IsSet Then Throw New TimeoutException("A thread da tela parou num teste anterior.")
        Dim fim As New ManualResetEventSlim(False)
        fila.Add(Sub() Rodar(corpo, fim))
        ' Passado o limite, a thread da tela desfaz os diálogos sozinha; só não volta se parar fora de um laço de mensagens.
        If Not fim.Wait(Limite + TimeSpan.FromSeconds(30)) Then
            parada = fim
            Throw New TimeoutException("A tela parou e não terminou em " & Limite.TotalMinutes & " minutos.")
        End If
        If erro IsNot Nothing Then Throw New Exception("Erro na thread de interface: " & erro.Message, erro)
    End Sub

    ''' <summary>
    ''' Responde Sim às próximas caixas de mensagem (a Tela responde OK, que não confirma), guardando o texto delas.
    ''' Chamado na thread de interface, antes do clique que abre a caixa.
    ''' </summary>
    Public Shared Sub ResponderSim(textos As List(Of String), Optional vezes As Integer = 1)
        atual.sim = textos
        atual.simVezes = vezes
    End Sub

    Private Sub Rodar(corpo As Action, fim As ManualResetEventSlim)
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, AddressOf Responder
        atual = Me
        prazo = Date.Now + Limite
        timer.Start()
        Try
            corpo()
            Application.DoEvents()
        Catch ex As Exception
            If erro Is Nothing Then erro = ex
        Finally
            ' Os mais novos primeiro: um dono fechado antes fecharia os seus pelo caminho. O timer ainda responde ao
            ' que um fechamento perguntar.
            For Each f As Form In mostrados.AsEnumerable().Reverse().Concat(Application.OpenForms.Cast(Of Form)).ToList()
                Try
                    If f.Visible Then f.Close()
                    f.Dispose()
                Catch
                End Try
            Next
            mostrados.Clear()
            timer.Stop()
            timer.Dispose()
            atual = Nothing
            fim.Set()
        End Try
    End Sub

    '// No tique do timer, que roda também no laço de cada diálogo: responde ao diálogo de dentro, o que espera.
    Private Sub Responder(sender As Object, e As EventArgs)
        If erro Is Nothing AndAlso Date.Now > prazo Then erro = New TimeoutException("A tela não terminou em " & Limite.TotalMinutes & " minutos.")
        If modais.Count = 0 Then Return
        Dim f As Form = modais(modais.Count - 1)
        ' Depois de um erro, fecha os diálogos um a um, para que o corpo termine; o que não se deixa fechar tem o laço
        ' terminado à força.
        If erro IsNot Nothing Then
            If f IsNot abortado Then
                abortado = f
                abortadoEm = Date.Now
                f.DialogResult = DialogResult.Abort
            ElseIf Date.Now > abortadoEm.AddSeconds(2) Then
                fechando.SetValue(f, True)
                modais.Remove(f)
            End If
            Return
        End If
        If Not f.Visible OrElse Not tratados.Add(f) Then Return
        ' Escondido, o diálogo pode voltar (o de um FolderBrowserDialog a cada ShowDialog) e é respondido de novo.
        AddHandler f.VisibleChanged, Sub() If Not f.Visible Then tratados.Remove(f)
        Dim campo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If campo IsNot Nothing AndAlso sim IsNot Nothing Then
            sim.Add(CStr(campo.GetValue(f)))
            simVezes -= 1
            If simVezes = 0 Then sim = Nothing
            f.DialogResult = DialogResult.Yes
        ElseIf campo IsNot Nothing Then
            Mensagens.Add(CStr(campo.GetValue(f)))
            f.DialogResult = DialogResult.OK
        ElseIf acoes.ContainsKey(f.Name) Then
            ' Roda depois do Tick: uma ação que abra outra caixa precisa que o timer volte a disparar.
            Dim acao = acoes(f.Name)
            f.BeginInvoke(New MethodInvoker(Sub()
                                                Try
                                                    acao(f)
                                                Catch ex As Exception
                                                    If erro Is Nothing Then erro = ex
                                                End Try
                                            End Sub))
        Else
            If TypeOf f Is Apoio.UI.frmRelatorio Then Relatorios.Add(CType(f, Apoio.UI.frmRelatorio).cryRpt)
            Dialogos.Add(Textos(f))
            f.DialogResult = DialogResult.Cancel
        End If
    End Sub

    ''' <summary>O nome e o texto do formulário e de todos os seus controles.</summary>
    Public Shared Function Textos(c As Control) As String
        Dim partes As New List(Of String) From {c.Name & ": " & c.Text}
        For Each filho As Control In c.Controls
            partes.Add(Textos(filho))
        Next
        Return String.Join(vbLf, partes)
    End Function

    ''' <summary>Um controle ou componente (Friend no programa) do formulário, pelo nome.</summary>
    Public Shared Function Campo(form As Object, nome As String) As Object
        Return form.GetType().GetProperty(nome, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(form)
    End Function

    ''' <summary>O texto dos controles do formulário com estes nomes, separados por "|".</summary>
    Public Shared Function Texto(form As Object, ParamArray nomes() As String) As String
        Return String.Join("|", nomes.Select(Function(n) CStr(Campo(form, n).Text)))
    End Function

    ''' <summary>As linhas da lista (ListView) do formulário com este nome, cada uma com as colunas separadas por "|".</summary>
    Public Shared Function Linhas(form As Object, lista As String) As String()
        Return CType(Campo(form, lista), ListView).Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
    End Function

    ''' <summary>Clica no botão ou item de menu do formulário com este nome.</summary>
    Public Shared Sub Clicar(form As Object, nome As String)
        CallByName(Campo(form, nome), "PerformClick", CallType.Method)
    End Sub

    ''' <summary>Mostra o formulário como as telas do programa o abrem, com um dono: modal (ShowDialog) ou não; devolve-o.</summary>
    Public Shared Function Mostrar(Of T As Form)(frm As T, Optional modal As Boolean = False, Optional dono As Form = Nothing) As T
        If dono Is Nothing Then dono = New Form
        dono.Show()
        If modal Then frm.ShowDialog(dono) Else frm.Show(dono)
        Return frm
    End Function

    ''' <summary>
    ''' Na pesquisa aberta (Apoio.UI.frmPesquisaSimples), pesquisa o texto; devolve as linhas mostradas, cada uma com as
    ''' colunas pedidas separadas por "|".
    ''' </summary>
    Public Shared Function Pesquisar(texto As String, ParamArray colunas() As Integer) As String()
        Dim pesquisa = Aberto("frmPesquisaSimples")
        Assert.NotNull(pesquisa)
        Campo(pesquisa, "txtCriterios").Text = texto
        Clicar(pesquisa, "btPesquisar")
        Dim grade As DataGridView = Campo(pesquisa, "dtgResultado")
        Return grade.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", colunas.Select(Function(c) Convert.ToString(r.Cells(c).Value)))).ToArray()
    End Function

    ''' <summary>Na pesquisa aberta, escolhe a linha, que ela devolve ao método da tela que a abriu, e fecha.</summary>
    Public Shared Sub Escolher(linha As Integer)
        Dim pesquisa = Aberto("frmPesquisaSimples")
        Dim grade As DataGridView = Campo(pesquisa, "dtgResultado")
        grade.CurrentCell = grade.Rows(linha).Cells(0)
        Clicar(pesquisa, "btSelecionar")
        Assert.Null(Aberto("frmPesquisaSimples"))
    End Sub

    ''' <summary>
    ''' Responde ao diálogo comum aberto (no Mono, um formulário sem nome que guarda o diálogo em "owner"): no de
    ''' arquivo, digita o caminho e clica em Abrir ou Salvar; no de pasta, escolhe a pasta e clica em OK.
    ''' </summary>
    Public Shared Sub Escolher(f As Form, caminho As String)
        Dim privado = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim dialogo As CommonDialog = f.GetType().GetField("owner", privado).GetValue(f)
        If TypeOf dialogo Is FileDialog Then
            CType(GetType(FileDialog).GetField("fileNameComboBox", privado).GetValue(dialogo), ComboBox).Text = caminho
            CType(GetType(FileDialog).GetField("openSaveButton", privado).GetValue(dialogo), Button).PerformClick()
        Else
            CType(dialogo, FolderBrowserDialog).SelectedPath = caminho
            CType(GetType(FolderBrowserDialog).GetField("okButton", privado).GetValue(dialogo), Button).PerformClick()
        End If
    End Sub

    ''' <summary>A instância padrão (My.Forms) de um formulário do programa.</summary>
    Public Shared Function Padrao(nome As String) As Form
        Dim projeto = GetType(frmLogin).Assembly.GetType("MelreLia.My.MyProject")
        Dim forms = projeto.GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return forms.GetType().GetProperty(nome, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(forms)
    End Function

    Public Shared Function Aberto(nome As String) As Form
        Return Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Name = nome AndAlso f.Visible)
    End Function

    Shared Sub New()
        ' Cada formulário que o Mono passa a contar como aberto (Load, Show, ativação) fica com a Tela do corpo.
        GetType(Application).GetEvent("FormAdded", BindingFlags.NonPublic Or BindingFlags.Static).GetAddMethod(True) _
            .Invoke(Nothing, {New EventHandler(Sub(s, e)
                                                   Dim f = CType(s, Form)
                                                   If atual IsNot Nothing AndAlso Not atual.mostrados.Contains(f) Then atual.mostrados.Add(f)
                                               End Sub)})
        threadTela = New Thread(AddressOf Laco) With {.IsBackground = True, .Name = "Tela"}
        threadTela.SetApartmentState(ApartmentState.STA)
        threadTela.Start()
    End Sub

    Private Shared Sub Laco()
        AddHandler Application.ThreadException, Sub(s, e) If atual IsNot Nothing AndAlso atual.erro Is Nothing Then atual.erro = e.Exception
        For Each trabalho In fila.GetConsumingEnumerable()
            trabalho()
        Next
    End Sub

End Class
