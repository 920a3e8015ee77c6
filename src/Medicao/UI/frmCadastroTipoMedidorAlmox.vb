Namespace Global.Medicao.UI

    ''' <summary>
    ''' Tipos de medidor do almoxarifado (`tipo_medidor_almox` do banco da medição): o material do almoxarifado
    ''' (id_almox, no banco strBD_Almox) e o tipo, fase, grandeza, tensão, corrente e tipo de medição que um
    ''' medidor desse material recebe (a importação de medidores os copia daqui).
    ''' </summary>
    Public Class frmCadastroTipoMedidorAlmox
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New(ByVal pStrBD_Almox As String, ByVal pStrBD_Medicao As String)
            MyBase.New(pStrBD_Medicao, "tipo_medidor_almox", "id", "Cadastro de Tipos de Medidor do Almoxarifado")
            AdicionarCampoLista("id_almox", "Material do almoxarifado", pStrBD_Almox, "material", "id", "descricao")
            AdicionarCampoLista("id_tipo_medidor", "Tipo de medidor", pStrBD_Medicao, "tipo_medidor", "id", "descricao", "descricao_tipo_medidor")
            AdicionarCampoLista("id_tipo_fase", "Tipo de fase", pStrBD_Medicao, "tipo_fase", "id", "descricao", "descricao_tipo_fase")
            AdicionarCampoLista("id_tipo_grandeza_medida", "Grandeza de medida", pStrBD_Medicao, "grandeza_medida", "id", "descricao", "descricao_tipo_grandeza_medida")
            AdicionarCampoLista("id_tensao", "Tensão", pStrBD_Medicao, "tensao", "id", "descricao", "descricao_tensao")
            AdicionarCampoLista("id_corrente", "Corrente", pStrBD_Medicao, "corrente", "id", "descricao", "descricao_corrente")
            AdicionarCampo("tipo_medicao", "Tipo de medição")
        End Sub

    End Class

End Namespace
