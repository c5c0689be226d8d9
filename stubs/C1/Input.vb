' Stand-in for the ComponentOne input controls (C1.Win.C1Input: C1TextBox, C1NumericEdit, C1DateEdit),
' bought controls that can't be had here. C1TextBox and C1NumericEdit are the Windows Forms TextBox and
' NumericUpDown; C1DateEdit is a text box with its own drop-down month calendar. Only the members the program calls.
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

        ''' <summary>
        ''' Value here always returns the text as a string, and a value that is set becomes its
        ''' ToString text. The library's C1TextBox instead gives Value as a typed value, converted
        ''' according to its DataType.
        ''' </summary>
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
        ''' <summary>
        ''' CalendarDimensions, ScrollChange, ShowClearButton and ShowTodayButton are only stored
        ''' and never read, so the drop-down always shows one month with no clear or today button.
        ''' Only ShowTodayCircle reaches MonthGrid, whereas in the library these settings shape the
        ''' drop-down calendar.
        ''' </summary>
        Public Property CalendarDimensions As New Size(1, 1)
        Public Property ScrollChange As Integer = 1
        Public Property ShowClearButton As Boolean = True
        Public Property ShowTodayButton As Boolean = True
        Public Property ShowTodayCircle As Boolean = True
    End Class

    ''' <summary>A date box with a drop-down calendar. Value is a Date, or DBNull when the box is empty.
    ''' A typed date is read on Enter or on leaving the box; Up and Down step a day.</summary>
    Public Class C1DateEdit
        Inherits Control
        Implements ISupportInitialize

        Private mValue As Object = Date.Now
        Private mFormat As String = ""
        Private mFormatType As FormatTypeEnum
        Private WithEvents mBox As New DateBox
        Private WithEvents mButton As New Button
        Private WithEvents mMonth As New MonthGrid
        Private mDropDown As New ToolStripDropDown
        Public ReadOnly Property Calendar As New DateEditCalendar
        Public Event ValueChanged As EventHandler

        Public Sub New()
            mButton.Width = 18 : mButton.TabStop = False : mButton.Dock = DockStyle.Right
            mBox.Dock = DockStyle.Fill
            Controls.Add(mBox)
            Controls.Add(mButton)
            Dim host As New ToolStripControlHost(mMonth)
            host.Margin = Padding.Empty : host.AutoSize = False : host.Size = mMonth.Size
            mDropDown.Padding = Padding.Empty
            mDropDown.Items.Add(host)
            ShowText()
        End Sub

        Public Property CustomFormat As String
            Get
                Return mFormat
            End Get
            Set(value As String)
                mFormat = value
                ShowText()
            End Set
        End Property

        Public Property FormatType As FormatTypeEnum
            Get
                Return mFormatType
            End Get
            Set(value As FormatTypeEnum)
                mFormatType = value
                ShowText()
            End Set
        End Property

        Public Property VisibleButtons As DropDownControlButtonFlags
            Get
                Return If(mButton.Visible, DropDownControlButtonFlags.DropDown, DropDownControlButtonFlags.None)
            End Get
            Set(value As DropDownControlButtonFlags)
                mButton.Visible = (value And DropDownControlButtonFlags.DropDown) <> 0
            End Set
        End Property

        Public Property Value As Object
            Get
                Return mValue
            End Get
            Set(value As Object)
                Dim newValue As Object = If(value Is Nothing OrElse IsDBNull(value), DBNull.Value, CObj(CDate(value)))
                Dim same As Boolean = If(IsDBNull(mValue), IsDBNull(newValue), Not IsDBNull(newValue) AndAlso CDate(mValue) = CDate(newValue))
                mValue = newValue
                ShowText()
                If Not same Then OnValueChanged(EventArgs.Empty)
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return If(IsDBNull(mValue), "", CDate(mValue).ToString(DateFormat))
            End Get
            Set(value As String)
                If value = "" Then Me.Value = DBNull.Value Else Me.Value = CDate(value)
            End Set
        End Property

        Protected Overridable Sub OnValueChanged(e As EventArgs)
            RaiseEvent ValueChanged(Me, e)
        End Sub

        Private ReadOnly Property DateFormat As String
            Get
                Return If(mFormatType = FormatTypeEnum.CustomFormat AndAlso mFormat <> "", mFormat, "d")
            End Get
        End Property

        Private Sub ShowText()
            mBox.Text = Text
        End Sub

        ''' <summary>Reads the typed text: empty clears the box, a date sets it, anything else is undone.</summary>
        Private Sub ReadText()
            Dim typed As String = mBox.Text.Trim(), d As Date
            If typed = Text Then Return
            If typed = "" Then
                Value = DBNull.Value
            ElseIf Date.TryParseExact(typed, DateFormat, Nothing, Globalization.DateTimeStyles.None, d) OrElse Date.TryParse(typed, d) Then
                Value = d
            Else
                ShowText()
            End If
        End Sub

        ''' <summary>Enter reads the text before the form's default button sees it.</summary>
        Private Sub mBox_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles mBox.PreviewKeyDown
            If e.KeyCode = Keys.Enter Then ReadText()
        End Sub

        Private Sub mBox_KeyDown(sender As Object, e As KeyEventArgs) Handles mBox.KeyDown
            If e.KeyCode <> Keys.Up AndAlso e.KeyCode <> Keys.Down Then Return
            e.Handled = True
            ReadText()
            Value = If(IsDBNull(mValue), Date.Today, CDate(mValue).AddDays(If(e.KeyCode = Keys.Up, 1, -1)))
        End Sub

        Private Sub mBox_Leave(sender As Object, e As EventArgs) Handles mBox.Leave
            ReadText()
        End Sub

        Private Sub mButton_Click(sender As Object, e As EventArgs) Handles mButton.Click
            ReadText()
            mMonth.Open(If(IsDBNull(mValue), Date.Today, CDate(mValue)), Calendar.ShowTodayCircle)
            mDropDown.Show(Me, New Point(0, Height))
        End Sub

        Private Sub mButton_Paint(sender As Object, e As PaintEventArgs) Handles mButton.Paint
            Dim x As Integer = mButton.Width \ 2, y As Integer = mButton.Height \ 2
            e.Graphics.FillPolygon(If(Enabled, Brushes.Black, Brushes.Gray), {New Point(x - 4, y - 2), New Point(x + 4, y - 2), New Point(x, y + 2)})
        End Sub

        Private Sub mMonth_DayPicked(day As Date) Handles mMonth.DayPicked
            mDropDown.Close()
            Value = day
            mBox.Focus()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>The text box, with Up and Down kept for stepping the date.</summary>
        Private Class DateBox
            Inherits TextBox
            Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
                Return keyData = Keys.Up OrElse keyData = Keys.Down OrElse MyBase.IsInputKey(keyData)
            End Function
        End Class

        ''' <summary>The drop-down month: a header with the previous and next month arrows, the day names
        ''' and six weeks of day numbers; a click on a day picks it.</summary>
        Private Class MonthGrid
            Inherits Control

            Private Const CellW As Integer = 26, CellH As Integer = 18, HeadH As Integer = 22
            Private mMonth, mSelected As Date
            Private mShowToday As Boolean
            Public Event DayPicked(day As Date)

            Public Sub New()
                Size = New Size(7 * CellW, HeadH + 7 * CellH + 2)
                BackColor = SystemColors.Window
                DoubleBuffered = True
            End Sub

            Public Sub Open(selected As Date, showToday As Boolean)
                mSelected = selected.Date : mShowToday = showToday
                mMonth = New Date(selected.Year, selected.Month, 1)
                Invalidate()
            End Sub

            Private ReadOnly Property FirstDayOfWeek As Integer
                Get
                    Return Globalization.CultureInfo.CurrentCulture.DateTimeFormat.FirstDayOfWeek
                End Get
            End Property

            ''' <summary>The date in the grid's first cell: the start of the week holding the 1st.</summary>
            Private Function FirstCell() As Date
                Return mMonth.AddDays(-((mMonth.DayOfWeek - FirstDayOfWeek + 7) Mod 7))
            End Function

            Protected Overrides Sub OnPaint(e As PaintEventArgs)
                Dim g As Graphics = e.Graphics, names() As String = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.AbbreviatedDayNames
                Dim centre As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                g.FillRectangle(SystemBrushes.ActiveCaption, 0, 0, Width, HeadH)
                g.DrawString("<", Font, SystemBrushes.ActiveCaptionText, New RectangleF(0, 0, CellW, HeadH), centre)
                g.DrawString(">", Font, SystemBrushes.ActiveCaptionText, New RectangleF(Width - CellW, 0, CellW, HeadH), centre)
                g.DrawString(mMonth.ToString("MMMM yyyy"), Font, SystemBrushes.ActiveCaptionText, New RectangleF(0, 0, Width, HeadH), centre)
                For col As Integer = 0 To 6
                    g.DrawString(Strings.Left(names((FirstDayOfWeek + col) Mod 7), 2), Font, Brushes.Navy, New RectangleF(col * CellW, HeadH, CellW, CellH), centre)
                Next
                g.DrawLine(Pens.Gray, 0, HeadH + CellH, Width, HeadH + CellH)
                Dim day As Date = FirstCell()
                For i As Integer = 0 To 41
                    Dim cell As New Rectangle((i Mod 7) * CellW, HeadH + (i \ 7 + 1) * CellH + 1, CellW, CellH)
                    If day = mSelected Then g.FillRectangle(SystemBrushes.Highlight, cell)
                    If mShowToday AndAlso day = Date.Today Then g.DrawRectangle(Pens.Red, cell.X + 1, cell.Y, cell.Width - 3, cell.Height - 1)
                    Dim ink As Brush = If(day = mSelected, SystemBrushes.HighlightText, If(day.Month = mMonth.Month, Brushes.Black, Brushes.Gray))
                    g.DrawString(day.Day.ToString(), Font, ink, cell, centre)
                    day = day.AddDays(1)
                Next
            End Sub

            Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
                If e.Y < HeadH Then
                    If e.X < CellW Then mMonth = mMonth.AddMonths(-1) : Invalidate()
                    If e.X >= Width - CellW Then mMonth = mMonth.AddMonths(1) : Invalidate()
                ElseIf e.Y > HeadH + CellH Then
                    RaiseEvent DayPicked(FirstCell().AddDays(Math.Min(41, ((e.Y - HeadH - 1) \ CellH - 1) * 7 + e.X \ CellW)))
                End If
            End Sub
        End Class
    End Class

End Namespace
