''' <summary>
''' Plain data classes with no logic describe one order as a three-level tree: the wrapper's order
''' property holds an OrderPatio, whose details array holds DetailPatio lines, each of whose
''' toppings array holds ToppingPatio entries. The classes share no state and need no call order;
''' callers fill and read the properties directly.
''' </summary>
Public Class clsPatioAPI

    Public Class clsPatioNewAPIobject
        ''' <summary>
        ''' Stays Nothing until assigned, so code reading the wrapper should check it before use.
        ''' </summary>
        Public Property order As OrderPatio
    End Class


    Public Class OrderPatio
        Public Property status As String
        Public Property pickedUp As Integer
        Public Property dropoffArrived As Integer
        Public Property orderReady As Integer
        Public Property creationDate As Date
        Public Property isPickup As Integer
        Public Property id As Integer
        Public Property from_longitude As Single
        Public Property to_address As String
        Public Property to_latitude As Single
        Public Property to_longitude As Single
        Public Property phone_user As String
        Public Property name_user As String
        ''' <summary>
        ''' The amounts total, discount and baseCost are Integer, while line and topping prices are
        ''' Single, so arithmetic mixing them converts between types.
        ''' </summary>
        Public Property total As Integer
        Public Property discount As Integer
        Public Property paymentModeId As Integer
        ''' <summary>
        ''' An array property left unassigned is Nothing rather than empty, so loops over it need a
        ''' Nothing check.
        ''' </summary>
        Public Property details As DetailPatio()
        Public Property comment As String
        Public Property businessName As String
        Public Property email_user As String
        Public Property nit As String
        Public Property orderProvider As String
        Public Property createdAt As Date
        Public Property estimatePickupTime As Date
        Public Property estimateDeliveryTime As Date
        Public Property baseCost As Integer
    End Class

    Public Class DetailPatio
        ''' <summary>
        ''' Like details, this array is Nothing unless assigned.
        ''' </summary>
        Public Property toppings As ToppingPatio()
        Public Property quantity As Integer
        Public Property price As Single
        Public Property productId As Integer
        Public Property notes As String
        Public Property subtotal As Integer
        Public Property name As String
        Public Property description As String
        Public Property sku As String
    End Class

    Public Class ToppingPatio
        Public Property quantity As Integer
        Public Property price As Single
        Public Property toppingName As String
        Public Property subToppingName As String
        Public Property toppingId As Integer
        Public Property subToppingId As Integer
        Public Property sku As String
    End Class

End Class
