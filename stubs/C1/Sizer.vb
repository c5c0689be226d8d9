' Stand-in for the ComponentOne C1Sizer layout panel (C1.Win.C1Sizer), a bought control that can't be had
' here. A panel that keeps its children in place when it is resized, following its GridDefinition: rows
' and columns given in percent of the panel, where those marked fixed keep their size and the others share
' what is left.
Imports System.ComponentModel

Namespace C1.Win.C1Sizer

    Public Class C1Sizer
        Inherits Panel
        Implements ISupportInitialize

        Private mDesign As Size
        Private ReadOnly mBounds As New Dictionary(Of Control, Rectangle)

        ''' <summary>"percent:x:fixed;..." for the rows, a tab, then the same for the columns.</summary>
        Public Property GridDefinition As String = ""
        Public Property BorderWidth As Integer
        Public Property SplitterWidth As Integer

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>The size and the children's places set by the designer become the layout's base.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mDesign = ClientSize
            mBounds.Clear()
            For Each c As Control In Controls
                mBounds(c) = c.Bounds
            Next
        End Sub

        ''' <summary>Scaling the form to its font scales the layout's base too; the children are then laid out from it again.</summary>
        Protected Overrides Sub ScaleCore(dx As Single, dy As Single)
            MyBase.ScaleCore(dx, dy)
            mDesign = New Size(CInt(mDesign.Width * dx), CInt(mDesign.Height * dy))
            For Each c As Control In New List(Of Control)(mBounds.Keys)
                Dim b As Rectangle = mBounds(c)
                mBounds(c) = Rectangle.FromLTRB(CInt(b.Left * dx), CInt(b.Top * dy), CInt(b.Right * dx), CInt(b.Bottom * dy))
            Next
            OnResize(EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            If mDesign.Width <= 0 OrElse mDesign.Height <= 0 Then Return
            Dim parts() As String = GridDefinition.Split(ControlChars.Tab)
            Dim rows As List(Of Single()) = Bands(parts(0), mDesign.Height, ClientSize.Height)
            Dim cols As List(Of Single()) = Bands(If(parts.Length > 1, parts(1), ""), mDesign.Width, ClientSize.Width)
            For Each kv As KeyValuePair(Of Control, Rectangle) In mBounds
                Dim b As Rectangle = kv.Value
                Dim l As Integer = Map(cols, b.Left), t As Integer = Map(rows, b.Top)
                kv.Key.SetBounds(l, t, Math.Max(0, Map(cols, b.Right) - l), Math.Max(0, Map(rows, b.Bottom) - t))
            Next
        End Sub

        ''' <summary>Each band as {design start, design size, new start, new size}.</summary>
        Private Shared Function Bands(def As String, design As Integer, now As Integer) As List(Of Single())
            Dim l As New List(Of Single())
            Dim fixedSum As Single = 0, freeSum As Single = 0
            For Each p As String In def.Split(";"c)
                Dim f() As String = p.Split(":"c)
                If f.Length < 3 Then Continue For
                Dim size As Single = CSng(Val(f(0))) * design / 100
                Dim isFixed As Boolean = f(2).Trim() = "True"
                l.Add({0, size, If(isFixed, 1, 0), 0})
                If isFixed Then fixedSum += size Else freeSum += size
            Next
            Dim rest As Single = design - fixedSum - freeSum
            If rest > 0 Then l.Add({0, rest, 0, 0}) : freeSum += rest
            Dim scale As Single = If(freeSum > 0, Math.Max(0, now - fixedSum) / freeSum, 1)
            Dim ds As Single = 0, ns As Single = 0
            For Each b As Single() In l
                Dim nsz As Single = If(b(2) = 1, b(1), b(1) * scale)
                b(0) = ds : b(2) = ns : b(3) = nsz
                ds += b(1) : ns += nsz
            Next
            If l.Count = 0 Then l.Add({0, design, 0, now})
            Return l
        End Function

        Private Shared Function Map(bands As List(Of Single()), v As Integer) As Integer
            For Each b As Single() In bands
                If v <= b(0) + b(1) OrElse b Is bands(bands.Count - 1) Then
                    Return CInt(b(2) + If(b(1) > 0, (v - b(0)) * b(3) / b(1), 0))
                End If
            Next
            Return v
        End Function
    End Class

End Namespace
