' Stand-in for the map library's symbols, renderers, thresholds and map shapes (namespace MapSuite),
' written from the forms' calls. Drawing is System.Drawing's.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports MapSuite.Geometry

''' <summary>
''' Imitates the map library's symbol, renderer, threshold and map-shape types, drawing with
''' System.Drawing. Each symbol's Draw takes one feature's canvas point arrays, shifts them by the
''' symbol's offsets and paints them with its pen, brush or bitmap; area and point symbols then
''' raise CustomDraw. Renderers pick the symbol or text-symbol collection for a DataRow, either by a
''' field's trimmed text or by the lowest class break above a numeric field. They return Nothing
''' when nothing matches. A Threshold holds the renderers for one width range. MapShapeCollection
''' sets every shape's Selected flag in SelectAll or DeselectAll and then raises Changed.
''' </summary>
Public Enum PanDirection
    Left = 0
    Right = 1
    Up = 2
    Down = 3
    PanLeft = Left
    PanWest = Left
    PanRight = Right
    PanEast = Right
    PanUp = Up
    PanNorth = Up
    PanDown = Down
    PanSouth = Down
End Enum

Public Enum PointStyleEnum
    Circle
    Ellipse
    Square
    Triangle
    Asterisk
    EmbeddedPoint
    Image
End Enum

Public Enum StyleType
    Custom
End Enum

''' <summary>A symbol draws the canvas points of one feature: rings, lines or single points.</summary>
Public MustInherit Class BaseSymbol
    Friend MustOverride Sub Draw(ByVal g As Graphics, ByVal parts As List(Of PointF()))
End Class

Public Class AreaSymbol
    Inherits BaseSymbol
    Public Pen As Pen
    Public Brush As Brush
    Public XOffset As Single
    Public YOffset As Single

    Public Event CustomDraw(ByVal g As Graphics, ByVal PointFArray As ArrayList, ByVal RectangleF As RectangleF, ByVal AreaSymbol As AreaSymbol)

    Public Sub New(ByVal style As StyleType)
    End Sub

    Public Sub New(ByVal pen As Pen, ByVal brush As Brush)
        Me.New(pen, brush, 0, 0)
    End Sub

    Public Sub New(ByVal pen As Pen, ByVal brush As Brush, ByVal xOffset As Single, ByVal yOffset As Single)
        Me.Pen = pen
        Me.Brush = brush
        Me.XOffset = xOffset
        Me.YOffset = yOffset
    End Sub

    Friend Overrides Sub Draw(ByVal g As Graphics, ByVal parts As List(Of PointF()))
        Dim rings As New ArrayList
        Dim path As New GraphicsPath(FillMode.Alternate)
        For Each part As PointF() In parts
            Dim ring(part.Length - 1) As PointF
            For i As Integer = 0 To part.Length - 1
                ring(i) = New PointF(part(i).X + XOffset, part(i).Y + YOffset)
            Next
            rings.Add(ring)
            If ring.Length > 2 Then path.AddPolygon(ring)
        Next
        If Brush IsNot Nothing Then g.FillPath(Brush, path)
        If Pen IsNot Nothing Then g.DrawPath(Pen, path)
        RaiseEvent CustomDraw(g, rings, path.GetBounds(), Me)
        path.Dispose()
    End Sub
End Class

Public Class LineSymbol
    Inherits BaseSymbol
    Public Pen As Pen

    Public Sub New(ByVal pen As Pen)
        Me.Pen = pen
    End Sub

    Friend Overrides Sub Draw(ByVal g As Graphics, ByVal parts As List(Of PointF()))
        For Each part As PointF() In parts
            If part.Length > 1 Then g.DrawLines(Pen, part)
        Next
    End Sub
End Class

