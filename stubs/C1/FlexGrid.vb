' Stand-in for the ComponentOne FlexGrid control (C1.Win.C1FlexGrid), a bought control that can't be had here.
' Only what the program calls: a grid that holds rows, columns and cell values, draws them with
' fixed header rows, selection and scroll bars, moves its cursor by mouse and keyboard, edits cells in
' place, deletes and adds rows, sorts on a header click, merges equal cells, and prints with a preview.
Imports System.ComponentModel
Imports System.Drawing.Printing

Namespace C1.Win.C1FlexGrid

    ''' <summary>
    ''' Draws a Windows Forms grid of rows and columns. Each row keeps its own list of cell values,
    ''' and a row or column can carry a style whose colours override the grid's Normal or Fixed
    ''' style. Changes to counts, sizes or visibility go through CountChanged and LayoutChanged,
    ''' which clamp the cursor, size the scroll bars and repaint. The vertical bar's value is ten
    ''' times the number of rows scrolled past. Screen painting and printing share one cell-drawing
    ''' routine, fed with lists of {index, offset, size} spans. Edits go through a text box, or
    ''' through a check-box toggle in Boolean columns.
    ''' </summary>
    Public Enum TextAlignEnum
        LeftCenter
    End Enum
    Public Enum AllowMergingEnum
        None
        Free
        RestrictAll
    End Enum
    Public Enum AllowDraggingEnum
        None
    End Enum
    Public Enum AllowResizingEnum
        None
    End Enum
    Public Enum AllowSortingEnum
        None
        SingleColumn
    End Enum
    <Flags()> Public Enum ClearFlags
        Content = 1
        Style = 2
        All = 3
    End Enum
    Public Enum KeyActionEnum
        None
        MoveDown
    End Enum
    Public Enum DrawModeEnum
        Normal
        OwnerDraw
    End Enum
    Public Enum TextDirectionEnum
        Normal
        Up
    End Enum
    Public Enum BorderDirEnum
        Both
    End Enum
    Public Enum SelectionModeEnum
        [Default]
        Row
    End Enum
    <Flags()> Public Enum PrintGridFlags
        None = 0
        FitToPageWidth = 1
        ShowPreviewDialog = 2
    End Enum

    Public Structure CellRange
        Public r1, c1, r2, c2 As Integer
    End Structure

    Public Structure HitTestInfo
        Public ReadOnly Row, Column As Integer
        Friend Sub New(r As Integer, c As Integer)
            Row = r : Column = c
        End Sub
    End Structure

    Public Class RangeEventArgs
        Inherits EventArgs
        Public ReadOnly OldRange, NewRange As CellRange
        Friend Sub New(o As CellRange, n As CellRange)
            OldRange = o : NewRange = n
        End Sub
    End Class

    Public Class RowColEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Row, Col As Integer
        Friend Sub New(r As Integer, c As Integer)
            Row = r : Col = c
        End Sub
    End Class

    Public Class OwnerDrawCellEventArgs
        Inherits EventArgs
        Public ReadOnly Row, Col As Integer
        Public ReadOnly Graphics As Graphics
        Public ReadOnly Bounds As Rectangle
        Public Text As String
        Public Handled As Boolean
        Friend Sub New(r As Integer, c As Integer, g As Graphics, rc As Rectangle, t As String)
            Row = r : Col = c : Graphics = g : Bounds = rc : Text = t
        End Sub
    End Class

    Public Class CellBorder
        Public Property Direction As BorderDirEnum
        Public Property Color As Color = SystemColors.ControlDark
    End Class

    ''' <summary>Colours and text direction for cells; Color.Empty leaves the grid's own colour.</summary>
    Public Class CellStyle
        Public ReadOnly Property Name As String
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property TextDirection As TextDirectionEnum
        Public ReadOnly Property Border As New CellBorder
        Friend Sub New(n As String)
            Name = n
        End Sub
    End Class

    ''' <summary>Named styles. The designer's definition string ("Name{BackColor:Info;...}" separated by tabs)
    ''' is read for its colours; other settings in it are ignored.</summary>
    Public Class CellStyleCollection
        Private ReadOnly mStyles As New Dictionary(Of String, CellStyle)(StringComparer.OrdinalIgnoreCase)
        Public Sub New()
            Fixed.BackColor = SystemColors.Control : Fixed.ForeColor = SystemColors.ControlText
            Highlight.BackColor = SystemColors.Highlight : Highlight.ForeColor = SystemColors.HighlightText
        End Sub
        Public Sub New(definition As String)
            Me.New()
            For Each part As String In definition.Split(ControlChars.Tab)
                Dim i As Integer = part.IndexOf("{"c)
                If i <= 0 Then Continue For
                Dim st As CellStyle = Add(part.Substring(0, i).Trim())
                For Each kv As String In part.Substring(i + 1).TrimEnd("}"c).Split(";"c)
                    Dim j As Integer = kv.IndexOf(":"c)
                    If j < 0 Then Continue For
                    Select Case kv.Substring(0, j).Trim()
                        Case "BackColor" : st.BackColor = Color.FromName(kv.Substring(j + 1).Trim())
                        Case "ForeColor" : st.ForeColor = Color.FromName(kv.Substring(j + 1).Trim())
                    End Select
                Next
            Next
        End Sub
        Public Function Add(name As String) As CellStyle
            If Not mStyles.ContainsKey(name) Then mStyles(name) = New CellStyle(name)
            Return mStyles(name)
        End Function
        Default Public ReadOnly Property Item(name As String) As CellStyle
            Get
                Return Add(name)
            End Get
        End Property
        Public ReadOnly Property Normal As CellStyle
            Get
                Return Add("Normal")
            End Get
        End Property
        Public ReadOnly Property Fixed As CellStyle
            Get
                Return Add("Fixed")
            End Get
        End Property
        Public ReadOnly Property Highlight As CellStyle
            Get
                Return Add("Highlight")
            End Get
        End Property
    End Class

    Public MustInherit Class RowCol
        Friend mGrid As C1FlexGridBase
        Private mVisible As Boolean = True
        Private mStyle As CellStyle
        Public Property AllowMerging As Boolean
        Public Property AllowEditing As Boolean = True
        Public Property DataType As Type
        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value : mGrid.LayoutChanged()
            End Set
        End Property
        Public Property Style As CellStyle
            Get
                Return mStyle
            End Get
            Set(value As CellStyle)
                mStyle = value : mGrid.Repaint()
            End Set
        End Property
    End Class

    Public Class Row
        Inherits RowCol
        Friend ReadOnly Data As New List(Of Object)
        Private mHeight As Integer = -1
        Public Property Height As Integer
            Get
                Return If(mHeight >= 0, mHeight, mGrid.Font.Height + 4)
            End Get
            Set(value As Integer)
                mHeight = value : mGrid.LayoutChanged()
            End Set
        End Property
        ''' <summary>Distance from the grid's top to this row, scrolling aside.</summary>
        Public ReadOnly Property Top As Integer
            Get
                Dim y As Integer = 0
                For Each r As Row In mGrid.Rows.mItems
                    If r Is Me Then Exit For
                    If r.Visible Then y += r.Height
                Next
                Return y
            End Get
        End Property
    End Class

    Public Class Column
        Inherits RowCol
        Private mWidth As Integer = 70
        Private mCaption As String
        ''' <summary>
        ''' This stub only stores TextAlign: every cell is drawn left-aligned and vertically
        ''' centred, whereas the real grid aligns a column's text by this setting.
        ''' </summary>
        Public Property TextAlign As TextAlignEnum
        Public Property Width As Integer
            Get
                Return mWidth
            End Get
            Set(value As Integer)
                mWidth = value : mGrid.LayoutChanged()
            End Set
        End Property
        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(value As String)
                mCaption = value
                If mGrid.Rows.Fixed > 0 AndAlso mGrid.Rows.Count > 0 Then mGrid(0, mGrid.Cols.mItems.IndexOf(Me)) = value
            End Set
        End Property
    End Class

    Public Class RowColCollection(Of T As {RowCol, New})
        Friend ReadOnly mItems As New List(Of T)
        Friend ReadOnly mGrid As C1FlexGridBase
        Private mFixed As Integer
        Friend Sub New(g As C1FlexGridBase, fixedCount As Integer)
            mGrid = g : mFixed = fixedCount : Count = fixedCount
        End Sub
        Public Property Count As Integer
            Get
                Return mItems.Count
            End Get
            Set(value As Integer)
                While mItems.Count < value
                    Dim x As New T
                    x.mGrid = mGrid
                    mItems.Add(x)
                End While
                If mItems.Count > value Then mItems.RemoveRange(value, mItems.Count - value)
                mGrid.CountChanged()
            End Set
        End Property
        Public Property Fixed As Integer
            Get
                Return mFixed
            End Get
            Set(value As Integer)
                mFixed = value
                If Count < value Then Count = value Else mGrid.CountChanged()
            End Set
        End Property
        Default Public ReadOnly Property Item(index As Integer) As T
            Get
                Return mItems(index)
            End Get
        End Property
    End Class

    Public Class RowCollection
        Inherits RowColCollection(Of Row)
        Friend Sub New(g As C1FlexGridBase)
            ' In this stub a new grid starts with only the fixed header row, whereas the real grid
            ' starts with fifty rows, one of them fixed.
            MyBase.New(g, 1)
        End Sub
        Public Sub Remove(index As Integer)
            If index < 0 OrElse index >= Count Then Return
            mItems.RemoveAt(index)
            mGrid.CountChanged()
        End Sub
    End Class

    Public Class ColumnCollection
        Inherits RowColCollection(Of Column)
        Friend Sub New(g As C1FlexGridBase)
            ' In this stub a new grid starts with no columns and none fixed, whereas the real grid
            ' starts with ten columns, one of them fixed.
            MyBase.New(g, 0)
        End Sub
    End Class

    Public Class GridPrinter
        Public ReadOnly Property PrintDocument As New PrintDocument
    End Class

    Public Class C1FlexGridBase
        Inherits Control
        Implements ISupportInitialize

        Public Event RowColChange As EventHandler
        Public Event AfterRowColChange As EventHandler(Of RangeEventArgs)
        Public Event AfterEdit As EventHandler(Of RowColEventArgs)
        Public Event BeforeDeleteRow As EventHandler(Of RowColEventArgs)
        Public Event OwnerDrawCell As EventHandler(Of OwnerDrawCellEventArgs)

        Private mRows As RowCollection
        Private mCols As ColumnCollection
        Private mStyles As New CellStyleCollection()
        Private mPrint As GridPrinter
        Private mRow As Integer = -1, mCol As Integer, mRowSel As Integer = -1, mColSel As Integer
        Private mTop As Integer, mLeft As Integer, mSortCol As Integer = -1, mSortDesc As Boolean
        Private mRedraw As Boolean = True, mInit As Boolean, mEnding As Boolean, mShowRow As Boolean
        Private ReadOnly mVBar As New VScrollBar With {.Dock = DockStyle.Right, .Visible = False}
        Private ReadOnly mHBar As New HScrollBar With {.Dock = DockStyle.Bottom, .Visible = False}
        Private mEditor As TextBox
        Private mPrintRow As Integer, mPrintHeader As String, mPrintFooter As String, mPrintFit As Boolean

        Public Property AllowEditing As Boolean = True
        Public Property AllowAddNew As Boolean
        Public Property AllowDelete As Boolean
        ''' <summary>
        ''' This stub stores AllowDragging and AllowResizing but never reads them, so the mouse
        ''' can't move or resize columns whatever they hold. The real grid allows such dragging when
        ''' these settings permit it.
        ''' </summary>
        Public Property AllowDragging As AllowDraggingEnum
        Public Property AllowResizing As AllowResizingEnum
        Public Property AllowSorting As AllowSortingEnum = AllowSortingEnum.SingleColumn
        Public Property AllowMerging As AllowMergingEnum
        Public Property KeyActionEnter As KeyActionEnum = KeyActionEnum.MoveDown
        Public Property DrawMode As DrawModeEnum
        Public Property SelectionMode As SelectionModeEnum

        Public Sub New()
            mRows = New RowCollection(Me)
            mCols = New ColumnCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.Selectable, True)
            Controls.Add(mVBar)
            Controls.Add(mHBar)
            AddHandler mVBar.ValueChanged, Sub()
                                               mTop = mVBar.Value \ 10
                                               Repaint()
                                           End Sub
            AddHandler mHBar.ValueChanged, Sub()
                                               mLeft = mHBar.Value
                                               Repaint()
                                           End Sub
        End Sub

        Public ReadOnly Property Rows As RowCollection
            Get
                Return mRows
            End Get
        End Property
        Public ReadOnly Property Cols As ColumnCollection
            Get
                Return mCols
            End Get
        End Property
        Public Property Styles As CellStyleCollection
            Get
                Return mStyles
            End Get
            Set(value As CellStyleCollection)
                mStyles = value : Repaint()
            End Set
        End Property
        Public ReadOnly Property PrintParameters As GridPrinter
            Get
                If mPrint Is Nothing Then
                    mPrint = New GridPrinter
                    AddHandler mPrint.PrintDocument.BeginPrint, Sub() mPrintRow = mRows.Fixed
                    AddHandler mPrint.PrintDocument.PrintPage, AddressOf PrintPageAsPreview
                End If
                Return mPrint
            End Get
        End Property

        ''' <summary>"count,fixed,..." from the designer: the number of columns and of fixed columns.</summary>
        Public Property ColumnInfo As String
            Get
                ' This stub returns only the two counts and fixed filler, and the setter reads
                ' only the first two numbers. The real grid also keeps each column's own settings
                ' after "Columns:" in this string.
                Return mCols.Count & "," & mCols.Fixed & ",0,0,0,85,Columns:"
            End Get
            Set(value As String)
                Dim p() As String = value.Split(","c)
                mCols.Count = CInt(p(0))
                mCols.Fixed = CInt(p(1))
            End Set
        End Property

        Private mExtendLastCol As Boolean
        Public Property ExtendLastCol As Boolean
            Get
                Return mExtendLastCol
            End Get
            Set(value As Boolean)
                mExtendLastCol = value : LayoutChanged()
            End Set
        End Property

        ''' <summary>While False the grid is not repainted, so a reload shows as one change.</summary>
        Public Property Redraw As Boolean
            Get
                Return mRedraw
            End Get
            Set(value As Boolean)
                mRedraw = value
                If value Then LayoutChanged()
            End Set
        End Property

        Default Public Property Item(r As Integer, c As Integer) As Object
            Get
                If c < 0 OrElse c >= mCols.Count Then Throw New ArgumentOutOfRangeException("col")
                Dim d As List(Of Object) = mRows(r).Data
                Return If(c < d.Count, d(c), Nothing)
            End Get
            Set(value As Object)
                If c < 0 OrElse c >= mCols.Count Then Throw New ArgumentOutOfRangeException("col")
                Dim d As List(Of Object) = mRows(r).Data
                Dim t As Type = mCols(c).DataType
                If t IsNot Nothing AndAlso value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso Not t.IsInstanceOfType(value) Then
                    Try
                        value = Convert.ChangeType(value, t)
                    Catch ex As Exception
                    End Try
                End If
                While d.Count <= c
                    d.Add(Nothing)
                End While
                d(c) = value
                Repaint()
            End Set
        End Property

        Public Property Row As Integer
            Get
                Return mRow
            End Get
            Set(value As Integer)
                MoveCursor(value, mCol, value, mCol)
            End Set
        End Property
        Public Property Col As Integer
            Get
                Return mCol
            End Get
            Set(value As Integer)
                MoveCursor(mRow, value, mRow, value)
            End Set
        End Property
        Public Property RowSel As Integer
            Get
                Return mRowSel
            End Get
            Set(value As Integer)
                MoveCursor(mRow, mCol, value, mColSel)
            End Set
        End Property

        Public ReadOnly Property Selection As CellRange
            Get
                Return New CellRange With {.r1 = Math.Min(mRow, mRowSel), .c1 = Math.Min(mCol, mColSel), .r2 = Math.Max(mRow, mRowSel), .c2 = Math.Max(mCol, mColSel)}
            End Get
        End Property

        Public Overloads Sub [Select](r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            MoveCursor(r1, c1, r2, c2)
        End Sub

        Private Sub MoveCursor(r As Integer, c As Integer, rs As Integer, cs As Integer)
            Dim old As CellRange = Selection
            Dim moved As Boolean = r <> mRow OrElse c <> mCol
            mRow = r : mCol = c : mRowSel = rs : mColSel = cs
            mShowRow = mRow >= 0
            If mRedraw Then LayoutChanged()
            If moved Then
                RaiseEvent RowColChange(Me, EventArgs.Empty)
                RaiseEvent AfterRowColChange(Me, New RangeEventArgs(old, Selection))
            End If
        End Sub

        Public Sub Clear(flags As ClearFlags)
            For Each r As Row In mRows.mItems
                If (flags And ClearFlags.Content) <> 0 Then r.Data.Clear()
                If (flags And ClearFlags.Style) <> 0 Then r.Style = Nothing
            Next
            If (flags And ClearFlags.Style) <> 0 Then
                For Each c As Column In mCols.mItems
                    c.Style = Nothing
                Next
            End If
            Repaint()
        End Sub

        ''' <summary>
        ''' In this stub only cells drawn with upward text raise the height above one line of the
        ''' font, whereas the real grid measures the content of every cell in the row.
        ''' </summary>
        Public Sub AutoSizeRow(r As Integer)
            Dim h As Integer = Font.Height
            Using g As Graphics = CreateGraphics()
                For c As Integer = 0 To mCols.Count - 1
                    If CellLook(r, c, Nothing, Nothing) = TextDirectionEnum.Up Then h = Math.Max(h, CInt(g.MeasureString(CellText(r, c), Font).Width))
                Next
            End Using
            mRows(r).Height = h + 4
        End Sub

        Public Sub AutoSizeCol(c As Integer)
            AutoSizeCols(c, c, 0)
        End Sub

        Public Sub AutoSizeCols(c1 As Integer, c2 As Integer, extra As Integer)
            Using g As Graphics = CreateGraphics()
                For c As Integer = c1 To c2
                    Dim w As Integer = 8
                    For r As Integer = 0 To mRows.Count - 1
                        Dim t As String = CellText(r, c)
                        If t = "" Then Continue For
                        If CellLook(r, c, Nothing, Nothing) = TextDirectionEnum.Up Then
                            w = Math.Max(w, Font.Height)
                        Else
                            w = Math.Max(w, CInt(g.MeasureString(t, Font).Width))
                        End If
                    Next
                    mCols(c).Width = w + 6 + extra
                Next
            End Using
        End Sub

        Public Function HitTest(x As Integer, y As Integer) As HitTestInfo
            Dim hr As Integer = -1, hc As Integer = -1
            For Each p As Integer() In RowSpans(ClientHeight)
                If y >= p(1) AndAlso y < p(1) + p(2) Then hr = p(0)
            Next
            For Each p As Integer() In ColSpans(ClientWidth)
                If x >= p(1) AndAlso x < p(1) + p(2) Then hc = p(0)
            Next
            Return New HitTestInfo(hr, hc)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInit = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInit = False
            LayoutChanged()
        End Sub

        ' ---- layout ----

        Friend Sub Repaint()
            If mRedraw AndAlso Not mInit Then Invalidate()
        End Sub

        Friend Sub CountChanged()
            If mRows Is Nothing OrElse mCols Is Nothing Then Return
            If mRow >= mRows.Count AndAlso Not (mRow = mRows.Count AndAlso CanAddNew) Then mRow = mRows.Count - 1 : mRowSel = mRow
            If mRow < mRows.Fixed AndAlso mRows.Count > mRows.Fixed Then mRow = mRows.Fixed : mRowSel = mRow
            If mRow < mRows.Fixed AndAlso mRows.Count <= mRows.Fixed Then mRow = -1 : mRowSel = -1
            For Each r As Row In mRows.mItems
                If r.Data.Count > mCols.Count Then r.Data.RemoveRange(mCols.Count, r.Data.Count - mCols.Count)
            Next
            LayoutChanged()
        End Sub

        Friend Sub LayoutChanged()
            If Not mRedraw OrElse mInit OrElse mCols Is Nothing Then Return
            For i As Integer = 1 To 2
                SetBar(mVBar, ScrollRows() * 10, (ClientHeight - FixedSize(True)) * 10 \ Math.Max(1, DefaultRowHeight))
                SetBar(mHBar, ScrollWidth(), ClientWidth - FixedSize(False))
            Next
            mTop = If(mVBar.Visible, mVBar.Value \ 10, 0)
            mLeft = If(mHBar.Visible, mHBar.Value, 0)
            If mShowRow AndAlso mRow >= 0 Then EnsureVisible(mRow)
            mShowRow = False
            Invalidate()
        End Sub

        Private Shared Sub SetBar(bar As ScrollBar, total As Integer, page As Integer)
            bar.Visible = total > page AndAlso page > 0
            If Not bar.Visible Then bar.Value = 0 : Return
            bar.Maximum = total : bar.LargeChange = page : bar.SmallChange = 10
            If bar.Value > total - page Then bar.Value = total - page
        End Sub

        Private ReadOnly Property DefaultRowHeight As Integer
            Get
                Return Font.Height + 4
            End Get
        End Property
        Private ReadOnly Property ClientHeight As Integer
            Get
                Return ClientSize.Height - If(mHBar.Visible, mHBar.Height, 0)
            End Get
        End Property
        Private ReadOnly Property ClientWidth As Integer
            Get
                Return ClientSize.Width - If(mVBar.Visible, mVBar.Width, 0)
            End Get
        End Property
        Private ReadOnly Property CanAddNew As Boolean
            Get
                Return AllowAddNew AndAlso AllowEditing
            End Get
        End Property
        Private ReadOnly Property LastRow As Integer
            Get
                Return mRows.Count - If(CanAddNew, 0, 1)
            End Get
        End Property
        Private Function RowHeight(r As Integer) As Integer
            If r >= mRows.Count Then Return DefaultRowHeight
            Return If(mRows(r).Visible, mRows(r).Height, 0)
        End Function
        Private Function ColWidth(c As Integer) As Integer
            Return If(mCols(c).Visible, Math.Max(0, mCols(c).Width), 0)
        End Function
        Private Function FixedSize(rows As Boolean) As Integer
            Dim s As Integer = 0
            For i As Integer = 0 To If(rows, Math.Min(mRows.Fixed, mRows.Count), Math.Min(mCols.Fixed, mCols.Count)) - 1
                s += If(rows, RowHeight(i), ColWidth(i))
            Next
            Return s
        End Function
        ''' <summary>Scrolling moves by rows; this is the number of rows below the fixed ones that scroll,
        ''' less those that fit on the last page.</summary>
        Private Function ScrollRows() As Integer
            Dim n As Integer = 0
            For r As Integer = mRows.Fixed To LastRow
                If RowHeight(r) > 0 Then n += 1
            Next
            Return n
        End Function
        Private Function ScrollWidth() As Integer
            Dim w As Integer = 0
            For c As Integer = mCols.Fixed To mCols.Count - 1
                w += ColWidth(c)
            Next
            Return w
        End Function

        ''' <summary>The rows on screen as {index, top, height}: fixed rows, then the scrolled ones.</summary>
        Private Function RowSpans(height As Integer) As List(Of Integer())
            Dim l As New List(Of Integer()), y As Integer = 0, skip As Integer = mTop
            For r As Integer = 0 To LastRow
                Dim h As Integer = RowHeight(r)
                If h = 0 Then Continue For
                If r >= mRows.Fixed AndAlso skip > 0 Then skip -= 1 : Continue For
                If y >= height Then Exit For
                l.Add({r, y, h})
                y += h
            Next
            Return l
        End Function

        ''' <summary>The columns on screen as {index, left, width}; the last one may stretch to the edge.</summary>
        Private Function ColSpans(width As Integer) As List(Of Integer())
            Dim l As New List(Of Integer()), x As Integer = 0, fx As Integer = FixedSize(False)
            For c As Integer = 0 To mCols.Count - 1
                Dim w As Integer = ColWidth(c)
                If w = 0 Then Continue For
                Dim left As Integer = If(c < mCols.Fixed, x, x - mLeft)
                x += w
                If c >= mCols.Fixed AndAlso (left + w <= fx OrElse left >= width) Then Continue For
                l.Add({c, left, w})
            Next
            If mExtendLastCol AndAlso l.Count > 0 Then
                Dim p As Integer() = l(l.Count - 1)
                If p(1) + p(2) < width Then p(2) = width - p(1)
            End If
            Return l
        End Function

        Private Sub EnsureVisible(r As Integer)
            If r < mRows.Fixed OrElse Not mVBar.Visible Then Return
            Dim idx As Integer = 0
            For i As Integer = mRows.Fixed To r - 1
                If RowHeight(i) > 0 Then idx += 1
            Next
            Dim fit As Integer = Math.Max(1, (ClientHeight - FixedSize(True)) \ DefaultRowHeight)
            If idx < mTop Then
                mVBar.Value = Math.Min(idx * 10, mVBar.Maximum)
            ElseIf idx >= mTop + fit Then
                mVBar.Value = Math.Min((idx - fit + 1) * 10, mVBar.Maximum - mVBar.LargeChange)
            End If
        End Sub

        ' ---- drawing ----

        Private Function CellText(r As Integer, c As Integer) As String
            If r >= mRows.Count Then Return ""
            Dim v As Object = Me(r, c)
            Return If(v Is Nothing OrElse IsDBNull(v), "", v.ToString())
        End Function

        ''' <summary>Colours and text direction of a cell: Normal or Fixed style, then the column's and the row's own.</summary>
        Private Function CellLook(r As Integer, c As Integer, ByRef back As Color, ByRef fore As Color) As TextDirectionEnum
            Dim st As CellStyle = If(r < mRows.Fixed OrElse c < mCols.Fixed, mStyles.Fixed, mStyles.Normal)
            back = If(st.BackColor.IsEmpty, BackColor, st.BackColor)
            fore = If(st.ForeColor.IsEmpty, ForeColor, st.ForeColor)
            Dim dir As TextDirectionEnum = st.TextDirection
            For Each s As CellStyle In {mCols(c).Style, If(r < mRows.Count, mRows(r).Style, Nothing)}
                If s Is Nothing Then Continue For
                If Not s.BackColor.IsEmpty Then back = s.BackColor
                If Not s.ForeColor.IsEmpty Then fore = s.ForeColor
                dir = s.TextDirection
            Next
            Return dir
        End Function

        Private Function IsSelected(r As Integer, c As Integer) As Boolean
            Dim s As CellRange = Selection
            If r < mRows.Fixed OrElse c < mCols.Fixed OrElse s.r1 < 0 OrElse r < s.r1 OrElse r > s.r2 Then Return False
            Return SelectionMode = SelectionModeEnum.Row OrElse (c >= s.c1 AndAlso c <= s.c2)
        End Function

        ''' <summary>
        ''' This stub treats Free and RestrictAll alike and merges only down a column, joining equal
        ''' neighbouring values. The real RestrictAll merges a cell only where the cells to its left
        ''' are merged too, and the real grid can also merge across a row.
        ''' </summary>
        Private Function Merges(r As Integer, c As Integer) As Boolean
            Return AllowMerging <> AllowMergingEnum.None AndAlso mCols(c).AllowMerging AndAlso r >= mRows.Fixed AndAlso r < mRows.Count
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim es As CellStyle = mStyles("EmptyArea")
            e.Graphics.Clear(If(es.BackColor.IsEmpty, BackColor, es.BackColor))
            DrawCells(e.Graphics, RowSpans(ClientHeight), ColSpans(ClientWidth), True)
        End Sub

        Private Sub DrawCells(g As Graphics, rows As List(Of Integer()), cols As List(Of Integer()), screen As Boolean)
            Using pen As New Pen(mStyles.Normal.Border.Color), fmt As New StringFormat(StringFormatFlags.NoWrap)
                fmt.LineAlignment = StringAlignment.Center
                fmt.Trimming = StringTrimming.EllipsisCharacter
                For ri As Integer = 0 To rows.Count - 1
                    Dim r As Integer = rows(ri)(0)
                    For Each cp As Integer() In cols
                        Dim c As Integer = cp(0)
                        Dim rc As New Rectangle(cp(1), rows(ri)(1), cp(2), rows(ri)(2))
                        Dim back, fore As Color
                        Dim dir As TextDirectionEnum = CellLook(r, c, back, fore)
                        If screen AndAlso IsSelected(r, c) Then back = mStyles.Highlight.BackColor : fore = mStyles.Highlight.ForeColor
                        Dim txt As String = CellText(r, c)
                        ' A merged column shows a run of equal values once, in the run's first row.
                        Dim sameAbove As Boolean = Merges(r, c) AndAlso ri > 0 AndAlso rows(ri - 1)(0) >= mRows.Fixed AndAlso CellText(rows(ri - 1)(0), c) = txt
                        Dim sameBelow As Boolean = Merges(r, c) AndAlso ri < rows.Count - 1 AndAlso CellText(rows(ri + 1)(0), c) = txt
                        If sameAbove Then txt = ""
                        If DrawMode = DrawModeEnum.OwnerDraw Then
                            Dim oe As New OwnerDrawCellEventArgs(r, c, g, rc, txt)
                            RaiseEvent OwnerDrawCell(Me, oe)
                            If oe.Handled Then Continue For
                            txt = oe.Text
                        End If
                        Using b As New SolidBrush(back), fb As New SolidBrush(fore)
                            g.FillRectangle(b, rc)
                            If mCols(c).DataType Is GetType(Boolean) AndAlso r >= mRows.Fixed AndAlso r < mRows.Count Then
                                Dim v As Object = Me(r, c)
                                ControlPaint.DrawCheckBox(g, rc.Left + (rc.Width - 13) \ 2, rc.Top + (rc.Height - 13) \ 2, 13, 13,
                                    If(TypeOf v Is Boolean AndAlso CBool(v), ButtonState.Checked, ButtonState.Normal))
                            ElseIf dir = TextDirectionEnum.Up Then
                                Dim state As Drawing2D.GraphicsState = g.Save()
                                g.TranslateTransform(rc.Left, rc.Bottom)
                                g.RotateTransform(-90)
                                g.DrawString(txt, Font, fb, New RectangleF(2, 0, rc.Height - 2, rc.Width), fmt)
                                g.Restore(state)
                            Else
                                g.DrawString(txt, Font, fb, New RectangleF(rc.Left + 2, rc.Top, rc.Width - 2, rc.Height), fmt)
                            End If
                        End Using
                        g.DrawLine(pen, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
                        If Not sameBelow Then g.DrawLine(pen, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
                    Next
                Next
            End Using
        End Sub

        ' ---- mouse and keyboard ----

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            LayoutChanged()
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            EndEdit(True)
            Focus()
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Return
            Dim h As HitTestInfo = HitTest(e.X, e.Y)
            If h.Row < 0 OrElse h.Column < 0 Then Return
            If h.Row < mRows.Fixed Then
                If AllowSorting <> AllowSortingEnum.None AndAlso h.Column >= mCols.Fixed Then Sort(h.Column)
            ElseIf (ModifierKeys And Keys.Shift) <> 0 AndAlso mRow >= 0 Then
                MoveCursor(mRow, mCol, h.Row, h.Column)
            Else
                MoveCursor(h.Row, h.Column, h.Row, h.Column)
                If mCols(h.Column).DataType Is GetType(Boolean) Then BeginEdit(Nothing)
            End If
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            If mRow >= 0 AndAlso mCol >= 0 AndAlso mCols(mCol).DataType IsNot GetType(Boolean) Then BeginEdit(Nothing)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            If mVBar.Visible Then mVBar.Value = Math.Max(0, Math.Min(mVBar.Maximum - mVBar.LargeChange, mVBar.Value - Math.Sign(e.Delta) * 30))
        End Sub

        Protected Overrides Function IsInputKey(k As Keys) As Boolean
            Select Case k And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End
                    Return True
            End Select
            Return MyBase.IsInputKey(k)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            Dim page As Integer = Math.Max(1, (ClientHeight - FixedSize(True)) \ DefaultRowHeight)
            Select Case e.KeyCode
                Case Keys.Up : StepRow(-1)
                Case Keys.Down : StepRow(1)
                Case Keys.PageUp : StepRow(-page)
                Case Keys.PageDown : StepRow(page)
                Case Keys.Home : StepRow(-LastRow - 1)
                Case Keys.End : StepRow(LastRow + 1)
                Case Keys.Left : StepCol(-1)
                Case Keys.Right : StepCol(1)
                Case Keys.Enter : If KeyActionEnter = KeyActionEnum.MoveDown Then StepRow(1)
                Case Keys.F2 : BeginEdit(Nothing)
                Case Keys.Space : If mCol >= 0 AndAlso mCols(mCol).DataType Is GetType(Boolean) Then BeginEdit(Nothing)
                Case Keys.Delete
                    If AllowDelete AndAlso mRow >= mRows.Fixed AndAlso mRow < mRows.Count Then
                        Dim a As New RowColEventArgs(mRow, mCol)
                        RaiseEvent BeforeDeleteRow(Me, a)
                        If Not a.Cancel Then mRows.Remove(a.Row)
                    End If
                Case Else : Return
            End Select
            e.Handled = True
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If Not e.Handled AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> " "c Then BeginEdit(e.KeyChar.ToString())
        End Sub

        Private Sub StepRow(n As Integer)
            Dim r As Integer = Math.Max(mRow, mRows.Fixed - 1)
            Dim target As Integer = r
            Do While n <> 0
                r += Math.Sign(n)
                If r < mRows.Fixed OrElse r > LastRow Then Exit Do
                If RowHeight(r) > 0 Then target = r : n -= Math.Sign(n)
            Loop
            If target >= mRows.Fixed Then MoveCursor(target, Math.Max(mCol, 0), target, Math.Max(mCol, 0))
        End Sub

        Private Sub StepCol(n As Integer)
            Dim c As Integer = mCol + n
            While c >= mCols.Fixed AndAlso c < mCols.Count AndAlso ColWidth(c) = 0
                c += n
            End While
            If c >= mCols.Fixed AndAlso c < mCols.Count AndAlso mRow >= 0 Then MoveCursor(mRow, c, mRow, c)
        End Sub

        ' ---- sorting and editing ----

        Private Sub Sort(c As Integer)
            mSortDesc = (c = mSortCol) AndAlso Not mSortDesc
            mSortCol = c
            Dim data As List(Of Row) = mRows.mItems.GetRange(mRows.Fixed, mRows.Count - mRows.Fixed)
            Dim keyed = data.Select(Function(x, i) New With {.Row = x, .i = i}).ToList()
            keyed.Sort(Function(a, b)
                           Dim va As Object = If(c < a.Row.Data.Count, a.Row.Data(c), Nothing)
                           Dim vb As Object = If(c < b.Row.Data.Count, b.Row.Data(c), Nothing)
                           Dim d As Integer
                           If va IsNot Nothing AndAlso vb IsNot Nothing AndAlso va.GetType() Is vb.GetType() AndAlso TypeOf va Is IComparable Then
                               d = CType(va, IComparable).CompareTo(vb)
                           Else
                               d = String.Compare(If(va, "").ToString(), If(vb, "").ToString(), StringComparison.CurrentCultureIgnoreCase)
                           End If
                           If mSortDesc Then d = -d
                           Return If(d <> 0, d, a.i.CompareTo(b.i))
                       End Function)
            For i As Integer = 0 To keyed.Count - 1
                mRows.mItems(mRows.Fixed + i) = keyed(i).Row
            Next
            Repaint()
        End Sub

        Private Function CanEdit(r As Integer, c As Integer) As Boolean
            Return AllowEditing AndAlso r >= mRows.Fixed AndAlso r <= LastRow AndAlso c >= mCols.Fixed AndAlso c < mCols.Count AndAlso mCols(c).AllowEditing
        End Function

        Private Sub BeginEdit(first As String)
            If Not CanEdit(mRow, mCol) Then Return
            If mCols(mCol).DataType Is GetType(Boolean) Then
                Dim v As Object = If(mRow < mRows.Count, Me(mRow, mCol), Nothing)
                Commit(Not (TypeOf v Is Boolean AndAlso CBool(v)))
                Return
            End If
            Dim rs As Integer() = RowSpans(ClientHeight).Find(Function(p) p(0) = mRow)
            Dim cs As Integer() = ColSpans(ClientWidth).Find(Function(p) p(0) = mCol)
            If rs Is Nothing OrElse cs Is Nothing Then Return
            If mEditor Is Nothing Then
                mEditor = New TextBox With {.BorderStyle = BorderStyle.None, .Visible = False}
                AddHandler mEditor.KeyDown, Sub(s, k)
                                                If k.KeyCode = Keys.Enter Then EndEdit(True) : k.Handled = True
                                                If k.KeyCode = Keys.Escape Then EndEdit(False) : k.Handled = True
                                            End Sub
                AddHandler mEditor.LostFocus, Sub() EndEdit(True)
                Controls.Add(mEditor)
            End If
            mEditor.Font = Font
            mEditor.SetBounds(cs(1) + 1, rs(1) + 1, cs(2) - 2, rs(2) - 2)
            mEditor.Text = If(first, CellText(mRow, mCol))
            mEditor.Visible = True
            mEditor.Focus()
            mEditor.SelectionStart = mEditor.Text.Length
        End Sub

        Private Sub EndEdit(keep As Boolean)
            If mEditor Is Nothing OrElse Not mEditor.Visible OrElse mEnding Then Return
            mEnding = True
            mEditor.Visible = False
            If keep Then Commit(mEditor.Text)
            Focus()
            mEnding = False
        End Sub

        ''' <summary>Stores a value the user typed; typing in the new-row line at the bottom adds the row first.</summary>
        Private Sub Commit(value As Object)
            Dim r As Integer = mRow, c As Integer = mCol
            If r = mRows.Count Then mRows.Count += 1
            Me(r, c) = value
            RaiseEvent AfterEdit(Me, New RowColEventArgs(r, c))
        End Sub

        ' ---- printing ----

        Public Sub PrintGrid(docName As String, flags As PrintGridFlags, header As String, footer As String)
            Dim doc As PrintDocument = PrintParameters.PrintDocument
            doc.DocumentName = docName
            mPrintHeader = header : mPrintFooter = footer
            mPrintFit = (flags And PrintGridFlags.FitToPageWidth) <> 0
            If (flags And PrintGridFlags.ShowPreviewDialog) <> 0 Then ShowPreview(doc) Else doc.Print()
        End Sub

        ''' <summary>Shows the pages, drawn as they print, in a window whose Print button prints them.
        ''' Without a printer the page is taken to be letter size with one-inch margins.</summary>
        Private Sub ShowPreview(doc As PrintDocument)
            Dim page As New Rectangle(0, 0, 850, 1100), m As New Margins(100, 100, 100, 100)
            Try
                page = PaperBounds(doc.DefaultPageSettings)
                m = doc.DefaultPageSettings.Margins
            Catch ex As InvalidPrinterException
            End Try
            Dim pages As New List(Of Bitmap), more As Boolean
            mPrintRow = mRows.Fixed
            Do
                Dim bmp As New Bitmap(page.Width, page.Height)
                bmp.SetResolution(100, 100)
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.Clear(Color.White)
                    Dim e As New PrintPageEventArgs(g, New Rectangle(m.Left, m.Top, page.Width - m.Left - m.Right, page.Height - m.Top - m.Bottom), page, Nothing)
                    PrintPage(Me, e)
                    more = e.HasMorePages
                End Using
                pages.Add(bmp)
            Loop While more AndAlso pages.Count < 1000
            Dim idx As Integer = 0
            Using f As New Form With {.Text = doc.DocumentName, .Size = New Size(920, 800), .StartPosition = FormStartPosition.CenterScreen}
                Dim pic As New PictureBox With {.SizeMode = PictureBoxSizeMode.AutoSize, .Image = pages(0), .Location = New Point(10, 10)}
                Dim pane As New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = SystemColors.AppWorkspace}
                Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 32}
                Dim status As New Label With {.AutoSize = True, .Padding = New Padding(0, 6, 0, 0), .Text = "Page 1 of " & pages.Count}
                Dim go As Action(Of Integer) = Sub(i)
                                                   idx = Math.Max(0, Math.Min(pages.Count - 1, i))
                                                   pic.Image = pages(idx)
                                                   status.Text = "Page " & (idx + 1) & " of " & pages.Count
                                               End Sub
                Dim prn As New Button With {.Text = "Print"}, prev As New Button With {.Text = "Previous"}
                Dim nxt As New Button With {.Text = "Next"}, cls As New Button With {.Text = "Close", .DialogResult = DialogResult.Cancel}
                AddHandler prn.Click, Sub()
                                          Try
                                              doc.Print()
                                          Catch ex As Exception
                                              MessageBox.Show(f, ex.Message, doc.DocumentName)
                                          End Try
                                      End Sub
                AddHandler prev.Click, Sub() go(idx - 1)
                AddHandler nxt.Click, Sub() go(idx + 1)
                bar.Controls.AddRange(New Control() {prn, prev, nxt, cls, status})
                pane.Controls.Add(pic)
                f.Controls.Add(pane)
                f.Controls.Add(bar)
                f.CancelButton = cls
                f.ShowDialog(Me)
            End Using
            For Each b As Bitmap In pages
                b.Dispose()
            Next
        End Sub

        ''' <summary>Prints a page as the preview shows it: drawn on a bitmap, at three times the preview's resolution, that
        ''' is printed whole (text drawn straight on a printer's surface lands misplaced and clipped away under Mono).</summary>
        Private Sub PrintPageAsPreview(sender As Object, e As PrintPageEventArgs)
            Dim page As Rectangle = PaperBounds(e.PageSettings), m As Margins = e.PageSettings.Margins
            Using bmp As New Bitmap(page.Width * 3, page.Height * 3)
                bmp.SetResolution(100, 100)
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.Clear(Color.White)
                    g.ScaleTransform(3, 3)
                    Dim pe As New PrintPageEventArgs(g, New Rectangle(m.Left, m.Top, page.Width - m.Left - m.Right, page.Height - m.Top - m.Bottom), page, e.PageSettings)
                    PrintPage(sender, pe)
                    e.HasMorePages = pe.HasMorePages
                End Using
                e.Graphics.DrawImage(bmp, page)
            End Using
        End Sub

        ''' <summary>The whole paper, turned for landscape (under Mono a page's Bounds are its margins' bounds, and a printed
        ''' page's PageBounds are not turned).</summary>
        Private Shared Function PaperBounds(ps As PageSettings) As Rectangle
            Return If(ps.Landscape, New Rectangle(0, 0, ps.PaperSize.Height, ps.PaperSize.Width), New Rectangle(0, 0, ps.PaperSize.Width, ps.PaperSize.Height))
        End Function

        ''' <summary>Prints one page: the header, the fixed rows and as many rows as fit, then the footer.</summary>
        Private Sub PrintPage(sender As Object, e As PrintPageEventArgs)
            Dim m As Rectangle = e.MarginBounds, g As Graphics = e.Graphics
            Dim lh As Integer = Font.Height
            g.DrawString(mPrintHeader, Font, Brushes.Black, m.Left, m.Top)
            g.DrawString(mPrintFooter, Font, Brushes.Black, m.Left, m.Bottom - lh)
            Dim cols As New List(Of Integer()), x As Integer = 0
            For c As Integer = 0 To mCols.Count - 1
                If ColWidth(c) > 0 Then cols.Add({c, x, ColWidth(c)}) : x += ColWidth(c)
            Next
            Dim scale As Single = If(mPrintFit AndAlso x > m.Width, CSng(m.Width / x), 1.0F)
            Dim avail As Integer = CInt((m.Height - 3 * lh) / scale)
            Dim rows As New List(Of Integer()), y As Integer = 0, started As Boolean
            For r As Integer = 0 To mRows.Count - 1
                If r = mRows.Fixed AndAlso mPrintRow > r Then r = mPrintRow
                Dim h As Integer = RowHeight(r)
                If r >= mRows.Fixed Then
                    If h > 0 AndAlso started AndAlso y + h > avail Then Exit For
                    mPrintRow = r + 1
                    started = started OrElse h > 0
                End If
                If h > 0 Then rows.Add({r, y, h}) : y += h
            Next
            Dim state As Drawing2D.GraphicsState = g.Save()
            g.TranslateTransform(m.Left, m.Top + 2 * lh)
            g.ScaleTransform(scale, scale)
            DrawCells(g, rows, cols, False)
            g.Restore(state)
            e.HasMorePages = mPrintRow < mRows.Count
        End Sub
    End Class

    Public Class C1FlexGrid
        Inherits C1FlexGridBase
    End Class

End Namespace
