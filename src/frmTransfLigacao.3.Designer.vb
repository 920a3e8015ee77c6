Partial Class frmTransfLigacao
    Inherits System.Windows.Forms.Form

End Class
