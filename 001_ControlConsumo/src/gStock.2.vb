' Clases para el JSON del API de gStock
Public Class gStockAuthResponse
    ''' <summary>
    ''' expires_in is typed as String, so a numeric token lifetime has to be parsed before use.
    ''' </summary>
    Public Property access_token As String
    Public Property token_type As String
    Public Property expires_in As String
    Public Property center As Integer
    ''' <summary>
    ''' Holds one entry per center in the response, while center holds a single center id as an
    ''' Integer.
    ''' </summary>
    Public Property userCenters As List(Of gStockUserCenter)
End Class

Public Class gStockUserCenter
    Public Property id As Integer
    Public Property name As String
End Class

Public Class gStockSale
    Public Property terminal As String
    Public Property codeTerminal As String
    Public Property codeCenter As String
    ''' <summary>
    ''' A sale groups the tickets of one terminal and center, and each ticket nests its payment
    ''' methods and item lines.
    ''' </summary>
    Public Property tickets As List(Of Ticket)
End Class

Public Class Ticket
    Public Property numberTicket As String
    Public Property [date] As String ' Usamos [date] porque Date es palabra reservada
    ''' <summary>
    ''' date, hour and dateBusiness are kept as text, so any parsing or date comparison is left to
    ''' the caller.
    ''' </summary>
    Public Property hour As String
    Public Property dateBusiness As String
    Public Property numberDiners As Integer
    Public Property department As String
    Public Property codeDepartment As String
    Public Property discount As Double
    Public Property paymentMethods As List(Of PaymentMethod)
    Public Property items As List(Of Item)
End Class

Public Class PaymentMethod
    Public Property method As String
    Public Property amount As Double
End Class

Public Class Item
    Public Property PLU As String
    Public Property type As String
    Public Property name As String
    ''' <summary>
    ''' quantity is a String while the prices are Double, so it must be converted before any
    ''' arithmetic with them.
    ''' </summary>
    Public Property quantity As String
    Public Property category As String
    Public Property subcategory As String
    Public Property pricePLUNet As Double
    Public Property tax As Double
    Public Property totalLine As Double
    ''' <summary>
    ''' Subitem lacks the type, totalLine and subitems fields of Item, so an item tree is at most
    ''' two levels deep.
    ''' </summary>
    Public Property subitems As List(Of Subitem)
End Class

Public Class Subitem
    Public Property PLU As String
    Public Property name As String
    Public Property quantity As String
    Public Property category As String
    Public Property subcategory As String
    Public Property pricePLUnet As Double
    Public Property tax As Double
End Class
