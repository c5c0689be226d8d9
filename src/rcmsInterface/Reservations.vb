' Holds one reservation as a flat set of public fields, which XmlSerializer reads and writes when
' the record crosses the web service. It has no behavior of its own, and each date is kept apart
' from its matching Integer time field.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace rcmsInterface
    
    ''' <summary>
    ''' This namespace must match the one in the service's XML messages, or elements from another
    ''' namespace will not bind to these fields during deserialization.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface")>  _
    Public Class Reservations
        
        Public ReservationId As Integer
        
        Public AreaCode As String
        
        Public ArrivalTime As Integer
        
        Public CancelledTime As Integer
        
        Public CustomerId As Integer
        
        Public DepartureTime As Integer
        
        Public ArrivalDate As Date
        
        Public CancelledDate As Date
        
        Public DepartureDate As Date
        
        Public ReservationDate As Date
        
        Public SeatingDate As Date
        
        Public FirstName As String
        
        Public GrossAmount As Decimal
        
        Public GroupSize As Integer
        
        Public LastName As String
        
        Public Notes As String
        
        Public PhoneNumber As String
        
        Public ReservationTime As Integer
        
        ''' <summary>
        ''' Kept as a Double beside the Integer ReservationTime, and nothing here keeps the two in
        ''' step.
        ''' </summary>
        Public ReservationTimeInTicks As Double
        
        Public SeatingTime As Integer
        
        Public Status As Integer
        
        Public Timestamp As String
        
        Public Tip As Decimal
        
        Public TotalAmount As Decimal
        
        Public Walkin As Boolean
    End Class
End Namespace
