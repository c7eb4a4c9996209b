''' <summary>
''' Groups a tree of property-only classes that together describe one order, with
''' clsPeyaNewAPIobject as the root reaching every other class through its properties, directly or
''' via arrays. No type here has constructors, methods or validation. Every reference and array
''' property starts as Nothing, and every value type starts at its default, until a caller fills it.
''' Products branch into toppings and toppings into ChildPeYa items, whose own children are untyped
''' Object() arrays, so typed nesting stops two levels below a product. Money values mix Single,
''' nullable Single and String, so check each property's type before doing arithmetic.
''' </summary>
Public Class clsPeyaAPi

    Public Class clsPeyaNewAPIobject

        Public Property token As String

        Public Property code As String

        Public Property shortCode As String

        Public Property preOrder As Boolean

        ''' <summary>
        ''' Date is a value type, so an unset expiryDate or createdAt reads as Date.MinValue rather
        ''' than Nothing; test against that value, not Nothing.
        ''' </summary>
        Public Property expiryDate As Date

        Public Property createdAt As Date

        Public Property localInfo As LocalinfoPeYa

        Public Property platformRestaurant As PlatformrestaurantPeYa

        Public Property customer As CustomerPeYa

        Public Property payment As PaymentPeYa

        Public Property expeditionType As String

        Public Property corporateTaxId As String

        Public Property comments As CommentsPeYa

        ''' <summary>
        ''' vouchers holds VouchersPeYa, a type/items pair, while discounts holds DiscountPeYa with
        ''' name and amount, so the two arrays carry different shapes.
        ''' </summary>
        Public Property vouchers As VouchersPeYa()

        Public Property discounts As DiscountPeYa()

        Public Property price As PricePeYa

        Public Property webOrder As Boolean

        Public Property mobileOrder As Boolean

        Public Property corporateOrder As Boolean

        Public Property integrationInfo As Integrationinfo

        Public Property test As Boolean

        ''' <summary>
        ''' delivery and pickup are independent properties; nothing here ensures only one is set or
        ''' that either agrees with expeditionType.
        ''' </summary>
        Public Property delivery As DeliveryPeYa

        Public Property callbackUrls As Callbackurls

        Public Property pickup As PickupPeYa

        Public Property products As ProductPeYa()

    End Class
    Public Class LocalinfoPeYa

        Public Property platform As String

        Public Property platformKey As String

        Public Property countryCode As String

        Public Property currencySymbol As String

        Public Property currencySymbolPosition As String

        Public Property currencySymbolSpaces As String

        Public Property decimalSeparator As String

        ''' <summary>
        ''' decimalDigits is a String, so it must be parsed before being used as a count of digits.
        ''' </summary>
        Public Property decimalDigits As String

        Public Property thousandsSeparator As String

        Public Property website As String

        Public Property email As String

        Public Property phone As String

    End Class
    Public Class PlatformrestaurantPeYa

        Public Property id As String

    End Class
    Public Class CustomerPeYa

        Public Property id As String

        Public Property code As String

        Public Property mobilePhone As String

        Public Property firstName As String

        Public Property lastName As String

        Public Property email As String

        Public Property mobilePhoneCountryCode As String

        ''' <summary>
        ''' flags is an untyped Object() array, so its elements need casting before use.
        ''' </summary>
        Public Property flags As Object()

    End Class
    Public Class PaymentPeYa

        Public Property type As String

        Public Property remoteCode As String

        Public Property status As String

        Public Property requiredMoneyChange As String

        Public Property vatName As String

        Public Property vatId As String

    End Class
    Public Class CommentsPeYa

        Public Property customerComment As String

        Public Property vendorComment As String

    End Class

    ''' <summary>
    ''' Nullable Single? members tell an absent value (Nothing) apart from zero, while plain Single
    ''' members such as deliveryFee, subTotal, totalNet, grandTotal and riderTip read 0 when unset,
    ''' so a 0 there cannot be told from a missing value.
    ''' </summary>
    Public Class PricePeYa

        Public Property minimumDeliveryValue As Single?

        Public Property comission As String

        Public Property deliveryFee As Single

        Public Property deliveryFees As DeliveryfeePeYa()

        Public Property containerCharge As String

        Public Property deliveryFeeDiscount As Single?

        Public Property serviceFeePercent As Single?

        Public Property serviceFeeTotal As Single?

        Public Property serviceTax As Single?

        Public Property serviceTaxValue As Single?

        Public Property subTotal As Single

        Public Property totalNet As Single

        Public Property vatVisible As Boolean

        ''' <summary>
        ''' vatPercent and vatTotal are Strings, unlike the Single totals around them, so any sum
        ''' with them needs parsing first.
        ''' </summary>
        Public Property vatPercent As String

        Public Property vatTotal As String

        ''' <summary>
        ''' Single keeps about seven significant binary digits of precision, so a value such as 0.1
        ''' is stored only approximately, and sums of many Single prices can drift in the last
        ''' digit.
        ''' </summary>
        Public Property grandTotal As Single

        Public Property discountAmountTotal As Single?

        Public Property differenceToMinimumDeliveryValue As Single?

        Public Property payRestaurant As Single?

        Public Property collectFromCustomer As Single?

        Public Property riderTip As Single

    End Class
    Public Class DeliveryfeePeYa

        Public Property name As String

        Public Property value As Single

    End Class
    Public Class Integrationinfo

    End Class
    Public Class DeliveryPeYa

        Public Property expressDelivery As Boolean

        Public Property expectedDeliveryTime As Date

        ''' <summary>
        ''' Only riderPickupTime is nullable among the delivery times; an unset expectedDeliveryTime
        ''' reads as Date.MinValue.
        ''' </summary>
        Public Property riderPickupTime As Date?

        Public Property address As AddressPeYa

    End Class
    Public Class AddressPeYa

        Public Property line1 As String

        Public Property line2 As String

        Public Property line3 As String

        Public Property line4 As String

        Public Property line5 As String

        Public Property street As String

        Public Property number As String

        Public Property room As String

        Public Property flatNumber As String

        Public Property building As String

        Public Property intercom As String

        Public Property entrance As String

        ''' <summary>
        ''' Structure is a VB reserved word; the name as written keeps the leading underscore, so
        ''' anything matching members by name sees _structure.
        ''' </summary>
        Public Property _structure As String

        Public Property floor As String

        Public Property district As String

        Public Property other As String

        Public Property city As String

        Public Property postcode As String

        Public Property company As String

        Public Property deliveryMainArea As String

        Public Property deliveryMainAreaPostcode As String

        Public Property deliveryArea As String

        Public Property deliveryAreaPostcode As String

        Public Property deliveryInstructions As String

        ''' <summary>
        ''' Single coordinates hold roughly seven significant digits, so a value like -34.901234
        ''' keeps only about five decimal places.
        ''' </summary>
        Public Property latitude As Single

        Public Property longitude As Single

    End Class
    Public Class Callbackurls

        Public Property orderAcceptedUrl As String

        Public Property orderRejectedUrl As String

        Public Property orderPickedUpUrl As String

        Public Property orderPreparedUrl As String

    End Class
    Public Class PickupPeYa

        Public Property pickupCity As String

        Public Property pickupAddress As String

        Public Property pickupTime As Date

        Public Property pickupCode As String

    End Class
    Public Class DiscountPeYa

        Public Property name As String

        Public Property type As String

        Public Property amount As Single

        ''' <summary>
        ''' Sponsorship amounts are stored apart from the discount amount; nothing here checks that
        ''' they add up to it.
        ''' </summary>
        Public Property sponsorships As Sponsorship()

    End Class
    Public Class Sponsorship

        Public Property sponsor As String

        Public Property amount As Single

    End Class
    Public Class ProductPeYa

        Public Property id As String

        Public Property remoteCode As String

        Public Property name As String

        Public Property description As String

        Public Property comment As String

        Public Property categoryName As String

        Public Property variation As Variation

        Public Property unitPrice As Single

        Public Property paidPrice As Single

        ''' <summary>
        ''' discountAmount is nullable while unitPrice and paidPrice are not, so a product without a
        ''' discount can carry Nothing here instead of 0.
        ''' </summary>
        Public Property discountAmount As Single?

        Public Property quantity As Integer

        Public Property halfHalf As Boolean

        Public Property vatPercentage As String

        Public Property selectedChoices As Selectedchoices()

        Public Property selectedToppings As Selectedtopping()

        ''' <summary>
        ''' Products and ChildPeYa use DiscountsPeYa (type and items), whereas Selectedtopping uses
        ''' DiscountPeYa (name, type, amount, sponsorships), so code walking discounts must handle
        ''' both shapes.
        ''' </summary>
        Public Property discounts As DiscountsPeYa()

    End Class
    Public Class Variation

        Public Property name As String

    End Class
    Public Class Selectedtopping

        Public Property id As String

        Public Property remoteCode As String

        Public Property name As String

        Public Property quantity As Integer

        Public Property children As ChildPeYa()

        Public Property price As Single

        Public Property type As String


        Public Property discounts As DiscountPeYa()

    End Class
    Public Class ChildPeYa

        Public Property id As String

        Public Property remoteCode As String

        Public Property name As String

        Public Property quantity As Integer

        ''' <summary>
        ''' Children below this level are untyped Object(), so walking further needs casting.
        ''' </summary>
        Public Property children As Object()

        Public Property price As Single

        Public Property type As String


        Public Property discounts As DiscountsPeYa()

    End Class
    Public Class Selectedchoices

        Public Property type As String


        ''' <summary>
        ''' items is a single Items6 instance, not an array, here as well as in DiscountsPeYa and
        ''' VouchersPeYa.
        ''' </summary>
        Public Property items As Items6

    End Class
    Public Class Items6

    End Class
    Public Class DiscountsPeYa

        Public Property type As String


        Public Property items As Items6

    End Class
    Public Class VouchersPeYa

        Public Property type As String

        Public Property items As Items6

    End Class
End Class
