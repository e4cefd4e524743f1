' Stand-in for the map library's legend controls (namespace MapSuite.WinformsLite), written from the
' forms' calls: a symbol swatch and a scale bar, drawn with System.Drawing.
Imports System.Drawing
Imports System.Windows.Forms
Imports MapSuite.Geometry

Namespace WinformsLite

    ''' <summary>Draws a swatch of its symbols, or its text in its text symbols.</summary>
    Public Class SymbolDisplayer
        Inherits Control

        Public Enum BorderStyle
            None
            FixedSingle
        End Enum

        Private mSymbols As New SymbolCollection
        Private mTextSymbols As New TextSymbolCollection
        Public Symbol As BaseSymbol
        Public TextSymbol As TextSymbol
        Public CanvasColor As Color = Color.White
        Public Border As BorderStyle = BorderStyle.FixedSingle

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Public Property Symbols() As SymbolCollection
            Get
                Return mSymbols
            End Get
            Set(ByVal value As SymbolCollection)
                mSymbols = value
                Invalidate()
            End Set
        End Property

        Public Property TextSymbols() As TextSymbolCollection
            Get
                Return mTextSymbols
            End Get
            Set(ByVal value As TextSymbolCollection)
                mTextSymbols = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            g.Clear(CanvasColor)
            Dim inner As Rectangle = Rectangle.Inflate(ClientRectangle, -4, -4)
            Dim centre As New PointF(Width / 2.0F, Height / 2.0F)
            For Each s As BaseSymbol In mSymbols
                Dim part() As PointF
                If TypeOf s Is AreaSymbol Then
                    part = New PointF() {inner.Location, New PointF(inner.Right, inner.Top), New PointF(inner.Right, inner.Bottom), New PointF(inner.Left, inner.Bottom), inner.Location}
                ElseIf TypeOf s Is LineSymbol Then
                    part = New PointF() {New PointF(inner.Left, centre.Y), New PointF(inner.Right, centre.Y)}
                Else
                    part = New PointF() {centre}
                End If
                s.Draw(g, New List(Of PointF()) From {part})
            Next
            For Each t As TextSymbol In mTextSymbols
                ' The label's offsets from its feature are taken back, so the text sits in the middle.
                t.Draw(g, Text, New PointF(centre.X - t.XOffset, centre.Y - t.YOffset), 0, New List(Of PointF()))
            Next
            If Border <> BorderStyle.None Then g.DrawRectangle(Pens.Black, 0, 0, Width - 1, Height - 1)
            MyBase.OnPaint(e)
        End Sub
    End Class

    ''' <summary>Draws a bar of a round length at the map's scale, and follows its changes.</summary>
    Public Class ScaleBar
        Inherits Control

        Private WithEvents mMap As MapLite
        Public BarColor As Color = Color.Black
        Public UnitFamily As UnitSystem = UnitSystem.Metric

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Public Property Map() As MapLite
            Get
                Return mMap
            End Get
            Set(ByVal value As MapLite)
                mMap = value
                Invalidate()
            End Set
        End Property

        Private Sub mMap_MapNewScaleFactor(ByVal Extent As RectangleR, ByVal MapWidth As Integer, ByVal MapHeight As Integer, ByVal MapUnit As MapLengthUnits) Handles mMap.MapNewScaleFactor
            Invalidate()
        End Sub

        ''' <summary>The longest length of 1, 2 or 5 times a power of ten, in metres, that fits the bar.</summary>
        Friend Function BarLength(ByRef pixels As Single) As Double
            Dim metersPerPixel As Double = mMap.UnitsPerPixel() * MetersPer(mMap.MapUnit)
            Dim room As Double = (Width - 20) * metersPerPixel
            Dim power As Double = Math.Pow(10, Math.Floor(Math.Log10(room)))
            Dim length As Double = power
            For Each f As Double In New Double() {5, 2}
                If f * power <= room Then length = f * power : Exit For
            Next
            pixels = CSng(length / metersPerPixel)
            Return length
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.Clear(BackColor)
            If mMap IsNot Nothing AndAlso Width > 20 Then
                Dim pixels As Single
                Dim length As Double = BarLength(pixels)
                Dim label As String = If(length >= 1000, (length / 1000).ToString() & " km", length.ToString() & " m")
                Using brush As New SolidBrush(BarColor)
                    e.Graphics.FillRectangle(brush, 10, Height - 10, pixels, 6)
                    e.Graphics.DrawString(label, Font, brush, 10, 0)
                End Using
            End If
            MyBase.OnPaint(e)
        End Sub
    End Class

End Namespace