Public Class PointSymbol
    Inherits BaseSymbol
    Public Style As PointStyleEnum
    Public Pen As Pen
    Public Brush As Brush
    Public Size As Single
    Public XOffset As Single
    Public YOffset As Single
    Public RotationAngle As Single
    Public BitMap As Bitmap

    Public Event CustomDraw(ByVal g As Graphics, ByVal PointF As PointF, ByVal PointSymbol As PointSymbol)

    Public Sub New(ByVal style As PointStyleEnum)
        Me.Style = style
    End Sub

    Public Sub New(ByVal style As PointStyleEnum, ByVal pen As Pen, ByVal brush As Brush, ByVal size As Single)
        Me.New(style, pen, brush, size, 0, 0, 0)
    End Sub

    Public Sub New(ByVal style As PointStyleEnum, ByVal pen As Pen, ByVal brush As Brush, ByVal size As Single, ByVal xOffset As Single, ByVal yOffset As Single, ByVal rotationAngle As Single)
        Me.Style = style
        Me.Pen = pen
        Me.Brush = brush
        Me.Size = size
        Me.XOffset = xOffset
        Me.YOffset = yOffset
        Me.RotationAngle = rotationAngle
    End Sub

    Friend Overrides Sub Draw(ByVal g As Graphics, ByVal parts As List(Of PointF()))
        For Each part As PointF() In parts
            For Each p As PointF In part
                DrawMarker(g, New PointF(p.X + XOffset, p.Y + YOffset))
                RaiseEvent CustomDraw(g, p, Me)
            Next
        Next
    End Sub

    Private Sub DrawMarker(ByVal g As Graphics, ByVal c As PointF)
        If Style = PointStyleEnum.Image Then
            If BitMap IsNot Nothing Then g.DrawImage(BitMap, c.X - BitMap.Width / 2.0F, c.Y - BitMap.Height / 2.0F, BitMap.Width, BitMap.Height)
            Return
        End If
        If Pen Is Nothing AndAlso Brush Is Nothing Then Return
        Dim state As GraphicsState = g.Save()
        g.TranslateTransform(c.X, c.Y)
        g.RotateTransform(RotationAngle)
        Dim r As Single = Size / 2
        Dim path As New GraphicsPath
        Select Case Style
            Case PointStyleEnum.Square
                path.AddRectangle(New RectangleF(-r, -r, Size, Size))
            Case PointStyleEnum.Ellipse
                path.AddEllipse(-r, -r * 0.6F, Size, Size * 0.6F)
            Case PointStyleEnum.Asterisk
                For i As Integer = 0 To 2
                    Dim a As Double = i * Math.PI / 3
                    path.StartFigure()
                    path.AddLine(CSng(-r * Math.Cos(a)), CSng(-r * Math.Sin(a)), CSng(r * Math.Cos(a)), CSng(r * Math.Sin(a)))
                Next
            Case Else
                path.AddEllipse(-r, -r, Size, Size)
        End Select
        If Brush IsNot Nothing AndAlso Style <> PointStyleEnum.Asterisk Then g.FillPath(Brush, path)
        If Pen IsNot Nothing Then g.DrawPath(Pen, path)
        path.Dispose()
        g.Restore(state)
    End Sub
End Class

Public Class TextSymbol
    Public Font As Font
    Public Brush As Brush
    Public XOffset As Single
    Public YOffset As Single

    Public Event CustomDraw(ByVal g As Graphics, ByVal PointFArray As ArrayList, ByVal X As Single, ByVal Y As Single, ByVal TextSymbol As TextSymbol, ByVal Text As String)

    Public Sub New()
    End Sub

    Public Sub New(ByVal style As StyleType)
    End Sub

    Public Sub New(ByVal font As Font, ByVal brush As Brush)
        Me.New(font, brush, 0, 0)
    End Sub

    Public Sub New(ByVal font As Font, ByVal brush As Brush, ByVal xOffset As Single, ByVal yOffset As Single)
        Me.Font = font
        Me.Brush = brush
        Me.XOffset = xOffset
        Me.YOffset = yOffset
    End Sub

    ''' <summary>Draws the text centred on the point plus the offsets, turned by the angle.</summary>
    Friend Sub Draw(ByVal g As Graphics, ByVal text As String, ByVal at As PointF, ByVal angle As Single, ByVal parts As List(Of PointF()))
        If Font IsNot Nothing AndAlso Brush IsNot Nothing Then
            Dim state As GraphicsState = g.Save()
            g.TranslateTransform(at.X, at.Y)
            g.RotateTransform(angle)
            Using format As New StringFormat()
                format.Alignment = StringAlignment.Center
                format.LineAlignment = StringAlignment.Center
                g.DrawString(text, Font, Brush, XOffset, YOffset, format)
            End Using
            g.Restore(state)
        End If
        RaiseEvent CustomDraw(g, New ArrayList(parts), at.X, at.Y, Me, text)
    End Sub
End Class

Public Class SymbolCollection
    Inherits Collection(Of BaseSymbol)
End Class

Public Class TextSymbolCollection
    Inherits Collection(Of TextSymbol)
End Class

Public Class SymbolValueCollection
    Inherits Collection(Of SymbolValueRenderer.Value)
End Class

Public Class SymbolClassBreakCollection
    Inherits Collection(Of SymbolClassBreakRenderer.ClassBreak)
End Class

Public Class LabelValueCollection
    Inherits Collection(Of LabelValueRenderer.LabelValue)
End Class

''' <summary>Draws every feature with the same symbols.</summary>
Public Class SymbolRenderer
    Private ReadOnly mSymbols As New SymbolCollection

    Protected Sub New()
    End Sub

    Public Sub New(ByVal symbol As BaseSymbol)
        mSymbols.Add(symbol)
    End Sub

    Public Sub New(ByVal symbols As SymbolCollection)
        mSymbols = symbols
    End Sub

    Public ReadOnly Property Symbols() As SymbolCollection
        Get
            Return mSymbols
        End Get
    End Property

    ''' <summary>The symbols of one feature, Nothing when none applies.</summary>
    Friend Overridable Function SymbolsFor(ByVal row As DataRow) As SymbolCollection
        Return mSymbols
    End Function
End Class

''' <summary>Picks each feature's symbols by the trimmed text of one field.</summary>
Public Class SymbolValueRenderer
    Inherits SymbolRenderer
    Private ReadOnly mFieldName As String
    Private ReadOnly mValues As SymbolValueCollection

    Public Class Value
        Friend ReadOnly Text As String
        Private ReadOnly mSymbols As New SymbolCollection

        Public Sub New(ByVal value As String, ByVal symbol As BaseSymbol)
            Text = value
            mSymbols.Add(symbol)
        End Sub

        Public ReadOnly Property Symbols() As SymbolCollection
            Get
                Return mSymbols
            End Get
        End Property
    End Class

    Public Sub New(ByVal fieldName As String, ByVal values As SymbolValueCollection)
        mFieldName = fieldName
        mValues = values
    End Sub

    Friend Overrides Function SymbolsFor(ByVal row As DataRow) As SymbolCollection
        Dim text As String = Convert.ToString(row(mFieldName)).Trim()
        For Each v As Value In mValues
            If v.Text = text Then Return v.Symbols
        Next
        Return Nothing
    End Function
