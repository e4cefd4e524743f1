' Loads a Texas counties shapefile into a map, lets the user draw a point, line or area on it, and
' selects the counties that the drawn shape hits and that also match the SQL text in txtSQL. When
' a drawing finishes, the shape becomes the only map shape and goes to SpatialQuery. SpatialQuery
' selects the matching records, writes the count to the fourth status panel and fills the grid.
' Mouse moves and live tracking write coordinates, area or length to the status bar, and toolbar
' buttons switch the drawing mode or move the extent. Option Compare Text makes the string
' matching in the toolbar Select Case ignore case.
Option Compare Text

Public Class ComboQuery

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub ComboQuery_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' If this changes the index, it raises cmbQuery_SelectedIndexChanged, which fills txtSQL
        ' with the unfiltered query, so a shape drawn before any preset is chosen still has SQL to
        ' run.
        cmbQuery.SelectedIndex = 0
        'Map Unit
        Map1.MapUnit = MapSuite.Geometry.MapLengthUnits.DecimalDegrees
        'Layers
        Dim County As New MapSuite.Layer("..\sampledata\usa\texas\texascounties.shp")
        ' ThresholdExtentsUnit below is Mile, so these bounds are read in miles.
        Dim threshold As New MapSuite.Threshold(100000, 0)
        threshold.SymbolRenderers.Add(New MapSuite.SymbolRenderer(New MapSuite.AreaSymbol(New Pen(Color.Black, 1), New SolidBrush(Color.LightYellow))))
        County.ThresholdExtentsUnit = MapSuite.Geometry.MapLengthUnits.Mile
        County.Thresholds.Add(threshold)
        Map1.Layers.Add(County)
        'TrackShape
        Dim ts As New MapSuite.AreaSymbol(New Pen(Color.Red, 2), New SolidBrush(Color.FromArgb(0, 0, 0, 0)))
        Map1.TrackPolygon.AreaSymbol = ts
        Map1.TrackRectangle.AreaSymbol = ts
        Map1.TrackCircle.AreaSymbol = ts
        Map1.TrackEllipse.AreaSymbol = ts
        Map1.TrackLine.LineSymbol = New MapSuite.LineSymbol(New Pen(Color.Red, 2))
        'Selected Area
        Map1.Layers(0).SelectSymbols.Add(New MapSuite.AreaSymbol(New Pen(Color.Black), New SolidBrush(Color.LightPink)))
        Map1.Refresh()

    End Sub

    Private Sub cmbQuery_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbQuery.SelectedIndexChanged

        ' Each preset adds an attribute filter that SpatialQuery applies on top of the spatial
        ' test; a user may also type their own SQL.
        Select Case cmbQuery.SelectedIndex
            Case 0
                txtSQL.Text = "Select * from texascounties"
            Case 1
                txtSQL.Text = "Select * from texascounties where pop2001 > 100000 and pop2001 < 500000"
            Case 2
                txtSQL.Text = "Select * from texascounties where AVG_SALE97 > 1000"
            Case 3
                txtSQL.Text = "Select * from texascounties where name ='King'"
        End Select

    End Sub

    Private Sub Map1_FinishedTrackShape(ByVal Shape As MapSuite.Geometry.BaseShape) Handles Map1.FinishedTrackShape

        ' Clearing first keeps only the latest drawn shape on screen.
        Map1.MapShapes.Clear()

        If TypeOf Shape Is MapSuite.Geometry.BaseAreaShape Then
            Map1.MapShapes.Add(New MapSuite.AreaMapShape(CType(Shape, MapSuite.Geometry.BaseAreaShape), Map1.TrackRectangle.AreaSymbol))
        ElseIf TypeOf Shape Is MapSuite.Geometry.BaseLineShape Then
            Map1.MapShapes.Add(New MapSuite.LineMapShape(CType(Shape, MapSuite.Geometry.BaseLineShape), Map1.TrackLine.LineSymbol))
        ElseIf TypeOf Shape Is MapSuite.Geometry.PointShape Then
            ' The test is for PointShape, but the cast is to BasePointShape, and the marker is a
            ' red ellipse of size 10.
            Map1.MapShapes.Add(New MapSuite.PointMapShape(CType(Shape, MapSuite.Geometry.BasePointShape), New MapSuite.PointSymbol(MapSuite.PointStyleEnum.Ellipse, New Pen(Color.Black), New SolidBrush(Color.Red), 10)))
        End If
        SpatialQuery(Shape)

    End Sub

    Private Sub SpatialQuery(ByVal Shape As MapSuite.Geometry.BaseShape)

        'Spatial Query and SQL

        Dim tOverlay As MapSuite.SpatialQueryContainment

        ' The rule follows the shape type: a point uses Intersect, a line uses Crossing, and an
        ' area uses Within. A shape of any other type leaves tOverlay at its default enum value.
        If TypeOf Shape Is MapSuite.Geometry.PointShape Then
            tOverlay = MapSuite.SpatialQueryContainment.Intersect
        ElseIf TypeOf Shape Is MapSuite.Geometry.LineShape Then
            tOverlay = MapSuite.SpatialQueryContainment.Crossing
        ElseIf TypeOf Shape Is MapSuite.Geometry.BaseAreaShape Then
            tOverlay = MapSuite.SpatialQueryContainment.Within
        End If

        ' The result holds only the record indices that pass both the shape test and the SQL in
        ' txtSQL.
        Dim RecordIndex() As Integer = Map1.Layers(0).SpatialQuery(Shape, tOverlay, txtSQL.Text)

        Map1.Layers(0).Selects(RecordIndex)
        ' With 5 records selected, the panel reads "5 " followed by the layer's ShapeName and "(s)
        ' selected."
        StatusBar1.Panels.Item(3).Text = Map1.Layers(0).GetSelected.Length & " " & Map1.Layers(0).ShapeName & "(s) selected."
        Map1.Refresh()
        ' The grid shows the attribute rows of the current selection.
        DataGrid1.DataSource = Map1.Layers(0).DataQuery(Map1.Layers(0).GetSelected, False)

    End Sub

    Private Sub Map1_TrackShapesDraw(ByVal X As Integer, ByVal Y As Integer, ByVal G As System.Drawing.Graphics) Handles Map1.TrackShapesDraw

        ' The first tool with a positive measure wins, in the order polygon, rectangle, ellipse,
        ' circle, line. A rectangle is skipped while it is a zoom box. The test uses acres, but
        ' the display uses square miles rounded to 2 decimals.
        If Map1.TrackPolygon.Area(MapSuite.Geometry.MapAreaUnits.SquareMile) > 0 Then
            StatusBar1.Panels.Item(3).Text = "Area: " & FormatNumber(Map1.TrackPolygon.Area(MapSuite.Geometry.MapAreaUnits.SquareMile), 2, , , ) & " sqrmi"
        ElseIf Map1.TrackRectangle.Area(MapSuite.Geometry.MapAreaUnits.AcresUS) > 0 And Map1.TrackRectangle.ZoomTool = False Then
            StatusBar1.Panels.Item(3).Text = "Area: " & FormatNumber(Map1.TrackRectangle.Area(MapSuite.Geometry.MapAreaUnits.SquareMile), 2, , , ) & " sqrmi"
        ElseIf Map1.TrackEllipse.Area(MapSuite.Geometry.MapAreaUnits.AcresUS) > 0 Then
            StatusBar1.Panels.Item(3).Text = "Area: " & FormatNumber(Map1.TrackEllipse.Area(MapSuite.Geometry.MapAreaUnits.SquareMile), 2, , , ) & " sqrmi"
        ElseIf Map1.TrackCircle.Area(MapSuite.Geometry.MapAreaUnits.AcresUS) > 0 Then
            StatusBar1.Panels.Item(3).Text = "Area: " & FormatNumber(Map1.TrackCircle.Area(MapSuite.Geometry.MapAreaUnits.SquareMile), 2, , , ) & " sqrmi"
        ElseIf Map1.TrackLine.Length(MapSuite.Geometry.MapLengthUnits.UsSurveyFeet) > 0 Then
            ' This shows the running total and the last segment, for example "Total Length: 12.50
            ' mi   Segment Length: 3.20 mi".
            StatusBar1.Panels.Item(3).Text = "Total Length: " & FormatNumber(Map1.TrackLine.Length(MapSuite.Geometry.MapLengthUnits.Mile), 2, , , ) & " mi" & "   Segment Length: " & FormatNumber(Map1.TrackLine.LastSegmentLength(MapSuite.Geometry.MapLengthUnits.Mile), 2, , , ) & " mi"
        End If

    End Sub

    Private Sub Map1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Map1.MouseMove

        'Status Bar
        Dim tPoint As MapSuite.Geometry.PointR = Map1.ToWorldCoordinate(e.X, e.Y)
        ' Panel 0 gets degrees-minutes-seconds, panel 1 gets world coordinates, and panel 2 gets
        ' screen pixels. This leaves panel 3 for the selection and measure messages.
        StatusBar1.Panels(0).Text = MapSuite.Geometry.DecimalDegrees.DecimalDegreesToDMS(tPoint)
        StatusBar1.Panels(1).Text = "X: " & tPoint.X & "  Y: " & tPoint.Y
        StatusBar1.Panels(2).Text = "X: " & e.X & "  Y: " & e.Y

    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        ' Mode buttons set Pushed and change Map1.Mode. Zoom, pan and extent buttons act once and
        ' leave the mode unchanged.
        Select Case e.Button.Text
            Case "ZIT" 'Zoom In Track
                e.Button.Pushed = True
                Map1.Mode = MapSuite.WinformsLite.ModeType.ZoomIn
            Case "ZI" 'Zoom In 
                Map1.ZoomIn(40)
            Case "ZO" 'Zoom Out
                Map1.ZoomOut(40)
            Case "FE" 'Full Extent
                Map1.CurrentExtent = Map1.FullExtent
            Case "TE" 'Toggle Extent
                Map1.ToggleMapExtents()
            Case "PE" 'Previous Extent
                Map1.GetPreviousExtent()
            Case "PAN" 'Pan
                e.Button.Pushed = True
                Map1.Mode = MapSuite.WinformsLite.ModeType.Pan
            Case "P Left" 'Pan Left
                Map1.Pan(MapSuite.PanDirection.PanLeft, 20)
            Case "P Right" 'Pan Right
                Map1.Pan(MapSuite.PanDirection.PanRight, 20)
            Case "P Up" 'Pan Up
                Map1.Pan(MapSuite.PanDirection.PanUp, 20)
            Case "P Down" 'Pan Down
                Map1.Pan(MapSuite.PanDirection.PanDown, 20)
            Case "Point" 'Point
                e.Button.Pushed = True
                Map1.Mode = MapSuite.WinformsLite.ModeType.Point
            ' MultiPoint and MultiLine set the same modes as Point and Line.
            Case "MultiPoint" 'MultiPoint
                e.Button.Pushed = True
                Map1.Mode = MapSuite.WinformsLite.ModeType.Point
            Case "Line" 'Line
                e.Button.Pushed = True
                Map1.Mode = MapSuite.WinformsLite.ModeType.Line
            Case "MultiLine" 'MultiLine
                e.Button.Pushed = True
                Map1.Mode = MapSuite.WinformsLite.ModeType.Line
            Case "Polygon" 'Polygon
                e.Button.Pushed = True
                Map1.Mode = MapSuite.WinformsLite.ModeType.Polygon
            Case "Rectangle" 'Rectangle
                e.Button.Pushed = True
                Map1.Mode = MapSuite.WinformsLite.ModeType.TrackRectangle
            Case "Circle" 'Circle
                e.Button.Pushed = True
                Map1.Mode = MapSuite.WinformsLite.ModeType.TrackCircle
            Case "Ellipse" 'Ellipse
                e.Button.Pushed = True
                Map1.Mode = MapSuite.WinformsLite.ModeType.TrackEllipse
        End Select

        'Pushed
        For Each aitem As ToolBarButton In ToolBar1.Buttons
            ' Every button except the one just clicked is released, so at most one button shows as
            ' pushed.
            If aitem IsNot e.Button Then
                aitem.Pushed = False
            End If
        Next

    End Sub

End Class
