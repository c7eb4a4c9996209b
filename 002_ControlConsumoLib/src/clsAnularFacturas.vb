Public Class clsAnularFacturas
End Class
