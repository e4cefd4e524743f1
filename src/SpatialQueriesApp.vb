' A Windows Forms map loads Texas county, road and city shapefiles as layers and lets the user
' draw a shape to select features from one of them. When a drawn shape is finished it is stored in
' mQueryBaseShape, and SpatialQuery clears every layer's selection, picks a layer from the radio
' buttons and selects its shapes that match the rule chosen in the combo box. Changing the layer
' or the rule reruns the query against the stored shape. After each map draw, the stored shape is
' painted in red over the layers. Option Compare Text makes the Select Case matches on ShapeName
' and button text case-insensitive.
Option Compare Text

Imports MapSuite
Imports MapSuite.Geometry
Imports MapSuite.WinformsLite

Public Class SpatialQueriesApp
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub


#End Region

    ''' <summary>
    ''' Last finished tracked shape, Nothing until the user draws one; SpatialQuery queries with it
    ''' and Map1_AfterMapDraw paints it.
    ''' </summary>
    Private mQueryBaseShape As BaseShape

    Private Sub SpatialQueriesApp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The shapefiles are in decimal degrees, the unit the designer also sets.
        Map1.MapUnit = MapSuite.Geometry.MapLengthUnits.DecimalDegrees
        ' The order of these Add calls fixes layer indexes 0, 1 and 2, which SpatialQuery takes
        ' from the counties, roads and cities radio buttons, so reordering them makes each button
        ' query a different layer.
        PrepareLayer(New Layer("..\sampledata\usa\texas\texascounties.shp"))
        PrepareLayer(New Layer("..\sampledata\usa\texas\texasroads.shp"))
        PrepareLayer(New Layer("..\sampledata\usa\texas\texascities.shp"))
        Map1.Refresh()
        ' If this changes the index, SelectedIndexChanged fires and SpatialQuery runs once before
        ' any shape has been drawn.
        ComboBoxSpatialRules.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Styles a layer by its ShapeName and adds it to the map; a name that matches no case is still
    ''' added, but with no thresholds or renderers.
    ''' </summary>
    Private Sub PrepareLayer(ByVal Layer As Layer)
        Layer.ThresholdExtentsUnit = MapLengthUnits.US_Miles

        Dim countyRenderer As SymbolRenderer, countyThreshold As Threshold
        Dim roadRenderer As SymbolRenderer, roadThreshold As Threshold
        Dim cityRenderer As SymbolRenderer, cityThreshold As Threshold

        Select Case Layer.ShapeName
            Case "texascounties" ' polygon shapefile
                countyThreshold = New Threshold(4000, 0)
                countyRenderer = New SymbolRenderer(New AreaSymbol(New Pen(Color.Black, 1.0F), New SolidBrush(Color.LightSkyBlue)))
                countyThreshold.SymbolRenderers.Add(countyRenderer)
                Layer.Thresholds.Add(countyThreshold)
                ' The legend control gets the renderer's own Symbols, so it shows the same symbol
                ' the layer draws with.
                SymbolDisplayerCounty.Symbols = countyRenderer.Symbols
            Case "texasroads" 'polyline shapefile
                roadThreshold = New Threshold(4000, 0)
                roadRenderer = New SymbolRenderer(New LineSymbol(New Pen(Color.DarkMagenta, 3.0F)))
                roadThreshold.SymbolRenderers.Add(roadRenderer)
                Layer.Thresholds.Add(roadThreshold)
                SymbolDisplayerRoad.Symbols = roadRenderer.Symbols
            Case "texascities" 'point shapefile
                cityThreshold = New Threshold(4000, 0)
                ' FromArgb with alpha 50 out of 255 makes the green fill mostly transparent, so
                ' overlapping city circles and the features beneath them stay visible.
                cityRenderer = New SymbolRenderer(New PointSymbol(PointStyleEnum.Circle, New Pen(Color.Black, 1.0F), New SolidBrush(Color.FromArgb(50, Color.DarkGreen)), 9.0F))
                cityThreshold.SymbolRenderers.Add(cityRenderer)
                Layer.Thresholds.Add(cityThreshold)
                SymbolDisplayerCity.Symbols = cityRenderer.Symbols
        End Select

        Map1.Layers.Add(Layer)
    End Sub

    Private Sub Map1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Map1.MouseMove
        ' The status panels show, in order, the world position in degrees-minutes-seconds, the
        ' same position in decimal degrees and the raw pixel position.
        Dim coordinate As PointR = Map1.ToWorldCoordinate(e.X, e.Y)
        StatusBar1.Panels(0).Text = DecimalDegrees.DecimalDegreesToDMS(coordinate)
        StatusBar1.Panels(1).Text = "X: " & coordinate.X & "  Y: " & coordinate.Y
        StatusBar1.Panels(2).Text = "X: " & e.X & "  Y: " & e.Y
    End Sub

    Private Sub Map1_FinishedTrackShape(ByVal Shape As BaseShape) Handles Map1.FinishedTrackShape
        mQueryBaseShape = Shape
        SpatialQuery()
    End Sub

    Private Sub SpatialQuery()
        'Clear the selected shapes
        Dim layer As Layer
        For Each layer In Map1.Layers
            ' Every layer is cleared, not only the one queried, so switching layers leaves no
            ' selection on the previous layer.
            layer.Deselects()
        Next

        ' Stays 0, the counties layer, if no radio button is checked.
        Dim layerIndex As Int32
        'Find apply the spatial query to the specified Layer
        If RadioButtonCounties.Checked = True Then layerIndex = 0
        If RadioButtonRoads.Checked = True Then layerIndex = 1
        If RadioButtonCities.Checked = True Then layerIndex = 2
        layer = Map1.Layers.Item(layerIndex)

        ' The combo index is cast straight to SpatialQueryContainment, so the combo's items must
        ' be listed in the enum's value order; index 0 means the member whose value is 0.
        Dim selectedShapeIndexes() As Int32 = layer.SpatialQuery(mQueryBaseShape, CType(ComboBoxSpatialRules.SelectedIndex, SpatialQueryContainment))
        layer.Selects(selectedShapeIndexes)
        ' When the query returns Nothing, the panel keeps its earlier text, such as the area shown
        ' while tracking.
        If selectedShapeIndexes IsNot Nothing Then StatusBar1.Panels(3).Text = selectedShapeIndexes.GetLength(0) & " " & layer.ShapeName & "(s) selected."
        Map1.Refresh()
    End Sub

    Private Sub Map1_AfterMapDraw(ByVal g As System.Drawing.Graphics) Handles Map1.AfterMapDraw
        ' TypeOf is False for Nothing, so nothing extra is drawn before the first shape is
        ' tracked.
        If TypeOf mQueryBaseShape Is PointShape Then
            Map1.DrawShape(mQueryBaseShape, New PointSymbol(PointStyleEnum.Square, New Pen(Color.Black, 2), New SolidBrush(Color.Red), 12), g)
        ElseIf TypeOf mQueryBaseShape Is LineShape Then
            Map1.DrawShape(mQueryBaseShape, New LineSymbol(New Pen(Color.Red, 3)), g)
        ElseIf TypeOf mQueryBaseShape Is BaseAreaShape Then
            ' The brush has alpha 0, so an area shape appears as a red outline only and the
            ' selection inside stays visible.
            Map1.DrawShape(mQueryBaseShape, New AreaSymbol(New Pen(Color.Red, 3), New SolidBrush(Color.FromArgb(0, 0, 0, 0))), g)
        End If
    End Sub

    Private Sub Map1_TrackShapesDraw(ByVal X As Integer, ByVal Y As Integer, ByVal G As System.Drawing.Graphics) Handles Map1.TrackShapesDraw
        ' Only the first tracker with a positive measure is reported, polygon first. The METER2
        ' and Feet tests only check for a positive size; the displayed value is always in square
        ' miles or miles.
        If Map1.TrackPolygon.Area(MapSuite.Geometry.MapAreaUnits.US_MILE2) > 0 Then
            StatusBar1.Panels(3).Text = "Area: " & FormatNumber(Map1.TrackPolygon.Area(MapSuite.Geometry.MapAreaUnits.US_MILE2), 2) & " sqrmi"
        ElseIf Map1.TrackRectangle.Area(MapSuite.Geometry.MapAreaUnits.METER2) > 0 And Map1.TrackRectangle.ZoomTool = False Then
            StatusBar1.Panels(3).Text = "Area: " & FormatNumber(Map1.TrackRectangle.Area(MapSuite.Geometry.MapAreaUnits.US_MILE2), 2) & " sqrmi"
        ElseIf Map1.TrackEllipse.Area(MapSuite.Geometry.MapAreaUnits.METER2) > 0 Then
            StatusBar1.Panels(3).Text = "Area: " & FormatNumber(Map1.TrackEllipse.Area(MapSuite.Geometry.MapAreaUnits.US_MILE2), 2) & " sqrmi"
        ElseIf Map1.TrackCircle.Area(MapSuite.Geometry.MapAreaUnits.METER2) > 0 Then
            StatusBar1.Panels(3).Text = "Area: " & FormatNumber(Map1.TrackCircle.Area(MapSuite.Geometry.MapAreaUnits.US_MILE2), 2) & " sqrmi"

        ElseIf Map1.TrackLine.Length(MapSuite.Geometry.MapLengthUnits.Feet) > 0 Then
            StatusBar1.Panels(3).Text = "Total Length: " & FormatNumber(Map1.TrackLine.Length(MapLengthUnits.US_Miles), 2) & " mi" & "   Segment Length: " & FormatNumber(Map1.TrackLine.LastSegmentLength(MapLengthUnits.US_Miles), 2) & " mi"
        End If
    End Sub

    ''' <summary>
    ''' A mode button stays pushed and sets Map1.Mode. The loop below un-pushes every other button,
    ''' so after a one-shot action such as ZI or a pan, no button is pushed while Map1.Mode keeps
    ''' its last value.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim t As ToolBarButton

        Select Case e.Button.Text
            Case "ZIT"
                e.Button.Pushed = True
                Map1.Mode = ModeType.ZoomInTool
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
                Map1.Pan(PanDirection.Left, 20)
            Case "P Right"
                Map1.Pan(PanDirection.Right, 20)
            Case "P Up"
                Map1.Pan(PanDirection.Up, 20)
            Case "P Down"
                Map1.Pan(PanDirection.Down, 20)
            Case "Point"
                e.Button.Pushed = True
                Map1.Mode = ModeType.Point
            ' MultiPoint and MultiLine set the same modes as Point and Line.
            Case "MultiPoint"
                e.Button.Pushed = True
                Map1.Mode = ModeType.Point
            Case "Line"
                e.Button.Pushed = True
                Map1.Mode = ModeType.Line
            Case "MultiLine"
                e.Button.Pushed = True
                Map1.Mode = ModeType.Line
            Case "Polygon"
                e.Button.Pushed = True
                Map1.Mode = ModeType.Polygon
            Case "Rectangle"
                e.Button.Pushed = True
                Map1.Mode = ModeType.Rectangle
            Case "Circle"
                e.Button.Pushed = True
                Map1.Mode = ModeType.Circle
            Case "Ellipse"
                e.Button.Pushed = True
                Map1.Mode = ModeType.Ellipse
        End Select

        For Each t In ToolBar1.Buttons
            ' This reads as (t Is e.Button) = False, since Is and = are comparisons applied left
            ' to right.
            If t Is e.Button = False Then
                t.Pushed = False
            End If
        Next
    End Sub


    ''' <summary>
    ''' All three radio buttons share this handler; each click reruns the query on the stored shape
    ''' against the newly chosen layer.
    ''' </summary>
    Private Sub RadioButtonCities_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonRoads.Click, RadioButtonCities.Click, RadioButtonCounties.Click
        SpatialQuery()
    End Sub


    ''' <summary>
    ''' Rerunning the query applies the new rule to the shape already drawn, so the user does not
    ''' have to draw it again.
    ''' </summary>
    Private Sub ComboBoxSpatialRules_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxSpatialRules.SelectedIndexChanged
        SpatialQuery()
    End Sub
End Class
