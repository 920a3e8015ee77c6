Imports System.Globalization

Namespace Global.Modulos

    Partial Public Module classPrincipal

#Region "VARIÁVEIS GLOBAIS"

        '// bancos de dados de integração (frmSelecionarRegional lê de `configuracoes`)
        Public strBD_FatWin As String = ""
        Public strBD_Medicao As String = ""
        Public strBD_Almox As String = ""
        Public strBD_Veiculos As String = ""
        Public strBD_Vida As String = ""
        Public strBD_ArquivamentoEletronico As String = ""
        Public strBD_Contab As String = ""
        Public strBD_Imob As String = ""
        Public strBD_MelreLia As String = ""

        '// conexão MySQL (frmLogin lê do registro)
        Public mySqlHostName As String = ""
        Public mySqlPort As String = ""
        Public mySqlUserName As String = ""
        Public mySqlPassWord As String = ""
        Public mySqlDataBase As String = ""

        Public strPrefixoTabelas As String = ""
        Public strBancoDados As String = ""

        '// empresa selecionada
        Public strNomeEmpresa As String = ""
        Public strRazaoSocial As String = ""
        Public strTelefoneEmpresa As String = ""
        Public intIdEmpresa As Integer = 0

        '// sistema
        Public intIdSistema As Integer = 0
        Public strNomeSistema As String = ""
        Public strTituloMensagem As String = "WELDAVIK MelreLia"
        Public pstrSistema As String = "WELDAVIK MelreLia"

        Public cooperativa As Boolean = False
        Public cooperativa_localvotacao As Boolean = False

        '// logins internos (frmLogin)
        Public Const senha_admin As String = "melrelia.admin"
        Public Const senha_selteza As String = "melrelia.selteza"

        '// usuário logado
        Public Class classUsuario
            Public id As Integer = 0
            Public login As String = ""
            Public senha As String = ""
            Public nome As String = ""
            Public tipoAcesso As String = ""
            Public perfil_menus As Integer = 0
        End Class

        Public usuario As New classUsuario

#End Region

