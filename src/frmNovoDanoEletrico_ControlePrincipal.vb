' Builds, at run time, a flowchart of the electrical-damage process from database rows. Each step
' gets an action button, an information button below it, a four-light status panel on its right
' and, for non-root steps, an arrow label linking it to its parent step. The constructor first
' counts the active steps and sizes every per-step array to match, so it must finish before Load
' draws anything. All per-step arrays share one slot index, starting at 1, that is handed out in
' the order the rows are read. The information button fetches the help text by step id and shows
' it in a help window built in code, and this form stays disabled until that window closes.
Imports Modulos

Public Class frmNovoDanoEletrico_ControlePrincipal
    'declara e inicializa variaveis da classe
    'arrays
    Dim iintVetores As Integer = 1  'declara a variavel que irá receber a quantidade dos vetores

    ''' <summary>
    ''' Like every per-step array below, index 0 stays empty and slot N holds the N-th drawn step,
    ''' so one slot number reaches a step's panel, lights, buttons and texts.
    ''' </summary>
    Dim ipnl_Sinaleira_Passo(iintVetores) As Panel              'declara os paineis dentro do frame que irão receber os leds dos semafaros
    Dim ilbl_Vermelho_Passo(iintVetores) As Label               'declara os leds do semafaro - vermelho
    Dim ilbl_Amarelo_Passo(iintVetores) As Label                'declara os leds do semafaro - amarelo
    Dim ilbl_Verde_Passo(iintVetores) As Label                  'declara os leds do semafaro - verde
    Dim ilbl_Finaliza_Passo(iintVetores) As Label               'declara os leds do semafaro - finalizado
    ''' <summary>
    ''' Layout code adds this width wherever a step's status panel sits to the right of its action
    ''' button, so that neighbouring arrows and buttons do not overlap it.
    ''' </summary>
    Dim iintLagura_pnl_Sinaleira As Integer = 24 'declara a constante - Largura dos paineis dos semafaros

    Dim ibtn_Acao_Passo(iintVetores) As Button                  'declara os botoes de ação do passo
    Dim ibtn_Informacao_Passo(iintVetores) As Button            'declara os botões de ajuda de cada informação

    ''' <summary>
    ''' Arrow and button placement adds this height to the action button's height so that the
    ''' two-button stack of a step is treated as one block.
    ''' </summary>
    Dim iintAltura_btn_Informacao As Integer = 24               'declara a constante - Altura do bontão de informação

    Dim istr_Descricao_Acao_Passo(iintVetores) As String       'declara o array que ira receber a descrição da ação do passo
    Dim istr_Descricao_Informacao_Passo(iintVetores) As String 'declata o array que ira receber a descrição da informação (como fazer) do passo

    ''' <summary>
    ''' Although it is sized to twice the count, it is indexed only by the child step's slot, the
    ''' same as the other arrays.
    ''' </summary>
    Dim ilbl_Sentido_Passo(iintVetores * 2) As Label          'declara o nome das labels que indicam o sentido para o proximo passo  

    ''' <summary>
    ''' Rebuilt from scratch by InicializaFormularioAjuda on every information click, so it always
    ''' refers to the latest help window.
    ''' </summary>
    Dim ifrmAjuda As Form
    Dim itspMenuSuperior_frmAjuda As ToolStrip                 'declara o menu superior da tela de ajuda de cada passo
    Dim itsbFechar_frmAjuda As ToolStripButton                 'declara o botão de fechar do menu superior da tela de ajuda de cada passo
    Dim itxtTextoAjuda_frmAjuda As TextBox                     'declara a textbox que irá receber o texto de ajuda de cada passo
    Dim igbxAjuda_frmAjuda As GroupBox                         'Declara o grupo onde estara contida a textbox

    ''' <summary>
    ''' The count query has to run before the ReDim calls and both have to run before Load, because
    ''' InicializaDescricoesBotoes writes into these arrays by slot without checking their bounds.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        'redimensiona os vetores conforme a quantidade de registros
        PegaQuantidadeRegistros()
        ' The field initializers created these arrays with upper bound 1. Preserve keeps those
        ' still-empty elements while the bound grows to the count from PegaQuantidadeRegistros.
        ReDim Preserve ipnl_Sinaleira_Passo(iintVetores)
        ReDim Preserve ilbl_Vermelho_Passo(iintVetores)
        ReDim Preserve ilbl_Amarelo_Passo(iintVetores)
        ReDim Preserve ilbl_Verde_Passo(iintVetores)
        ReDim Preserve ilbl_Finaliza_Passo(iintVetores)
        ReDim Preserve ibtn_Acao_Passo(iintVetores)
        ReDim Preserve ibtn_Informacao_Passo(iintVetores)
        ReDim Preserve istr_Descricao_Acao_Passo(iintVetores)
        ReDim Preserve istr_Descricao_Informacao_Passo(iintVetores)
        ReDim Preserve ilbl_Sentido_Passo(iintVetores * 2)
    End Sub

    ''' <summary>
    ''' Drawing happens here rather than in the constructor, so pnlPrincipal already has its final
    ''' width when the root step is centred.
    ''' </summary>
    Private Sub frmNovoDanoEletrico_ControlePrincipal_Load(sender As Object, e As EventArgs) Handles Me.Load
        PreparaObjetos()
    End Sub

    ''' <summary>
    ''' Attached to every action button. It does not read the sender, so every button opens the same
    ''' form with the same fixed parameters and then shows a message box.
    ''' </summary>
    Private Sub ibtn_Acao_Passo_Click(sender As Object, e As EventArgs)
        Dim lobj As Object
        Dim vform As Form
        Dim strText As String
        Dim ldbl As Double
        Dim lint As Integer
        Dim lstrFormulario As String

        lobj = New Long() {20190121160547, 2}

        ldbl = 20190121160547
        lint = 2
        strText = "frmDanoEletricoLaudo"
        lstrFormulario = "Form1"

        ' The full type name is the assembly name, a dot and the form name. The form is created
        ' without a compile-time reference and is shown owned by this form.
        vform = Activator.CreateInstance(My.Application.Info.AssemblyName, My.Application.Info.AssemblyName & "." & lstrFormulario).Unwrap()
        vform.Show(Me)

        ' Late-bound call, so the created form must expose a public method with this name, or the
        ' call fails at run time.
        CallByName(vform, "SetaParametros", CallType.Method, lobj)

        MsgBox("BOTÃO AÇÃO", vbInformation, "teste")
    End Sub
    ''' <summary>
    ''' Reads the method rows of one step and, when their type is "Formulario", opens the form named
    ''' by nome_metodo and passes it the collected campo_metodo values.
    ''' </summary>
    Private Sub ChamaMetodo(ByVal aintId As Integer)
        Dim lstrTipo_Metodo As String = ""
        Dim lstrNome_Metodo As String = ""
        Dim lstrCampo_Metodo As String = ""
        Dim larrCampo_Metodo() As Object = New Object(0) {}
        Dim lintQtde_Campos As Integer = 0

        Dim lstrSQL As String = ""
        Dim lrsRegistro As New ADODB.Recordset
        Dim lform As Form

        ' Any exception, from the query or from creating the form, ends the method without a
        ' message.
        Try
            lstrSQL = "SELECT `fdemd`.*, `fdem`.`tipo_metodo`"
            lstrSQL &= "  FROM `fx_dan_ele_metodo_det` `fdemd`, `fx_dan_ele_metodo` `fdem`"
            lstrSQL &= " WHERE `fdem`.`id` = `fdemd`.`id_fluxo_dano_eletrico_meta`"
            ' The id is concatenated straight into the SQL text. It is an Integer, so only digits
            ' and a sign can appear there.
            lstrSQL &= "   AND `fdem`.`id_fx_dan_ele_controle` = " & aintId
            lstrSQL &= "   AND `fdemd`.`ativo`= 1"
            lstrSQL &= "   AND `fdem`.`ativo` = 1"
            lstrSQL &= " ORDER BY `fdemd`.`id` ASC"

            If classMySQL.Consultar(lstrSQL, lrsRegistro, True, True) Then
                With lrsRegistro
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            'Redimensiona o vetor conforme a quantidade de campos do metodo
                            ReDim Preserve larrCampo_Metodo(.RecordCount - 1)
                            Do While Not .EOF
                                ' Only the last row's tipo_metodo and nome_metodo are still held
                                ' once the loop ends. Earlier rows contribute only their
                                ' campo_metodo.
                                lstrTipo_Metodo = IIf(IsDBNull(.Fields("tipo_metodo").Value), "", .Fields("tipo_metodo").Value)
                                lstrNome_Metodo = IIf(IsDBNull(.Fields("nome_metodo").Value), "", .Fields("nome_metodo").Value)
                                lstrCampo_Metodo = IIf(IsDBNull(.Fields("campo_metodo").Value), "", .Fields("campo_metodo").Value)

                                larrCampo_Metodo(lintQtde_Campos) = lstrCampo_Metodo

                                .MoveNext()
                                lintQtde_Campos += 1
                            Loop
                        End If
                        .Close()
                    End If
                End With
            End If

            ' If nothing was read, lstrTipo_Metodo is still empty, no case matches and no form is
            ' opened.
            Select Case lstrTipo_Metodo
                Case "Formulario" 'Abre formulario
                    ' The form's type name is the assembly name, ".frm" and the method name, so
                    ' nome_metodo must hold a form's class name without its "frm" prefix.
                    lform = Activator.CreateInstance(My.Application.Info.AssemblyName, My.Application.Info.AssemblyName & ".frm" & lstrNome_Metodo).Unwrap()
                    lform.Show(Me)
                    ' Because the array is typed Object(), CallByName takes it as its argument
                    ' list, so InicializaValores gets one argument per campo_metodo value, in row
                    ' order.
                    CallByName(lform, "InicializaValores", CallType.Method, larrCampo_Metodo)
                Case "Rotina" 'Executa rotina do metodo
                Case "Mensagem" 'Executa Mensagem

            End Select
        Catch ex As Exception

        End Try
    End Sub
    
    ''' <summary>
    ''' Layout is suspended on the form and on the panel while dozens of controls are added, so
    ''' positions are not recalculated after each Add.
    ''' </summary>
    Private Sub PreparaObjetos()
        Me.SuspendLayout()

        pnlPrincipal.SuspendLayout()
        InicializaDescricoesBotoes()
        pnlPrincipal.ResumeLayout()

        ' Passing False skips an immediate layout pass on the form. The panel's own ResumeLayout
        ' above already laid out the new controls.
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Reads every active step with its parent link, direction and question, and draws them in
    ''' ascending step-id order. Each row is translated into a slot number and handed to
    ''' InicializaObjetosBotoes.
    ''' </summary>
    Private Sub InicializaDescricoesBotoes()
        Dim lintLarguraBtn_Acao As Integer = 160 'Largura do botão de ação
        Dim lintAlturaBtn_Acao As Integer = 68 'Altura do botão de ação
        Dim lintMargemTop As Integer = 6
        ' Centres the root button in the panel. For example, a panel 800 wide gives 800 / 2 - 160
        ' / 2 = 320, so the root occupies x 320 to 480.
        Dim lintMargemEsquerda As Integer = CInt(pnlPrincipal.Width / 2 - lintLarguraBtn_Acao / 2)

        Dim lintSentido As Integer 'Armazena em que direção vai a sinalização do passo
        Dim lintIdParent As Integer 'Armazena o ID do primeiro botao a sair deste processo
        Dim lintId As Integer 'Id da operação
        Dim lstrQuestion As String = ""

        ' Starts at 1 because slot 0 of every array is never used, and it increases once per row
        ' read.
        Dim lintAuxiliar As Integer = 1 'auxiliar para a impressão dos objetos na tela
        Dim lstrSQL As String = ""
        Dim lrsRegistro As New ADODB.Recordset
        ' Maps a step id from the database to the slot its controls received, because every layout
        ' method locates the parent by slot and not by id.
        Dim lcolSlot As New Dictionary(Of Integer, Integer) 'slot de cada id já desenhado

        Try
            lstrSQL = "SELECT `fdec`.`id` "
            lstrSQL &= "     , `fdec`.`descricao_acao`"
            lstrSQL &= "     , `fdec`.`descricao_informacao`"
            lstrSQL &= "     , `fdep`.`id_pai_fx_dan_ele_controle`"
            lstrSQL &= "     , `fdep`.`sentido`"
            lstrSQL &= "     , `fdep`.`question`"
            lstrSQL &= "  FROM `fx_dan_ele_controle` `fdec`"
            lstrSQL &= "     , `fx_dan_ele_processo` `fdep`"
            lstrSQL &= " WHERE `fdep`.`id_fx_dan_ele_controle` = `fdec`.`id`"
            lstrSQL &= "   AND `fdep`.`ativo` = 1"
            lstrSQL &= "   AND `fdec`.`ativo` = 1"
            lstrSQL &= " ORDER BY `fdec`.`id`"

            If classMySQL.Consultar(lstrSQL, lrsRegistro, True, True) Then
                With lrsRegistro
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            Do While Not .EOF
                                ' A null id becomes 0. A parent field of 0 is the root marker, so
                                ' a row whose id is null cannot be found again through lcolSlot.
                                lintId = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)
                                istr_Descricao_Acao_Passo(lintAuxiliar) = IIf(IsDBNull(.Fields("descricao_acao").Value), "", .Fields("descricao_acao").Value)
                                istr_Descricao_Informacao_Passo(lintAuxiliar) = IIf(IsDBNull(.Fields("descricao_informacao").Value), "", .Fields("descricao_informacao").Value)
                                lintSentido = IIf(IsDBNull(.Fields("sentido").Value), 0, .Fields("sentido").Value)
                                lintIdParent = IIf(IsDBNull(.Fields("id_pai_fx_dan_ele_controle").Value), 0, .Fields("id_pai_fx_dan_ele_controle").Value)
                                lstrQuestion = IIf(IsDBNull(.Fields("question").Value), "", .Fields("question").Value)

                                ' The stored parent is a controle id; it is turned into the slot
                                ' its own row received here, so its row must come earlier in the
                                ' result. Rows come by controle id, so a parent needs a lower id
                                ' than its children.
                                If lintIdParent <> 0 Then lintIdParent = lcolSlot(lintIdParent)
                                ' Must be recorded before the next rows are read, so that later
                                ' children can resolve this step as their parent.
                                lcolSlot(lintId) = lintAuxiliar
                                ' Each row takes the next slot, so the join must return no more
                                ' rows than the active-step count used to size the arrays.
                                ' Otherwise the slot runs past their upper bound and the Catch
                                ' stops the drawing.
                                InicializaObjetosBotoes(lintAuxiliar, lintMargemTop, lintMargemEsquerda, lintLarguraBtn_Acao, lintAlturaBtn_Acao, lintSentido, lintIdParent, lstrQuestion, lintId)

                                .MoveNext()
                                lintAuxiliar += 1
                            Loop
                        End If
                        .Close()
                    End If
                End With
            End If
        Catch ex As Exception
            ' Controls drawn before the failure stay on the panel, and the flowchart is simply cut
            ' short.
            MsgBox(ex.Message, MsgBoxStyle.Information, classPrincipal.pstrSistema)
        Finally
            ' Covers the case where an exception left the recordset open in the middle of the
            ' loop.
            If lrsRegistro.State = ADODB.ObjectStateEnum.adStateOpen Then lrsRegistro.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Creates the arrow label of a child step and places it against its parent's action button,
    ''' which is found by the parent's slot. Sentido 1 to 4 means up, down, left and right. Any
    ''' other value leaves the label at its default location, 0,0.
    ''' </summary>
    Private Sub InicializaObjetosSetas(ByVal aintAux As Integer, ByVal aintSentido As Integer, ByVal aintIdParent As Integer, ByVal astrQuestion As String)
        ilbl_Sentido_Passo(aintAux) = New Label

        With ilbl_Sentido_Passo(aintAux)
            .BackColor = Color.Transparent
            ' Pads the slot to four digits, so slot 7 gives "Passo_0007_lbl_Sentido".
            .Name = "Passo_" & Microsoft.VisualBasic.Right("0000" & aintAux, 4) & "_lbl_Sentido"
            .Text = astrQuestion
            .Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .Anchor = System.Windows.Forms.AnchorStyles.Top
            ' Puts the arrow just after the parent's action button in tab order, so the parent's
            ' button must already exist.
            .TabIndex = ibtn_Acao_Passo(aintIdParent).TabIndex + 1
            .ImageList = imlAuxiliar

            Select Case aintSentido 'sentido de qual direção o label ira apontar
                Case 1 'cima
                    ' With no question, only the 15x18 arrow icon is shown. With a question, the
                    ' label widens to hold the text beside the icon.
                    If astrQuestion.Trim = "" Then
                        .Size = New System.Drawing.Size(15, 18)
                        .TextAlign = ContentAlignment.TopLeft
                        .ImageAlign = ContentAlignment.MiddleCenter
                    Else
                        ' A short answer such as "Sim" has 3 characters and gets 44 pixels.
                        ' Anything longer gets 96 pixels.
                        .Size = New System.Drawing.Size(IIf(Len(.Text) <= 3, 44, 96), 18)
                        .TextAlign = ContentAlignment.MiddleRight
                        .ImageAlign = ContentAlignment.MiddleLeft
                    End If
                    .ImageKey = "seta_cima.png"
                    ' X is the parent's horizontal centre, so the label's left edge starts there,
                    ' and the label sits directly above the parent's action button. For a parent
                    ' at 320,6 the X is 320 + 80 = 400.
                    .Location = New System.Drawing.Point(CInt(ibtn_Acao_Passo(aintIdParent).Location.X + Math.Round(ibtn_Acao_Passo(aintIdParent).Size.Width / 2, 0)), _
                                                         CInt(ibtn_Acao_Passo(aintIdParent).Location.Y - .Size.Height))
                Case 2 'baixo
                    If astrQuestion.Trim = "" Then
                        .Size = New System.Drawing.Size(15, 18)
                        .TextAlign = ContentAlignment.TopLeft
                        .ImageAlign = ContentAlignment.MiddleCenter
                    Else
                        .Size = New System.Drawing.Size(IIf(Len(.Text) <= 3, 44, 96), 18)
                        .TextAlign = ContentAlignment.MiddleRight
                        .ImageAlign = ContentAlignment.MiddleLeft
                    End If
                    .ImageKey = "seta_baixo.png"
                    ' Starts below the parent's information button. For a parent at 320,6 with no
                    ' question, the Y is 6 + 68 + 24 = 98, so the arrow sits at 400,98.
                    .Location = New System.Drawing.Point(CInt(ibtn_Acao_Passo(aintIdParent).Location.X + Math.Round(ibtn_Acao_Passo(aintIdParent).Size.Width / 2, 0)), _
                                                         CInt(ibtn_Acao_Passo(aintIdParent).Location.Y + ibtn_Acao_Passo(aintIdParent).Size.Height + iintAltura_btn_Informacao))
                Case 3 'esquerda
                    If astrQuestion.Trim = "" Then
                        .Size = New System.Drawing.Size(15, 18)
                        .TextAlign = ContentAlignment.TopLeft
                        .ImageAlign = ContentAlignment.MiddleCenter
                    Else
                        ' Sideways arrows are taller, at 31 pixels, so the question sits above the
                        ' icon rather than beside it.
                        .Size = New System.Drawing.Size(IIf(Len(.Text) <= 3, 30, 86), 31)
                        .TextAlign = ContentAlignment.TopCenter
                        .ImageAlign = ContentAlignment.BottomCenter
                    End If
                    .ImageKey = "seta_esquerda.png"
                    ' The label's right edge touches the parent's left edge. Y is the middle of
                    ' the button stack: parent Y + round((68 + 24) / 2) = parent Y + 46.
                    .Location = New System.Drawing.Point(ibtn_Acao_Passo(aintIdParent).Location.X - .Size.Width, _
                                                         CInt(ibtn_Acao_Passo(aintIdParent).Location.Y + Math.Round((ibtn_Acao_Passo(aintIdParent).Size.Height + iintAltura_btn_Informacao) / 2, 0)))
                Case 4 'direita
                    If astrQuestion.Trim = "" Then
                        .Size = New System.Drawing.Size(15, 18)
                        .TextAlign = ContentAlignment.TopLeft
                        .ImageAlign = ContentAlignment.MiddleCenter
                    Else
                        .Size = New System.Drawing.Size(IIf(Len(.Text) <= 3, 30, 86), 31)
                        .TextAlign = ContentAlignment.TopCenter
                        .ImageAlign = ContentAlignment.BottomCenter
                    End If
                    .ImageKey = "seta_direita.png"
                    ' Starts past the parent's status panel. For a parent at x 320, the X is 320 +
                    ' 160 + 24 = 504.
                    .Location = New System.Drawing.Point(ibtn_Acao_Passo(aintIdParent).Location.X + ibtn_Acao_Passo(aintIdParent).Size.Width + iintLagura_pnl_Sinaleira, _
                                                         CInt(ibtn_Acao_Passo(aintIdParent).Location.Y + Math.Round((ibtn_Acao_Passo(aintIdParent).Size.Height + iintAltura_btn_Informacao) / 2, 0)))
            End Select

            pnlPrincipal.Controls.Add(ilbl_Sentido_Passo(aintAux))

        End With
    End Sub

    ''' <summary>
    ''' Creates a step's action button, its information button and its status panel. A root, with
    ''' parent slot 0, goes at the given top-left corner. A child is placed relative to its arrow,
    ''' which is drawn first. L_Top, L_Left, S_Width and S_Height are the root position and the
    ''' button size.
    ''' </summary>
    Private Sub InicializaObjetosBotoes(ByVal aintAux As Integer, ByVal L_Top As Long, ByVal L_Left As Long, ByVal S_Width As Long, ByVal S_Height As Long, _
                                        ByVal aintSentido As Integer, ByVal aintIdParent As Integer, ByVal astrQuestion As String, ByVal aintId As Integer)
        ibtn_Acao_Passo(aintAux) = New Button
        ibtn_Informacao_Passo(aintAux) = New Button

        With ibtn_Acao_Passo(aintAux)
            .BackColor = System.Drawing.SystemColors.Control
            .Name = "Passo_" & Microsoft.VisualBasic.Right("0000" & aintAux, 4) & "_btn_Acao"
            .Text = istr_Descricao_Acao_Passo(aintAux)
            .UseVisualStyleBackColor = True
            .Anchor = System.Windows.Forms.AnchorStyles.Top
            .TabStop = True
            .Size = New System.Drawing.Size(CInt(S_Width), CInt(S_Height))

            ' The step id, not the slot, is kept in Tag, because the help query in the information
            ' click is keyed by step id.
            .Tag = aintId
            ' Only a root takes its position from the L_Top and L_Left arguments. Every other
            ' step's position derives from its parent.
            If aintIdParent = 0 Then
                .Location = New System.Drawing.Point(CInt(L_Left), CInt(L_Top))
                .TabIndex = 0
            Else
                ' The arrow has to be created before the child is placed, because every child
                ' coordinate below is read from the arrow label's location and size.
                InicializaObjetosSetas(aintAux, aintSentido, aintIdParent, astrQuestion)

                Select Case aintSentido 'sentido de qual direção o label ira apontar
                    Case 1 'cima
                        ' Places the child so that its information button ends at the top of the
                        ' arrow: arrow Y - 68 - 24.
                        .Location = New System.Drawing.Point(ibtn_Acao_Passo(aintIdParent).Location.X, _
                                                             CInt(ilbl_Sentido_Passo(aintAux).Location.Y - .Size.Height - iintAltura_btn_Informacao))
                    Case 2 'baixo
                        ' Continuing the downward example, the arrow at 400,98 with height 18 puts
                        ' the child at 320,116, aligned with the parent's left edge.
                        .Location = New System.Drawing.Point(ibtn_Acao_Passo(aintIdParent).Location.X, _
                                                             ilbl_Sentido_Passo(aintAux).Location.Y + ilbl_Sentido_Passo(aintAux).Size.Height)
                    Case 3 'esquerda
                        ' Leaves 24 pixels between the child and the arrow for the child's own
                        ' status panel, which is drawn on its right.
                        .Location = New System.Drawing.Point(ilbl_Sentido_Passo(aintAux).Location.X - .Size.Width - iintLagura_pnl_Sinaleira, _
                                                             ibtn_Acao_Passo(aintIdParent).Location.Y)
                    Case 4 'direita
                        ' The child starts right after the arrow. With the arrow at 504 and 15
                        ' wide, the child goes at x 519, level with the parent's top.
                        .Location = New System.Drawing.Point(ilbl_Sentido_Passo(aintAux).Location.X + ilbl_Sentido_Passo(aintAux).Size.Width, _
                                                             ibtn_Acao_Passo(aintIdParent).Location.Y)
                End Select
                ' The tab order follows the tree: a child comes after its parent's information
                ' button, which itself comes after the parent's action button.
                .TabIndex = ibtn_Informacao_Passo(aintIdParent).TabIndex + 1
            End If

            ' The handler is added inside the With block so it attaches to the new button instance
            ' that was just created.
            AddHandler .Click, AddressOf ibtn_Acao_Passo_Click  'cria o evento Click para os botões de abertura dos formularios

        End With

        With ibtn_Informacao_Passo(aintAux)
            .BackColor = System.Drawing.SystemColors.Control
            .Name = "Passo_" & Microsoft.VisualBasic.Right("0000" & aintAux, 4) & "_btn_Informacao"
            .Text = istr_Descricao_Informacao_Passo(aintAux)
            .UseVisualStyleBackColor = True
            ' Read from the action button after its TabIndex was set above, so the information
            ' button always follows it in tab order.
            .TabIndex = ibtn_Acao_Passo(aintAux).TabIndex + 1
            .TabStop = False
            .Anchor = System.Windows.Forms.AnchorStyles.Top
            ' Sits flush under the action button, with the same width and a height of
            ' iintAltura_btn_Informacao. That block height is what the arrow offsets assume.
            .Location = New System.Drawing.Point(ibtn_Acao_Passo(aintAux).Location.X, ibtn_Acao_Passo(aintAux).Location.Y + ibtn_Acao_Passo(aintAux).Size.Height)
            .Size = New System.Drawing.Size(ibtn_Acao_Passo(aintAux).Size.Width, iintAltura_btn_Informacao)
            ' Carries the same step id as the action button, and ibtn_Informacao_Passo_Click reads
            ' it back to load the help text.
            .Tag = aintId

            AddHandler .Click, AddressOf ibtn_Informacao_Passo_Click

        End With

        pnlPrincipal.Controls.Add(ibtn_Acao_Passo(aintAux))
        pnlPrincipal.Controls.Add(ibtn_Informacao_Passo(aintAux))

        ' Called after the action button has its final location, so the status panel can be
        ' attached to its right edge.
        InicializaObjetosSemafaros(aintAux, ibtn_Acao_Passo(aintAux).Location.Y, ibtn_Acao_Passo(aintAux).Location.X, ibtn_Acao_Passo(aintAux).Size.Width)

    End Sub

    ''' <summary>
    ''' Loads the help text of the clicked step by its Tag id, disables this form and shows a
    ''' freshly built help window. The form is enabled again only through ifrmAjuda_FormClosed.
    ''' </summary>
    Private Sub ibtn_Informacao_Passo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lintId As Integer = CInt(sender.Tag)
        Dim strTexto As String = GetTextoAjuda_DanoEletrico(lintId)

        ' The help window is shown modeless, so disabling this form keeps the user from clicking
        ' other steps until the help window closes.
        Me.Enabled = False 'desabilita o formulario

        InicializaFormularioAjuda(strTexto)

        ifrmAjuda.Show(Me)
    End Sub

    ''' <summary>
    ''' Builds the four-light status panel of a step and places it against the right edge of the
    ''' action button, level with its top. L_Top and L_Left receive the button's Y and X.
    ''' </summary>
    Private Sub InicializaObjetosSemafaros(ByVal aintAux As Integer, ByVal L_Top As Long, ByVal L_Left As Long, ByVal S_Width As Long)
        ipnl_Sinaleira_Passo(aintAux) = New Panel
        ilbl_Vermelho_Passo(aintAux) = New Label
        ilbl_Amarelo_Passo(aintAux) = New Label
        ilbl_Verde_Passo(aintAux) = New Label
        ilbl_Finaliza_Passo(aintAux) = New Label

        'cria as imagens para o painel que simularão o comportamento de um semafaro
        ipnl_Sinaleira_Passo(aintAux).SuspendLayout()

        With ilbl_Vermelho_Passo(aintAux)
            .Name = "Passo_" & Microsoft.VisualBasic.Right("0000" & aintAux, 4) & "_lbl_Vermelho"
            .BackColor = Color.Transparent
            .ImageKey = "sinal_vermelho.png"
            .ImageList = imlAuxiliar
            ' The four lights are stacked at y 4, 24, 44 and 65 inside a 91-pixel panel, each
            ' 15x18 and each drawn from imlAuxiliar by its image key.
            .Location = New System.Drawing.Point(3, 4)
            .Size = New System.Drawing.Size(15, 18)
            .Text = ""
            .TabIndex = 0
            .Anchor = System.Windows.Forms.AnchorStyles.Top
        End With

        With ilbl_Amarelo_Passo(aintAux)
            .Name = "Passo_" & Microsoft.VisualBasic.Right("0000" & aintAux, 4) & "_lbl_Amarelo"
            .BackColor = Color.Transparent
            .ImageKey = "sinal_amarelo.png"
            .ImageList = imlAuxiliar
            .Location = New System.Drawing.Point(3, 24)
            .Size = New System.Drawing.Size(15, 18)
            .Text = ""
            .TabIndex = 1
            .Anchor = System.Windows.Forms.AnchorStyles.Top
        End With

        With ilbl_Verde_Passo(aintAux)
            .Name = "Passo_" & Microsoft.VisualBasic.Right("0000" & aintAux, 4) & "_lbl_Verde"
            .BackColor = Color.Transparent
            .ImageKey = "sinal_verde.png"
            .ImageList = imlAuxiliar
            .Location = New System.Drawing.Point(3, 44)
            .Size = New System.Drawing.Size(15, 18)
            .Text = ""
            .TabIndex = 2
            .Anchor = System.Windows.Forms.AnchorStyles.Top
        End With

        With ilbl_Finaliza_Passo(aintAux)
            .Name = "Passo_" & Microsoft.VisualBasic.Right("0000" & aintAux, 4) & "_lbl_Finaliza"
            .BackColor = Color.Transparent
            .ImageKey = "finalizado.png"
            .ImageList = imlAuxiliar
            .Location = New System.Drawing.Point(3, 65)
            .Size = New System.Drawing.Size(15, 18)
            .Text = ""
            .TabIndex = 3
            .Anchor = System.Windows.Forms.AnchorStyles.Top
        End With

        With ipnl_Sinaleira_Passo(aintAux) 'adiciona aos paineis todos os labels que simulam os semaforos
            .BackColor = System.Drawing.SystemColors.ControlDarkDark
            .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            .Controls.Add(ilbl_Vermelho_Passo(aintAux))
            .Controls.Add(ilbl_Amarelo_Passo(aintAux))
            .Controls.Add(ilbl_Verde_Passo(aintAux))
            .Controls.Add(ilbl_Finaliza_Passo(aintAux))
            ' Starts exactly where the action button ends. For a button at 320 with width 160 the
            ' panel sits at x 480 and spans 24 pixels, which is the gap the arrow layout leaves.
            .Location = New System.Drawing.Point(CInt(L_Left + S_Width), CInt(L_Top))
            .Name = "Passo_" & Microsoft.VisualBasic.Right("0000" & aintAux, 4) & "_pnl_Sinaleira"
            .Size = New System.Drawing.Size(iintLagura_pnl_Sinaleira, 91)
            .TabIndex = 0
            .Anchor = System.Windows.Forms.AnchorStyles.Top
        End With

        pnlPrincipal.Controls.Add(ipnl_Sinaleira_Passo(aintAux))    'adiciona ao painel principal
        ' Matches the SuspendLayout called on this panel before its labels were configured.
        ipnl_Sinaleira_Passo(aintAux).ResumeLayout(False)           'reorganiza os componentes no painel principal
    End Sub

    ''' <summary>
    ''' Sets iintVetores to the number of active steps plus one, so slots 1 to N fit. For example, 5
    ''' active rows give an upper bound of 6.
    ''' </summary>
    Private Sub PegaQuantidadeRegistros()
        Dim lstrSQL As String = "SELECT COUNT(*) `qtde` FROM `fx_dan_ele_controle` WHERE `ativo` = 1"
        Dim lrsRegistro As New ADODB.Recordset

        Try
            ' Reset first so that a failed or empty query still leaves arrays with bound 1 instead
            ' of an older count.
            iintVetores = 1 'inicializa

            If classMySQL.Consultar(lstrSQL, lrsRegistro, True, True) Then
                With lrsRegistro
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        ' Only the count is read here. The drawing query joins another table, so
                        ' its row count is not what this value measures.
                        If .RecordCount > 0 Then iintVetores = IIf(IsDBNull(.Fields("qtde").Value), 1, .Fields("qtde").Value) + 1
                        .Close()
                    End If
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, classPrincipal.pstrSistema)
        Finally
            ' Only drops the reference. The recordset was already closed inside the With block
            ' when it had been opened.
            lrsRegistro = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Builds the help window in code: a top toolbar with a close button over a group box holding a
    ''' read-only, multiline text box with the given text. Layout is suspended while the controls
    ''' are set up and resumed afterwards.
    ''' </summary>
    Private Sub InicializaFormularioAjuda(ByVal astrTextoAjuda As String)
        'inicializa as informações dos objetos do formulario
        ifrmAjuda = New Form
        itspMenuSuperior_frmAjuda = New ToolStrip
        itsbFechar_frmAjuda = New ToolStripButton
        itxtTextoAjuda_frmAjuda = New TextBox
        igbxAjuda_frmAjuda = New GroupBox

        itspMenuSuperior_frmAjuda.SuspendLayout()
        igbxAjuda_frmAjuda.SuspendLayout()
        ifrmAjuda.SuspendLayout()

        With itsbFechar_frmAjuda
            .Image = My.Resources.Resources.home
            .ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
            .ImageTransparentColor = System.Drawing.Color.Magenta
            .Name = "itsbFechar_frmAjuda"
            .Size = New System.Drawing.Size(46, 51)
            .Text = "&Fechar"
            .TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText

            ' Closing through this button raises FormClosed, the same path as the title-bar close,
            ' so the main form is re-enabled either way.
            AddHandler .Click, AddressOf itsbFechar_ifrmAjuda_Click
        End With

        With itspMenuSuperior_frmAjuda
            .Dock = DockStyle.Top
            .BackColor = Color.Transparent
            .Items.AddRange(New System.Windows.Forms.ToolStripButton() {itsbFechar_frmAjuda})
            .Location = New System.Drawing.Point(0, 0)
            .Name = "itspMenuSuperior_frmAjuda"
            .Size = New System.Drawing.Size(794, 54)
            .TabIndex = 0
            .Text = "Menu Superior"
        End With

        With itxtTextoAjuda_frmAjuda
            .Location = New System.Drawing.Point(6, 22)
            .Multiline = True
            .Name = "txtTextoAjuda_frmAjuda"
            .ScrollBars = ScrollBars.Both
            .Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .Size = New System.Drawing.Size(758, 461)
            .TabIndex = 1
            .TabStop = False
            .Enabled = True
            ' Read-only but still enabled, so the user can scroll and copy the help text while
            ' editing it is blocked.
            .ReadOnly = True
            .BackColor = System.Drawing.SystemColors.Window
            .Text = astrTextoAjuda
            .WordWrap = True
        End With

        With igbxAjuda_frmAjuda
            .Location = New System.Drawing.Point(12, 70)
            .Name = "igbxAjuda_frmAjuda"
            .Size = New System.Drawing.Size(770, 489)
            .TabIndex = 1
            .TabStop = False
            .Text = "Ajuda"
            .Controls.Add(itxtTextoAjuda_frmAjuda)
        End With

        With ifrmAjuda
            'Estabelecer dimensões à janela
            .AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
            .AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            .ClientSize = New System.Drawing.Size(794, 571)
            'Adicionar controlos ao formulário
            .Controls.Add(itspMenuSuperior_frmAjuda)
            .Controls.Add(igbxAjuda_frmAjuda)
            'Estabelecer estilo do formulário
            .Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            .KeyPreview = True
            .MaximizeBox = False
            .MinimizeBox = False
            .Enabled = True
            .Name = "ifrmAjuda"
            .StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            .Text = "Ajuda"
            .Icon = Me.Icon
            .ShowInTaskbar = False

            ' This handler is what restores the main form that ibtn_Informacao_Passo_Click
            ' disabled.
            AddHandler .FormClosed, AddressOf ifrmAjuda_FormClosed
        End With
        itspMenuSuperior_frmAjuda.ResumeLayout(False)
        itspMenuSuperior_frmAjuda.PerformLayout()
        igbxAjuda_frmAjuda.ResumeLayout(False)
        igbxAjuda_frmAjuda.PerformLayout()
        ifrmAjuda.ResumeLayout(False)
        ifrmAjuda.PerformLayout()
    End Sub

    Private Sub ifrmAjuda_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        ' Runs however the help window closes, whether by the toolbar button or by the title bar.
        Me.Enabled = True 'Habilita o formulario anterior
    End Sub

    Private Sub itsbFechar_ifrmAjuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ifrmAjuda.Close()
    End Sub
    'busca no banco de dados o texto de ajuda que será mostrado na tela
    Private Function GetTextoAjuda_DanoEletrico(ByVal aintId As Long) As String
        Dim lstrGrupo As String = ""
        Dim lstrItem As String = ""
        Dim lstrSubItem As String = ""
        Dim lstrDescricao As String = ""
        Dim lstrTipo As String = ""
        Dim lintGrupo As Integer = 0
        Dim lintItem As String = 0
        Dim lintSubitem As Integer = 0
        Dim lstrTipoItem As String = ""
        Dim lstrTipoSubItem As String = ""
        Dim lstrNumeroSubItem As String = ""
        Dim lstrAjuda As String = ""
        Dim lstrSQL As String = ""
        Dim lrsRegistro As New ADODB.Recordset

        Try
            ' Reads every active help row of the step in id order. The left join keeps help rows
            ' that have no linked information row, and their information fields then read as null.
            ' Each row becomes one or two text lines appended to lstrAjuda.
            lstrSQL = "SELECT `fdei`.*,`fdea`.`grupo_check`,`fdea`.`item_check`,`fdea`.`subitem_check` "
            lstrSQL &= "  FROM `fx_dan_ele_ajuda` `fdea`"
            lstrSQL &= "  LEFT JOIN `fx_dan_ele_informacao` `fdei` ON(`fdei`.`id` = `fdea`.`id_fx_dan_ele_informacao`)"
            lstrSQL &= " WHERE `fdea`.`ativo`= 1 "
            ' The step id is concatenated into the SQL. It arrives as a number, so only digits and
            ' a sign can appear there.
            lstrSQL &= "   AND `fdea`.`id_fx_dan_ele_controle` = " & aintId
            lstrSQL &= " ORDER BY `fdea`.`id_fx_dan_ele_controle` ASC, `fdea`.`id` ASC"

            If classMySQL.Consultar(lstrSQL, lrsRegistro, True, True) Then
                With lrsRegistro
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then

                            lstrAjuda = ""
                            Do While Not .EOF
                                lstrGrupo = IIf(IsDBNull(.Fields("grupo").Value), "", .Fields("grupo").Value)
                                lstrItem = IIf(IsDBNull(.Fields("item").Value), "", .Fields("item").Value)
                                lstrSubItem = IIf(IsDBNull(.Fields("subitem").Value), "", .Fields("subitem").Value)
                                lstrDescricao = IIf(IsDBNull(.Fields("descricao").Value), "", .Fields("descricao").Value)
                                ' A null tipo, which includes the case where the left join found
                                ' no information row, is treated as "Prodist".
                                lstrTipo = IIf(IsDBNull(.Fields("tipo").Value), "Prodist", .Fields("tipo").Value)

                                ' The three flags choose the parts of each help entry. With
                                ' Prodist, grupo "8", item "2", subitem "a" and all flags set to
                                ' 1, the entry is "Seção 8", a line break, then "Item 2 - a - "
                                ' and the description. With every flag at 0, it is a single space
                                ' followed by the description.
                                lintGrupo = IIf(IsDBNull(.Fields("grupo_check").Value), 0, .Fields("grupo_check").Value)
                                lintItem = IIf(IsDBNull(.Fields("item_check").Value), 0, .Fields("item_check").Value)
                                lintSubitem = IIf(IsDBNull(.Fields("subitem_check").Value), 0, .Fields("subitem_check").Value)

                                'Seta variaveis para concatenação
                                Select Case lstrTipo
                                    ' Only Prodist has a label for the item part. The other known
                                    ' types label only the group part, and an item then appears as
                                    ' its bare value.
                                    Case "Prodist"
                                        lstrTipoItem = "Seção"
                                        lstrTipoSubItem = "Item"
                                        lstrNumeroSubItem = ""
                                    Case "Resolução"
                                        lstrTipoItem = "REN"
                                        lstrTipoSubItem = ""
                                        lstrNumeroSubItem = ""
                                    Case "Lei"
                                        lstrTipoItem = "Lei"
                                        lstrTipoSubItem = ""
                                        lstrNumeroSubItem = ""
                                    Case "Decreto"
                                        lstrTipoItem = "Decreto"
                                        lstrTipoSubItem = ""
                                        lstrNumeroSubItem = ""
                                    ' An unknown tipo leaves both labels empty, so a checked group
                                    ' still appears, as its value after a single leading space.
                                    Case Else
                                        lstrTipoItem = ""
                                        lstrTipoSubItem = ""
                                        lstrNumeroSubItem = ""
                                End Select

                                'Monta string final de previsão a ser mostrada
                                'Verifica se é necessário quebra de linha entre itens
                                lstrAjuda &= IIf(lstrAjuda.Trim <> "", vbNewLine, "") & IIf(lintGrupo = 1, IIf(lstrGrupo.Trim <> "", lstrTipoItem.Trim & " " & lstrGrupo.Trim & vbNewLine, ""), "") & IIf(lintItem = 1, IIf(lstrItem.Trim <> "", (lstrTipoSubItem.Trim & " " & lstrItem.Trim).Trim, ""), "") & IIf((lintGrupo = 1 Or lintItem = 1) And lintSubitem = 1, " - ", "") & IIf(lintSubitem = 1, lstrSubItem.Trim, "") & IIf(lintGrupo = 1 Or lintItem = 1 Or lintSubitem = 1, " - ", " ") & lstrDescricao.Trim

                                'seleciona o proximo registro
                                .MoveNext()
                            Loop
                        End If
                        .Close()
                    End If
                End With
            End If

            ' Empty when nothing matched or the query was not opened, and
            ' ibtn_Informacao_Passo_Click still shows the window with no text.
            GetTextoAjuda_DanoEletrico = lstrAjuda
            ' Leaving the Try runs the Finally block before the function returns.
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, classPrincipal.pstrSistema)
            ' After the message, the caller still gets an empty string, so the help window opens
            ' blank instead of failing.
            GetTextoAjuda_DanoEletrico = ""
        Finally
            lrsRegistro = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Holds no statements, only comments recording the layout of the two tables read by
    ''' InicializaDescricoesBotoes. Those comments give a default of 0 for both the parent link and
    ''' the direction, and 0 is the value the drawing code treats as a root step.
    ''' </summary>
    Private Sub Anotacoes_ServePraNada_NaoMexa()
        'CREATE TABLE `fx_dan_ele_controle` (
        '`id` BIGINT NOT NULL AUTO_INCREMENT,
        'PRIMARY KEY(`id`),
        '`cod_acao` VARCHAR(10) NULL,
        '`descricao_acao` VARCHAR(50) NULL,
        '`descricao_informacao` TEXT NULL,
        '`ordem` BIGINT NULL,
        '`ativo` BOOLEAN DEFAULT true,
        '`usuario_criou` BIGINT NULL DEFAULT 1, 
        '`dt_inclusao` DATETIME NULL DEFAULT '0000-00-00', 
        '`usuario_alterou` BIGINT NULL DEFAULT 1,
        '`dt_alterado` DATETIME NULL DEFAULT '0000-00-00'
        ') ENGINE = MyISAM DEFAULT CHARSET = Latin1;

        'CREATE TABLE `fx_dan_ele_processo` (
        '`id` BIGINT NOT NULL AUTO_INCREMENT,
        'PRIMARY KEY(`id`),
        '`id_fx_dan_ele_controle` BIGINT NULL,
        '`id_pai_fx_dan_ele_controle` BIGINT  NULL DEFAULT 0,
        '`question` VARCHAR(30) NULL,
        '`sentido` INT NULL DEFAULT 0,
        '`ordem` BIGINT NULL,
        '`ativo` BOOLEAN DEFAULT true,
        '`usuario_criou` BIGINT NULL DEFAULT 1, 
        '`dt_inclusao` DATETIME NULL DEFAULT '0000-00-00', 
        '`usuario_alterou` BIGINT NULL DEFAULT 1,
        '`dt_alterado` DATETIME NULL DEFAULT '0000-00-00'
        ') ENGINE = MyISAM DEFAULT CHARSET = Latin1;
    End Sub
End Class
