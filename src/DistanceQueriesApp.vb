' A form that loads three Austin shapefiles, gives each a style, and lets the user draw a shape on
' the map with the toolbar's tracking modes. When tracking finishes, the shape is kept in
' mDistanceBaseShape and DistanceQuery selects the features of the radio-chosen layer within the
' typed distance and unit. AfterMapDraw then draws that shape in red over the map. DistanceQuery
' depends on the layer order set in Load to map radio buttons to layer indexes. Option Compare
' Text makes every string Select Case below ignore case.
Option Compare Text
'*******************************************************************************
' Applies a distance query to shapefiles using this program
'*******************************************************************************
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports MapSuite
Imports MapSuite.WinformsLite
Imports MapSuite.Geometry

Public Class DistanceQueriesApp
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	Private Sub DistanceQueriesApp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' DistanceQuery casts this index straight to MapLengthUnits, so this picks " miles".
		ComboBoxUnits.SelectedIndex = MapLengthUnits.Miles
		' Map coordinates are decimal degrees, while the query distance uses its own unit from the
		' combo box; MouseMove relies on this to show degree readouts.
		Map1.MapUnit = MapSuite.Geometry.MapLengthUnits.DecimalDegrees

		'Layer Setting
		PrepareLayer(New Layer("..\sampledata\usa\austin\austintracts.shp"))
		PrepareLayer(New Layer("..\sampledata\usa\austin\austinroads.shp"))
		PrepareLayer(New Layer("..\sampledata\usa\austin\austinschools.shp"))


		'Render
		Map1.Refresh()
	End Sub

#Region "2. Distance Query"

	Private Sub PrepareLayer(ByVal Layer As Layer)
		'Make theme and symbol for loaded shape
		Layer.ThresholdExtentsUnit = MapSuite.Geometry.MapLengthUnits.Miles
		' A layer whose ShapeName matches none of these cases is still added, but it gets no
		' threshold or symbol.
		Select Case Layer.ShapeName
			Case "austintracts"
				' All three layers use the same Threshold(400, 0), measured in the Miles unit set
				' above.
				Dim threshold1 As New Threshold(400, 0)
				Dim symbolRenderer1 As New SymbolRenderer(New AreaSymbol(New Pen(Color.Black, 1), New SolidBrush(Color.LightSkyBlue)))
				threshold1.SymbolRenderers.Add(symbolRenderer1)
				Layer.Thresholds.Add(threshold1)
				' The legend control shares the renderer's Symbols collection, so the legend
				' matches what is drawn.
				SymbolDisplayerTract.Symbols = symbolRenderer1.Symbols
			Case "austinroads"
				Dim threshold2 As New Threshold(400, 0)
				Dim symbolRenderer2 As New SymbolRenderer(New LineSymbol(New Pen(Color.DarkMagenta, 3)))
				threshold2.SymbolRenderers.Add(symbolRenderer2)
				Layer.Thresholds.Add(threshold2)
				SymbolDisplayerHighway.Symbols = symbolRenderer2.Symbols
			Case "austinschools"
				Dim threshold3 As New Threshold(400, 0)
				' Alpha 50 out of 255 gives a translucent green fill.
				Dim symbolRenderer3 As New SymbolRenderer(New PointSymbol(PointStyleEnum.Asterisk, New Pen(Color.Black, 1), New SolidBrush(Color.FromArgb(50, Color.DarkGreen)), 9))
				threshold3.SymbolRenderers.Add(symbolRenderer3)
				Layer.Thresholds.Add(threshold3)
				SymbolDisplayerSchool.Symbols = symbolRenderer3.Symbols
		End Select

		' Layers are appended, so the call order in Load fixes their indexes: tracts 0, roads 1,
		' schools 2.
		Map1.Layers.Add(Layer)

	End Sub

	Private Sub DistanceQuery()
		Dim LayerIndex As Integer
		' Old selections are cleared on every layer, so only the current query's layer shows
		' selected features.
		For Each l As Layer In Map1.Layers
			l.Deselects()
		Next l

		' If no radio button is checked, LayerIndex keeps its default of 0, which means tracts.
		If RadioButtonTracts.Checked = True Then
			LayerIndex = 0
		End If
		If RadioButtonHighways.Checked = True Then
			LayerIndex = 1
		End If
		If RadioButtonSchools.Checked = True Then
			LayerIndex = 2
		End If
		' CheckedChanged can fire before any layer is loaded, so the query is skipped while the
		' map has no layers, and while the distance box holds no number.
		If Map1.Layers.Count > 0 AndAlso IsNumeric(txtBoxDistance.Text) Then
			Dim l As Layer = Map1.Layers(LayerIndex)
			' Casting SelectedIndex to MapLengthUnits means the combo items must keep the same
			' order as that enum.
			Dim queryResults As Integer() = l.QueryByDistance(mDistanceBaseShape, CDbl(txtBoxDistance.Text), CType(ComboBoxUnits.SelectedIndex, MapSuite.Geometry.MapLengthUnits))

			' The status panel changes only when results are returned; otherwise it keeps the
			' previous count.
			l.Selects(queryResults)
			If queryResults IsNot Nothing Then
				' GetLength(0) is the number of matched feature ids, for example "12
				' austinschools(s) selected."
				StatusBar1.Panels(3).Text = queryResults.GetLength(0) & " " & l.ShapeName & "(s) selected."
			End If
			Map1.Refresh()
		End If
	End Sub

