' Stand-in for the map library's layers (namespace MapSuite), written from the forms' calls.
' Shapefiles and their dBase tables are read with NetTopologySuite.IO.Esri.Shapefile; spatial
' rules and distances are NetTopologySuite's; attribute queries are ADO.NET DataTable expressions.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Text.RegularExpressions
Imports MapSuite.Geometry
Imports NetTopologySuite.IO.Esri

''' <summary>The spatial rules. The order of 0 to 7 is fixed by SpatialQueriesApp's rule combo.</summary>
Public Enum SpatialQueryContainment
    FullyContaining = 0
    Containing = 1
    Contained = 2
    Intersecting = 3
    ContainingCentroid = 4
    Outside = 5
    FullyOutside = 6
    None = 7
    Contains = Containing
    Within = Contained
    Intersects = Intersecting
    Intersect = Intersecting
    Crossing = Intersecting
    Crosses = Intersecting
    CrossesOrTouches = Intersecting
End Enum

''' <summary>The mapping between world coordinates and a canvas that shows an extent whole and centred.</summary>
Friend Module CanvasTransform
    Friend Function UnitsPerPixel(ByVal extent As RectangleR, ByVal width As Integer, ByVal height As Integer) As Double
        Dim s As Double = Math.Max(extent.WidthR / Math.Max(width, 1), extent.HeightR / Math.Max(height, 1))
        Return If(s > 0, s, 1)
    End Function

    Friend Function ToCanvas(ByVal x As Double, ByVal y As Double, ByVal extent As RectangleR, ByVal width As Integer, ByVal height As Integer) As PointF
        Dim s As Double = UnitsPerPixel(extent, width, height)
        Return New PointF(CSng(width / 2 + (x - (extent.MinX + extent.MaxX) / 2) / s), CSng(height / 2 - (y - (extent.MinY + extent.MaxY) / 2) / s))
    End Function

    Friend Function ToWorld(ByVal x As Double, ByVal y As Double, ByVal extent As RectangleR, ByVal width As Integer, ByVal height As Integer) As PointR
        Dim s As Double = UnitsPerPixel(extent, width, height)
        Return New PointR((extent.MinX + extent.MaxX) / 2 + (x - width / 2) * s, (extent.MinY + extent.MaxY) / 2 - (y - height / 2) * s)
    End Function
End Module

