' Stand-in for the ComponentOne C1PrintDocument component (C1.C1PrintDocument), which can't be
' had here. As TableReport.Designer.vb uses it: a PrintDocument whose page
' settings string ("landscape:...;margins:l,r,t,b;papersize:w,h,...", hundredths of an inch) sets
' its default page settings.
Namespace C1.C1PrintDocument

    Public Enum UnitTypeEnum
        Inch
    End Enum

    Public Class UnitValue
        Public Property DefaultType As Boolean
        Public Property UnitValue As String
    End Class

    Public Class C1PrintDocument
        Inherits System.Drawing.Printing.PrintDocument

        Public Property ColumnSpacingStr As String
        Public ReadOnly Property ColumnSpacingUnit As New UnitValue
        Public Property DefaultUnit As UnitTypeEnum

        Public WriteOnly Property C1DPageSettings As String
            Set(value As String)
                For Each part In value.Split(";"c)
                    Dim kv = part.Split(":"c)
                    Dim n = kv(1).Split(","c)
                    Select Case kv(0)
                        Case "landscape" : DefaultPageSettings.Landscape = CBool(kv(1))
                        Case "margins" : DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(CInt(n(0)), CInt(n(1)), CInt(n(2)), CInt(n(3)))
                        Case "papersize" : DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("Custom", CInt(n(0)), CInt(n(1)))
                    End Select
                Next
            End Set
        End Property
    End Class
End Namespace
