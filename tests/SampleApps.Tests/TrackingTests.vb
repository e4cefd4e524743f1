Imports MapSuite.Geometry
Imports MapSuite.WinformsLite

''' <summary>The mouse jobs: zoom box, pan by dragging, drawn shapes and their measures, selection mode.</summary>
Public Class TrackingTests
    ''' <summary>
    ''' Metres per degree divided by metres per mile gives about 69.17 miles per degree. It is
    ''' squared for areas.
    ''' </summary>
    Private Const MilesPerDegree As Double = 111319.49 / 1609.344

    ''' <summary>
    ''' Tests sample world points before the mouse acts, so the expectations use the extent in force
    ''' at that moment and not the one the action leaves.
    ''' </summary>
    Private Shared Function World(ByVal map As MapLite, ByVal x As Integer, ByVal y As Integer) As PointR
        Return map.ToWorldCoordinate(x, y)
    End Function

    <Fact>
    Sub ZoomBoxZoomsToTheBoxAndPanDragMovesTheExtent()
        Using form As SampleApps.SelectedInfoApp = FormHost.Open(Of SampleApps.SelectedInfoApp)()
            Dim m As MapLite = form.Map1
            FormHost.ClickButton(form.ToolBar1, "ZIT")
            Dim a As PointR = World(m, 100, 60), b As PointR = World(m, 300, 200)
            ' Clearing the panel first lets the assertion below prove that dragging the zoom box
            ' writes no measure.
            form.StatusBar1.Panels(3).Text = ""
            FormHost.Mouse(m, "Down", 100, 60)
            FormHost.Mouse(m, "Move", 300, 200)
            Assert.True(m.TrackRectangle.ZoomTool)
            Assert.Equal("", form.StatusBar1.Panels(3).Text)
            FormHost.Mouse(m, "Up", 300, 200)
            Dim e As RectangleR = m.CurrentExtent
            ' Screen y grows downward, so the top pixel row 60 maps to the larger world Y. That is
            ' why MinY comes from b and MaxY from a.
            Assert.Equal(New Double() {a.X, b.Y, b.X, a.Y}, New Double() {e.MinX, e.MinY, e.MaxX, e.MaxY})

            FormHost.ClickButton(form.ToolBar1, "PAN")
            ' These are re-sampled because the zoom has changed the extent, and the pan is
            ' measured in it.
            a = World(m, 200, 150) : b = World(m, 260, 120)
            FormHost.Drag(m, 200, 150, 260, 120)
            Dim moved As RectangleR = m.CurrentExtent
            ' The extent moves against the drag. Dragging 60 px right adds a.X - b.X, a negative
            ' amount, to MinX. The last argument compares to 9 decimal places.
            Assert.Equal(e.MinX + a.X - b.X, moved.MinX, 9)
            Assert.Equal(e.MinY + a.Y - b.Y, moved.MinY, 9)
            ' A click that does not move the map is no step back.
            FormHost.Drag(m, 200, 150, 200, 150)
            ' The test expects "PE" to bring back the extent from just after the zoom. That holds
            ' only if the zero-length drag above left no step of its own.
            FormHost.ClickButton(form.ToolBar1, "PE")
            Assert.Equal(e.MinX, m.CurrentExtent.MinX, 9)
        End Using
    End Sub

    ''' <summary>
    ''' Each tool's shape finishes into SelectedInfoApp's query: the counties that the point lies in, or
    ''' that the line or area meets. The counties are the cells of a 16 by 16 grid.
    ''' </summary>
    <Theory>
    <InlineData("Point")>
    <InlineData("Line")>
    <InlineData("Polygon")>
    <InlineData("Circle")>
    <InlineData("Ellipse")>
    Sub EachDrawnShapeFinishesIntoTheQuery(ByVal tool As String)
        Using form As SampleApps.SelectedInfoApp = FormHost.Open(Of SampleApps.SelectedInfoApp)()
            Dim m As MapLite = form.Map1
            Dim layer As MapSuite.Layer = m.Layers(0)
            FormHost.ClickButton(form.ToolBar1, tool)
            ' Shape ids 1 to 254 are stored in order, so the envelope for id n is cells(n - 1).
            Dim cells As List(Of RectangleR) = Enumerable.Range(1, 254).Select(Function(id) CType(layer.GetShape(id), Polygon).Envelope.ToRectangleR()).ToList()
            Dim meets As Func(Of RectangleR, Boolean)
            ' Three pixel points serve as the vertices for lines and polygons, and as the press
            ' and release points for the other tools.
            Dim a As PointR = World(m, 380, 90), b As PointR = World(m, 470, 170), c As PointR = World(m, 400, 200)
            Select Case tool
                Case "Point"
                    FormHost.Mouse(m, "Down", 380, 90)
                    FormHost.Mouse(m, "Up", 380, 90)
                    ' The bounds are strict, so a point lying exactly on a cell edge is expected
                    ' to select nothing.
                    meets = Function(r) r.MinX < a.X AndAlso a.X < r.MaxX AndAlso r.MinY < a.Y AndAlso a.Y < r.MaxY
                Case "Line", "Polygon"
                    ' Each vertex is placed by a click. Moving to the third point must show a
                    ' running measure before that point is clicked, and the double click (count 2)
                    ' ends the shape.
                    For Each p As Point In {New Point(380, 90), New Point(470, 170)}
                        FormHost.Mouse(m, "Down", p.X, p.Y)
                        FormHost.Mouse(m, "Up", p.X, p.Y)
                    Next
                    FormHost.Mouse(m, "Move", 400, 200)
                    Assert.StartsWith(If(tool = "Line", "Total Length: ", "Area: "), form.StatusBar1.Panels(3).Text)
                    FormHost.Mouse(m, "Down", 400, 200)
                    FormHost.Mouse(m, "Up", 400, 200)
                    FormHost.Mouse(m, "Down", 400, 200, 2)
                    Dim g As NetTopologySuite.Geometries.Geometry
                    Dim f As New NetTopologySuite.Geometries.GeometryFactory()
                    ' Repeating a closes the ring, as NetTopologySuite polygons require. The line
                    ' keeps only a, b and c, which leaves it open.
                    Dim coords As NetTopologySuite.Geometries.Coordinate() = {a, b, c, a}.Select(Function(p) New NetTopologySuite.Geometries.Coordinate(p.X, p.Y)).ToArray()
                    If tool = "Line" Then g = f.CreateLineString(coords.Take(3).ToArray()) Else g = f.CreatePolygon(coords)
                    ' The Envelope constructor takes x1, x2, y1, y2 in that order, not min and max
                    ' corners.
                    meets = Function(r) g.Intersects(f.ToGeometry(New NetTopologySuite.Geometries.Envelope(r.MinX, r.MaxX, r.MinY, r.MaxY)))
                Case Else
                    FormHost.Mouse(m, "Down", 380, 90)
                    FormHost.Mouse(m, "Move", 470, 170)
                    Assert.StartsWith("Area: ", form.StatusBar1.Panels(3).Text)
                    FormHost.Mouse(m, "Up", 470, 170)
                    ' A circle is centred on the press; an ellipse fills the dragged box. Either is a
                    ' unit circle once x and y are divided by its radii.
                    Dim centre As PointR = If(tool = "Circle", a, New PointR((a.X + b.X) / 2, (a.Y + b.Y) / 2))
                    ' The circle's radius is the distance from the press to the release. The
                    ' ellipse's radii are half the box's width and height.
                    Dim rx As Double = If(tool = "Circle", Math.Sqrt((b.X - a.X) ^ 2 + (b.Y - a.Y) ^ 2), Math.Abs(b.X - a.X) / 2)
                    Dim ry As Double = If(tool = "Circle", rx, Math.Abs(b.Y - a.Y) / 2)
                    meets = Function(r)
                                ' Clamping the centre into the cell gives the cell's nearest
                                ' point, and dividing by the radii maps the ellipse onto a unit
                                ' circle. Example: with centre (0,0), rx 2, ry 1 and a cell
                                ' spanning x 1 to 3, y -0.5 to 0.5, the nearest point is (1,0), so
                                ' dx is 0.5 and 0.25 is at most 1, and the cell meets.
                                Dim dx As Double = (Math.Max(r.MinX, Math.Min(centre.X, r.MaxX)) - centre.X) / rx
                                Dim dy As Double = (Math.Max(r.MinY, Math.Min(centre.Y, r.MaxY)) - centre.Y) / ry
                                Return dx * dx + dy * dy <= 1
                            End Function
            End Select
            ' The ids come out ascending, so GetSelected must also report them in ascending order.
            Dim expected As Integer() = Enumerable.Range(1, 254).Where(Function(id) meets(cells(id - 1))).ToArray()
            ' This keeps the test from passing when no cell is expected at all.
            Assert.NotEmpty(expected)
            Assert.Equal(expected, layer.GetSelected())
            Assert.Equal(expected.Length & " texascounties(s) selected.", form.StatusBar1.Panels(3).Text)
        End Using
    End Sub

    ''' <summary>These forms' maps are in degrees, so their measures read true miles.</summary>
    <Theory>
    <InlineData("ShapesFromLayersApp")>
    <InlineData("SpatialQueriesApp")>
    <InlineData("ComboQuery")>
    <InlineData("SelectedInfoApp")>
    <InlineData("MapEvents")>
    Sub MeasuresWhileDrawingAreInSquareMilesAndMiles(ByVal name As String)
        Using form As Form = FormHost.Open(name)
            Dim m As MapLite = FormHost.Find(Of MapLite)(form, "Map1")
            Dim bar As ToolBar = FormHost.Find(Of ToolBar)(form, "ToolBar1")
            Dim panel As StatusBarPanel = FormHost.Find(Of StatusBar)(form, "StatusBar1").Panels(3)
            FormHost.ClickButton(bar, "Rectangle")
            Dim a As PointR = World(m, 100, 60), b As PointR = World(m, 300, 200)
            FormHost.Mouse(m, "Down", 100, 60)
            FormHost.Mouse(m, "Move", 300, 200)
            ' Since a sits above b, a.Y - b.Y is the positive height. For example, a 1 by 0.5
            ' degree box gives 0.5 × 69.17², about 2392 square miles.
            Dim area As Double = (b.X - a.X) * (a.Y - b.Y) * MilesPerDegree ^ 2
            Assert.Equal("Area: " & FormatNumber(area, 2) & " sqrmi", panel.Text)
            FormHost.Mouse(m, "Up", 300, 200)
            ' Releasing the mouse is expected to clear the tracked box, leaving an area of zero.
            Assert.Equal(0, m.TrackRectangle.Area())
            ' MapEvents has no line tool.
            If name = "MapEvents" Then Return

            FormHost.ClickButton(bar, "Line")
            Dim c As PointR = World(m, 300, 100)
            For Each p As Point In {New Point(100, 60), New Point(300, 200)}
                FormHost.Mouse(m, "Down", p.X, p.Y)
                FormHost.Mouse(m, "Up", p.X, p.Y)
            Next
            FormHost.Mouse(m, "Move", 300, 100)
            ' c shares b's pixel column, so the last segment is vertical, and its length is just
            ' the rise c.Y - b.Y. The total adds this to the straight a-to-b distance.
            Dim first As Double = Math.Sqrt((b.X - a.X) ^ 2 + (b.Y - a.Y) ^ 2) * MilesPerDegree, last As Double = (c.Y - b.Y) * MilesPerDegree
            ' Three spaces separate the total from the segment measure in the panel text.
            Assert.Equal("Total Length: " & FormatNumber(first + last, 2) & " mi   Segment Length: " & FormatNumber(last, 2) & " mi", panel.Text)
        End Using
    End Sub

    <Fact>
    Sub SelectToggleHighlightsAllMapShapesAndTheMouseDrawsNothing()
        Using form As SampleApps.ShapesFromLayersApp = FormHost.Open(Of SampleApps.ShapesFromLayersApp)()
            Dim m As MapLite = form.Map1
            Dim city As PointShape = CType(m.Layers(2).GetShape(163), PointShape)
            ' Each call takes a fresh snapshot and reads the pixel 11 px right of city 163's
            ' canvas point, where its highlight ring would show.
            Dim ring As Func(Of Color) = Function() As Color
                           Dim p As PointF = m.ToCanvasCoordinate(city.X, city.Y)
                           Return FormHost.Snapshot(m).GetPixel(CInt(p.X) + 11, CInt(p.Y))
                       End Function
            Dim plain As Color = ring()
            FormHost.ClickButton(form.ToolBar1, "Select")
            Assert.Equal(ModeType.Selection, m.Mode)
            Assert.True(form.ToolBarButtonSelect.Pushed)
            ' The first click enters Selection mode and pushes the button, yet the pixel stays
            ' unchanged.
            Assert.Equal(plain, ring())
            FormHost.ClickButton(form.ToolBar1, "Select")
            Assert.False(form.ToolBarButtonSelect.Pushed)
            Dim lit As Color = ring()
            ' Only after the second click, which releases the button, does the ring appear: strong
            ' blue and green with red under 200.
            Assert.True(lit.B > 200 AndAlso lit.G > 200 AndAlso lit.R < 200, lit.ToString())
            ' A drag in this state must leave MapShapes at exactly three entries.
            FormHost.Drag(m, 100, 60, 300, 200)
            Assert.Equal(3, m.MapShapes.Count)
            FormHost.ClickButton(form.ToolBar1, "Select")
            ' A third click is expected to remove the highlight again.
            Assert.Equal(plain, ring())
        End Using
    End Sub
End Class
