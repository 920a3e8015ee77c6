Namespace Global.AutoUpdate

    ''' <summary>
    ''' O que o sistema informa à atualização automática antes de cada verificação (frmPrincipal).
    ''' </summary>
    Public Module modPrincipal

        ''' <summary>Nome do executável (sem ".exe"), que update.bat reinicia.</summary>
        Public strAssemblyName As String = ""
        Public strNomeSistema As String = ""
        Public intIdEmpresa As Integer = 0
        Public intIdUsuario As Integer = 0
        ''' <summary>Repositório: a pasta da rede local (autoUpdate.caminhoRepositorio) ou, na verificação pela internet,
        ''' o endereço (autoUpdate.urlRepositorio).</summary>
        Public strRemotePath As String = ""

        Public Enum TipoUpdate As Integer
            tpINTERNET = 0
            tpREDE_LOCAL = 1
        End Enum

    End Module

End Namespace
