' Stand-in for the ComponentOne C1Report component (C1.Win.C1Report), which can't be had here.
' It loads a named report from this
' project's own plain layout file (src/trends.xml), binds calculated fields to the columns of a
' DataView or DataTable, lays the rows out on pages (positions in twips, 1440 per inch), and
' prints them through Document, or writes them as plain text or PDF (PDFsharp).
Imports System.Drawing.Printing
Imports System.IO
Imports System.Xml
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

Namespace C1.Win.C1Report

    ''' <summary>
    ''' Only plain text and PDF output exist in this stub, unlike the C1Report component, whose
    ''' RenderToFile also writes formats such as HTML, RTF and Excel.
    ''' </summary>
    Public Enum FileFormatEnum
        Text
        PDF
    End Enum

    ''' <summary>
    ''' This stub has a single group level, driven by the report's groupBy attribute, unlike the
    ''' C1Report component, which also has further GroupHeader and GroupFooter levels.
    ''' </summary>
    Public Enum SectionTypeEnum
        Detail
        Header
        Footer
        PageHeader
        PageFooter
        GroupHeader1
        GroupFooter1
    End Enum

    Public Enum FieldAlignEnum
        LeftTop
        LeftMiddle
        LeftBottom
        CenterTop
        CenterMiddle
        CenterBottom
        RightTop
        RightMiddle
        RightBottom
        JustMiddle
    End Enum

    Public Enum OrientationEnum
        Portrait
        Landscape
    End Enum

    ' The font of a field: its parts can be set one by one, as the callers do.
    Public Class FieldFont
        Public Property Name As String = "Arial"
        Public Property Size As Single = 8
        Public Property Bold As Boolean
        Public Property Italic As Boolean

        Friend Function ToFont() As Font
            Return New Font(Name, Size, If(Bold, FontStyle.Bold, FontStyle.Regular) Or If(Italic, FontStyle.Italic, FontStyle.Regular), GraphicsUnit.World)
        End Function
    End Class

    ' A text box or line in a section. With Calculated set, Text is an expression (see C1Report.Evaluate).
    Public Class Field
        Public Property Name As String
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
        Public Property Calculated As Boolean
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Width As Integer
        Public Property Height As Integer
        Public Property Font As New FieldFont
        Public Property ForeColor As Color = Color.Black
        Public Property Align As FieldAlignEnum = FieldAlignEnum.LeftTop
        Friend IsLine As Boolean
        Friend Format As String = ""
    End Class

    Public Class Fields
        Private ReadOnly mList As List(Of Field)

        Friend Sub New(list As List(Of Field))
            mList = list
        End Sub

        ' The first field of that name (names need not be unique).
        Default Public ReadOnly Property Item(name As String) As Field
            Get
                For Each f In mList
                    If String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase) Then Return f
                Next
                Throw New ArgumentException("No field named " & name)
            End Get
        End Property

        Public Function Add(name As String, text As String, left As Integer, top As Integer, width As Integer, height As Integer) As Field
            Dim f As New Field With {.Name = name, .Text = text, .Left = left, .Top = top, .Width = width, .Height = height}
            mList.Add(f)
            Return f
        End Function
    End Class

    Public Class Section
        Public Property Visible As Boolean
        Friend Height As Integer
        Friend List As New List(Of Field)

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(List)
            End Get
        End Property

        ' A section grows to hold the fields added to it.
        Friend Function ActualHeight() As Integer
            Dim h = Height
            For Each f In List
                If f.Visible Then h = Math.Max(h, f.Top + f.Height)
            Next
            Return h
        End Function
    End Class

    Public Class Sections
        Friend ReadOnly Map As New Dictionary(Of SectionTypeEnum, Section)

        Friend Sub New()
            For Each t As SectionTypeEnum In [Enum].GetValues(GetType(SectionTypeEnum))
                Map(t) = New Section
            Next
        End Sub

        Default Public ReadOnly Property Item(type As SectionTypeEnum) As Section
            Get
                Return Map(type)
            End Get
        End Property
    End Class

    Public Class Layout
        Public Property PaperSize As PaperKind = PaperKind.Letter
        Public Property Orientation As OrientationEnum = OrientationEnum.Portrait
        Public Property MarginTop As Integer = 1440
        Public Property MarginBottom As Integer = 1440
        Public Property MarginLeft As Integer = 1440
        Public Property MarginRight As Integer = 1440
        Public Property Width As Integer = 9360

        ' Page size in twips, turned for landscape.
        Friend Function PageSize() As Size
            Dim s As Size
            Select Case PaperSize
                Case PaperKind.Standard9x11 : s = New Size(12960, 15840)
                Case PaperKind.Legal : s = New Size(12240, 20160)
                Case PaperKind.A4 : s = New Size(11906, 16838)
                Case Else : s = New Size(12240, 15840)
            End Select
            If Orientation = OrientationEnum.Landscape Then s = New Size(s.Height, s.Width)
            Return s
        End Function
    End Class

    Public Class DataSource
        ' A DataView or a DataTable.
        Public Property Recordset As Object
    End Class

    ' One text or line placed on a page, in twips from the page's top left corner.
    Friend Class PageItem
        Public Field As Field
        Public Text As String
        Public X As Integer
        Public Y As Integer
    End Class

    ' The report's pages for the printing system; the print preview draws them the same way.
    Public Class ReportDocument
        Inherits PrintDocument
        Private ReadOnly mReport As C1Report
        Private mPages As List(Of List(Of PageItem))
        Private mPage As Integer

        Friend Sub New(report As C1Report)
            mReport = report
        End Sub

        ' The pages as the report stands now.
        Friend Function Pages() As List(Of List(Of PageItem))
            mPages = mReport.Paginate()
            Return mPages
        End Function

        Friend Function PageSize() As Size
            Return mReport.Layout.PageSize()
        End Function

        Private Sub SetPaper(ps As PageSettings)
            Dim s = mReport.Layout.PageSize()
            ps.Landscape = False
            ps.PaperSize = New PaperSize(mReport.Layout.PaperSize.ToString(), CInt(s.Width / 14.4), CInt(s.Height / 14.4))
        End Sub

        Protected Overrides Sub OnBeginPrint(e As PrintEventArgs)
            Pages()
            mPage = 0
            SetPaper(DefaultPageSettings)
            MyBase.OnBeginPrint(e)
        End Sub

        Protected Overrides Sub OnQueryPageSettings(e As QueryPageSettingsEventArgs)
            SetPaper(e.PageSettings)
            MyBase.OnQueryPageSettings(e)
        End Sub

        Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
            DrawPage(e.Graphics, mPages(mPage), GraphicsUnit.Point)
            mPage += 1
            e.HasMorePages = mPage < mPages.Count
            MyBase.OnPrintPage(e)
        End Sub

        ' Draws one page in points from the page's top left corner (a twip is 1/20 point).
        Friend Shared Sub DrawPage(g As Graphics, page As List(Of PageItem), Optional unit As GraphicsUnit = GraphicsUnit.Pixel)
            ' On the screen points through a transform, with fonts sized in the same units (drawing in the Point page unit misplaces
            ' text there under Mono); a printer's surface is laid out in points, so there the Point unit is drawn as it is.
            g.PageUnit = unit
            If unit = GraphicsUnit.Pixel Then g.ScaleTransform(g.DpiX / 72.0F, g.DpiY / 72.0F)
            For Each it In page
                Dim f = it.Field
                Dim r As New RectangleF(it.X / 20.0F, it.Y / 20.0F, f.Width / 20.0F, f.Height / 20.0F)
                If f.IsLine Then
                    Using p As New Pen(f.ForeColor, 0.75)
                        g.DrawLine(p, r.Left, r.Top, r.Right, r.Bottom)
                    End Using
                Else
                    Using fnt = f.Font.ToFont(), b As New SolidBrush(f.ForeColor), sf As New StringFormat
                        ' Wrapped where the field holds two lines or more; else one line, running over if it must.
                        If r.Height < 2 * fnt.Size * 1.15F Then sf.FormatFlags = StringFormatFlags.NoWrap Or StringFormatFlags.NoClip
                        Dim a = C1Report.AlignParts(f.Align)
                        sf.Alignment = CType(a(0), StringAlignment)
                        sf.LineAlignment = CType(a(1), StringAlignment)
                        g.DrawString(it.Text, fnt, b, r, sf)
                    End Using
                End If
            Next
        End Sub
    End Class

    ' Font files for the PDF writer where it can't read fonts from the system (Mono): the DejaVu fonts,
    ' serif for Times faces, sans for the rest; a missing bold or italic face is simulated.
    Friend Class FontFiles
        Implements PdfSharp.Fonts.IFontResolver
        Friend Const Folder = "/usr/share/fonts/truetype/dejavu/"

        Public Function ResolveTypeface(familyName As String, isBold As Boolean, isItalic As Boolean) As PdfSharp.Fonts.FontResolverInfo Implements PdfSharp.Fonts.IFontResolver.ResolveTypeface
            Dim face = If(familyName.StartsWith("Times"), "DejaVuSerif", "DejaVuSans")
            Dim bold = isBold AndAlso File.Exists(Folder & face & "-Bold.ttf")
            Return New PdfSharp.Fonts.FontResolverInfo(face & If(bold, "-Bold", ""), isBold AndAlso Not bold, isItalic)
        End Function

        Public Function GetFont(faceName As String) As Byte() Implements PdfSharp.Fonts.IFontResolver.GetFont
            Return File.ReadAllBytes(Folder & faceName & ".ttf")
        End Function
    End Class

    Public Class C1Report
        Inherits System.ComponentModel.Component

        Public ReadOnly Property Layout As New Layout
        Public ReadOnly Property DataSource As New DataSource
        Public ReadOnly Property Sections As New Sections
        Private mGroupBy As String = ""
        Private mDocument As ReportDocument

        ' Every field of every section.
        Public ReadOnly Property Fields As Fields
            Get
                Dim all As New List(Of Field)
                For Each s In Sections.Map.Values
                    all.AddRange(s.List)
                Next
                Return New Fields(all)
            End Get
        End Property

        Public ReadOnly Property Document As PrintDocument
            Get
                If mDocument Is Nothing Then mDocument = New ReportDocument(Me)
                Return mDocument
            End Get
        End Property

        ' Reads the report of that name from the layout file; its sections and fields replace the old ones.
        Public Sub Load(fileName As String, reportName As String)
            Dim doc As New XmlDocument
            doc.Load(fileName)
            Dim rpt As XmlElement = Nothing
            For Each el As XmlElement In doc.DocumentElement.SelectNodes("report")
                If el.GetAttribute("name") = reportName Then rpt = el
            Next
            If rpt Is Nothing Then Throw New ArgumentException("Report " & reportName & " not found in " & fileName)
            Dim sections As New Sections
            _Layout = New Layout
            With Layout
                If rpt.HasAttribute("paper") Then .PaperSize = CType([Enum].Parse(GetType(PaperKind), rpt.GetAttribute("paper")), PaperKind)
                If rpt.HasAttribute("orientation") Then .Orientation = CType([Enum].Parse(GetType(OrientationEnum), rpt.GetAttribute("orientation")), OrientationEnum)
                If rpt.HasAttribute("margin") Then .MarginTop = CInt(rpt.GetAttribute("margin")) : .MarginBottom = .MarginTop : .MarginLeft = .MarginTop : .MarginRight = .MarginTop
                If rpt.HasAttribute("width") Then .Width = CInt(rpt.GetAttribute("width"))
            End With
            mGroupBy = rpt.GetAttribute("groupBy")
            For Each se As XmlElement In rpt.SelectNodes("section")
                Dim sec = sections(CType([Enum].Parse(GetType(SectionTypeEnum), se.GetAttribute("type")), SectionTypeEnum))
                sec.Visible = se.GetAttribute("visible") <> "false"
                sec.Height = CInt("0" & se.GetAttribute("height"))
                For Each fe As XmlElement In se.SelectNodes("field|line")
                    Dim f = sec.Fields.Add(fe.GetAttribute("name"), fe.GetAttribute("text"), CInt("0" & fe.GetAttribute("left")), CInt("0" & fe.GetAttribute("top")), CInt("0" & fe.GetAttribute("width")), CInt("0" & fe.GetAttribute("height")))
                    f.IsLine = fe.Name = "line"
                    If fe.HasAttribute("data") Then f.Text = fe.GetAttribute("data") : f.Calculated = True
                    f.Format = fe.GetAttribute("format")
                    f.Visible = fe.GetAttribute("visible") <> "false"
                    If fe.HasAttribute("font") Then f.Font.Name = fe.GetAttribute("font")
                    If fe.HasAttribute("size") Then f.Font.Size = CSng(Val(fe.GetAttribute("size")))
                    f.Font.Bold = fe.GetAttribute("bold") = "true"
                    f.Font.Italic = fe.GetAttribute("italic") = "true"
                    If fe.HasAttribute("align") Then f.Align = CType([Enum].Parse(GetType(FieldAlignEnum), fe.GetAttribute("align")), FieldAlignEnum)
                Next
            Next
            _Sections = sections
        End Sub

        ' Text and line placement for every page.
        Friend Function Paginate() As List(Of List(Of PageItem))
            Dim pages As New List(Of List(Of PageItem))
            Dim page As List(Of PageItem) = Nothing
            Dim size = Layout.PageSize()
            Dim footer = Sections(SectionTypeEnum.PageFooter)
            Dim footerH = If(footer.Visible, footer.ActualHeight(), 0)
            Dim bottom = size.Height - Layout.MarginBottom - footerH
            Dim y As Integer
            Dim place = Sub(sec As Section, row As DataRowView)
                            For Each f In sec.List
                                If f.Visible Then page.Add(New PageItem With {.Field = f, .Text = Value(f, row, 0, 0), .X = Layout.MarginLeft + f.Left, .Y = y + f.Top})
                            Next
                            y += sec.ActualHeight()
                        End Sub
            Dim newPage = Sub()
                              page = New List(Of PageItem)
                              pages.Add(page)
                              y = Layout.MarginTop
                              If Sections(SectionTypeEnum.PageHeader).Visible Then place(Sections(SectionTypeEnum.PageHeader), Nothing)
                          End Sub
            ' Places a section, on a new page when it does not fit (a group header with room for a detail row too).
            Dim fit = Sub(type As SectionTypeEnum, row As DataRowView)
                          Dim sec = Sections(type)
                          If Not sec.Visible Then Return
                          Dim keep = If(type = SectionTypeEnum.GroupHeader1 AndAlso Sections(SectionTypeEnum.Detail).Visible, Sections(SectionTypeEnum.Detail).ActualHeight(), 0)
                          If y + sec.ActualHeight() + keep > bottom AndAlso page.Count > 0 Then newPage()
                          place(sec, row)
                      End Sub
            newPage()
            fit(SectionTypeEnum.Header, Nothing)
            Dim key As String = Nothing
            Dim last As DataRowView = Nothing
            For Each row As DataRowView In Rows()
                ' The group key goes through the same limited Evaluate as the fields. An empty
                ' groupBy gives an empty key for every row, so there is one group header before
                ' the first row and one group footer after the last.
                Dim k = If(mGroupBy = "", "", Evaluate(mGroupBy, row, 0, 0, ""))
                If key Is Nothing OrElse k <> key Then
                    If key IsNot Nothing Then fit(SectionTypeEnum.GroupFooter1, last)
                    fit(SectionTypeEnum.GroupHeader1, row)
                    key = k
                End If
                fit(SectionTypeEnum.Detail, row)
                last = row
            Next
            If key IsNot Nothing Then fit(SectionTypeEnum.GroupFooter1, last)
            fit(SectionTypeEnum.Footer, Nothing)
            If footer.Visible Then
                For i = 0 To pages.Count - 1
                    For Each f In footer.List
                        If f.Visible Then pages(i).Add(New PageItem With {.Field = f, .Text = Value(f, Nothing, i + 1, pages.Count), .X = Layout.MarginLeft + f.Left, .Y = bottom + f.Top})
                    Next
                Next
            End If
            Return pages
        End Function

        Private Function Rows() As IEnumerable
            If TypeOf DataSource.Recordset Is DataTable Then Return CType(DataSource.Recordset, DataTable).DefaultView
            If TypeOf DataSource.Recordset Is DataView Then Return CType(DataSource.Recordset, DataView)
            Return New DataRowView() {}
        End Function

        Private Function Value(f As Field, row As DataRowView, page As Integer, pages As Integer) As String
            If f.IsLine Then Return ""
            Return If(f.Calculated, Evaluate(f.Text, row, page, pages, f.Format), f.Text)
        End Function

        ' A calculated field's expression: terms joined with &, each a "quoted text", a column
        ' of the current row, Page, Pages or Now; a format from the layout applies to values.
        Friend Shared Function Evaluate(expr As String, row As DataRowView, page As Integer, pages As Integer, fmt As String) As String
            Dim sb As New System.Text.StringBuilder
            For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(expr, "\s*(""[^""]*""|[^&]+)\s*(&|$)")
                Dim term = m.Groups(1).Value.Trim()
                Dim v As Object = Nothing
                If term.StartsWith("""") Then
                    sb.Append(term.Trim(""""c))
                    Continue For
                End If
                term = term.Trim("["c, "]"c)
                Select Case term.ToLowerInvariant()
                    Case "page" : v = page
                    Case "pages" : v = pages
                    Case "now", "now()" : v = Date.Now
                    Case Else
                        If row IsNot Nothing AndAlso row.DataView.Table.Columns.Contains(term) Then v = row(term)
                End Select
                If TypeOf v Is IFormattable AndAlso fmt <> "" Then
                    sb.Append(CType(v, IFormattable).ToString(fmt, Nothing))
                ElseIf v IsNot Nothing AndAlso Not IsDBNull(v) Then
                    sb.Append(v.ToString())
                End If
            Next
            Return sb.ToString()
        End Function

        ' Horizontal then vertical alignment: 0 near, 1 centre, 2 far.
        Friend Shared Function AlignParts(a As FieldAlignEnum) As Integer()
            ' Justified alignment is drawn left-aligned and vertically centred in this stub, while
            ' the C1Report component justifies the text.
            If a = FieldAlignEnum.JustMiddle Then Return {0, 1}
            Return {CInt(a) \ 3, CInt(a) Mod 3}
        End Function

        Public Sub RenderToFile(fileName As String, format As FileFormatEnum)
            Dim pages = Paginate()
            If format = FileFormatEnum.Text Then
                File.WriteAllText(fileName, RenderText(pages))
            Else
                RenderPdf(pages, fileName)
            End If
        End Sub

        ' Plain text: 80 twips a character, 285 twips a line, pages parted by a form feed. A rule
        ' shows only on a line that has no text.
        Private Function RenderText(pages As List(Of List(Of PageItem))) As String
            Dim sb As New System.Text.StringBuilder
            For Each pg In pages
                Dim lines As New SortedDictionary(Of Integer, Char())
                Dim rules As New Dictionary(Of Integer, Char())
                For Each it In pg
                    Dim f = it.Field
                    Dim w = Math.Max(1, f.Width \ 80)
                    Dim parts As New List(Of String)
                    If f.IsLine Then
                        If f.Height = 0 Then parts.Add(New String("-"c, w))
                    Else
                        ' Words wrap onto as many lines as the field's height holds.
                        For Each word In it.Text.Replace(vbCr, "").Replace(vbLf, " ").Split(" "c)
                            If parts.Count > 0 AndAlso parts(parts.Count - 1).Length + word.Length < w AndAlso parts(parts.Count - 1) <> "" Then
                                parts(parts.Count - 1) &= " " & word
                            Else
                                parts.Add(word)
                            End If
                        Next
                        Do While parts.Count > Math.Max(1, f.Height \ 285)
                            parts(parts.Count - 2) &= " " & parts(parts.Count - 1) : parts.RemoveAt(parts.Count - 1)
                        Loop
                    End If
                    Dim a = AlignParts(f.Align)
                    Dim top = it.Y - Layout.MarginTop
                    Dim lineNo = If(f.IsLine, top \ 285, (top + Math.Max(0, f.Height - parts.Count * 285) * a(1) \ 2 + 284) \ 285)
                    Dim target = If(f.IsLine, rules, CType(lines, IDictionary(Of Integer, Char())))
                    For Each t In parts
                        If t.Length > w Then t = t.Substring(0, w)
                        Dim col = Math.Max(0, (it.X - Layout.MarginLeft) \ 80) + (w - t.Length) * a(0) \ 2
                        If Not target.ContainsKey(lineNo) Then target(lineNo) = New String(" "c, 400).ToCharArray()
                        t.CopyTo(0, target(lineNo), Math.Min(col, 400 - t.Length), t.Length)
                        lineNo += 1
                    Next
                Next
                For Each kv In rules
                    If Not lines.ContainsKey(kv.Key) Then lines(kv.Key) = kv.Value
                Next
                Dim n = 0
                For Each kv In lines
                    Do While n < kv.Key
                        sb.AppendLine() : n += 1
                    Loop
                    sb.AppendLine(New String(kv.Value).TrimEnd()) : n += 1
                Next
                If pg IsNot pages(pages.Count - 1) Then sb.Append(vbFormFeed)
            Next
            Return sb.ToString()
        End Function

        Private Sub RenderPdf(pages As List(Of List(Of PageItem)), fileName As String)
            Dim size = Layout.PageSize()
            If PdfSharp.Fonts.GlobalFontSettings.FontResolver Is Nothing AndAlso Directory.Exists(FontFiles.Folder) Then PdfSharp.Fonts.GlobalFontSettings.FontResolver = New FontFiles
            Using pdf As New PdfDocument
                For Each pg In pages
                    Dim p = pdf.AddPage()
                    p.Width = XUnit.FromPoint(size.Width / 20)
                    p.Height = XUnit.FromPoint(size.Height / 20)
                    Using g = XGraphics.FromPdfPage(p)
                        For Each it In pg
                            Dim f = it.Field
                            Dim r As New XRect(it.X / 20, it.Y / 20, f.Width / 20, f.Height / 20)
                            If f.IsLine Then
                                g.DrawLine(New XPen(XColor.FromArgb(f.ForeColor.ToArgb()), 0.75), r.Left, r.Top, r.Right, r.Bottom)
                            ElseIf it.Text <> "" Then
                                Dim a = AlignParts(f.Align)
                                Dim sf As New XStringFormat With {.Alignment = CType(a(0), XStringAlignment), .LineAlignment = CType(a(1), XLineAlignment)}
                                Dim xf As New XFont(f.Font.Name, f.Font.Size, If(f.Font.Bold, XFontStyle.Bold, XFontStyle.Regular) Or If(f.Font.Italic, XFontStyle.Italic, XFontStyle.Regular))
                                Dim br As New XSolidBrush(XColor.FromArgb(f.ForeColor.ToArgb()))
                                Dim tw = g.MeasureString(it.Text, xf).Width
                                If tw <= r.Width OrElse r.Height < 2 * xf.GetHeight() Then
                                    g.DrawString(it.Text, xf, br, r, sf)
                                Else
                                    ' Too wide for one line and room for more: wrapped, the block placed by the vertical alignment.
                                    Dim h = Math.Min(r.Height, Math.Ceiling(tw / r.Width) * xf.GetHeight())
                                    Dim tf As New PdfSharp.Drawing.Layout.XTextFormatter(g) With {.Alignment = CType(a(0) + 1, PdfSharp.Drawing.Layout.XParagraphAlignment)}
                                    tf.DrawString(it.Text, xf, br, New XRect(r.X, r.Y + (r.Height - h) * a(1) / 2, r.Width, h))
                                End If
                            End If
                        Next
                    End Using
                Next
                pdf.Save(fileName)
            End Using
        End Sub
    End Class
End Namespace
