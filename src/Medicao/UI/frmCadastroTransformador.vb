Namespace Global.Medicao.UI

    ''' <summary>
    ''' Transformadores (`transformador` do banco da medição): o material do almoxarifado que cada um é
    ''' (id_almox, com a descrição copiada em descricao_almox, a que medidor.descricao_transformador copia) e
    ''' se está ativo (PesquisarTransformador oferece os ativos).
    ''' </summary>
    Public Class frmCadastroTransformador
        Inherits Apoio.UI.frmCadastroTabela

        '// transformador aberto ao mostrar (0 = um novo)
        Private idTransformador As Long

        Public Sub New(ByVal pIdTransformador As Long)
            MyBase.New(classPrincipal.strBD_Medicao, "transformador", "id", "Cadastro de Transformadores")
            AdicionarCampoLista("id_almox", "Material do almoxarifado", classPrincipal.strBD_Almox, "material", "id", "descricao", "descricao_almox")
            AdicionarCampo("ativo", "Ativo", TipoCampo.Marcador)
            idTransformador = pIdTransformador
        End Sub

        Private Sub frmCadastroTransformador_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
            If idTransformador = 0 Then Exit Sub
            For Each item As ListViewItem In lvRegistros.Items
                If CLng(item.Tag(0)) = idTransformador Then
                    item.Selected = True
                    item.EnsureVisible()
                    Exit For
                End If
            Next
        End Sub

    End Class

End Namespace