''' <summary>The map's layers; each layer learns the map it is on, for the map's unit.</summary>
Public Class LayerCollection
    Inherits Collection(Of Layer)
    Private ReadOnly mMap As WinformsLite.MapLite

    Friend Sub New(ByVal map As WinformsLite.MapLite)
        mMap = map
    End Sub

    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Layer)
        item.Map = mMap
        MyBase.InsertItem(index, item)
    End Sub
End Class

''' <summary>A shapefile layer. Record ids are the shapefile's record numbers, 1, 2, ...</summary>
Public Class Layer
    Private Const IdColumn As String = "RecordNumber"
    Private Const ShapeColumn As String = "Shape"

    Private ReadOnly mShapeName As String
    Private ReadOnly mGeometries As New List(Of NetTopologySuite.Geometries.Geometry)
    Private ReadOnly mTable As New DataTable
    Private ReadOnly mExtent As RectangleR
    Private ReadOnly mSelected As New SortedSet(Of Integer)
    Private ReadOnly mThresholds As New Collection(Of Threshold)
    Private ReadOnly mSelectSymbols As New SymbolCollection
    Friend Map As WinformsLite.MapLite

    Public ThresholdExtentsUnit As MapLengthUnits = MapLengthUnits.DecimalDegrees

    Public Sub New(ByVal path As String)
        path = path.Replace("\", "/")
        mShapeName = IO.Path.GetFileNameWithoutExtension(path)
        Dim rows As New List(Of Object())
        Using reader As Shapefiles.Readers.ShapefileReader = Shapefile.OpenRead(path)
            While reader.Read()
                mGeometries.Add(reader.Geometry)
                rows.Add(reader.Fields.Select(Function(f) f.Value).ToArray())
            End While
            For i As Integer = 0 To reader.Fields.Count - 1
                Dim column As Integer = i
                mTable.Columns.Add(reader.Fields(i).Name, rows.Select(Function(r) r(column)).First(Function(v) v IsNot Nothing).GetType())
            Next
        End Using
        mTable.Columns.Add(IdColumn, GetType(Integer))
        mTable.Columns.Add(ShapeColumn, GetType(Object))
        For i As Integer = 0 To rows.Count - 1
            Dim values As New List(Of Object)(rows(i))
            values.Add(i + 1)
            values.Add(Nothing)
            mTable.Rows.Add(values.Select(Function(v) If(v, DBNull.Value)).ToArray())
        Next
        Dim e As New NetTopologySuite.Geometries.Envelope()
        For Each g As NetTopologySuite.Geometries.Geometry In mGeometries
            e.ExpandToInclude(g.EnvelopeInternal)
        Next
        mExtent = New RectangleR(e.MinX, e.MinY, e.MaxX, e.MaxY)
        ' A new layer shows its selection in yellow, in a symbol of its shape kind.
        Dim kind As BaseShape = GetShape(1)
        If TypeOf kind Is BaseAreaShape Then
            mSelectSymbols.Add(New AreaSymbol(New Pen(Color.Black, 1), New SolidBrush(Color.Yellow)))
        ElseIf TypeOf kind Is BaseLineShape Then
            mSelectSymbols.Add(New LineSymbol(New Pen(Color.Yellow, 5)))
        Else
            mSelectSymbols.Add(New PointSymbol(PointStyleEnum.Circle, New Pen(Color.Black, 1), New SolidBrush(Color.Yellow), 11))
        End If
    End Sub

    Public ReadOnly Property ShapeName() As String
        Get
            Return mShapeName
        End Get
    End Property

    Public ReadOnly Property Extent() As RectangleR
        Get
            Return mExtent.Copy()
        End Get
    End Property

    Public ReadOnly Property Thresholds() As Collection(Of Threshold)
        Get
            Return mThresholds
        End Get
    End Property

    Public ReadOnly Property SelectSymbols() As SymbolCollection
        Get
            Return mSelectSymbols
        End Get
    End Property

    Friend ReadOnly Property Count() As Integer
        Get
            Return mGeometries.Count
        End Get
    End Property

    Friend Function Row(ByVal id As Integer) As DataRow
        Return mTable.Rows(id - 1)
    End Function

    Public Function GetShape(ByVal id As Integer) As BaseShape
        Return BaseShape.FromGeometry(mGeometries(id - 1))
    End Function

    ''' <summary>The record ids that meet the query, in its order.</summary>
    Public Function DataQuery(ByVal sql As String) As Integer()
        Return QueryRows(ParseQuery(sql)).Select(Function(r) CInt(r(IdColumn))).ToArray()
    End Function

    ''' <summary>The query's columns of the records that meet it; withShapes adds the id and shape columns.</summary>
    Public Function DataQuery(ByVal sql As String, ByVal withShapes As Boolean) As DataTable
        Dim m As Match = ParseQuery(sql)
        Return ToTable(QueryRows(m), withShapes, m.Groups("columns").Value)
    End Function

    Public Function DataQuery(ByVal ids() As Integer, ByVal withShapes As Boolean) As DataTable
        Return ToTable(ids.Select(Function(id) Row(id)), withShapes, "*")
    End Function

    ''' <summary>Reads "select * | FIELD, ... from NAME [where FILTER] [order by FIELD]".</summary>
    Private Shared Function ParseQuery(ByVal sql As String) As Match
        Dim m As Match = Regex.Match(sql, "^\s*select\s+(?<columns>.+?)\s+from\s+\w+(?:\s+where\s+(?<filter>.+?))?(?:\s+order\s+by\s+(?<sort>.+?))?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        If Not m.Success Then Throw New ArgumentException("Unsupported query: " & sql)
        Return m
    End Function

    ''' <summary>Runs the query's filter and order on the layer's table, in record order.</summary>
    Private Function QueryRows(ByVal m As Match) As DataRow()
        Dim sort As String = m.Groups("sort").Value
        Return mTable.Select(m.Groups("filter").Value, If(sort = "", IdColumn, sort & ", " & IdColumn))
    End Function

    Private Function ToTable(ByVal rows As IEnumerable(Of DataRow), ByVal withShapes As Boolean, ByVal columns As String) As DataTable
        Dim result As DataTable = mTable.Clone()
        For Each r As DataRow In rows
            Dim values() As Object = r.ItemArray
            If withShapes Then values(values.Length - 1) = GetShape(CInt(r(IdColumn)))
            result.Rows.Add(values)
        Next
        If Not withShapes Then
            result.Columns.Remove(ShapeColumn)
            result.Columns.Remove(IdColumn)
        End If
        If columns = "*" Then Return result
        Dim names As List(Of String) = columns.Split(","c).Select(Function(c) c.Trim()).ToList()
        If withShapes Then names.AddRange({IdColumn, ShapeColumn})
        Return result.DefaultView.ToTable(False, names.ToArray())
    End Function

    Public Sub Selects(ByVal ids() As Integer)
        mSelected.Clear()
        AddSelects(ids)
    End Sub

    Public Sub AddSelects(ByVal ids() As Integer)
        If ids IsNot Nothing Then mSelected.UnionWith(ids)
    End Sub

    Public Sub Deselects(ByVal ids() As Integer)
        If ids IsNot Nothing Then mSelected.ExceptWith(ids)
    End Sub

    Public Sub Deselects()
        mSelected.Clear()
    End Sub

    ''' <summary>The selected record ids, ascending.</summary>
    Public Function GetSelected() As Integer()
        Return mSelected.ToArray()
    End Function

    ''' <summary>The ids of the features that meet the rule against the shape; Nothing for no shape.</summary>
    Public Function SpatialQuery(ByVal shape As BaseShape, ByVal containment As SpatialQueryContainment) As Integer()
        If shape Is Nothing Then Return Nothing
        Dim q As NetTopologySuite.Geometries.Geometry = shape.ToGeometry()
        Return Enumerable.Range(1, Count).Where(Function(id) Meets(mGeometries(id - 1), q, containment)).ToArray()
    End Function

    ''' <summary>The ids that meet both the rule against the shape and the query.</summary>
    Public Function SpatialQuery(ByVal shape As BaseShape, ByVal containment As SpatialQueryContainment, ByVal sql As String) As Integer()
        Dim spatial() As Integer = SpatialQuery(shape, containment)
        If spatial Is Nothing Then Return Nothing
        Return spatial.Intersect(DataQuery(sql)).OrderBy(Function(id) id).ToArray()
    End Function

    Private Shared Function Meets(ByVal f As NetTopologySuite.Geometries.Geometry, ByVal q As NetTopologySuite.Geometries.Geometry, ByVal containment As SpatialQueryContainment) As Boolean
        Select Case containment
            Case SpatialQueryContainment.FullyContaining : Return f.Relate(q, "T**FF*FF*")
            Case SpatialQueryContainment.Containing : Return f.Contains(q)
            Case SpatialQueryContainment.Contained : Return q.Contains(f)
            Case SpatialQueryContainment.Intersecting : Return f.Intersects(q)
            Case SpatialQueryContainment.ContainingCentroid : Return f.Contains(q.Centroid)
            Case SpatialQueryContainment.Outside : Return f.Relate(q, "F********")
            Case SpatialQueryContainment.FullyOutside : Return f.Disjoint(q)
            Case Else : Return False
        End Select
    End Function

    ''' <summary>The ids of the features within the distance, given in the unit, of the shape.</summary>
    Public Function QueryByDistance(ByVal shape As BaseShape, ByVal distance As Double, ByVal unit As MapLengthUnits) As Integer()
        If shape Is Nothing Then Return Nothing
        Dim d As Double = ConvertLength(distance, unit, Map.MapUnit)
        Dim q As NetTopologySuite.Geometries.Geometry = shape.ToGeometry()
        Return Enumerable.Range(1, Count).Where(Function(id) mGeometries(id - 1).IsWithinDistance(q, d)).ToArray()
    End Function

    ''' <summary>The ids of the features that meet the part of the canvas the rectangle covers.</summary>
    Public Function CanvasQuery(ByVal extent As RectangleR, ByVal width As Integer, ByVal height As Integer, ByVal rectangle As RectangleF) As Integer()
        Dim a As PointR = ToWorld(rectangle.Left, rectangle.Bottom, extent, width, height)
        Dim b As PointR = ToWorld(rectangle.Right, rectangle.Top, extent, width, height)
        Dim q As NetTopologySuite.Geometries.Geometry = New RectangleR(a.X, a.Y, b.X, b.Y).ToGeometry()
        Return Enumerable.Range(1, Count).Where(Function(id) mGeometries(id - 1).Intersects(q)).ToArray()
    End Function

    ''' <summary>The threshold whose band holds the extent's width, in ThresholdExtentsUnit.</summary>
    Friend Function ActiveThreshold(ByVal extent As RectangleR, ByVal mapUnit As MapLengthUnits) As Threshold
        Dim w As Double = extent.Width(mapUnit, ThresholdExtentsUnit)
        Return mThresholds.FirstOrDefault(Function(t) t.Lower <= w AndAlso w < t.Upper)
    End Function
End Class

''' <summary>An image placed on the map by its world file.</summary>
Public Class ImageLayer
    Friend ReadOnly Image As Bitmap
    Private ReadOnly mExtent As RectangleR

    Public Sub New(ByVal path As String)
        path = path.Replace("\", "/")
        Image = New Bitmap(path)
        Dim ext As String = IO.Path.GetExtension(path)
        Dim world() As Double = IO.File.ReadAllLines(IO.Path.ChangeExtension(path, ext.Substring(1, 1) & ext.Substring(ext.Length - 1) & "w")) _
            .Where(Function(l) l.Trim() <> "").Select(Function(l) Double.Parse(l, Globalization.CultureInfo.InvariantCulture)).ToArray()
        Dim minX As Double = world(4) - world(0) / 2, maxY As Double = world(5) - world(3) / 2
        mExtent = New RectangleR(minX, maxY + world(3) * Image.Height, minX + world(0) * Image.Width, maxY)
    End Sub

    Public ReadOnly Property Extent() As RectangleR
        Get
            Return mExtent.Copy()
        End Get
    End Property
End Class
