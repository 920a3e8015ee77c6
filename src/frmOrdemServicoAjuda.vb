''' <summary>
''' Draws a legend that explains the service-order screen's status icons and letter codes, and lets
''' the user dismiss it. The Paint handler reads icons by index from the image list on the
''' frmOrdemServico default instance. That list must therefore hold at least six images, indices 0
''' to 5, before this form paints. The form closes from the close button or the Escape key.
''' </summary>
Public Class frmOrdemServicoAjuda
    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub frmOrdemServicoAjuda_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmOrdemServicoAjuda_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        ' Both fonts are disposed when the Using block ends. The bold one is for the single-letter
        ' codes and the regular one is for every caption.
        Using fonte As Font = New System.Drawing.Font("Segoe UI", 9, FontStyle.Bold), fonte1 As Font = New System.Drawing.Font("Segoe UI", 9)
        ' Clearing to white wipes the form's background, so the whole legend is redrawn on every
        ' Paint.
        e.Graphics.Clear(Color.White)

        ' Rows are 20 pixels apart from y 65. Icons sit at x 10 and captions at x 30. This column
        ' takes indices 2, 1, 0, so each caption is tied to an image index rather than to row
        ' order.
        e.Graphics.DrawImage(frmOrdemServico.imglistStatus.Images(2), 10, 65)
        e.Graphics.DrawImage(frmOrdemServico.imglistStatus.Images(1), 10, 85)
        e.Graphics.DrawImage(frmOrdemServico.imglistStatus.Images(0), 10, 105)

        e.Graphics.DrawString("Um dia até o prazo.", fonte1, Brushes.Black, 30, 65)
        e.Graphics.DrawString("No prazo.", fonte1, Brushes.Black, 30, 85)
        e.Graphics.DrawString("Prazo expirado.", fonte1, Brushes.Black, 30, 105)

        ' The second column, with icons at x 160 and captions at x 180, uses indices 3 to 5 in
        ' order.
        e.Graphics.DrawImage(frmOrdemServico.imglistStatus.Images(3), 160, 65)
        e.Graphics.DrawImage(frmOrdemServico.imglistStatus.Images(4), 160, 85)
        e.Graphics.DrawImage(frmOrdemServico.imglistStatus.Images(5), 160, 105)

        e.Graphics.DrawString("Concluído.", fonte1, Brushes.Black, 180, 65)
        e.Graphics.DrawString("Sem ocorrência.", fonte1, Brushes.Black, 180, 85)
        e.Graphics.DrawString("Com ocorrência.", fonte1, Brushes.Black, 180, 105)

        ' The separator at y 130 has a fixed 500-pixel length, whatever the form's width.
        e.Graphics.DrawLine(Pens.DarkGray, 0, 130, 500, 130)

        ' Letters sit at x 10 and descriptions at x 20, in rows 20 pixels apart from y 140 to y
        ' 240.
        e.Graphics.DrawString("P", fonte, Brushes.Black, 10, 140)
        e.Graphics.DrawString("A", fonte, Brushes.Black, 10, 160)
        e.Graphics.DrawString("R", fonte, Brushes.Black, 10, 180)
        e.Graphics.DrawString("J", fonte, Brushes.Black, 10, 200)
        e.Graphics.DrawString("V", fonte, Brushes.Black, 10, 220)
        e.Graphics.DrawString("O", fonte, Brushes.Black, 10, 240)

        e.Graphics.DrawString(" - Prazo geral da OS/Reclamação.", fonte1, Brushes.Black, 20, 140)
        e.Graphics.DrawString(" - Agendamento da Execução.", fonte1, Brushes.Black, 20, 160)
        e.Graphics.DrawString(" - OS/Reclamação com Reprovação.", fonte1, Brushes.Black, 20, 180)
        e.Graphics.DrawString(" - Encaminhamento para Projeto.", fonte1, Brushes.Black, 20, 200)
        e.Graphics.DrawString(" - Com alocação de Equipe.", fonte1, Brushes.Black, 20, 220)
        e.Graphics.DrawString(" - Liberação para Operação.", fonte1, Brushes.Black, 20, 240)
        End Using

    End Sub
End Class
