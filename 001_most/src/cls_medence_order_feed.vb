''' <summary>
''' Defines the plain data shapes of one order. OrderDetails is the root, holding OrderedItem
''' entries in Items and the buyer in UserDetails beside billing, shipping, payment and total
''' fields.
''' </summary>
Public Class cls_medence_order_feed

    Public Class OrderedItem
        Public Property Guid As String
        Public Property Title As String
        Public Property Description As String
        ''' <summary>
        ''' The brackets escape Alias, a Visual Basic keyword, so it can serve as a property name.
        ''' </summary>
        Public Property [Alias] As String
        Public Property BrandGuid As String
        Public Property InternalId As String
        Public Property Price As Decimal
        Public Property AmountInStock As Integer
        Public Property Weight As Double
        Public Property Quantity As Integer
        ''' <summary>
        ''' Nothing here computes PriceTotal from Price and Quantity, so it keeps whatever value is
        ''' assigned.
        ''' </summary>
        Public Property PriceTotal As Decimal
    End Class

    Public Class UserDetails
        Public Property FullName As String
        Public Property Email As String
        Public Property Phone As String
    End Class

    Public Class OrderDetails
        Public Property Id As String
        ''' <summary>
        ''' Items stays Nothing until a list is assigned, and TotalItems is not derived from its
        ''' count.
        ''' </summary>
        Public Property Items As List(Of OrderedItem)
        Public Property TotalItems As Integer
        Public Property UserProfileGuid As String
        Public Property Vat As Decimal
        Public Property BillingAddress As String
        Public Property ShippingAddress As String
        Public Property ShippingMethod As String
        Public Property ShippingMethodGuid As String
        Public Property EstimatedWeight As String
        Public Property PaymentMethod As String
        Public Property PaymentMethodGuid As String
        Public Property Comment As String
        Public Property CompanyName As String
        Public Property CompanyTaxId As String
        Public Property PriceTotal As Decimal
        Public Property CreationTime As Date
        Public Property UserDetails As UserDetails
    End Class
End Class
