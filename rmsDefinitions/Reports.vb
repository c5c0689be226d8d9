' Report option classes: what each report dialog hands to its report.

<Serializable()> Public Class ReportMargins
    ''' <summary>
    ''' Each margin starts at one inch through its initializer, so a ReportMargins made with New
    ''' gives a one-inch border on every side until a dialog changes it.
    ''' </summary>
    Public Property TopMargin As Decimal = 1D         ' inches
    Public Property BottomMargin As Decimal = 1D
    Public Property LeftMargin As Decimal = 1D
    Public Property RightMargin As Decimal = 1D
    Public Sub New()
    End Sub
End Class

<Serializable()> Public Class CallLogReport
    ''' <summary>
    ''' Neither date has an initializer, so an unset one holds the Date default of 1 January year 1
    ''' rather than today.
    ''' </summary>
    Public Property DatesFrom As Date
    Public Property DatesTo As Date
    Public Property ShowDetail As Boolean
    Public Sub New()
    End Sub
End Class

<Serializable()> Public Class ReservationsReport
    Public Property DatesFrom As Date
    Public Property DatesTo As Date
    ''' <summary>
    ''' Times are whole hhmm numbers, so 7:30 pm is 1930 and 9:05 am is 905; an unset StartTime or
    ''' EndTime is 0, which reads as midnight.
    ''' </summary>
    Public Property StartTime As Integer              ' hhmm
    Public Property EndTime As Integer
    ''' <summary>
    ''' Every Show flag starts False, so each column stays off until the dialog sets it.
    ''' </summary>
    Public Property ShowFirstName As Boolean
    Public Property ShowLastName As Boolean
    Public Property ShowPhoneNumber As Boolean
    Public Property ShowGroupSize As Boolean
    Public Property ShowStatus As Boolean
    Public Property ShowArrivalTime As Boolean
    Public Property ShowSeatedTime As Boolean
    Public Property ShowDepartureTime As Boolean
    Public Property ShowTable As Boolean
    Public Sub New()
    End Sub
End Class

<Serializable()> Public Class CustomerReport
    ''' <summary>
    ''' The members start at 1, so a SortType of 0 matches none of them.
    ''' </summary>
    Public Enum eTrendSort
        NumberVisits = 1
        AreaCode = 2
    End Enum
    Public Property DatesFrom As Date
    Public Property ShowFirstName As Boolean
    Public Property ShowLastName As Boolean
    Public Property ShowAddress As Boolean
    Public Property ShowPhoneNumber As Boolean
    Public Property ShowNumberVisits As Boolean
    ''' <summary>
    ''' SortType is a plain Integer, not eTrendSort, so it accepts any number; it starts at
    ''' NumberVisits, which is 1.
    ''' </summary>
    Public Property SortType As Integer = eTrendSort.NumberVisits
    Public Sub New()
    End Sub
End Class

<Serializable()> Public Class TableReport
    Public Property DatesFrom As Date
    Public Property DatesTo As Date
    Public Property StartTime As Integer
    Public Property EndTime As Integer
    Public Property ShowMaxCapacity As Boolean
    Public Property ShowJoinCapacity As Boolean
    Public Property TablesAcrossTop As Boolean
    Public Sub New()
    End Sub
End Class

<Serializable()> Public Class TrendsReport
    ''' <summary>
    ''' The members start at 0, so an unset GroupBy of 0 already means DoNotGroup.
    ''' </summary>
    Public Enum Grouping
        DoNotGroup = 0
        GroupByDate = 1
        GroupByHour = 2
        GroupByFunction = 3
    End Enum
    Public Property DatesFrom As Date
    Public Property DatesTo As Date
    Public Property StartTime As Integer
    Public Property EndTime As Integer
    Public Property IncludeSunday As Boolean
    Public Property IncludeMonday As Boolean
    Public Property IncludeTuesday As Boolean
    Public Property IncludeWednesday As Boolean
    Public Property IncludeThursday As Boolean
    Public Property IncludeFriday As Boolean
    Public Property IncludeSaturday As Boolean
    Public Property SumBy As Decimal
    ''' <summary>
    ''' GroupBy holds a Grouping value as an Integer; for example, GroupByHour is stored as 2.
    ''' </summary>
    Public Property GroupBy As Integer
    Public Property ShowReport As Boolean
    Public Property ShowChart As Boolean
    Public Property IncludeTotalRes As Boolean
    Public Property IncludePhoneRes As Boolean
    Public Property IncludeWalkinRes As Boolean
    Public Property IncludeTotalCust As Boolean
    Public Property IncludePhoneCust As Boolean
    Public Property IncludeWalkinCust As Boolean
    Public Property IncludeGroupSize As Boolean
    Public Property IncludeWaitTimes As Boolean
    Public Property IncludeStayLengths As Boolean
    Public Property IncludeLostCust As Boolean
    ''' <summary>
    ''' The Chart flags follow the Include flags one for one, for the chart rather than the report;
    ''' the Candle flags exist only for group size, wait times and stay lengths.
    ''' </summary>
    Public Property ChartIncludeTotalRes As Boolean
    Public Property ChartIncludePhoneRes As Boolean
    Public Property ChartIncludeWalkinRes As Boolean
    Public Property ChartIncludeTotalCust As Boolean
    Public Property ChartIncludePhoneCust As Boolean
    Public Property ChartIncludeWalkinCust As Boolean
    Public Property ChartIncludeGroupSize As Boolean
    Public Property ChartIncludeWaitTimes As Boolean
    Public Property ChartIncludeStayLengths As Boolean
    Public Property ChartIncludeLostCust As Boolean
    Public Property ChartCandleGroupSize As Boolean
    Public Property ChartCandleWaitTimes As Boolean
    Public Property ChartCandleStayLengths As Boolean
    Public Sub New()
    End Sub
End Class

' How the trends dialog groups its periods; the same values as TrendsReport.Grouping.
Public Enum EnumGroupBy
    ''' <summary>
    ''' Each member takes its value from TrendsReport.Grouping rather than a literal, so an Integer
    ''' cast between the two enums keeps its meaning even if Grouping's numbers change.
    ''' </summary>
    GroupByNone = TrendsReport.Grouping.DoNotGroup
    GroupByDate = TrendsReport.Grouping.GroupByDate
    GroupByHour = TrendsReport.Grouping.GroupByHour
    GroupByFunction = TrendsReport.Grouping.GroupByFunction
End Enum
