''' <summary>Imported by a form; the form uses none of its members.</summary>
Public Class clsDeliveryRestomenu
End Class
