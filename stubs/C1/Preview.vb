' Stand-in for the ComponentOne C1PrintPreview control (C1.Win.C1PrintPreview), which can't be
' had here. A print preview of a C1Report
' document's pages with a toolbar for print, export, paging, zoom and close. Each button
' raises PreviewButtonClick first, so the form can handle it (e.Handled) instead.
Imports System.Drawing.Printing

Namespace C1.Win.C1PrintPreview

    Public Enum ZoomModeEnum
        Custom
        PageWidth
        WholePage
    End Enum

    Public Enum ToolBarButtonActionEnum
        FilePrint
        ExportDocument
        CSV
        GoFirst
        GoPrev
        GoNext
        GoLast
        ZoomIn
        ZoomOut
        ZoomPageWidth
        ZoomWholePage
        Close
    End Enum

    Public Class PreviewToolBarButton
        Inherits ToolBarButton
        Public Property Action As ToolBarButtonActionEnum
    End Class

    Public Class PreviewToolBarButtonClickEventArgs
        Inherits EventArgs
        Public Property Action As ToolBarButtonActionEnum
        Public Property Handled As Boolean
    End Class

    Public Class PreviewPane
        Private ReadOnly mOwner As C1PrintPreview
        Private mZoomMode As ZoomModeEnum

        Friend Sub New(owner As C1PrintPreview)
            mOwner = owner
        End Sub

        Public Property ZoomMode As ZoomModeEnum
            Get
                Return mZoomMode
            End Get
            Set(value As ZoomModeEnum)
                mZoomMode = value
                mOwner.ApplyZoom()
            End Set
        End Property
    End Class

    ' The paper a document is shown on when it does not give its own, in hundredths of an inch.
    Public Class PreviewPageSettings
        Public Property PaperSize As New PaperSize("Custom", 850, 1100)
    End Class

    Public Class C1PrintPreview
        Inherits UserControl

        Public Event PreviewButtonClick(sender As Object, e As PreviewToolBarButtonClickEventArgs)
        Public ReadOnly Property PreviewPane As PreviewPane
        Public ReadOnly Property PageSettings As New PreviewPageSettings
        Private ReadOnly mBar As New ToolBar With {.Appearance = ToolBarAppearance.Flat, .TextAlign = ToolBarTextAlign.Right}
        Private ReadOnly mScroll As New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = Color.DimGray}
        Private ReadOnly mView As New PageView
        Private ReadOnly mStatus As New Label With {.Dock = DockStyle.Bottom, .Height = 20}
        Private mDocument As PrintDocument
        Private mPages As List(Of List(Of C1.Win.C1Report.PageItem))
        Private mPage As Integer
        Private mZoom As Single = 1

        ' The page, painted without flicker.
        Private Class PageView
            Inherits Control
            Public Sub New()
                DoubleBuffered = True
                BackColor = Color.White
            End Sub
        End Class

        Public Sub New()
            PreviewPane = New PreviewPane(Me)
            Dim texts = {"Print", "Export", "|<", "<", ">", ">|", "Zoom +", "Zoom -", "Page width", "Whole page", "Close"}
            Dim actions = {ToolBarButtonActionEnum.FilePrint, ToolBarButtonActionEnum.ExportDocument, ToolBarButtonActionEnum.GoFirst,
                           ToolBarButtonActionEnum.GoPrev, ToolBarButtonActionEnum.GoNext, ToolBarButtonActionEnum.GoLast, ToolBarButtonActionEnum.ZoomIn,
                           ToolBarButtonActionEnum.ZoomOut, ToolBarButtonActionEnum.ZoomPageWidth, ToolBarButtonActionEnum.ZoomWholePage, ToolBarButtonActionEnum.Close}
            For i = 0 To texts.Length - 1
                mBar.Buttons.Add(New PreviewToolBarButton With {.Text = texts(i), .Action = actions(i)})
            Next
            AddHandler mBar.ButtonClick, Sub(s, e) DoAction(CType(e.Button, PreviewToolBarButton).Action)
            AddHandler mView.Paint, AddressOf PaintPage
            mScroll.Controls.Add(mView)
            Controls.Add(mScroll)
            Controls.Add(mBar)
            Controls.Add(mStatus)
        End Sub

        ' A report's document; its pages are laid out when first shown.
        Public Property Document As PrintDocument
            Get
                Return mDocument
            End Get
            Set(value As PrintDocument)
                mDocument = value
                mPages = Nothing
                mPage = 0
                ApplyZoom()
            End Set
        End Property

        Private Function Pages() As List(Of List(Of C1.Win.C1Report.PageItem))
            ' Only a C1Report ReportDocument yields pages here, so any other PrintDocument
            ' previews as zero pages. The library's C1PrintPreview renders a plain PrintDocument
            ' by running its page printing.
            If mPages Is Nothing AndAlso TypeOf mDocument Is C1.Win.C1Report.ReportDocument Then mPages = CType(mDocument, C1.Win.C1Report.ReportDocument).Pages()
            Return If(mPages, New List(Of List(Of C1.Win.C1Report.PageItem)))
        End Function

        ' Page size in inches.
        Private Function PageInches() As SizeF
            If TypeOf mDocument Is C1.Win.C1Report.ReportDocument Then
                Dim s = CType(mDocument, C1.Win.C1Report.ReportDocument).PageSize()
                Return New SizeF(s.Width / 1440.0F, s.Height / 1440.0F)
            End If
            Return New SizeF(PageSettings.PaperSize.Width / 100.0F, PageSettings.PaperSize.Height / 100.0F)
        End Function

        Private Sub PaintPage(sender As Object, e As PaintEventArgs)
            If mPage >= Pages().Count Then Return
            e.Graphics.ScaleTransform(mZoom, mZoom)
            C1.Win.C1Report.ReportDocument.DrawPage(e.Graphics, Pages()(mPage))
        End Sub

        ' Raises PreviewButtonClick; unless the form handled it, does the button's own job.
        ' The Export button also offers the CSV action to a form that handles only that one.
        Private Sub DoAction(action As ToolBarButtonActionEnum)
            Dim e As New PreviewToolBarButtonClickEventArgs With {.Action = action}
            RaiseEvent PreviewButtonClick(Me, e)
            If Not e.Handled AndAlso action = ToolBarButtonActionEnum.ExportDocument Then
                e.Action = ToolBarButtonActionEnum.CSV
                RaiseEvent PreviewButtonClick(Me, e)
            End If
            If e.Handled Then Return
            Dim last = Math.Max(0, Pages().Count - 1)
            ' ExportDocument and CSV have no case below, so an Export click that no form handles
            ' only refreshes the view. The library's preview exports the document itself.
            Select Case action
                Case ToolBarButtonActionEnum.FilePrint
                    Try
                        Using dlg As New PrintDialog With {.Document = mDocument, .UseEXDialog = True}
                            If mDocument IsNot Nothing AndAlso dlg.ShowDialog(Me) = DialogResult.OK Then mDocument.Print()
                        End Using
                    Catch ex As Exception
                        MessageBox.Show(Me, ex.Message, Text)
                    End Try
                Case ToolBarButtonActionEnum.GoFirst : mPage = 0
                Case ToolBarButtonActionEnum.GoPrev : mPage = Math.Max(0, mPage - 1)
                Case ToolBarButtonActionEnum.GoNext : mPage = Math.Min(last, mPage + 1)
                Case ToolBarButtonActionEnum.GoLast : mPage = last
                Case ToolBarButtonActionEnum.ZoomIn : PreviewPane.ZoomMode = ZoomModeEnum.Custom : mZoom *= 1.25F
                Case ToolBarButtonActionEnum.ZoomOut : PreviewPane.ZoomMode = ZoomModeEnum.Custom : mZoom /= 1.25F
                Case ToolBarButtonActionEnum.ZoomPageWidth : PreviewPane.ZoomMode = ZoomModeEnum.PageWidth
                Case ToolBarButtonActionEnum.ZoomWholePage : PreviewPane.ZoomMode = ZoomModeEnum.WholePage
                Case ToolBarButtonActionEnum.Close : If ParentForm IsNot Nothing Then ParentForm.Close()
            End Select
            ApplyZoom()
        End Sub

        ' Sizes the page for the zoom mode and shows which page this is.
        Friend Sub ApplyZoom()
            Dim dpi As Single
            Using g = CreateGraphics()
                dpi = g.DpiX
            End Using
            Dim inch = PageInches()
            Dim room = mScroll.ClientSize - New Size(SystemInformation.VerticalScrollBarWidth + 20, 20)
            Select Case PreviewPane.ZoomMode
                Case ZoomModeEnum.PageWidth : mZoom = room.Width / (inch.Width * dpi)
                Case ZoomModeEnum.WholePage : mZoom = Math.Min(room.Width / (inch.Width * dpi), room.Height / (inch.Height * dpi))
            End Select
            mZoom = Math.Max(0.1F, mZoom)
            mScroll.AutoScrollPosition = Point.Empty
            mView.Bounds = New Rectangle(10, 10, CInt(inch.Width * dpi * mZoom), CInt(inch.Height * dpi * mZoom))
            mView.Invalidate()
            mStatus.Text = If(mDocument Is Nothing, "", String.Format("Page {0} of {1}", mPage + 1, Pages().Count))
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            If PreviewPane IsNot Nothing Then ApplyZoom()
        End Sub
    End Class
End Namespace
