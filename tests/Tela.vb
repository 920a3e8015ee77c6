Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Ajuda dos testes: roda o trabalho de Windows Forms numa única thread de interface (o Mono exige uma
''' só) e responde às caixas de mensagem e diálogos modais que se abrirem, guardando o texto de cada um.
''' </summary>
Public Class Tela

    Private Shared ReadOnly fila As New BlockingCollection(Of Action)
    Private Shared threadTela As Thread
    Private Shared atual As Tela

    ''' <summary>Texto de cada caixa de mensagem respondida, na ordem em que se abriram.</summary>
    Public ReadOnly Mensagens As New List(Of String)
    ''' <summary>Nome e texto (com o dos controles) de cada diálogo fechado.</summary>
    Public ReadOnly Dialogos As New List(Of String)

    Private ReadOnly acoes As New Dictionary(Of String, Action(Of Form))
    Private ReadOnly tratados As New HashSet(Of Form)
    Private erro As Exception

    ''' <summary>Faz o que a ação manda quando se abrir, modal, o formulário com este nome.</summary>
    Public Sub AoAbrir(nomeFormulario As String, acao As Action(Of Form))
        acoes(nomeFormulario) = acao
    End Sub

    ''' <summary>Roda o corpo na thread de interface; ao fim fecha todos os formulários abertos.</summary>
    Public Sub Executar(corpo As Action)
        Using fim As New ManualResetEventSlim(False)
            fila.Add(Sub() Rodar(corpo, fim))
            If Not fim.Wait(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("A tela não terminou em 2 minutos.")
        End Using
        If erro IsNot Nothing Then Throw New Exception("Erro na thread de interface: " & erro.Message, erro)
    End Sub

    Private Sub Rodar(corpo As Action, fim As ManualResetEventSlim)
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, AddressOf Responder
        atual = Me
        timer.Start()
        Try
            corpo()
            Application.DoEvents()
        Catch ex As Exception
            erro = ex
        Finally
            timer.Stop()
            timer.Dispose()
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                Try
                    f.Close()
                    f.Dispose()
                Catch
                End Try
            Next
            atual = Nothing
            fim.Set()
        End Try
    End Sub

    Private Sub Responder(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' Depois de um erro num evento, fecha os diálogos para que o corpo termine.
            If erro IsNot Nothing AndAlso f.Modal Then f.DialogResult = DialogResult.Abort
            If Not f.Modal OrElse Not f.Visible OrElse tratados.Contains(f) Then Continue For
            tratados.Add(f)
            Dim campo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If campo IsNot Nothing Then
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
                Dialogos.Add(Textos(f))
                f.DialogResult = DialogResult.Cancel
            End If
        Next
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

    ''' <summary>A instância padrão (My.Forms) de um formulário do programa.</summary>
    Public Shared Function Padrao(nome As String) As Form
        Dim projeto = GetType(frmLogin).Assembly.GetType("MelreLia.My.MyProject")
        Dim forms = projeto.GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return forms.GetType().GetProperty(nome, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(forms)
    End Function

    Public Shared Function Aberto(nome As String) As Form
        Return Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Name = nome AndAlso f.Visible)
    End Function

    ''' <summary>
    ''' Responde Sim à próxima caixa de mensagem (a Tela responde OK, que não confirma), guardando o texto dela.
    ''' Posta na fila da janela antes do clique, a resposta roda no laço da caixa antes do timer da Tela.
    ''' </summary>
    Public Shared Sub ResponderSim(frm As Form, textos As List(Of String))
        frm.BeginInvoke(New MethodInvoker(
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    Dim campo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If campo IsNot Nothing AndAlso f.Modal Then
                        textos.Add(CStr(campo.GetValue(f)))
                        f.DialogResult = DialogResult.Yes
                        Exit Sub
                    End If
                Next
                ResponderSim(frm, textos)
            End Sub))
    End Sub

    Shared Sub New()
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