End Class

''' <summary>Picks each feature's symbols by the class break its numeric field falls under.</summary>
Public Class SymbolClassBreakRenderer
    Inherits SymbolRenderer
    Private ReadOnly mFieldName As String
    Private ReadOnly mBreaks As SymbolClassBreakCollection

    Public Class ClassBreak
        Friend ReadOnly Value As Double
        Private ReadOnly mBelow As New SymbolCollection

        Public Sub New(ByVal value As Double, ByVal symbol As BaseSymbol)
            Me.Value = value
            mBelow.Add(symbol)
        End Sub

        Public ReadOnly Property BelowBreakSymbols() As SymbolCollection
            Get
                Return mBelow
            End Get
        End Property
    End Class

    ''' <summary>The last break: values at or above it take the above symbols.</summary>
    Public Class ClassBreakCap
        Inherits ClassBreak
        Private ReadOnly mAbove As New SymbolCollection

        Public Sub New(ByVal value As Double, ByVal aboveSymbol As BaseSymbol, ByVal belowSymbol As BaseSymbol)
            MyBase.New(value, belowSymbol)
            mAbove.Add(aboveSymbol)
        End Sub

        Public ReadOnly Property AboveBreakSymbols() As SymbolCollection
            Get
                Return mAbove
            End Get
        End Property
    End Class

    Public Sub New(ByVal fieldName As String, ByVal breaks As SymbolClassBreakCollection)
        mFieldName = fieldName
        mBreaks = breaks
    End Sub

    Friend Overrides Function SymbolsFor(ByVal row As DataRow) As SymbolCollection
        Dim v As Double = Convert.ToDouble(row(mFieldName))
        For Each b As ClassBreak In mBreaks.OrderBy(Function(x) x.Value)
            If v < b.Value Then Return b.BelowBreakSymbols
            If TypeOf b Is ClassBreakCap Then Return CType(b, ClassBreakCap).AboveBreakSymbols
        Next
        Return Nothing
    End Function
End Class

''' <summary>Labels each feature with the text of one field.</summary>
Public Class LabelRenderer
    Public Active As Boolean = True
    Public TextFieldName As String
    ''' <summary>True to write the text along the street it names.</summary>
    Public StreetEnhanced As Boolean
    Private ReadOnly mSymbols As New TextSymbolCollection

    Public Sub New()
    End Sub

    Public Sub New(ByVal textFieldName As String, ByVal symbol As TextSymbol)
        Me.TextFieldName = textFieldName
        mSymbols.Add(symbol)
    End Sub

    Public Sub New(ByVal textFieldName As String, ByVal symbols As TextSymbolCollection)
        Me.TextFieldName = textFieldName
        mSymbols = symbols
    End Sub

    Public ReadOnly Property Symbols() As TextSymbolCollection
        Get
            Return mSymbols
        End Get
    End Property

    Friend Overridable Function SymbolsFor(ByVal row As DataRow) As TextSymbolCollection
        Return mSymbols
    End Function
