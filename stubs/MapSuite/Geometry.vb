' Stand-in for the map library's geometry namespace (MapSuite.Geometry), written from the forms'
' calls. Geometry tests, areas and distances are handed to NetTopologySuite.
Imports NetTopologySuite.Geometries

Namespace Geometry

    ''' <summary>Length units. The order of 0 to 6 is fixed by DistanceQueriesApp's unit combo.</summary>
    Public Enum MapLengthUnits
        Inches = 0
        Feet = 1
        Yards = 2
        Centimeters = 3
        Miles = 4
        Meters = 5
        Kilometer = 6
        DecimalDegrees = 7
        SurveyFeet = 8
        Unknown = 9
        Foot = Feet
        Mile = Miles
        US_Miles = Miles
        International = Miles
        Meter = Meters
        DecimalDegree = DecimalDegrees
        Degree = DecimalDegrees
        FeetUS = SurveyFeet
        USSurveyFoot = SurveyFeet
        SurveyUSFoot = SurveyFeet
        UsSurveyFeet = SurveyFeet
    End Enum

    Public Enum MapAreaUnits
        Miles = 0
        AcresUS = 1
        METER2 = 2
        SquareMile = Miles
        SquareMiles = Miles
        US_MILE2 = Miles
    End Enum

    Public Enum UnitSystem
        Metric = 0
    End Enum

    ''' <summary>Conversions between the units; a degree counts as 111,319.49 m.</summary>
    Friend Module Units
        Friend Function MetersPer(ByVal unit As MapLengthUnits) As Double
            Select Case unit
                Case MapLengthUnits.Inches : Return 0.0254
                Case MapLengthUnits.Feet : Return 0.3048
                Case MapLengthUnits.Yards : Return 0.9144
                Case MapLengthUnits.Centimeters : Return 0.01
                Case MapLengthUnits.Miles : Return 1609.344
                Case MapLengthUnits.Kilometer : Return 1000
                Case MapLengthUnits.DecimalDegrees : Return 111319.49
                Case MapLengthUnits.SurveyFeet : Return 1200 / 3937
                Case Else : Return 1
            End Select
        End Function

        Friend Function SquareMetersPer(ByVal unit As MapAreaUnits) As Double
            Select Case unit
                Case MapAreaUnits.Miles : Return 1609.344 * 1609.344
                Case MapAreaUnits.AcresUS : Return 4046.8726
                Case Else : Return 1
            End Select
        End Function

        Friend Function ConvertLength(ByVal value As Double, ByVal fromUnit As MapLengthUnits, ByVal toUnit As MapLengthUnits) As Double
            Return value * MetersPer(fromUnit) / MetersPer(toUnit)
        End Function

        Friend Function ConvertArea(ByVal value As Double, ByVal fromUnit As MapLengthUnits, ByVal toUnit As MapAreaUnits) As Double
            Return value * MetersPer(fromUnit) * MetersPer(fromUnit) / SquareMetersPer(toUnit)
        End Function

        Friend ReadOnly Factory As New GeometryFactory()
    End Module

    Public Class PointR
        Public X As Double
        Public Y As Double

        Public Sub New()
        End Sub

        Public Sub New(ByVal x As Double, ByVal y As Double)
            Me.X = x
            Me.Y = y
        End Sub
    End Class

    Public Class RectangleR
        Public MinX As Double
        Public MinY As Double
        Public MaxX As Double
        Public MaxY As Double

        Public Sub New()
        End Sub

        Public Sub New(ByVal minX As Double, ByVal minY As Double, ByVal maxX As Double, ByVal maxY As Double)
            Me.MinX = minX
            Me.MinY = minY
            Me.MaxX = maxX
            Me.MaxY = maxY
        End Sub

        Friend Function Copy() As RectangleR
            Return New RectangleR(MinX, MinY, MaxX, MaxY)
        End Function

        Friend ReadOnly Property WidthR() As Double
            Get
                Return MaxX - MinX
            End Get
        End Property

        Friend ReadOnly Property HeightR() As Double
            Get
                Return MaxY - MinY
            End Get
        End Property

        ''' <summary>The width, converted from one length unit to another.</summary>
        Public Function Width(ByVal fromUnit As MapLengthUnits, ByVal toUnit As MapLengthUnits) As Double
            Return ConvertLength(WidthR, fromUnit, toUnit)
        End Function

        ''' <summary>Grows the rectangle by the percentage about its centre.</summary>
        Public Sub ScaleUp(ByVal percentage As Double)
            Scale(1 + percentage / 100)
        End Sub

        ''' <summary>Shrinks the rectangle by the percentage about its centre.</summary>
        Public Sub ScaleDown(ByVal percentage As Double)
            Scale(1 - percentage / 100)
        End Sub

        Friend Sub Scale(ByVal factor As Double)
            Dim cx As Double = (MinX + MaxX) / 2, cy As Double = (MinY + MaxY) / 2
            Dim hw As Double = WidthR * factor / 2, hh As Double = HeightR * factor / 2
            MinX = cx - hw : MaxX = cx + hw
            MinY = cy - hh : MaxY = cy + hh
        End Sub

        Friend Sub Offset(ByVal dx As Double, ByVal dy As Double)
            MinX += dx : MaxX += dx
            MinY += dy : MaxY += dy
        End Sub

        Friend Function ToGeometry() As NetTopologySuite.Geometries.Geometry
            Return Factory.ToGeometry(New Envelope(MinX, MaxX, MinY, MaxY))
        End Function
    End Class

    ''' <summary>A shape in world coordinates; its NetTopologySuite geometry does the measuring.</summary>
    Public MustInherit Class BaseShape
        Friend MustOverride Function ToGeometry() As NetTopologySuite.Geometries.Geometry

        Friend Shared Function FromGeometry(ByVal g As NetTopologySuite.Geometries.Geometry) As BaseShape
            If TypeOf g Is NetTopologySuite.Geometries.Point Then Return New PointShape(g.Coordinate.X, g.Coordinate.Y)
            If g.Dimension = Dimension.Curve Then Return New LineShape(g)
            Return New Polygon(g)
        End Function

        ''' <summary>The parts of the shape, each a list of world points.</summary>
        Friend Overridable Function Parts() As List(Of Coordinate())
            Dim g As NetTopologySuite.Geometries.Geometry = ToGeometry()
            Dim result As New List(Of Coordinate())
            For i As Integer = 0 To g.NumGeometries - 1
                Dim part As NetTopologySuite.Geometries.Geometry = g.GetGeometryN(i)
                If TypeOf part Is NetTopologySuite.Geometries.Polygon Then
                    Dim p As NetTopologySuite.Geometries.Polygon = CType(part, NetTopologySuite.Geometries.Polygon)
                    result.Add(p.ExteriorRing.Coordinates)
                    For Each hole As LineString In p.InteriorRings
                        result.Add(hole.Coordinates)
                    Next
                Else
                    result.Add(part.Coordinates)
                End If
            Next
            Return result
        End Function
    End Class

    Public MustInherit Class BaseAreaShape
        Inherits BaseShape
    End Class

    Public MustInherit Class BaseLineShape
        Inherits BaseShape
    End Class

    Public MustInherit Class BasePointShape
        Inherits BaseShape
    End Class

    Public Class PointShape
        Inherits BasePointShape
        Public X As Double
        Public Y As Double

        Public Sub New(ByVal x As Double, ByVal y As Double)
            Me.X = x
            Me.Y = y
        End Sub

        Friend Overrides Function ToGeometry() As NetTopologySuite.Geometries.Geometry
            Return Factory.CreatePoint(New Coordinate(X, Y))
        End Function
    End Class

    Public Class LineShape
        Inherits BaseLineShape
        Private ReadOnly mGeometry As NetTopologySuite.Geometries.Geometry

        Friend Sub New(ByVal g As NetTopologySuite.Geometries.Geometry)
            mGeometry = g
        End Sub

        Friend Overrides Function ToGeometry() As NetTopologySuite.Geometries.Geometry
            Return mGeometry
        End Function
    End Class

    Public Class Polygon
        Inherits BaseAreaShape
        Private ReadOnly mGeometry As NetTopologySuite.Geometries.Geometry

        Friend Sub New(ByVal g As NetTopologySuite.Geometries.Geometry)
            mGeometry = g
        End Sub

        Friend Overrides Function ToGeometry() As NetTopologySuite.Geometries.Geometry
            Return mGeometry
        End Function

        ''' <summary>The bounding rectangle of the polygon.</summary>
        Public ReadOnly Property Envelope() As StraightRectangle
            Get
                Dim e As Envelope = mGeometry.EnvelopeInternal
                Return New StraightRectangle(New RectangleR(e.MinX, e.MinY, e.MaxX, e.MaxY))
            End Get
        End Property
    End Class

    Public Class StraightRectangle
        Inherits BaseAreaShape
        Private ReadOnly mRectangle As RectangleR

        Friend Sub New(ByVal rectangle As RectangleR)
            mRectangle = rectangle
        End Sub

        Public Function ToRectangleR() As RectangleR
            Return mRectangle.Copy()
        End Function

        Friend Overrides Function ToGeometry() As NetTopologySuite.Geometries.Geometry
            Return mRectangle.ToGeometry()
        End Function
    End Class

    ''' <summary>An ellipse (a circle when both radii are equal), measured as a 72-sided polygon.</summary>
    Public Class Ellipse
        Inherits BaseAreaShape
        Private ReadOnly mCenter As PointR
        Private ReadOnly mRadiusX As Double
        Private ReadOnly mRadiusY As Double

        Friend Sub New(ByVal center As PointR, ByVal radiusX As Double, ByVal radiusY As Double)
            mCenter = center
            mRadiusX = radiusX
            mRadiusY = radiusY
        End Sub

        Friend Overrides Function ToGeometry() As NetTopologySuite.Geometries.Geometry
            Dim ring(72) As Coordinate
            For i As Integer = 0 To 71
                Dim a As Double = i * Math.PI / 36
                ring(i) = New Coordinate(mCenter.X + mRadiusX * Math.Cos(a), mCenter.Y + mRadiusY * Math.Sin(a))
            Next
            ring(72) = ring(0)
            Return Factory.CreatePolygon(ring)
        End Function
    End Class

    Public Class DecimalDegrees
        ''' <summary>Formats a point in degrees as, for example, 97°44'30"W 30°16'12"N.</summary>
        Public Shared Function DecimalDegreesToDMS(ByVal point As PointR) As String
            Return ToDMS(point.X, "E", "W") & " " & ToDMS(point.Y, "N", "S")
        End Function

        Private Shared Function ToDMS(ByVal value As Double, ByVal positive As String, ByVal negative As String) As String
            Dim totalSeconds As Long = CLng(Math.Round(Math.Abs(value) * 3600))
            Return String.Format("{0}°{1:00}'{2:00}""{3}", totalSeconds \ 3600, (totalSeconds \ 60) Mod 60, totalSeconds Mod 60, If(value < 0, negative, positive))
        End Function
    End Class

End Namespace
