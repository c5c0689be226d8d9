' Stand-in for the ComponentOne input controls (C1.Win.C1Input: C1TextBox, C1NumericEdit, C1DateEdit),
' bought controls that can't be had here. Built on the Windows Forms TextBox, NumericUpDown and
' DateTimePicker, with only the members the program calls.
Imports System.ComponentModel

Namespace C1.Win.C1Input

    Public Enum FormatTypeEnum
        DefaultFormat
        CustomFormat
    End Enum

    <Flags()> Public Enum DropDownControlButtonFlags
        None = 0
        DropDown = 1
    End Enum

    ''' <summary>A text box whose Value is its text.</summary>
    Public Class C1TextBox
        Inherits TextBox
        Implements ISupportInitialize

        Public Property Value As Object
            Get
                Return Text
            End Get
            Set(value As Object)
                Text = If(value Is Nothing OrElse IsDBNull(value), "", value.ToString())
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A number box; the range is wide so that callers check their own limits.</summary>
    Public Class C1NumericEdit
        Inherits NumericUpDown

        Public Sub New()
            Minimum = -1000000
            Maximum = 1000000
        End Sub
    End Class

    ''' <summary>The drop-down calendar's settings.</summary>
    Public Class DateEditCalendar
        Public Property CalendarDimensions As New Size(1, 1)
        Public Property ScrollChange As Integer = 1
        Public Property ShowClearButton As Boolean = True
        Public Property ShowTodayButton As Boolean = True
        Public Property ShowTodayCircle As Boolean = True
    End Class

    ''' <summary>A date box with a drop-down calendar. Value is a Date, or DBNull when the box is empty.</summary>
    Public Class C1DateEdit
        Inherits DateTimePicker
        Implements ISupportInitialize

        Private mEmpty As Boolean
        Private mFormat As String = ""
        Private mFormatType As FormatTypeEnum
        Public ReadOnly Property Calendar As New DateEditCalendar
        Public Property VisibleButtons As DropDownControlButtonFlags = DropDownControlButtonFlags.DropDown

        Public Shadows Property CustomFormat As String
            Get
                Return mFormat
            End Get
            Set(value As String)
                mFormat = value
                ShowFormat()
            End Set
        End Property

        Public Property FormatType As FormatTypeEnum
            Get
                Return mFormatType
            End Get
            Set(value As FormatTypeEnum)
                mFormatType = value
                ShowFormat()
            End Set
        End Property

        Public Shadows Property Value As Object
            Get
                If mEmpty Then Return DBNull.Value
                Return MyBase.Value
            End Get
            Set(value As Object)
                Dim wasEmpty As Boolean = mEmpty
                mEmpty = value Is Nothing OrElse IsDBNull(value)
                ShowFormat()
                If mEmpty Then
                    If Not wasEmpty Then OnValueChanged(EventArgs.Empty)
                ElseIf MyBase.Value = CDate(value) Then
                    If wasEmpty Then OnValueChanged(EventArgs.Empty)
                Else
                    MyBase.Value = CDate(value)
                End If
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return If(mEmpty, "", MyBase.Value.ToString(MyBase.CustomFormat))
            End Get
            Set(value As String)
                If value = "" Then Me.Value = DBNull.Value Else Me.Value = CDate(value)
            End Set
        End Property

        ''' <summary>A date picked by the user fills an empty box.</summary>
        Protected Overrides Sub OnCloseUp(e As EventArgs)
            If mEmpty Then mEmpty = False : ShowFormat() : OnValueChanged(EventArgs.Empty)
            MyBase.OnCloseUp(e)
        End Sub

        Private Sub ShowFormat()
            Format = DateTimePickerFormat.Custom
            MyBase.CustomFormat = If(mEmpty, " ", If(mFormatType = FormatTypeEnum.CustomFormat AndAlso mFormat <> "", mFormat, "d"))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