End Class

''' <summary>Labels the features whose value field matches a value, each with that value's symbols.</summary>
Public Class LabelValueRenderer
    Inherits LabelRenderer
    Private ReadOnly mValueFieldName As String
    Private ReadOnly mValues As LabelValueCollection

    Public Class LabelValue
        Friend ReadOnly Text As String
        Private ReadOnly mTextSymbols As New TextSymbolCollection

        Public Sub New(ByVal value As String, ByVal symbol As TextSymbol)
            Text = value
            mTextSymbols.Add(symbol)
        End Sub

        Public ReadOnly Property TextSymbols() As TextSymbolCollection
            Get
                Return mTextSymbols
            End Get
        End Property
    End Class

    Public Sub New(ByVal valueFieldName As String, ByVal textFieldName As String, ByVal values As LabelValueCollection)
        Me.TextFieldName = textFieldName
        mValueFieldName = valueFieldName
        mValues = values
    End Sub

    Friend Overrides Function SymbolsFor(ByVal row As DataRow) As TextSymbolCollection
        Dim text As String = Convert.ToString(row(mValueFieldName)).Trim()
        For Each v As LabelValue In mValues
            If v.Text = text Then Return v.TextSymbols
        Next
        Return Nothing
    End Function
End Class

''' <summary>The renderers a layer uses while the extent's width lies in [lower, upper).</summary>
Public Class Threshold
    Friend ReadOnly Upper As Double
    Friend ReadOnly Lower As Double
    Private ReadOnly mSymbolRenderers As New Collection(Of SymbolRenderer)
    Private ReadOnly mLabelRenderers As New Collection(Of LabelRenderer)

    Public Sub New(ByVal upper As Double, ByVal lower As Double)
        Me.Upper = upper
        Me.Lower = lower
    End Sub

    Public ReadOnly Property SymbolRenderers() As Collection(Of SymbolRenderer)
        Get
            Return mSymbolRenderers
        End Get
    End Property

    Public ReadOnly Property LabelRenderers() As Collection(Of LabelRenderer)
        Get
            Return mLabelRenderers
        End Get
    End Property
End Class

''' <summary>A shape drawn over the map's layers, highlighted while selected.</summary>
Public MustInherit Class BaseMapShape
    Public Shape As BaseShape
    Friend Selected As Boolean
    Friend Symbol As BaseSymbol

    Protected Sub New(ByVal shape As BaseShape, ByVal symbol As BaseSymbol)
        Me.Shape = shape
        Me.Symbol = symbol
    End Sub
End Class

Public Class AreaMapShape
    Inherits BaseMapShape

    Public Sub New(ByVal shape As BaseAreaShape)
        Me.New(shape, New AreaSymbol(New Pen(Color.Red, 2), New SolidBrush(Color.FromArgb(100, Color.Red))))
    End Sub

    Public Sub New(ByVal shape As BaseAreaShape, ByVal symbol As AreaSymbol)
        MyBase.New(shape, symbol)
    End Sub
End Class

Public Class LineMapShape
    Inherits BaseMapShape

    Public Sub New(ByVal shape As BaseLineShape, ByVal symbol As LineSymbol)
        MyBase.New(shape, symbol)
    End Sub
End Class

Public Class PointMapShape
    Inherits BaseMapShape

    Public Sub New(ByVal shape As BasePointShape, ByVal symbol As PointSymbol)
        MyBase.New(shape, symbol)
    End Sub
End Class

''' <summary>The map's shapes; selecting or deselecting them all redraws the map.</summary>
Public Class MapShapeCollection
    Inherits Collection(Of BaseMapShape)

    Friend Event Changed()

    Public Overloads Sub Remove(ByVal index As Integer)
        RemoveAt(index)
    End Sub

    Public Sub SelectAll()
        SetSelected(True)
    End Sub

    Public Sub DeselectAll()
        SetSelected(False)
    End Sub

    Private Sub SetSelected(ByVal selected As Boolean)
        For Each s As BaseMapShape In Me
            s.Selected = selected
        Next
        RaiseEvent Changed()
    End Sub
End Class
