Imports MapSuite.Geometry
Imports MapSuite.WinformsLite
Imports NetTopologySuite.IO.Esri

''' <summary>The query jobs, each run through its form's own controls and handlers.</summary>
Public Class QueryTests
    Private Shared Function Box(ByVal layer As MapSuite.Layer, ByVal id As Integer) As RectangleR
        Return CType(layer.GetShape(id), Polygon).Envelope.ToRectangleR()
    End Function

    ''' <summary>Hands a shape to the form's FinishedTrackShape handler, as the map does.</summary>
    Private Shared Sub Finish(ByVal form As Form, ByVal shape As BaseShape)
        ' The lookup asks only for non-public instance methods, so the handler must be a
        ' non-Public method on the form's own type taking the shape as its one argument, otherwise
        ' GetMethod returns Nothing and the Invoke call fails.
        form.GetType().GetMethod("Map1_FinishedTrackShape", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(form, New Object() {shape})
    End Sub

    ''' <summary>The world rectangle between two canvas points, as the map reads a drag.</summary>
    Private Shared Function WorldBox(ByVal map As MapLite, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer) As RectangleR
        ' Converts back from the integer pixels that were actually sent, so the box matches what
        ' the map saw after rounding, not the world coordinates the test started from.
        Dim a As PointR = map.ToWorldCoordinate(x1, y1), b As PointR = map.ToWorldCoordinate(x2, y2)
        ' Min and Max put the corners in order whichever way the drag ran; canvas Y grows
        ' downward, so a drag from lower-left to upper-right still gives, say, (-103.3,
        ' 28.2)–(-98.6, 32.4) with MinY below MaxY.
        Return New RectangleR(Math.Min(a.X, b.X), Math.Min(a.Y, b.Y), Math.Max(a.X, b.X), Math.Max(a.Y, b.Y))
    End Function

    ''' <summary>
    ''' Closed containment: an inner box whose edge lies exactly on the outer edge still counts as
    ''' inside.
    ''' </summary>
    Private Shared Function Inside(ByVal inner As RectangleR, ByVal outer As RectangleR) As Boolean
        Return outer.MinX <= inner.MinX AndAlso inner.MaxX <= outer.MaxX AndAlso outer.MinY <= inner.MinY AndAlso inner.MaxY <= outer.MaxY
    End Function

    ''' <summary>
    ''' Closed overlap test on both axes, so boxes that only touch along an edge or at a corner
    ''' count as meeting.
    ''' </summary>
    Private Shared Function Meet(ByVal a As RectangleR, ByVal b As RectangleR) As Boolean
        Return a.MinX <= b.MaxX AndAlso b.MinX <= a.MaxX AndAlso a.MinY <= b.MaxY AndAlso b.MinY <= a.MaxY
    End Function

    ''' <summary>
    ''' Preset 0 is expected to return every one of the 254 counties and preset 3 exactly one row;
    ''' in both cases the map selection must hold as many shapes as the grid has rows.
    ''' </summary>
    <Theory>
    <InlineData(0, 254)>
    <InlineData(3, 1)>
    Sub SQLAppPresetQueryFillsGridAndSelection(ByVal preset As Integer, ByVal expected As Integer)
        Using form As SampleApps.SQLApp = FormHost.Open(Of SampleApps.SQLApp)()
            form.cmbQuery.SelectedIndex = preset
            form.cmdExecute.PerformClick()
            Dim grid As DataTable = CType(form.DataGrid1.DataSource, DataTable)
            Dim layer As MapSuite.Layer = form.Map1.Layers(0)
            Assert.Equal(expected, grid.Rows.Count)
            Assert.Equal(expected, layer.GetSelected().Length)
            ' Reads back the names of the selected shapes and compares them in order with the
            ' grid, so the grid and the selection must list the same counties in the same
            ' sequence.
            Dim names As DataTable = layer.DataQuery(layer.GetSelected(), False)
            Assert.Equal(names.Rows.Cast(Of DataRow).Select(Function(r) r("NAME")), grid.Rows.Cast(Of DataRow).Select(Function(r) r("NAME")))
            If preset = 3 Then Assert.Equal("King", grid.Rows(0)("NAME"))
        End Using
    End Sub

    <Fact>
    Sub SQLAppTypedQueryAndQueryMatchingNothing()
        Using form As SampleApps.SQLApp = FormHost.Open(Of SampleApps.SQLApp)()
            ' The query asks for all columns and sorts on a lowercase column name; the grid is
            ' still expected to show only these three columns, sorted ascending by population.
            form.txtSQL.Text = "SELECT * FROM texascounties WHERE Pop2001 >= 590000 ORDER BY pop2001"
            form.cmdExecute.PerformClick()
            Dim grid As DataTable = CType(form.DataGrid1.DataSource, DataTable)
            Assert.Equal(8, grid.Rows.Count)
            Assert.Equal(New String() {"NAME", "POP2001", "AVG_SALE97"}, grid.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
            Dim pops As List(Of Integer) = grid.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("POP2001"))).ToList()
            ' Compares the list with its own sorted copy, which holds only if the grid kept the
            ' ORDER BY.
            Assert.Equal(pops.OrderBy(Function(p) p), pops)
            Assert.Equal(8, form.Map1.Layers(0).GetSelected().Length)

            ' Lowercase keywords and a name that matches nothing; the earlier selection of 8 must
            ' be cleared rather than left in place.
            form.txtSQL.Text = "Select * from texascounties where name = 'Nowhere'"
            form.cmdExecute.PerformClick()
            Assert.Equal(0, CType(form.DataGrid1.DataSource, DataTable).Rows.Count)
            Assert.Empty(form.Map1.Layers(0).GetSelected())
        End Using
    End Sub

    <Fact>
    Sub SQLAppTypedQueryWithAColumnList()
        Using form As SampleApps.SQLApp = FormHost.Open(Of SampleApps.SQLApp)()
            form.txtSQL.Text = "Select NAME, POP2001 from texascounties where POP2001 > 500000"
            form.cmdExecute.PerformClick()
            Dim grid As DataTable = CType(form.DataGrid1.DataSource, DataTable)
            Assert.Equal(New String() {"NAME", "POP2001"}, grid.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
            ' The layer's own SQL query serves as the oracle, and its ids must equal the selection
            ' in the same order, not just in count.
            Dim expected As Integer() = form.Map1.Layers(0).DataQuery("select * from texascounties where POP2001 > 500000")
            Assert.NotEmpty(expected)
            Assert.Equal(expected.Length, grid.Rows.Count)
            Assert.Equal(expected, form.Map1.Layers(0).GetSelected())
        End Using
    End Sub

    <Fact>
    Sub ComboQuerySelectsCountiesWithinTheRectangleThatMeetTheSql()
        Using form As SampleApps.ComboQuery = FormHost.Open(Of SampleApps.ComboQuery)()
            ' With combo preset 1, the test expects a county to be selected when its bounding box
            ' lies wholly inside the dragged rectangle and its POP2001 is strictly between 100000
            ' and 500000.
            form.cmbQuery.SelectedIndex = 1
            FormHost.ClickButton(form.ToolBar1, "Rectangle")
            Dim layer As MapSuite.Layer = form.Map1.Layers(0)
            Dim a As PointF = form.Map1.ToCanvasCoordinate(-103.3, 28.2), b As PointF = form.Map1.ToCanvasCoordinate(-98.6, 32.4)
            FormHost.Drag(form.Map1, CInt(a.X), CInt(a.Y), CInt(b.X), CInt(b.Y))

            Dim drawn As RectangleR = WorldBox(form.Map1, CInt(a.X), CInt(a.Y), CInt(b.X), CInt(b.Y))
            ' Queries each id's attribute row one at a time; ids run from 1 to 254, so the layer
            ' is taken to hold exactly those record numbers.
            Dim expected As Integer() = Enumerable.Range(1, 254).Where(Function(id) Inside(Box(layer, id), drawn) AndAlso
                CInt(layer.DataQuery(New Integer() {id}, False).Rows(0)("POP2001")) > 100000 AndAlso CInt(layer.DataQuery(New Integer() {id}, False).Rows(0)("POP2001")) < 500000).ToArray()
            ' Guards against a vacuous pass, since an empty expectation would also match an empty
            ' selection.
            Assert.NotEmpty(expected)
            Assert.Equal(expected, layer.GetSelected())
            Assert.Equal(expected.Length & " texascounties(s) selected.", form.StatusBar1.Panels(3).Text)
            Assert.Equal(expected.Length, CType(form.DataGrid1.DataSource, DataTable).Rows.Count)
            ' After the query the map holds exactly one shape of its own.
            Assert.Equal(1, form.Map1.MapShapes.Count)
        End Using
    End Sub

    <Fact>
    Sub SelectedInfoAppNewAddAndRemove()
        Using form As SampleApps.SelectedInfoApp = FormHost.Open(Of SampleApps.SelectedInfoApp)()
            Dim layer As MapSuite.Layer = form.Map1.Layers(0)
            FormHost.ClickButton(form.ToolBar1, "Rectangle")
            Dim boxA As RectangleR = Nothing, boxB As RectangleR = Nothing
            ' Each call drags a rectangle on the map and returns the counties whose bounding boxes
            ' meet it; the oracle works on envelopes, so it agrees with the app only where the app
            ' selects by the same overlap.
            Dim draw As Func(Of Double, Double, Double, Double, Integer()) = Function(x1 As Double, y1 As Double, x2 As Double, y2 As Double) As Integer()
                           Dim a As PointF = form.Map1.ToCanvasCoordinate(x1, y1), b As PointF = form.Map1.ToCanvasCoordinate(x2, y2)
                           FormHost.Drag(form.Map1, CInt(a.X), CInt(a.Y), CInt(b.X), CInt(b.Y))
                           Dim drawn As RectangleR = WorldBox(form.Map1, CInt(a.X), CInt(a.Y), CInt(b.X), CInt(b.Y))
                           Return Enumerable.Range(1, 254).Where(Function(id) Meet(Box(layer, id), drawn)).ToArray()
                       End Function
            Dim first As Integer() = draw(-104, 29, -102, 31)
            Assert.Equal(first, layer.GetSelected())
            ' In Add mode the second rectangle's counties join the existing selection, which is
            ' expected back as one sorted set.
            form.RadioBtnAdd.Checked = True
            Dim second As Integer() = draw(-101, 30, -99, 33)
            Assert.Equal(first.Union(second).OrderBy(Function(i) i), layer.GetSelected())
            form.RadioBtnRemove.Checked = True
            ' In Remove mode, redrawing the first rectangle takes its counties out, leaving only
            ' those found by the second drag alone.
            draw(-104, 29, -102, 31)
            Dim left As Integer() = second.Except(first).OrderBy(Function(i) i).ToArray()
            Assert.Equal(left, layer.GetSelected())
            Assert.Equal(left.Length & " texascounties(s) selected.", form.StatusBar1.Panels(3).Text)
            Assert.Equal(left.Length, CType(form.DataGrid1.DataSource, DataTable).Rows.Count)
        End Using
    End Sub

    ''' <summary>County 50's own polygon against the eight rules: 4 of its 8 neighbours lie beside it, 4 at its corners.</summary>
    <Fact>
    Sub SpatialQueriesAppEachRuleOnCountiesThenRoadsAndCities()
        Using form As SampleApps.SpatialQueriesApp = FormHost.Open(Of SampleApps.SpatialQueriesApp)()
            Dim layer As MapSuite.Layer = form.Map1.Layers(0)
            Finish(form, layer.GetShape(50))
            ' One expected count per rule index. 9 is county 50 plus its 8 neighbours, 253 is 254
            ' less one, and 245 is 254 less nine.
            Dim expected As Integer() = {0, 1, 1, 9, 1, 253, 245, 0}
            For rule As Integer = 0 To 7
                ' Changing the rule re-runs the query against the shape already handed in, so no
                ' new shape is needed per rule.
                form.ComboBoxSpatialRules.SelectedIndex = rule
                Assert.Equal(expected(rule), layer.GetSelected().Length)
                Assert.Equal(expected(rule) & " texascounties(s) selected.", form.StatusBar1.Panels(3).Text)
            Next
            form.ComboBoxSpatialRules.SelectedIndex = 2
            ' Rule 2 must select county 50 and no other.
            Assert.Equal(New Integer() {50}, layer.GetSelected())

            Dim county As RectangleR = Box(layer, 50)
            ' Switching to the cities layer clears the county selection and runs the same stored
            ' shape against layer 2.
            form.RadioButtonCities.PerformClick()
            Assert.Empty(layer.GetSelected())
            Dim cities As MapSuite.Layer = form.Map1.Layers(2)
            Dim within As Integer() = Enumerable.Range(1, 30).Where(Function(id)
                                                                        Dim p As PointShape = CType(cities.GetShape(id), PointShape)
                                                                        ' Strict comparisons: a city lying exactly on the
                                                                        ' county's bounding edge is not expected. Ids 1 to
                                                                        ' 30 are taken as the whole cities layer.
                                                                        Return county.MinX < p.X AndAlso p.X < county.MaxX AndAlso county.MinY < p.Y AndAlso p.Y < county.MaxY
                                                                    End Function).ToArray()
            Assert.Equal(within, cities.GetSelected())

            FormHost.ClickButton(form.ToolBar1, "Rectangle")
            ' A drag one pixel in from each edge covers the whole canvas and becomes the new query
            ' shape; switching to roads then applies it to layer 1.
            FormHost.Drag(form.Map1, 1, 1, form.Map1.Width - 2, form.Map1.Height - 2)
            form.RadioButtonRoads.PerformClick()
            Assert.Equal(1060, form.Map1.Layers(1).GetSelected().Length)
            Assert.Equal("1060 texasroads(s) selected.", form.StatusBar1.Panels(3).Text)
        End Using
    End Sub

    <Fact>
    Sub SpatialQueriesAppRuleChangeBeforeAnyShapeSelectsNothing()
        Using form As SampleApps.SpatialQueriesApp = FormHost.Open(Of SampleApps.SpatialQueriesApp)()
            ' With no shape drawn yet, neither a rule change nor a layer change may select
            ' anything on any layer.
            form.ComboBoxSpatialRules.SelectedIndex = 5
            form.RadioButtonRoads.PerformClick()
            Assert.All(form.Map1.Layers, Sub(l) Assert.Empty(l.GetSelected()))
        End Using
    End Sub

    ''' <summary>A point with 2 miles on each layer; the oracle measures on the shapefiles themselves.</summary>
    <Fact>
    Sub DistanceQueriesAppPointWithinTwoMilesOnEachLayerAndInOtherUnits()
        Using form As SampleApps.DistanceQueriesApp = FormHost.Open(Of SampleApps.DistanceQueriesApp)()
            form.RadioButtonSchools.Checked = True
            FormHost.ClickButton(form.ToolBar1, "Point")
            ' Each layer is queried with a point at this world position, rounded to whole pixels
            ' by the mouse events.
            Dim p As PointF = form.Map1.ToCanvasCoordinate(-97.74, 30.28)
            FormHost.Mouse(form.Map1, "Down", CInt(p.X), CInt(p.Y))
            FormHost.Mouse(form.Map1, "Up", CInt(p.X), CInt(p.Y))
            Dim w As PointR = form.Map1.ToWorldCoordinate(CInt(p.X), CInt(p.Y))
            Dim q As NetTopologySuite.Geometries.Point = New NetTopologySuite.Geometries.Point(w.X, w.Y)
            Dim near As Func(Of String, Double, Integer()) = Function(file As String, miles As Double) As Integer()
                           ' The relative path resolves because FormHost.Open made bin, beside
                           ' sampledata, the current directory.
                           Dim all As NetTopologySuite.Geometries.Geometry() = Shapefile.ReadAllGeometries(IO.Path.Combine("..", "sampledata", "usa", "austin", file & ".shp"))
                           ' Distances come out in degrees, so 2 miles becomes 2 × 1609.344 =
                           ' 3218.688 metres, ÷ 111319.49 ≈ 0.02891 degrees; ids are 1-based,
                           ' hence all(id - 1).
                           Return Enumerable.Range(1, all.Length).Where(Function(id) all(id - 1).Distance(q) <= miles * 1609.344 / 111319.49).ToArray()
                       End Function
            Dim counts As New List(Of Integer)
            ' Each tuple holds the radio button, the index of its layer on the map, and the
            ' shapefile name that also appears in the status text.
            For Each pick As Tuple(Of RadioButton, Integer, String) In {Tuple.Create(form.RadioButtonTracts, 0, "austintracts"), Tuple.Create(form.RadioButtonHighways, 1, "austinroads"), Tuple.Create(form.RadioButtonSchools, 2, "austinschools")}
                ' Checking the radio re-runs the distance query on that layer with the point
                ' already placed.
                pick.Item1.Checked = True
                Dim expected As Integer() = near(pick.Item3, 2)
                Assert.Equal(expected, form.Map1.Layers(pick.Item2).GetSelected())
                Assert.Equal(expected.Length & " " & pick.Item3 & "(s) selected.", form.StatusBar1.Panels(3).Text)
                counts.Add(expected.Length)
            Next
            ' At least one layer must find something within 2 miles, or the equality checks above
            ' would pass trivially.
            Assert.Contains(counts, Function(c) c > 0)
            ' The placed point must be drawn in red at the clicked pixel.
            Assert.Equal(Color.Red.ToArgb(), FormHost.Snapshot(form.Map1).GetPixel(CInt(p.X), CInt(p.Y)).ToArgb())

            form.RadioButtonTracts.Checked = True
            ' Going through tracts first makes the later schools check come from a fresh switch;
            ' under unit index 6, a distance of 2 is expected to mean 2 / 1.609344 ≈ 1.2427 miles.
            form.ComboBoxUnits.SelectedIndex = 6
            form.RadioButtonSchools.Checked = True
            Assert.Equal(near("austinschools", 2 / 1.609344), form.Map1.Layers(2).GetSelected())
            ' Only the active layer keeps a selection; tracts, queried while active, must be empty
            ' now.
            Assert.Empty(form.Map1.Layers(0).GetSelected())
        End Using
    End Sub

    <Fact>
    Sub DistanceQueriesAppLayerChangeBeforeAnyShapeOrShapeWithNoDistanceSelectsNothing()
        Using form As SampleApps.DistanceQueriesApp = FormHost.Open(Of SampleApps.DistanceQueriesApp)()
            form.RadioButtonHighways.Checked = True
            Assert.All(form.Map1.Layers, Sub(l) Assert.Empty(l.GetSelected()))
            ' An empty distance box must make a finished shape select nothing rather than use some
            ' default distance.
            form.txtBoxDistance.Text = ""
            Finish(form, form.Map1.Layers(1).GetShape(1))
            Assert.All(form.Map1.Layers, Sub(l) Assert.Empty(l.GetSelected()))
        End Using
    End Sub

    <Fact>
    Sub ShapesFromLayersAppFixedHighlightsPointReplacesAreaAdds()
        Using form As SampleApps.ShapesFromLayersApp = FormHost.Open(Of SampleApps.ShapesFromLayersApp)()
            Dim counties As MapSuite.Layer = form.Map1.Layers(0)
            ' At startup the map carries three fixed shapes: county 182's area, a line, and city
            ' 163's point; only MinX or X is compared, as a fingerprint.
            Assert.Equal(3, form.Map1.MapShapes.Count)
            Assert.Equal(Box(counties, 182).MinX, CType(CType(form.Map1.MapShapes(0), MapSuite.AreaMapShape).Shape, Polygon).Envelope.ToRectangleR().MinX)
            Assert.IsAssignableFrom(Of BaseLineShape)(CType(form.Map1.MapShapes(1), MapSuite.LineMapShape).Shape)
            Dim city As PointShape = CType(form.Map1.Layers(2).GetShape(163), PointShape)
            Assert.Equal(city.X, CType(CType(form.Map1.MapShapes(2), MapSuite.PointMapShape).Shape, PointShape).X)

            ' A click in the middle of county 20 makes it the area highlight.
            FormHost.ClickButton(form.ToolBar1, "Point")
            Dim c As RectangleR = Box(counties, 20)
            ' Clicks the centre of county 20's bounding box, which is taken to fall inside the
            ' county itself.
            Dim p As PointF = form.Map1.ToCanvasCoordinate((c.MinX + c.MaxX) / 2, (c.MinY + c.MaxY) / 2)
            FormHost.Mouse(form.Map1, "Down", CInt(p.X), CInt(p.Y))
            FormHost.Mouse(form.Map1, "Up", CInt(p.X), CInt(p.Y))
            Assert.Equal(c.MinX, CType(CType(form.Map1.MapShapes(0), MapSuite.AreaMapShape).Shape, Polygon).Envelope.ToRectangleR().MinX)

            FormHost.ClickButton(form.ToolBar1, "Rectangle")
            Dim a As PointF = form.Map1.ToCanvasCoordinate(-103.3, 28.2), b As PointF = form.Map1.ToCanvasCoordinate(-98.6, 32.4)
            FormHost.Drag(form.Map1, CInt(a.X), CInt(a.Y), CInt(b.X), CInt(b.Y))
            Dim drawn As RectangleR = WorldBox(form.Map1, CInt(a.X), CInt(a.Y), CInt(b.X), CInt(b.Y))
            Dim within As Integer = Enumerable.Range(1, 254).Count(Function(id) Inside(Box(counties, id), drawn))
            Assert.True(within > 0)
            ' The rectangle adds one area shape per county whose box lies wholly inside it, on top
            ' of the three fixed shapes.
            Assert.Equal(3 + within, form.Map1.MapShapes.Count)
            FormHost.Drag(form.Map1, CInt(a.X), CInt(a.Y), CInt(a.X) + 5, CInt(a.Y) + 5)
            ' After a second, 5-pixel drag the count is back to 3, so shapes added by an earlier
            ' drag are not kept.
            Assert.Equal(3, form.Map1.MapShapes.Count)
        End Using
    End Sub

    ''' <summary>The grid's county names, checked to run in alphabetical order.</summary>
    Private Shared Function SortedNames(ByVal grid As DataTable) As List(Of String)
        ' Requires all 254 counties and an order that is alphabetical ignoring case, using ordinal
        ' comparison.
        Dim names As List(Of String) = grid.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("NAME"))).ToList()
        Assert.Equal(254, names.Count)
        Assert.Equal(names.OrderBy(Function(n) n, StringComparer.OrdinalIgnoreCase), names)
        Return names
    End Function

    <Fact>
    Sub LayerInfoAppGridSortedByNameRowSelectsAndZooms()
        Using form As SampleApps.LayerInfoApp = FormHost.Open(Of SampleApps.LayerInfoApp)()
            Dim grid As DataTable = CType(form.DataGrid1.DataSource, DataTable)
            Dim names As List(Of String) = SortedNames(grid)
            ' Setting the current cell acts like a user click on King's row, which must select
            ' record 101.
            Dim row As Integer = names.IndexOf("King")
            form.DataGrid1.CurrentCell = New DataGridCell(row, 0)
            Assert.Equal(New Integer() {101}, form.Map1.Layers(0).GetSelected())
            Dim county As RectangleR = Box(form.Map1.Layers(0), 101), shown As RectangleR = form.Map1.CurrentExtent
            ' The zoom is expected to show three times the county's width, centred vertically on
            ' it, to 6 decimal places.
            Assert.Equal(3 * (county.MaxX - county.MinX), shown.MaxX - shown.MinX, 6)
            Assert.Equal((county.MinY + county.MaxY) / 2, (shown.MinY + shown.MaxY) / 2, 6)
        End Using
    End Sub

    <Fact>
    Sub ShapesFromTablePreviousExtentRightAfterStartKeepsTheExtent()
        Using form As SampleApps.ShapesFromTable = FormHost.Open(Of SampleApps.ShapesFromTable)()
            Dim start As RectangleR = form.Map1.CurrentExtent
            ' Previous extent pressed with no earlier extent must leave all four bounds unchanged.
            FormHost.ClickButton(form.ToolBar1, "PE")
            Dim e As RectangleR = form.Map1.CurrentExtent
            Assert.Equal(New Double() {start.MinX, start.MinY, start.MaxX, start.MaxY}, New Double() {e.MinX, e.MinY, e.MaxX, e.MaxY})
        End Using
    End Sub

    <Fact>
    Sub ShapesFromTableGridSortedByNameRowAddsCountyShape()
        Using form As SampleApps.ShapesFromTable = FormHost.Open(Of SampleApps.ShapesFromTable)()
            Dim grid As DataTable = CType(form.DataGrid1.DataSource, DataTable)
            Dim names As List(Of String) = SortedNames(grid)
            form.DataGrid1.CurrentCell = New DataGridCell(names.IndexOf("King"), 0)
            Assert.Equal(1, form.Map1.MapShapes.Count)
            Dim shape As Polygon = CType(CType(form.Map1.MapShapes(0), MapSuite.AreaMapShape).Shape, Polygon)
            Assert.Equal(grid.Rows(names.IndexOf("King"))("RecordNumber"), 101)
            ' The expected left edge works out as -106.6 + 4 × 13.1 / 16 = -103.325, since 100 Mod
            ' 16 = 4.
            Assert.Equal(-106.6 + (100 Mod 16) * 13.1 / 16, shape.Envelope.ToRectangleR().MinX, 6)
            ' Another row's county takes the place of the first.
            form.DataGrid1.CurrentCell = New DataGridCell(names.IndexOf("King") - 1, 0)
            Assert.Equal(1, form.Map1.MapShapes.Count)
            ' Same object, not just equal: the map shape must be the very instance stored in the
            ' grid's Shape column.
            Assert.Same(grid.Rows(names.IndexOf("King") - 1)("Shape"), CType(form.Map1.MapShapes(0), MapSuite.AreaMapShape).Shape)
        End Using
    End Sub
End Class
