' Shows Texas counties in one map layer and selects the counties that a shape drawn by the user
' touches. When drawing ends, the map raises FinishedTrackShape, which passes the shape to
' SpatialQuery. SpatialQuery picks a match rule from the shape's type, applies the hits to the
' layer's selection and refreshes the status bar, the map and the data grid. Toolbar buttons set
' the map mode or extent, while mouse moves and tracking redraws fill the status bar panels. All
' selection code assumes the counties layer stays at index 0, and Option Compare Text makes the
' toolbar's text matching case-insensitive.
Option Compare Text

Imports MapSuite
Imports MapSuite.Geometry
Imports MapSuite.WinformsLite

Public Class SelectedInfoApp

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	Sub SelectedInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Map1.MapUnit = MapLengthUnits.DecimalDegrees
		Dim layer As New Layer("..\sampledata\usa\texas\texascounties.shp")
		Dim th As New Threshold(100000, 0)
		th.SymbolRenderers.Add(New SymbolRenderer(New AreaSymbol(New Pen(Color.Black, 1), New SolidBrush(Color.LightYellow))))
		layer.ThresholdExtentsUnit = MapLengthUnits.Mile
		layer.Thresholds.Add(th)
		Map1.Layers.Add(layer)

		'set symbol property for Tracking Shapes and Selected shapes
		Dim selectedShapesStyle As New AreaSymbol(New Pen(Color.Red, 2), New SolidBrush(Color.FromArgb(0, 0, 0, 0)))
		Map1.TrackPolygon.AreaSymbol = selectedShapesStyle
		Map1.TrackRectangle.AreaSymbol = selectedShapesStyle
		Map1.TrackCircle.AreaSymbol = selectedShapesStyle
		Map1.TrackEllipse.AreaSymbol = selectedShapesStyle
		Map1.TrackLine.LineSymbol = New LineSymbol(New Pen(Color.Red, 2))
		' Selected counties in layer 0 are drawn with this pink fill instead of the layer's normal
		' yellow.
		Map1.Layers(0).SelectSymbols.Add(New AreaSymbol(New Pen(Color.Black), New SolidBrush(Color.LightPink)))


		Map1.Refresh()
	End Sub

	Private Sub Map1_FinishedTrackShape(ByVal Shape As MapSuite.Geometry.BaseShape) Handles Map1.FinishedTrackShape
		SpatialQuery(Shape)
	End Sub

	Private Sub SpatialQuery(ByVal Shape As MapSuite.Geometry.BaseShape)
		Dim containmentType As SpatialQueryContainment
		' A point hit needs a county that contains it, a line needs to cross or touch one, and any
		' area shape counts a county it only partly overlaps; any other shape type leaves
		' containmentType at the enum's default value.
		If TypeOf Shape Is MapSuite.Geometry.PointShape Then
			containmentType = SpatialQueryContainment.Contains
		ElseIf TypeOf Shape Is MapSuite.Geometry.LineShape Then
			containmentType = SpatialQueryContainment.CrossesOrTouches
		ElseIf TypeOf Shape Is MapSuite.Geometry.BaseAreaShape Then
			containmentType = SpatialQueryContainment.Intersects
		End If
		Dim ids() As Int32 = Map1.Layers(0).SpatialQuery(Shape, containmentType)
		' New replaces the current selection with the hits, Add merges them into it, and the
		' remaining option removes them.
		If RadioBtnNew.Checked Then
			Map1.Layers(0).Selects(ids)
		ElseIf RadioBtnAdd.Checked Then
			Map1.Layers(0).AddSelects(ids)
		Else
			Map1.Layers(0).Deselects(ids)
		End If
		' The count covers the whole selection after this change, not only the ids found by this
		' query.
		StatusBar1.Panels(3).Text = Map1.Layers(0).GetSelected.GetLength(0) & " " & Map1.Layers(0).ShapeName & "(s) selected."
		Map1.Refresh()
		' The grid shows attribute rows for every selected county, so it stays in step with the
		' status count.
		DataGrid1.DataSource = Map1.Layers(0).DataQuery(Map1.Layers(0).GetSelected(), False)
	End Sub

	Private Sub Map1_TrackShapesDraw(ByVal X As Integer, ByVal Y As Integer, ByVal G As System.Drawing.Graphics) Handles Map1.TrackShapesDraw
		'Display tracking area or length information in StatusBar
		If Map1.TrackPolygon.Area > 0 Then
			StatusBar1.Panels(3).Text = "Area: " & FormatNumber(Map1.TrackPolygon.Area, 2, True, False, True) & " sqrmi"
		ElseIf Map1.TrackRectangle.Area > 0 And Map1.TrackRectangle.ZoomTool = False Then
			StatusBar1.Panels(3).Text = "Area: " & FormatNumber(Map1.TrackRectangle.Area, 2, True, False, True) & " sqrmi"
		ElseIf Map1.TrackEllipse.Area > 0 Then
			StatusBar1.Panels(3).Text = "Area: " & FormatNumber(Map1.TrackEllipse.Area, 2, True, False, True) & " sqrmi"
		ElseIf Map1.TrackCircle.Area > 0 Then
			StatusBar1.Panels(3).Text = "Area: " & FormatNumber(Map1.TrackCircle.Area, 2, True, False, True) & " sqrmi"
		ElseIf Map1.TrackLine.Length > 0 Then
			' Both the running total and the last segment are measured in miles.
			StatusBar1.Panels(3).Text = "Total Length: " & FormatNumber(Map1.TrackLine.Length(MapLengthUnits.Mile), 2, True, False, True) & " mi   Segment Length: " & FormatNumber(Map1.TrackLine.LastSegmentLength(MapLengthUnits.Mile), 2, True, False, True) & " mi"
		End If
	End Sub

	Private Sub Map1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Map1.MouseMove
		' The pixel position becomes a world point, shown as degrees-minutes-seconds in panel 0,
		' raw decimal degrees in panel 1 and screen pixels in panel 2.
		Dim WorldPoint As PointR = Map1.ToWorldCoordinate(e.X, e.Y)
		StatusBar1.Panels(0).Text = DecimalDegrees.DecimalDegreesToDMS(WorldPoint)
		StatusBar1.Panels(1).Text = "X: " & WorldPoint.X & "  Y: " & WorldPoint.Y
		StatusBar1.Panels(2).Text = "X: " & e.X & "  Y: " & e.Y
	End Sub

	Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
		Select Case e.Button.Text
			Case "ZIT"
				' Mode buttons stay pushed, while one-shot actions such as zooming by 40 or
				' panning by 20 don't.
				e.Button.Pushed = True
				Map1.Mode = ModeType.TrackZoomIn
			Case "ZI"
				Map1.ZoomIn(40)
			Case "ZO"
				Map1.ZoomOut(40)
			Case "FE"
				Map1.CurrentExtent = Map1.FullExtent
			Case "TE"
				Map1.ToggleMapExtents()
			Case "PE"
				Map1.GetPreviousExtent()
			Case "PAN"
				e.Button.Pushed = True
				Map1.Mode = ModeType.Pan
			Case "P Left"
				Map1.Pan(PanDirection.PanLeft, 20)
			Case "P Right"
				Map1.Pan(PanDirection.PanRight, 20)
			Case "P Up"
				Map1.Pan(PanDirection.PanUp, 20)
			Case "P Down"
				Map1.Pan(PanDirection.PanDown, 20)
			Case "Point"
				e.Button.Pushed = True
				Map1.Mode = ModeType.TrackPoint
			' MultiPoint and MultiLine set the same modes as Point and Line.
			Case "MultiPoint"
				e.Button.Pushed = True
				Map1.Mode = ModeType.TrackPoint
			Case "Line"
				e.Button.Pushed = True
				Map1.Mode = ModeType.TrackLine
			Case "MultiLine"
				e.Button.Pushed = True
				Map1.Mode = ModeType.TrackLine
			Case "Polygon"
				e.Button.Pushed = True
				Map1.Mode = ModeType.TrackPolygon
			Case "Rectangle"
				e.Button.Pushed = True
				Map1.Mode = ModeType.TrackRectangle
			Case "Circle"
				e.Button.Pushed = True
				Map1.Mode = ModeType.TrackCircle
			Case "Ellipse"
				e.Button.Pushed = True
				Map1.Mode = ModeType.TrackEllipse
		End Select

		Dim button As ToolBarButton
		' Every button except the clicked one is released, so clicking a one-shot button also
		' clears the pushed look of the active mode button while Map1.Mode stays unchanged.
		For Each button In ToolBar1.Buttons
			If e.Button Is button = False Then
				button.Pushed = False
			End If
		Next
	End Sub

End Class