#End Region

#Region "1. Distance Query Shape Drawing"

	''' <summary>
	''' Set only by FinishedTrackShape and read by DistanceQuery and AfterMapDraw; it stays Nothing
	''' until the user draws a shape, so no TypeOf test matches and nothing is drawn.
	''' </summary>
	Private mDistanceBaseShape As MapSuite.Geometry.BaseShape
	Private Sub Map1_AfterMapDraw(ByVal g As Graphics) Handles Map1.AfterMapDraw
		' This runs after every map draw, so the query shape stays visible over the layers after
		' each refresh, zoom or pan.
		If TypeOf (mDistanceBaseShape) Is PointShape Then
			Map1.DrawShape(mDistanceBaseShape, New PointSymbol(PointStyleEnum.Circle, New Pen(Color.Black, 2), New SolidBrush(Color.Red), 12), g)
		ElseIf TypeOf (mDistanceBaseShape) Is LineShape Then
			Map1.DrawShape(mDistanceBaseShape, New LineSymbol(New Pen(Color.Red, 3)), g)
		ElseIf TypeOf (mDistanceBaseShape) Is BaseAreaShape Then
			Map1.DrawShape(mDistanceBaseShape, New AreaSymbol(New Pen(Color.Red, 3), New SolidBrush(Color.FromArgb(50, 255, 0, 0))), g)
		End If
	End Sub

#End Region

	Private Sub Map1_FinishedTrackShape(ByVal Shape As MapSuite.Geometry.BaseShape) Handles Map1.FinishedTrackShape
		' The shape is stored before the query runs, because DistanceQuery reads the field.
		mDistanceBaseShape = Shape
		DistanceQuery()
	End Sub

	Private Sub Map1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Map1.MouseMove
		' Panels 0–2 show the cursor as degrees-minutes-seconds, world X/Y and pixel X/Y; panel 3
		' is kept for query counts.
		Dim currentPosition As PointR = Map1.ToWorldCoordinate(e.X, e.Y)
		StatusBar1.Panels(0).Text = DecimalDegrees.DecimalDegreesToDMS(currentPosition)
		StatusBar1.Panels(1).Text = "X: " & currentPosition.X & "  Y: " & currentPosition.Y
		StatusBar1.Panels(2).Text = "X: " & e.X & "  Y: " & e.Y
	End Sub

	'ToolBar1 Button Click 
	Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
		' Mode buttons set Pushed and change Map1.Mode; zoom, extent and pan buttons act once and
		' leave the mode as it is.
		Select Case e.Button.Text
			Case "ZIT"
				e.Button.Pushed = True
				Map1.Mode = MapSuite.WinformsLite.ModeType.TrackZoomIn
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
				Map1.Mode = MapSuite.WinformsLite.ModeType.Pan
			Case "P Left"
				Map1.Pan(MapSuite.PanDirection.Left, 20)
			Case "P Right"
				Map1.Pan(MapSuite.PanDirection.Right, 20)
			Case "P Up"
				Map1.Pan(MapSuite.PanDirection.Up, 20)
			Case "P Down"
				Map1.Pan(MapSuite.PanDirection.Down, 20)
			Case "Point"
				e.Button.Pushed = True
				Map1.Mode = MapSuite.WinformsLite.ModeType.TrackPoint
			' MultiPoint uses the same TrackPoint mode as Point, and MultiLine uses TrackLine like
			' Line.
			Case "MultiPoint"
				e.Button.Pushed = True
				Map1.Mode = MapSuite.WinformsLite.ModeType.TrackPoint
			Case "Line"
				e.Button.Pushed = True
				Map1.Mode = MapSuite.WinformsLite.ModeType.TrackLine
			Case "MultiLine"
				e.Button.Pushed = True
				Map1.Mode = MapSuite.WinformsLite.ModeType.TrackLine
			Case "Polygon"
				e.Button.Pushed = True
				Map1.Mode = MapSuite.WinformsLite.ModeType.TrackPolygon
			Case "Rectangle"
				e.Button.Pushed = True
				Map1.Mode = MapSuite.WinformsLite.ModeType.TrackRectangle
			Case "Circle"
				e.Button.Pushed = True
				Map1.Mode = MapSuite.WinformsLite.ModeType.TrackCircle
			Case "Ellipse"
				e.Button.Pushed = True
				Map1.Mode = MapSuite.WinformsLite.ModeType.TrackEllipse
		End Select

		' Only the clicked button stays pushed, so the toolbar shows a single active state.
		For Each t As ToolBarButton In ToolBar1.Buttons
			If t IsNot e.Button Then
				t.Pushed = False
			End If
		Next t
	End Sub

	''' <summary>
	''' One handler serves all three radio buttons; CheckedChanged fires on both the button being
	''' unchecked and the one being checked, so a switch can run the query twice.
	''' </summary>
	Private Sub RadioButtonTracts_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonTracts.CheckedChanged, RadioButtonSchools.CheckedChanged, RadioButtonHighways.CheckedChanged
		DistanceQuery()
	End Sub
End Class
