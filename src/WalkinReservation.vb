''' <summary>
''' Books a walk-in: the reservation form for today at the time slot of now, the party marked as
''' arrived. The opening hours of today are checked first.
''' </summary>
Public Class WalkinReservation
    Inherits reservation

    Public Sub New()
        MyBase.New()
        mblnWalkin = True
    End Sub
End Class
