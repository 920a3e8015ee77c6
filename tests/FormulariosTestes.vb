Imports System.ComponentModel
Imports System.Reflection
Imports System.Resources
Imports Modulos

''' <summary>
''' Os recursos dos formulários: cada formulário do programa cujo InitializeComponent lê recursos
''' (resources.GetObject/GetString) acha no seu .resx cada nome que pede, e abre com o seu Load.
''' </summary>
<Collection("MelreLia")>
Public Class FormulariosTestes

    Private ReadOnly amb As Ambiente

    Public Sub New(amb As Ambiente)
        Me.amb = amb
    End Sub

    '// Formulários que só se criam, pois o Load precisa de uma linha e falha sem ela (não por um recurso):
    '// frmRelatorioUnidadeConsumidora escolhe a primeira rota da lista, que só tem itens com alguma uc;
    '// frmOrdemServicoConclusaoNovaLigacao relê as vistorias da OS a cada EnabledChanged, que o Mono dispara ao abrir
    '// uma caixa modal: sem OS, a consulta falha, a caixa do erro dispara outra releitura, e assim sem fim.
    Private Shared ReadOnly SoCriar As String() = {"frmRelatorioUnidadeConsumidora", "frmOrdemServicoConclusaoNovaLigacao"}
    '// E os que nem se criam: o construtor de frmDanoEletricoAnalisePerturbacaoPeriodo lê a OS que recebe.
    Private Shared ReadOnly NaoCriar As String() = {"frmDanoEletricoAnalisePerturbacaoPeriodo"}

    '// O dono como o programa os abre: uma tela de lista, cujo Pesquisar vários chamam pelo nome ao fechar.
    Public Class TelaDeLista
        Inherits Form
        Public Sub Pesquisar()
        End Sub
    End Class

    '// Os nomes que o InitializeComponent do formulário pede ao ResourceManager: no IL, um ldstr seguido da
    '// chamada a ResourceManager.GetObject/GetString.
    Private Shared Function NomesDeRecursos(tipo As Type) As List(Of String)
        Dim nomes As New List(Of String)
        Dim metodo = tipo.GetMethod("InitializeComponent", BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
        If metodo Is Nothing Then Return nomes
        Dim il = metodo.GetMethodBody().GetILAsByteArray()
        For i = 0 To il.Length - 10
            If il(i) <> &H72 OrElse il(i + 4) <> &H70 OrElse il(i + 5) <> &H6F Then Continue For
            Dim chamado As MethodBase
            Try
                chamado = tipo.Module.ResolveMethod(BitConverter.ToInt32(il, i + 6))
            Catch ex As Exception
                Continue For
            End Try
            If GetType(ResourceManager).IsAssignableFrom(chamado.DeclaringType) AndAlso chamado.Name.StartsWith("Get") Then
                nomes.Add(tipo.Module.ResolveString(BitConverter.ToInt32(il, i + 1)))
            End If
        Next
        Return nomes
    End Function

    '// O formulário criado pelo construtor mais simples, com argumentos que não acham linha (zero, "0", Nothing)
    '// e os opcionais no seu padrão.
    Private Shared Function Criar(tipo As Type) As Form
        Dim construtor = tipo.GetConstructors().OrderBy(Function(c) c.GetParameters().Length).First()
        Dim argumentos = construtor.GetParameters().Select(Function(p) If(p.IsOptional, p.DefaultValue, If(p.ParameterType Is GetType(String), "0",
                                                               If(p.ParameterType.IsValueType, Activator.CreateInstance(p.ParameterType), Nothing)))).ToArray()
        Try
            Return construtor.Invoke(argumentos)
        Catch ex As TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            Return Nothing
        End Try
    End Function

    <Fact>
    Public Sub CadaFormularioQueLeRecursosAchaTodosEAbre()
        Dim formularios = GetType(frmLogin).Assembly.GetTypes() _
            .Where(Function(t) GetType(Form).IsAssignableFrom(t) AndAlso Not t.IsAbstract AndAlso NomesDeRecursos(t).Count > 0) _
            .OrderBy(Function(t) t.Name).ToList()
        Assert.Contains(GetType(frmLogin), formularios)
        ' O histórico de atualizações que frmAjudaVisualizaHistoricoAtualizacao mostra vem com a atualização.
        Dim historico = IO.Path.Combine(Ambiente.PastaPrograma(), "historico.txt")
        Dim criouHistorico = Not IO.File.Exists(historico)
        If criouHistorico Then IO.File.WriteAllText(historico, "1.0.0.0 - primeira versão")
        ' O mês de faturamento que o FatWin tem (frmOrdemServicoConclusaoParcelamento o lê no Load).
        Ambiente.Sql("INSERT INTO `config` (`nomepar`, `valorpar`) VALUES ('MESANOFATURAMENTO', '03/2024')", amb.Integracao("fatwin"))
        Dim falhas As New List(Of String)
        For Each tipo In formularios
            Dim recursos As New ComponentResourceManager(tipo)
            For Each nome In NomesDeRecursos(tipo)
                Try
                    If recursos.GetObject(nome) Is Nothing Then falhas.Add(tipo.Name & ": falta o recurso " & nome)
                Catch ex As MissingManifestResourceException
                    falhas.Add(tipo.Name & ": " & ex.Message)
                    Exit For
                End Try
            Next
            If NaoCriar.Contains(tipo.Name) Then Continue For
            Dim tela As New Tela
            Try
                tela.Executar(Sub()
                                  amb.UsarEmpresa()
                                  Dim frm = Criar(tipo)
                                  If SoCriar.Contains(tipo.Name) Then
                                      frm.Dispose()
                                  Else
                                      ' Como o programa os abre: com dono (vários usam Owner no Load e no FormClosed).
                                      Dim dono As New TelaDeLista
                                      dono.Show()
                                      frm.Show(dono)
                                      Application.DoEvents()
                                      frm.Close()
                                  End If
                              End Sub)
            Catch ex As Exception
                Dim causa = If(ex.InnerException, ex)
                falhas.Add(tipo.Name & ": " & causa.GetType().Name & ": " & causa.Message & vbLf & causa.StackTrace)
            End Try
        Next
        If criouHistorico Then IO.File.Delete(historico)
        Assert.True(falhas.Count = 0, String.Join(vbLf, falhas))
    End Sub

End Class
