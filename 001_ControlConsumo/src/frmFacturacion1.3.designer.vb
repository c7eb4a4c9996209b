Partial Class frmFacturacion1
    Inherits System.Windows.Forms.Form

End Class
