' Records which meter was actually found for one protocol, sub-protocol and consumer unit, next to
' the current and new meter ids handed in by the calling form. The user fills the found meter
' either through the search button, which leads to LocalizarMedidor, or by typing its code.
' LocalizarMedidor loads that meter's details into the read-only boxes. Salvar then replaces any
' earlier medidor_divergente row for the same unit and protocol pair with a new one.
Imports Modulos

Public Class frmMedidorDivergente
    'informações vindas do form origem
    Dim protocolo As Double
    Dim sub_protocolo As Double
    Dim id_uc As Double
    Dim id_medidor_atual As Double
    Dim id_medidor_novo As Double

    ''' <summary>
    ''' The sub-protocol arrives as Integer and is widened into the Double field.
    ''' </summary>
    Public Sub New(ByVal pProtocolo As Double, ByVal pSub_Protocolo As Integer, ByVal pId_UC As Double, ByVal pId_Medidor_Atual As Double, ByVal pId_Medidor_Novo As Double)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        protocolo = pProtocolo
        sub_protocolo = pSub_Protocolo
        id_uc = pId_UC
        id_medidor_atual = pId_Medidor_Atual
        id_medidor_novo = pId_Medidor_Novo
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub Salvar()
        ' A non-empty message from TestarCampos stops the save before anything is written, so the
        ' meter code is the only field checked here; the observation may be empty.
        Dim msg As String = classPrincipal.TestarCampos(New Control() {txtCodigoMedidor})
        Dim strSql As String = ""

        If msg.Length > 0 Then
            MsgBox(msg, MsgBoxStyle.Exclamation, "Informação requerida.")
            Exit Sub
        End If

        '//// salvar medidor divergente
        ' apaga registro anterior caso tenha
        classMySQL.Executar("delete from medidor_divergente where id_uc=" & id_uc & " and protocolo=" & protocolo & " and sub_protocolo=" & sub_protocolo, True, True, 0)
        ' grava registro do medidor encontrado
        strSql = "insert into medidor_divergente set "
        strSql &= "protocolo           =" & classPrincipal.SetDoubleMySql(protocolo) & ","
        strSql &= "sub_protocolo       =" & classPrincipal.SetDoubleMySql(sub_protocolo) & ","
        strSql &= "id_uc               =" & id_uc & ","
        strSql &= "id_medidor_atual    =" & classPrincipal.SetDoubleMySql(id_medidor_atual) & ","
        ' The found meter is whatever text is in the code box, whether LocalizarMedidor filled it
        ' or the user typed it.
        strSql &= "id_medidor_encontrado=" & classPrincipal.SetDoubleMySql(txtCodigoMedidor.Text) & ","
        strSql &= "id_medidor_novo     =" & classPrincipal.SetDoubleMySql(id_medidor_novo) & ","
        strSql &= "observacao          ='" & classPrincipal.SetStringMySql(txtObs.Text, False) & "',"
        strSql &= "id_usuario          =" & classPrincipal.usuario.id & ","
        strSql &= "data_hora_usuario   ='" & Format(classPrincipal.GetDataHoraMySQL, "yyyy-MM-dd HH:mm:ss") & "'"
        classMySQL.Executar(strSql, True, True, 0)
    End Sub

    ''' <summary>
    ''' Only clears what is on screen; nothing already saved is touched.
    ''' </summary>
    Private Sub btLimparMedidor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparMedidor.Click
        txtCodigoMedidor.Text = ""
        txtMarca.Text = ""
        txtModelo.Text = ""
        txtNrMedidor.Text = ""
        txtNrDigitos.Text = ""
        txtNrPatrimonial.Text = ""
        txtTensao.Text = ""
        txtTipoMedidor.Text = ""
        txtTipoPadraoMedicao.Text = ""
        txtConstante.Text = ""
        txtCorrente.Text = ""
        txtCodigoTransformador.Text = ""
        txtDisjuntor.Text = ""
        txtObs.Text = ""
    End Sub

    ''' <summary>
    ''' Only meters with situacao 'V' are found, the same filter the search button passes, so a
    ''' meter picked in the search should also load here.
    ''' </summary>
    Public Sub LocalizarMedidor(ByVal pIdMedidor As Integer)
        Dim strSql As String = ""
        Dim rst As New ADODB.Recordset
        strSql = "SELECT descricao_fabricante, modelo, id_transformador, descricao_tipo_padrao_medicao, descricao_disjuntor, numero, numero_digitos, descricao_tipo_medidor, descricao_tensao, descricao_corrente, const_kwh, ultima_leitura_kwh, lacre_medidor, lacre_caixa, outros_lacres "
        strSql = strSql & "FROM `" & classPrincipal.strBD_Medicao & "`.`medidor` "
        strSql = strSql & "WHERE `id` = " & pIdMedidor & " "
        strSql = strSql & "AND `situacao` = 'V' "
        If classMySQL.Consultar(strSql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                ' The boxes are filled only on a hit; on a miss or a query error they keep their
                ' previous values.
                txtCodigoMedidor.Text = pIdMedidor
                txtMarca.Text = rst("descricao_fabricante").Value.ToString
                txtModelo.Text = rst("modelo").Value.ToString
                txtNrMedidor.Text = rst("numero").Value.ToString
                txtNrDigitos.Text = rst("numero_digitos").Value.ToString
                ' The patrimonial number is not among the selected columns and is always blanked.
                txtNrPatrimonial.Text = ""
                txtTipoMedidor.Text = rst("descricao_tipo_medidor").Value.ToString
                txtTensao.Text = rst("descricao_tensao").Value.ToString
                txtCorrente.Text = rst("descricao_corrente").Value.ToString
                txtConstante.Text = rst("const_kwh").Value.ToString
                txtCodigoTransformador.Text = rst("id_transformador").Value.ToString
                txtTipoPadraoMedicao.Text = rst("descricao_tipo_padrao_medicao").Value.ToString
                txtDisjuntor.Text = rst("descricao_disjuntor").Value.ToString
            Else
                MsgBox("O medidor '" & pIdMedidor & "' não foi localizado!", MsgBoxStyle.Exclamation)
            End If
        Else
            MsgBox("Ocorreu um erro ao pesquisar o medidor " & pIdMedidor & "!", MsgBoxStyle.Critical)
        End If
        ' The recordset is closed on every path, and focus returns to the code box with its text
        ' selected so another code can be typed over it.
        If rst.State = ADODB.ObjectStateEnum.adStateOpen Then rst.Close()
        txtCodigoMedidor.Select()
        txtCodigoMedidor.SelectAll()
    End Sub

    Private Sub btPesqMedidor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqMedidor.Click
        ' Passes this form and the name of its public LocalizarMedidor method as a string,
        ' together with the situacao filter.
        Medicao.UI.modPesquisa.PesquisarMedidor(Me, "LocalizarMedidor", classPrincipal.strBD_Medicao, "`md`.`situacao` = 'V'")
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        ' Salvar runs only after Yes, and the form stays open after saving.
        If MsgBox("Deseja Salvar os dados atuais?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then Salvar()
    End Sub

End Class