#Region "SQL"

        ''' <summary>
        ''' Escapa o texto para dentro de um literal MySQL entre aspas simples (as aspas ficam com quem chama).
        ''' pTrim = True tira os espaços das pontas (textos livres); False mantém o valor como está (códigos, filtros).
        ''' </summary>
        Public Function SetStringMySql(ByVal pValor As Object, Optional ByVal pTrim As Boolean = True) As String
            Dim strValor As String = ""
            If pValor IsNot Nothing AndAlso Not IsDBNull(pValor) Then strValor = CStr(pValor)
            If pTrim Then strValor = strValor.Trim
            Return strValor.Replace("\", "\\").Replace("'", "\'")
        End Function

        ''' <summary>
        ''' Número (ou texto numérico) como literal numérico MySQL, com ponto decimal.
        ''' </summary>
        Public Function SetDoubleMySql(ByVal pValor As Object) As String
            Return CDbl(pValor).ToString("0.###############", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' Valor de um campo (ADODB.Field ou o próprio valor); pPadrao quando nulo. O padrão vazio ("") de um campo que não é
        ''' texto é o vazio do tipo (Nothing: False, 0, data nula), como os chamadores o atribuem.
        ''' </summary>
        Public Function ValidarCampo(ByVal pCampo As Object, Optional ByVal pPadrao As Object = "") As Object
            Dim valor As Object = pCampo
            If TypeOf pCampo Is ADODB.Field Then valor = CType(pCampo, ADODB.Field).Value
            If (valor Is Nothing OrElse IsDBNull(valor)) AndAlso "".Equals(pPadrao) AndAlso TypeOf pCampo Is ADODB.Field AndAlso CType(pCampo, ADODB.Field).Type <> ADODB.DataTypeEnum.adVarChar Then Return Nothing
            If valor Is Nothing OrElse IsDBNull(valor) Then Return pPadrao
            Return valor
        End Function

#End Region

#Region "TEXTO E FORMATAÇÃO"

        ''' <summary>
        ''' Somente os dígitos do texto.
        ''' </summary>
        Public Function GetNumericFromString(ByVal pTexto As String) As String
            Dim strRetorno As New System.Text.StringBuilder
            For Each c As Char In If(pTexto, "")
                If c >= "0"c AndAlso c <= "9"c Then strRetorno.Append(c)
            Next
            Return strRetorno.ToString
        End Function

        Public Function RetirarCaracter(ByVal pTexto As String, ByVal pCaracteres As String) As String
            Dim strRetorno As String = If(pTexto, "")
            For Each c As Char In pCaracteres
                strRetorno = strRetorno.Replace(c.ToString, "")
            Next
            Return strRetorno
        End Function

        ''' <summary>
        ''' Completa o valor até o tamanho da máscara: com zeros à esquerda (pZeros) ou com espaços.
        ''' </summary>
        Public Function Formatar(ByVal pValor As Object, ByVal pMascara As String, ByVal pZeros As Boolean) As String
            Return CStr(pValor).PadLeft(pMascara.Length, If(pZeros, "0"c, " "c))
        End Function

        ''' <summary>
        ''' Zona/livro/conta (11 posições) como ZZZ.LL.CCCCCC.
        ''' </summary>
        Public Function FormatZonaLivroConta(ByVal pZlc As String) As String
            Dim strZlc As String = If(pZlc, "").PadRight(11)
            Return Mid(strZlc, 1, 3) & "." & Mid(strZlc, 4, 2) & "." & Mid(strZlc, 6)
        End Function

        ''' <summary>
        ''' Telefone como (DD) NNNN-NNNN ou (DD) NNNNN-NNNN; sem DDD usa pDDD. Outros tamanhos ficam só com os dígitos.
        ''' </summary>
        Public Function FormatTelefone(ByVal pTelefone As String, ByVal pDDD As String) As String
            Dim strNumero As String = GetNumericFromString(pTelefone)
            If strNumero.Length = 8 OrElse strNumero.Length = 9 Then strNumero = pDDD & strNumero
            Select Case strNumero.Length
                Case 10
                    Return "(" & Left(strNumero, 2) & ") " & Mid(strNumero, 3, 4) & "-" & Mid(strNumero, 7)
                Case 11
                    Return "(" & Left(strNumero, 2) & ") " & Mid(strNumero, 3, 5) & "-" & Mid(strNumero, 8)
                Case Else
                    Return strNumero
            End Select
        End Function

        Public Function FormatCpf(ByVal pCpf As String) As String
            Dim strCpf As String = GetNumericFromString(pCpf)
            If strCpf.Length <> 11 Then Return pCpf
            Return Mid(strCpf, 1, 3) & "." & Mid(strCpf, 4, 3) & "." & Mid(strCpf, 7, 3) & "-" & Mid(strCpf, 10, 2)
        End Function

        Public Function FormatCnpj(ByVal pCnpj As String) As String
            Dim strCnpj As String = GetNumericFromString(pCnpj)
            If strCnpj.Length <> 14 Then Return pCnpj
            Return Mid(strCnpj, 1, 2) & "." & Mid(strCnpj, 3, 3) & "." & Mid(strCnpj, 6, 3) & "/" & Mid(strCnpj, 9, 4) & "-" & Mid(strCnpj, 13, 2)
        End Function

        ''' <summary>
        ''' ROT47 sobre os caracteres 33 a 126; aplicada duas vezes devolve o texto original.
        ''' </summary>
        Public Function Crypt(ByVal pTexto As String) As String
            Dim strRetorno As New System.Text.StringBuilder
            For Each c As Char In If(pTexto, "")
                Dim codigo As Integer = AscW(c)
                If codigo >= 33 AndAlso codigo <= 126 Then codigo = 33 + ((codigo - 33 + 47) Mod 94)
                strRetorno.Append(ChrW(codigo))
            Next
            Return strRetorno.ToString
        End Function

        Public Function GetUltimoDiaMes(ByVal mes As Integer, ByVal ano As Integer) As Integer
            Return Global.MelreLia.modPrincipal.getUltimoDiaMes(mes, ano)
        End Function

#End Region

#Region "CPF / CNPJ"

        Public Function IsCpfValido(ByVal pCpf As String) As Boolean
            Dim strCpf As String = GetNumericFromString(pCpf)
            If strCpf.Length <> 11 OrElse strCpf = New String(strCpf(0), 11) Then Return False
            Return strCpf.Substring(9) = DigitosVerificadores(strCpf.Substring(0, 9), {10, 9, 8, 7, 6, 5, 4, 3, 2}, {11, 10, 9, 8, 7, 6, 5, 4, 3, 2})
        End Function

        Public Function IsCnpjValido(ByVal pCnpj As String) As Boolean
            Dim strCnpj As String = GetNumericFromString(pCnpj)
            If strCnpj.Length <> 14 OrElse strCnpj = New String(strCnpj(0), 14) Then Return False
            Return strCnpj.Substring(12) = DigitosVerificadores(strCnpj.Substring(0, 12), {5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2}, {6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2})
        End Function

        '// os dois dígitos (módulo 11) do CPF/CNPJ
        Private Function DigitosVerificadores(ByVal pBase As String, ByVal pPesos1() As Integer, ByVal pPesos2() As Integer) As String
            Dim strNumero As String = pBase
            For Each pesos() As Integer In {pPesos1, pPesos2}
                Dim soma As Integer = 0
                For i As Integer = 0 To pesos.Length - 1
                    soma += (AscW(strNumero(i)) - 48) * pesos(i)
                Next
                Dim resto As Integer = soma Mod 11
                strNumero &= If(resto < 2, 0, 11 - resto).ToString
            Next
            Return strNumero.Substring(pBase.Length)
        End Function

#End Region

#Region "AMBIENTE"

        ''' <summary>
        ''' O .NET Framework em execução atende ao 3.5 (CLR 2.0 ou posterior).
        ''' </summary>
        Public Function IsDotNet35Installed(ByVal pMostrarMensagem As Boolean) As Boolean
            Dim blnInstalado As Boolean = Environment.Version >= New Version(2, 0)
            If Not blnInstalado AndAlso pMostrarMensagem Then
                MsgBox("O Microsoft .NET Framework 3.5 não está instalado neste computador.", MsgBoxStyle.Critical, strTituloMensagem)
            End If
            Return blnInstalado
        End Function

#End Region

    End Module

End Namespace
