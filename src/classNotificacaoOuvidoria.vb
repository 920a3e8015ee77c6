' Shows a pop-up that lists the pending ombudsman referrals for the sectors linked to usuario.id,
' then pushes their next alert time forward when the pop-up closes. The constructor stores the
' owner form and builds a read-only text box. On Load, one query fills that text box and records
' each shown referral id in iEncaminhamentosExibidos. On close, that list limits the UPDATE to
' exactly those referrals. Both steps read the time from GetDataHoraMySQL, so the due-date filter
' and the next alert follow the database clock.
Imports Modulos.classPrincipal

Public Class classNotificacaoOuvidoria
    Inherits Form

    ''' <summary>
    ''' The owner form gives the pop-up its position in the constructor and its icon in Load, so it
    ''' must not be Nothing when the form is built.
    ''' </summary>
    Private iFormularioOrigem As Form
    ''' <summary>
    ''' Referral ids are kept as strings so Fechado can join them straight into an SQL IN list.
    ''' </summary>
    Private iEncaminhamentosExibidos As New System.Collections.Generic.List(Of String)
    Private WithEvents irtCaixaTexto As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Created in InicializaComponentes and released in Dispose.
    ''' </summary>
    Private irtComponentes As System.ComponentModel.IContainer

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the container throws.
        Try
            If disposing AndAlso Not irtComponentes Is Nothing Then
                irtComponentes.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' The owner is stored before InicializaComponentes runs, because that method reads the owner's
    ''' location and size.
    ''' </summary>
    Public Sub New(ByVal pFormOwner As Form)
        Me.iFormularioOrigem = pFormOwner

        InicializaComponentes()
    End Sub

    Sub InicializaComponentes()

        irtComponentes = New System.ComponentModel.Container()
        ' 
        ' txtObservacao
        ' 
        Me.irtCaixaTexto = New System.Windows.Forms.TextBox
        With irtCaixaTexto
            ' The text box fills the form through Dock, so the anchor and the 10x10 size are
            ' overridden once it is added.
            .Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            .Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .Location = New System.Drawing.Point(0, 0)
            .Name = "txtObservacao"
            .Size = New System.Drawing.Size(10, 10)
            .TabIndex = 0
            .Text = ""
            .Multiline = True
            .BackColor = SystemColors.Control
            .TextAlign = HorizontalAlignment.Left
            .ScrollBars = ScrollBars.Vertical
            .WordWrap = True
            ' The text box is read-only and has no tab stop, so the user can only scroll and
            ' select text in it.
            .ReadOnly = True
            .Dock = DockStyle.Fill
            .TabStop = False
        End With
        ' 
        ' frmNotificacaoOuvidoria
        ' 
        With Me
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(500, 100)
            Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
            Me.KeyPreview = True
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "frmNotificacaoOuvidoria"
            Me.ShowInTaskbar = False
            Me.ShowIcon = True
            ' This aligns the pop-up's bottom edge with the owner's bottom edge, 10 pixels in from
            ' its left. For example, an owner at (50,100) that is 600 high puts a pop-up of outer
            ' height h at (60, 700-h). Me.Size.Height already includes the 500x100 client size set
            ' above.
            Me.Location = New System.Drawing.Point(iFormularioOrigem.Location.X + 10, iFormularioOrigem.Location.Y + (iFormularioOrigem.Size.Height - Me.Size.Height))
            ' Manual start position makes Windows use the Location computed above instead of
            ' placing the form itself.
            Me.StartPosition = FormStartPosition.Manual
            Me.Text = "ALERTA - Notificação Ouvidoria"
            Me.Controls.Add(irtCaixaTexto)
            Me.TopMost = True
            Me.ForeColor = Color.Red
        End With

        ' The handlers are attached here rather than with Handles, so they only run on forms built
        ' through this constructor.
        AddHandler Load, AddressOf EventoFormulario_Carregando
        AddHandler FormClosed, AddressOf EventoFormulario_Fechado

    End Sub

    Public Sub EventoFormulario_Carregando(ByVal sender As Object, ByVal e As EventArgs)
        Dim irtDataHoraAtual As Date

        ' Server time, not local time, decides which referrals are due.
        irtDataHoraAtual = GetDataHoraMySQL()

        Me.Icon = Me.iFormularioOrigem.Icon

        Dim yMySQL As String = ""
        Dim yRsConsulta As New ADODB.Recordset

        yMySQL = "SELECT `ouvidoria`.`id`, " + vbCrLf
        yMySQL = yMySQL + "      `ouvidoria`.`protocolo`,  " + vbCrLf
        yMySQL = yMySQL + "      `ouvidoria`.`protocolo_sub`,  " + vbCrLf
        yMySQL = yMySQL + "      `ouvidoria`.`id_classificacao_comercial`, " + vbCrLf
        yMySQL = yMySQL + "      `ouvidoria`.`descricao_classificacao_comercial`, " + vbCrLf
        yMySQL = yMySQL + "      `ouvidoria`.`nome_usuario`, " + vbCrLf
        yMySQL = yMySQL + "      `ouvidoria_encaminhamento`.`id` `id_encaminhamento`, " + vbCrLf
        yMySQL = yMySQL + "      `ouvidoria_encaminhamento`.`observacao`, " + vbCrLf
        yMySQL = yMySQL + "      `ouvidoria_encaminhamento`.`descricao_ouvidoria_usuario`, " + vbCrLf
        yMySQL = yMySQL + "      `ouvidoria_encaminhamento`.`descricao_ouvidoria_setor` " + vbCrLf
        yMySQL = yMySQL + "  FROM " + Modulos.classPrincipal.mySqlDataBase + ".`ouvidoria_encaminhamento`, " + vbCrLf
        yMySQL = yMySQL + "       " + Modulos.classPrincipal.mySqlDataBase + ".`ouvidoria_controle`, " + vbCrLf
        yMySQL = yMySQL + "       " + Modulos.classPrincipal.mySqlDataBase + ".`ouvidoria` " + vbCrLf
        yMySQL = yMySQL + " WHERE `ouvidoria_controle`.`id` = `ouvidoria_encaminhamento`.`id_ouvidoria_controle` " + vbCrLf
        yMySQL = yMySQL + "   AND `ouvidoria_controle`.`id_ouvidoria` = `ouvidoria_encaminhamento`.`id_ouvidoria_controle_ouvidoria` " + vbCrLf
        yMySQL = yMySQL + "   AND `ouvidoria`.`id` = `ouvidoria_controle`.`id_ouvidoria` " + vbCrLf
        yMySQL = yMySQL + "   AND `ouvidoria`.`status_enc` = 'PE' " + vbCrLf
        ' A referral with data_notificacao 10:15:00 is left out at 10:14:59 and shown from
        ' 10:15:00 on. A NULL value, meaning it was never notified, is always due.
        yMySQL = yMySQL + "   AND (`ouvidoria_encaminhamento`.`data_notificacao` IS NULL OR `ouvidoria_encaminhamento`.`data_notificacao` <= '" & Format(irtDataHoraAtual, "yyyy-MM-dd HH:mm:ss") & "') " + vbCrLf
        yMySQL = yMySQL + "   AND EXISTS(SELECT * " + vbCrLf
        yMySQL = yMySQL + "                FROM `ouvidoria_usuario_setor` " + vbCrLf
        ' Only referrals whose sector is linked to usuario.id in ouvidoria_usuario_setor are
        ' listed.
        yMySQL = yMySQL + "               WHERE `ouvidoria_usuario_setor`.`id_ouvidoria_usuario` = " & usuario.id & " " + vbCrLf
        yMySQL = yMySQL + "                 AND `ouvidoria_usuario_setor`.`id_ouvidoria_setor` = `ouvidoria_encaminhamento`.`id_ouvidoria_setor`) "

        ' If the query fails, nothing is shown and the id list stays empty, so closing the form
        ' updates nothing.
        If Modulos.classMySQL.Consultar(yMySQL, yRsConsulta, True, True) Then
            With yRsConsulta
                ' The fields are only read, and the recordset only closed, when it is open.
                If .State = ADODB.ObjectStateEnum.adStateOpen Then

                    If .RecordCount > 0 Then
                        Do While Not .EOF
                            '' montando a caixa de mensagem
                            With Me.irtCaixaTexto
                                ' A NULL text field is shown as 0 here, so a missing nome_usuario
                                ' reads "De:0". The Tipo and Obs lines use an empty string
                                ' instead.
                                .Text = .Text & "De:" & IIf(IsDBNull(yRsConsulta.Fields("nome_usuario").Value), 0, yRsConsulta.Fields("nome_usuario").Value) & vbCrLf
                                .Text = .Text & "Para:" & IIf(IsDBNull(yRsConsulta.Fields("descricao_ouvidoria_usuario").Value), 0, yRsConsulta.Fields("descricao_ouvidoria_usuario").Value) & vbCrLf
                                .Text = .Text & "Setor:" & IIf(IsDBNull(yRsConsulta.Fields("descricao_ouvidoria_setor").Value), 0, yRsConsulta.Fields("descricao_ouvidoria_setor").Value) & vbCrLf
                                ' Together with the next two lines, this builds one line such as
                                ' "Protocolo:123/4 - 56", where 56 is the ouvidoria id.
                                .Text = .Text & "Protocolo:" & IIf(IsDBNull(yRsConsulta.Fields("protocolo").Value), 0, yRsConsulta.Fields("protocolo").Value)
                                .Text = .Text & "/" & IIf(IsDBNull(yRsConsulta.Fields("protocolo_sub").Value), 0, yRsConsulta.Fields("protocolo_sub").Value)
                                .Text = .Text & " - " & IIf(IsDBNull(yRsConsulta.Fields("id").Value), 0, yRsConsulta.Fields("id").Value) & vbCrLf
                                .Text = .Text & "Tipo: " & IIf(IsDBNull(yRsConsulta.Fields("id_classificacao_comercial").Value), "", yRsConsulta.Fields("id_classificacao_comercial").Value) & " - " & IIf(IsDBNull(yRsConsulta.Fields("descricao_classificacao_comercial").Value), "", yRsConsulta.Fields("descricao_classificacao_comercial").Value) & vbCrLf
                                .Text = .Text & "Obs: " & IIf(IsDBNull(yRsConsulta.Fields("observacao").Value), "", yRsConsulta.Fields("observacao").Value)
                            End With

                            ' The aliased referral id, not the ouvidoria id, is what Fechado later
                            ' updates.
                            iEncaminhamentosExibidos.Add(yRsConsulta.Fields("id_encaminhamento").Value.ToString())

                            yRsConsulta.MoveNext()

                            ' The separator goes only between records, so three referrals get two
                            ' separators.
                            If Not yRsConsulta.EOF Then
                                Me.irtCaixaTexto.Text = Me.irtCaixaTexto.Text + vbCrLf & "========" & vbCrLf
                            End If
                        Loop

                        ' This puts the caret at the start so the view opens on the first
                        ' referral.
                        Me.irtCaixaTexto.SelectionStart = 0
                        Me.irtCaixaTexto.SelectionLength = 0

                    End If

                    ' The recordset is closed inside the open-state check.
                    .Close()

                End If

            End With
        End If

        yRsConsulta = Nothing

    End Sub

    ''' <summary>
    ''' Adds 1 to the alert count and sets the next alert to the server time plus 15 minutes, so
    ''' closing at 10:00:00 stores 10:15:00. Only the referrals listed in the pop-up are
    ''' updated.
    ''' </summary>
    Public Sub EventoFormulario_Fechado(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        Dim irtDataHoraAtual As Date

        ' With nothing shown there is nothing to reschedule, and the IN list below would be empty.
        If iEncaminhamentosExibidos.Count = 0 Then Exit Sub

        ' The time is read again at close, so the next alert counts from closing time, not from
        ' when the form loaded.
        irtDataHoraAtual = GetDataHoraMySQL()

        Dim yMySQL As String = ""

        ' This is a multi-table UPDATE joined the same way as the Load query, though only
        ' ouvidoria_encaminhamento columns change.
        yMySQL = "UPDATE " + Modulos.classPrincipal.mySqlDataBase + ".`ouvidoria_encaminhamento`, " + vbCrLf
        yMySQL = yMySQL + "      " + Modulos.classPrincipal.mySqlDataBase + ".`ouvidoria_controle`, " + vbCrLf
        yMySQL = yMySQL + "      " + Modulos.classPrincipal.mySqlDataBase + ".`ouvidoria` " + vbCrLf
        yMySQL = yMySQL + "   SET `ouvidoria_encaminhamento`.`quantidade_notificacao` = `ouvidoria_encaminhamento`.`quantidade_notificacao` + 1, " + vbCrLf
        yMySQL = yMySQL + "       `ouvidoria_encaminhamento`.`data_notificacao` = '" & Format(DateAdd(DateInterval.Minute, 15, irtDataHoraAtual), "yyyy-MM-dd HH:mm:ss") & "' " + vbCrLf
        yMySQL = yMySQL + " WHERE `ouvidoria_controle`.`id` = `ouvidoria_encaminhamento`.`id_ouvidoria_controle` " + vbCrLf
        yMySQL = yMySQL + "   AND `ouvidoria_controle`.`id_ouvidoria` = `ouvidoria_encaminhamento`.`id_ouvidoria_controle_ouvidoria` " + vbCrLf
        yMySQL = yMySQL + "   AND `ouvidoria`.`id` = `ouvidoria_controle`.`id_ouvidoria` " + vbCrLf
        yMySQL = yMySQL + "   AND `ouvidoria`.`status_enc` = 'PE' " + vbCrLf
        ' The Load filters are repeated, so a shown referral whose status has left 'PE' or whose
        ' alert time has been moved into the future since loading is not touched.
        yMySQL = yMySQL + "   AND (`ouvidoria_encaminhamento`.`data_notificacao` IS NULL OR `ouvidoria_encaminhamento`.`data_notificacao` <= '" & Format(irtDataHoraAtual, "yyyy-MM-dd HH:mm:ss") & "') "
        yMySQL = yMySQL + "   AND EXISTS(SELECT * "
        yMySQL = yMySQL + "                FROM `ouvidoria_usuario_setor` "
        yMySQL = yMySQL + "               WHERE `ouvidoria_usuario_setor`.`id_ouvidoria_usuario` = " & usuario.id & " "
        yMySQL = yMySQL + "                 AND `ouvidoria_usuario_setor`.`id_ouvidoria_setor` = `ouvidoria_encaminhamento`.`id_ouvidoria_setor`) "
        ' For example, the ids {"7","9"} give "IN (7,9)".
        yMySQL = yMySQL + "   AND `ouvidoria_encaminhamento`.`id` IN (" & String.Join(",", iEncaminhamentosExibidos.ToArray()) & ") "

        Modulos.classMySQL.Executar(yMySQL, True, True, 0)

    End Sub

End Class
