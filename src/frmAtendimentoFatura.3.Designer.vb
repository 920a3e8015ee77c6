Partial Class frmAtendimentoFatura
    Inherits System.Windows.Forms.Form

End Class
