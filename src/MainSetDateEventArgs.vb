''' <summary>
''' Carries the call log id, phone number and customer name of a newly selected call log to an
''' event's handlers. The constructor stores the three values once, and the read-only properties
''' return them unchanged, so a handler cannot alter what the raiser passed.
''' </summary>
Public Class MainSetDateEventArgs
    Inherits System.EventArgs

    Private mintCallLogId As Integer
    Private mstrPhoneNumber As String
    Private mstrCustomerName As String

    ' Constructor - Get the relevant information for the newly selected call log
    Public Sub New(ByVal vintCallLogId As Integer, _
                   ByVal vstrPhoneNumber As String, _
                   ByVal vstrCustomerName As String)

        mintCallLogId = vintCallLogId
        mstrPhoneNumber = vstrPhoneNumber
        mstrCustomerName = vstrCustomerName

    End Sub

    Public ReadOnly Property CallLogId() As Integer
        Get
            Return mintCallLogId
        End Get
    End Property

    Public ReadOnly Property PhoneNumber() As String
        Get
            Return mstrPhoneNumber
        End Get
    End Property

    Public ReadOnly Property CustomerName() As String
        Get
            Return mstrCustomerName
        End Get
    End Property

End Class
