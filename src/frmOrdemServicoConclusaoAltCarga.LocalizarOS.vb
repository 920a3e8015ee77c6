' Loads a service order, identified by a protocol string and a sub-number, from the `os` table
' into the form's text boxes. It derives a due date from the request date plus a day count. When
' the order is tied to a consumer unit, it reads that unit from `uc` to show its phase type and
' voltage, then hands the unit's meter and branch ids to LocalizarMedidor and LocalizarRamal. On
' close, an owner named frmOrdemServico has its Pesquisar method invoked; the owner is then
' brought forward and this form disposes itself.
Imports Modulos

Partial Public Class frmOrdemServicoConclusaoAltCarga
    Inherits System.Windows.Forms.Form

#Region "Variáveis Globais do Formulário"

    ''' <summary>
    ''' Protocol pair given to the constructor; nothing else in this file changes these fields.
    ''' </summary>
    Private protocolo As String = ""
    Private sub_protocolo As Integer = 0

#End Region

    ''' <summary>
    ''' InitializeComponent runs before the fields are stored, so the controls exist before any
    ''' later code fills them.
    ''' </summary>
    Public Sub New(ByVal pProtocolo As String, ByVal pSubProtocolo As Integer)
        InitializeComponent()
        protocolo = pProtocolo
        sub_protocolo = pSubProtocolo
    End Sub

    Private Sub frmOrdemServicoAgenda_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' With no owner, no refresh happens and only Dispose runs.
        If Not Owner Is Nothing Then
            Select Case Owner.Name
                Case "frmOrdemServico"
                    ' Late-bound call by name: the owner must expose a public Pesquisar method
                    ' taking no arguments, or CallByName throws at run time.
                    CallByName(Owner, "Pesquisar", CallType.Method)
            End Select
            Owner.BringToFront()
        End If
        Dispose()
    End Sub

#Region "Funções e Procedimentos Auxiliares do Formulário"

    '========================================================================================================================================================================================================
    'Função para localizar informações sobre a OS.
    '========================================================================================================================================================================================================
    Private Sub LocalizarOS(ByVal id_protocolo As String, ByVal id_sub As Integer)
        ' These start at zero or empty, so when the order or unit is not found, the meter and
        ' branch lookups at the end are skipped.
        Dim id_medidor As Long = 0
        Dim tag As String = ""
        Dim strSQL As String = ""
        Dim rstOS As New ADODB.Recordset
        Dim rstUC As New ADODB.Recordset
        Dim id_ramal As Long = 0
        Dim tensao As String = ""
        Dim id_uc As Long = 0
        Dim id_reclamante As Long = 0

        Try

            '------------------------------------------------------------------------------------------------------------------------------------------------------
            'Localizar as informações da OS.
            '------------------------------------------------------------------------------------------------------------------------------------------------------
            strSQL = "SELECT `data`, " & _
                          "`id_class_comercial`, " & _
                          "`solicitante`, " & _
                          "`descricao_motivo`, " & _
                          "`prazo`, " & _
                          "`ti`, " & _
                          "`id_uc`, " & _
                          "`id_reclamante`, " & _
                          "`nome`, " & _
                          "`historico`  " & _
                     " FROM `os` " & _
                     " WHERE `id` = '" & Replace(Replace(id_protocolo, "\", "\\"), "'", "''") & "'" & _
                     "   AND `id_sub` = " & id_sub

            ' The id is embedded as a MySQL string literal with backslashes doubled and quotes
            ' doubled, so O'1\ becomes 'O''1\\'. id_sub, being an Integer, goes in unquoted.
            If classMySQL.Consultar(strSQL, rstOS, True, True) Then
                With rstOS
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        ' Every text box is filled only when the order exists; otherwise the
                        ' controls keep their previous contents.
                        If .RecordCount > 0 Then

                            ' A null unit or claimant id becomes 0, which the checks below treat
                            ' as absent.
                            id_uc = IIf(IsDBNull(.Fields("id_uc").Value), 0, .Fields("id_uc").Value)
                            id_reclamante = IIf(IsDBNull(.Fields("id_reclamante").Value), 0, .Fields("id_reclamante").Value)

                            txtCodigo.Text = id_protocolo
                            txtSubCodigo.Text = id_sub
                            ' A null request date shows the fixed placeholder 01/01/1951 00:00:00,
                            ' which still passes IsDate below and yields a due date from it.
                            txtDataSolicitacao.Text = Format(IIf(IsDBNull(.Fields("data").Value), "01/01/1951 00:00:00", .Fields("data").Value), "dd/MM/yyyy HH:mm:ss")
                            txtNomeSolicitante.Text = IIf(IsDBNull(.Fields("solicitante").Value), "", .Fields("solicitante").Value)
                            txtMotivo.Text = IIf(IsDBNull(.Fields("descricao_motivo").Value), "", .Fields("descricao_motivo").Value)
                            txtTI.Text = IIf(IsDBNull(.Fields("ti").Value), "", .Fields("ti").Value)
                            ' A null term shows 0, which leads to "<Sem prazo>" below.
                            txtPrazo.Text = IIf(IsDBNull(.Fields("prazo").Value), 0, .Fields("prazo").Value)
                            txtHistorico.Text = IIf(IsDBNull(.Fields("historico").Value), "", .Fields("historico").Value)
                            txtCodigoComercial.Text = IIf(IsDBNull(.Fields("id_class_comercial").Value), 0, .Fields("id_class_comercial").Value)
                            ' A non-numeric commercial code looks up description id 0 instead of
                            ' breaking the SQL.
                            txtDescrCodComercial.Text = classPrincipal.GetValorCampoTabela("`descricao`", _
                                                                                           "`classificacao_comercial`", _
                                                                                           "`id` = " & IIf(IsNumeric(txtCodigoComercial.Text), txtCodigoComercial.Text, 0), _
                                                                                           "", _
                                                                                           True)

                            ' A unit id takes precedence over a claimant id; when both are 0, the
                            ' label reads "Cód Recl.:" and the box shows 0.
                            If id_uc > 0 Then
                                lblVar.Text = "Código UC:"
                                txtCodigoVar.Text = id_uc
                            Else
                                lblVar.Text = "Cód Recl.:"
                                txtCodigoVar.Text = id_reclamante
                            End If

                            txtDescricaoVar.Text = IIf(IsDBNull(.Fields("nome").Value), "", .Fields("nome").Value)

                            '--------------------------------------------------------------------------------------------------------------------------------------
                            'Calcular o vencimento do prazo.
                            '--------------------------------------------------------------------------------------------------------------------------------------
                            txtDataVencto.Text = "<Sem prazo>"

                            ' Only a positive numeric term on a valid date replaces "<Sem prazo>".
                            If IsNumeric(txtPrazo.Text) Then
                                If txtPrazo.Text > 0 Then
                                    If IsDate(txtDataSolicitacao.Text) Then
                                        ' DateValue drops the time part, so a request at 14:30 on
                                        ' day D with a term of 5 falls due on day D+5.
                                        txtDataVencto.Text = Format(DateAdd(DateInterval.Day, CDbl(txtPrazo.Text), DateValue(txtDataSolicitacao.Text)), "dd/MM/yyyy")
                                    End If
                                End If
                            End If

                            '--------------------------------------------------------------------------------------------------------------------------------------
                            'Localizar as informações da UC.
                            '--------------------------------------------------------------------------------------------------------------------------------------
                            id_medidor = 0
                            ' Reset again so a missing unit row leaves no meter or branch id to
                            ' look up.
                            tag = ""
                            tensao = ""
                            id_ramal = 0

                            ' The unit is read only for orders tied to one; claimant-only orders
                            ' leave the phase and voltage boxes untouched.
                            If id_uc > 0 Then
                                strSQL = "SELECT * " & _
                                         "FROM `uc` " & _
                                         "WHERE `id` = " & id_uc

                                If classMySQL.Consultar(strSQL, rstUC, True, True) Then
                                    With rstUC
                                        If .State = ADODB.ObjectStateEnum.adStateOpen Then
                                            If .RecordCount > 0 Then
                                                id_medidor = IIf(IsDBNull(.Fields("id_medidor").Value), 0, .Fields("id_medidor").Value)
                                                tag = IIf(IsDBNull(.Fields("tipo_fase").Value), "", .Fields("tipo_fase").Value)
                                                tensao = IIf(IsDBNull(.Fields("tensao").Value), "", .Fields("tensao").Value)
                                                id_ramal = IIf(IsDBNull(.Fields("id_ramal").Value), 0, .Fields("id_ramal").Value)
                                                ' Codes M, B and T map to single-, two- and
                                                ' three-phase names; any other code or null shows
                                                ' blank.
                                                txtUC_Tipo_Fase.Text = IIf(tag = "M", "Monofásico", IIf(tag = "B", "Bifásico", IIf(tag = "T", "Trifásico", "")))
                                                txtUC_Tensao.Text = tensao
                                            End If
                                            ' A recordset is closed only when it is open,
                                            ' including when it returned no rows.
                                            .Close()
                                        End If
                                    End With
                                End If
                            End If

                        End If

                        ' Closes the order recordset whether or not it returned a row.
                        .Close()

                    End If
                End With

            End If

            ' Runs after both recordsets are closed and only when the unit supplied a non-zero
            ' meter id.
            If id_medidor > 0 Then LocalizarMedidor(id_medidor)

            ' Same rule for the branch: a zero or null id_ramal skips the lookup.
            If id_ramal > 0 Then LocalizarRamal(id_ramal)

        Catch ex As Exception
            ' Any failure, including in the two lookups above, is reported to the user and not
            ' rethrown.
            MsgBox("Erro: " + ex.Message, MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)
        Finally
            ' Drops the references on every path, including after an exception.
            rstOS = Nothing
            rstUC = Nothing
        End Try

    End Sub

#End Region

End Class
