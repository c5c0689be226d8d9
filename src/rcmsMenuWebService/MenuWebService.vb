' Declares the data contracts that the menu web service exchanges: customers, carts, orders,
' promotions, pickup and delivery settings, tax rates, categories, choices, menu items and web
' form options. Every class is a plain set of public fields with no methods, constructors or
' validation, so nothing here computes, checks or links values. Each field carries only what the
' caller put in it. XmlSerializer, which ASMX web services use, writes each public field as a
' child element named after that field, so the field names and types form the wire format. All
' fourteen classes share one XML type namespace through identical XmlTypeAttribute lines.
Imports System.Web.Services

Namespace rcmsMenuWebService

#Region "rcmsMenuInterface namespace"
    ''' <summary>
    ''' This namespace places MenuCustomers in the shared XML type namespace, and every class below
    ''' uses the same string. Changing it for one class changes that type's qualified name in the
    ''' service description, so clients built against the old name would no longer match it.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface")> _
    Public Class MenuCustomers
        ''' <summary>
        ''' Value-type fields such as Int32, Boolean, Decimal and Date are always written. An unset
        ''' CustomerId therefore goes out as 0 and cannot be told apart from a real 0.
        ''' </summary>
        Public CustomerId As Int32
        ''' <summary>
        ''' A String field left as Nothing produces no element at all, so receivers cannot rely on
        ''' every address element being present.
        ''' </summary>
        Public Address1 As String
        Public Address2 As String
        Public AreaCode As String
        Public BillingOffered As Boolean
        Public CCNumber As String
        Public CellAreaCode As String
        Public CellPhoneNumber As String
        Public CompanyName As String
        Public ContactPermission As Boolean
        Public Country As String
        Public CreditCardType As Int32
        Public DeliveryOffered As Boolean
        Public Disabled As Boolean
        Public EmailAddress As String
        ''' <summary>
        ''' ExpiryDate is text rather than Date, so the serializer passes along whatever format the
        ''' sender used without parsing or checking it.
        ''' </summary>
        Public ExpiryDate As String
        Public FirstName As String
        Public LastName As String
        Public LocalChanged As Boolean
        Public LogonId As String
        Public LogonPassword As String
        Public NameOnCard As String
        Public Notes As String
        Public PhoneExtension As String
        Public PhoneNumber As String
        Public PostalZip As String
        Public PreferredPaymentMethod As Int32
        Public PrivateNotes As String
        Public ProvState As String
        Public Registered As Boolean
        Public RestaurantId As Int32
        Public ServerChanged As Boolean
        Public Timestamp As String
        Public Town As String
    End Class
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface")> _
    Public Class MenuCartMultiItems
        ''' <summary>
        ''' CartId has the same name and String type as MenuCart.CartId, so the two values can be
        ''' compared directly without conversion.
        ''' </summary>
        Public CartId As String
        Public MultiSelectOneId As Int32
        Public MultiSelectTwoId As Int32
    End Class
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface")> _
    Public Class MenuCart
        Public CartItemId As Int32
        ''' <summary>
        ''' A cart line keeps four add-on name and price pairs as separate fields rather than a
        ''' list. Adding a fifth add-on would mean new fields and a changed wire format for every
        ''' client.
        ''' </summary>
        Public AddOnFour As String
        Public AddOnFourPrice As Decimal
        Public AddOnOne As String
        Public AddOnOnePrice As Decimal
        Public AddOnThree As String
        Public AddOnThreePrice As Decimal
        Public AddOnTwo As String
        Public AddOnTwoPrice As Decimal
        Public CartId As String
        Public ChoiceOneId As Int32
        Public ChoiceThreeId As Int32
        Public ChoiceTwoId As Int32
        ''' <summary>
        ''' DateEntered is a value type, so if it is never set it serializes as the minimum DateTime
        ''' value rather than being left out.
        ''' </summary>
        Public DateEntered As Date
        Public MenuItemId As Int32
        Public Name As String
        Public Quantity As Int32
        Public RegularPrice As Decimal
        Public RestaurantId As Int32
        Public SpecialPrice As Decimal
        ''' <summary>
        ''' Nothing here ties SubTotal to Quantity, RegularPrice, SpecialPrice or the add-on prices.
        ''' The serialized value is exactly what the sender stored.
        ''' </summary>
        Public SubTotal As Decimal
    End Class
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface")> _
    Public Class MenuOrderDetail
        Public ItemCompleted As Boolean
        Public ItemName As String
        Public ItemPrice As Decimal
        Public LocalChanged As Boolean
        Public MenuItemId As Int32
        Public OrderDetailId As Int32
        Public OrderId As Int32
        Public RestaurantId As Int32
        Public ServerChanged As Boolean
        ''' <summary>
        ''' OrderId and ServerOrderId are separate Int32 fields, so a detail row carries both
        ''' numbers and neither is derived from the other here.
        ''' </summary>
        Public ServerOrderId As Int32
        Public Special As Boolean
        Public Timestamp As String
    End Class
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface")> _
    Public Class MenuOrderSummary
        Public OrderId As Int32
        Public Billed As Boolean
        Public CreditCardNumber As String
        Public CustomerId As Int32
        Public Delivery As Boolean
        Public ExpiryDate As String
        Public LocalChanged As Boolean
        Public NameOnCard As String
        Public NumberOfItems As Int32
        Public OrderCompleted As Boolean
        Public OrderConfirmationNumber As String
        Public OrderDate As Date
        Public OrderTime As Int32
        Public PaymentMethod As Int32
        Public Pickup As Boolean
        Public RestaurantId As Int32
        Public ServerChanged As Boolean
        Public ServerOrderId As Int32
        Public SubTotal As Decimal
        Public Taxes As Decimal
        Public Timestamp As String
        ''' <summary>
        ''' SubTotal, Taxes and Total travel as independent Decimal fields. The class does not check
        ''' that Total equals SubTotal plus Taxes, so any consistency between them depends on the
        ''' sender.
        ''' </summary>
        Public Total As Decimal
    End Class
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface")> _
    Public Class MenuPromotions
        Public DisplayPromotionOne As Boolean
        Public DisplayPromotionTwo As Boolean
        Public LocalChanged As Boolean
        Public OneDescription As String
        ''' <summary>
        ''' The two promotions are kept in parallel fields, each with its own Decimal amount and its
        ''' own Use and Display flags, rather than in a collection.
        ''' </summary>
        Public OneSalesOver As Decimal
        Public RestaurantId As Int32
        Public ServerChanged As Boolean
        Public Timestamp As String
        Public TwoDescription As String
        Public TwoSalesOver As Decimal
        Public UsePromotionOne As Boolean
        Public UsePromotionTwo As Boolean
    End Class
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface")> _
    Public Class MenuPickup
        Public DiscountDescription As String
        Public DiscountOffered As Boolean
        Public DiscountPercent As Decimal
        ''' <summary>
        ''' Start and end values are one Int32 per weekday. No check here requires a start to come
        ''' before its end, and this class does not fix their unit.
        ''' </summary>
        Public EndFriday As Int32
        Public EndMonday As Int32
        Public EndSaturday As Int32
        Public EndSunday As Int32
        Public EndThursday As Int32
        Public EndTuesday As Int32
        Public EndWednesday As Int32
        Public LocalChanged As Boolean
        Public RestaurantId As Int32
        Public ServerChanged As Boolean
        Public StartFriday As Int32
        Public StartMonday As Int32
        Public StartSaturday As Int32
        Public StartSunday As Int32
        Public StartThursday As Int32
        Public StartTuesday As Int32
        Public StartWednesday As Int32
        Public Timestamp As String
    End Class
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface")> _
    Public Class MenuDelivery
        Public DeliveryDescription As String
        ''' <summary>
        ''' Unlike the Boolean DeliveryOffered in MenuCustomers, this one is Int32, so it is
        ''' serialized as an integer and clients must send a number, not true or false.
        ''' </summary>
        Public DeliveryOffered As Int32
        Public EndFriday As Int32
        Public EndMonday As Int32
        Public EndSaturday As Int32
        Public EndSunday As Int32
        Public EndThursday As Int32
        Public EndTuesday As Int32
        Public EndWednesday As Int32
        Public LocalChanged As Boolean
        Public RestaurantId As Int32
        ''' <summary>
        ''' There are three parallel tiers, each with a start, an end and a charge, plus one
        ''' UseCharges flag per tier. The class does not check that the tiers are ordered or that
        ''' they don't overlap.
        ''' </summary>
        Public SalesOneCharge As Decimal
        Public SalesOneEnd As Decimal
        Public SalesOneStart As Decimal
        Public SalesThreeCharge As Decimal
        Public SalesThreeEnd As Decimal
        Public SalesThreeStart As Decimal
        Public SalesTwoCharge As Decimal
        Public SalesTwoEnd As Decimal
        Public SalesTwoStart As Decimal
        Public ServerChanged As Boolean
        Public StartFriday As Int32
        Public StartMonday As Int32
        Public StartSaturday As Int32
        Public StartSunday As Int32
        Public StartThursday As Int32
        Public StartTuesday As Int32
        Public StartWednesday As Int32
        Public Timestamp As String
        Public UseChargesOne As Boolean
        Public UseChargesThree As Boolean
        Public UseChargesTwo As Boolean
    End Class
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface")> _
    Public Class MenuTaxRates
        Public LocalChanged As Boolean
        Public RestaurantId As Int32
        Public ServerChanged As Boolean
        Public TaxRateOneName As String
        ''' <summary>
        ''' Each tax rate is a name, percent and Use flag triple. The percent is a plain Decimal
        ''' with no range check, so whoever fills it decides its scale.
        ''' </summary>
        Public TaxRateOnePercent As Decimal
        Public TaxRateThreeName As String
        Public TaxRateThreePercent As Decimal
        Public TaxRateTwoName As String
        Public TaxRateTwoPercent As Decimal
        Public Timestamp As String
        Public UseTaxRateOne As Boolean
        Public UseTaxRateThree As Boolean
        Public UseTaxRateTwo As Boolean
    End Class
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface")> _
    Public Class MenuCategories
        Public CategoryId As Int32
        Public Description As String
        Public LocalChanged As Boolean
        Public RestaurantId As Int32
        Public ServerChanged As Boolean
        Public Timestamp As String
    End Class
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface")> _
    Public Class MenuChoiceTypes
        Public ChoiceMenuId As Int32
        Public ChoiceTypeId As Int32
        Public Description As String
        Public LocalChanged As Boolean
        Public RestaurantId As Int32
        Public ServerChanged As Boolean
        Public Timestamp As String
    End Class
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface")> _
    Public Class MenuChoices
        Public ChoiceMenuId As Int32
        Public Description As String
        Public LocalChanged As Boolean
        Public Name As String
        ''' <summary>
        ''' NumberOfTypesAllowed has no range check here, so 0 or a negative count is serialized as
        ''' given.
        ''' </summary>
        Public NumberOfTypesAllowed As Int32
        Public RestaurantId As Int32
        Public ServerChanged As Boolean
        Public Timestamp As String
    End Class
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface")> _
    Public Class MenuItems
        ''' <summary>
        ''' Each add-on slot here has a name and price, plus a matching UseAddOn flag declared
        ''' further down. The flags are separate values, so a slot can carry a name while its flag
        ''' is false.
        ''' </summary>
        Public AddOnFourName As String
        Public AddOnFourPrice As Decimal
        Public AddOnOneName As String
        Public AddOnOnePrice As Decimal
        Public AddOnThreeName As String
        Public AddOnThreePrice As Decimal
        Public AddOnTwoName As String
        Public AddOnTwoPrice As Decimal
        Public AllowSpecialInstructions As Boolean
        Public AvailableAllDays As Boolean
        Public AvailableEndTime As Int32
        Public AvailableFriday As Boolean
        Public AvailableInRestaurant As Boolean
        Public AvailableMonday As Boolean
        Public AvailableOnLine As Boolean
        Public AvailableSaturday As Boolean
        Public AvailableStartTime As Int32
        Public AvailableSunday As Boolean
        Public AvailableThursday As Boolean
        Public AvailableTuesday As Boolean
        Public AvailableWednesday As Boolean
        Public CategoryId As Int32
        ''' <summary>
        ''' Underscored names such as ChoiceOne_OneId become element names exactly as written,
        ''' underscore included.
        ''' </summary>
        Public ChoiceOne_OneId As Int32
        Public ChoiceOne_TwoId As Int32
        Public ChoiceThree_OneId As Int32
        Public ChoiceThree_TwoId As Int32
        Public ChoiceTwo_OneId As Int32
        Public ChoiceTwo_TwoId As Int32
        Public Description As String
        Public LocalChanged As Boolean
        Public MenuItemId As Int32
        ''' <summary>
        ''' The multi-select settings come in two sets, each made of Number, Price and TypeId fields
        ''' here plus Use and UsePrice flags further down. Renaming any of them changes its element
        ''' name on the wire.
        ''' </summary>
        Public MultiOneNumber As Int32
        Public MultiOnePrice As Decimal
        Public MultiOneTypeId As Int32
        Public MultiTwoNumber As Int32
        Public MultiTwoPrice As Decimal
        Public MultiTwoTypeId As Int32
        Public Name As String
        Public Price As Decimal
        Public RestaurantId As Int32
        Public ServerChanged As Boolean
        Public ShowAsSpecialty As Boolean
        Public SpecialPrice As Decimal
        Public Timestamp As String
        Public UseAddOnFour As Boolean
        Public UseAddOnOne As Boolean
        Public UseAddOnThree As Boolean
        Public UseAddOnTwo As Boolean
        Public UseChoiceOne As Boolean
        Public UseChoiceThree As Boolean
        Public UseChoiceTwo As Boolean
        Public UseMultiOne As Boolean
        Public UseMultiOnePrice As Boolean
        Public UseMultiTwo As Boolean
        Public UseMultiTwoPrice As Boolean
        Public UseSpecialPrice As Boolean
    End Class
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface")> _
    Public Class MenuWebOptions
        ''' <summary>
        ''' Each Req flag is a Boolean, so an unset flag serializes as false rather than being
        ''' omitted.
        ''' </summary>
        Public AddressReq As Boolean
        Public CompanyNameReq As Boolean
        Public CreditCardReq As Boolean
        Public EmailReq As Boolean
        Public FirstNameReq As Boolean
        Public LastNameReq As Boolean
        Public LocalChanged As Boolean
        Public PhoneReq As Boolean
        Public RegistrationReq As Boolean
        Public RestaurantId As Int32
        Public ServerChanged As Boolean
        Public StateProvReq As Boolean
        Public Timestamp As String
        Public TownReq As Boolean
        Public ZipPostalReq As Boolean
    End Class
#End Region

End Namespace
