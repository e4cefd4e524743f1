' Sets up a map form that loads three styled shapefile layers, shows cursor coordinates, switches
' map tools from a toolbar and paints the last tracked area shapes over the map. A finished
' tracked shape is stored in one of the three fields, and the refresh that follows makes the draw
' handlers paint it. The polygon is painted after the states layer, the rectangle after the roads
' layer, and the ellipse after all labels. While a shape is being tracked, its area goes to the
' fourth status panel. Option Compare Text makes the Select Case matches on layer names and button
' texts case-insensitive.
Option Compare Text
Imports MapSuite
Imports MapSuite.Geometry
Imports MapSuite.WinformsLite
Public Class MapEvents
    ''' <summary>
    ''' Each field stays Nothing until a shape of its type is tracked, and each new tracked shape of
    ''' that type replaces the last one.
    ''' </summary>
    Private mPolygon As Polygon
    Private mStraightRectangle As StraightRectangle
    Private mEllipse As Ellipse


    Private Sub MapEvents_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The shapefiles are in decimal degrees, the unit the designer also sets.
        Map1.MapUnit = MapLengthUnits.DecimalDegrees

        PrepareLayer(New Layer("..\sampledata\mexico\states.shp"))
        PrepareLayer(New Layer("..\sampledata\mexico\roads.shp"))
        PrepareLayer(New Layer("..\sampledata\mexico\cities.shp"))

        Map1.Refresh()
    End Sub

    ''' <summary>
    ''' Picks a style by the layer's ShapeName. A layer with any other name gets no threshold but is
    ''' still added to the map.
    ''' </summary>
    Private Sub PrepareLayer(ByVal Layer As Layer)
        ' The unit is set before the thresholds are added, so each Threshold below is read in
        ' miles.
        Layer.ThresholdExtentsUnit = MapLengthUnits.Miles
        Dim lTh As Threshold, lS As SymbolRenderer
        Select Case Layer.ShapeName
            Case "states"
                lTh = New Threshold(10000, 0)
                lS = New SymbolRenderer(New AreaSymbol(New Pen(Color.Black), New SolidBrush(Color.LightPink)))
                lTh.SymbolRenderers.Add(lS)
                Layer.Thresholds.Add(lTh)
            Case "roads"
                lTh = New Threshold(10000, 0)
                lS = New SymbolRenderer(New LineSymbol(New Pen(Color.Red, 5)))
                lTh.SymbolRenderers.Add(lS)
                Layer.Thresholds.Add(lTh)
            Case "cities"

                lTh = New Threshold(10000, 0)
                lS = New SymbolRenderer(New PointSymbol(PointStyleEnum.Circle, New Pen(Color.Black), New SolidBrush(Color.LightGreen), 10))
                lTh.SymbolRenderers.Add(lS)
                lTh.LabelRenderers.Add(New LabelRenderer("Name", New TextSymbol(New Font("Arial", 8, FontStyle.Bold), New SolidBrush(Color.Black), 0, -20)))
                Layer.Thresholds.Add(lTh)
        End Select

        Map1.Layers.Add(Layer)
    End Sub

    Private Sub Map1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Map1.MouseMove
        Dim lP As PointR
        lP = Map1.ToWorldCoordinate(e.X, e.Y)

        ' Panel 0 shows the world point in degrees-minutes-seconds, panel 1 shows it in decimal
        ' degrees, and panel 2 shows the raw pixel position.
        StatusBar1.Panels(0).Text = DecimalDegrees.DecimalDegreesToDMS(lP)
        StatusBar1.Panels(1).Text = "X: " & lP.X & "  Y: " & lP.Y
        StatusBar1.Panels(2).Text = "X: " & e.X & "  Y: " & e.Y
    End Sub

    ''' <summary>
    ''' Mode buttons stay pushed and set Map1.Mode. The other buttons zoom, pan or change the extent
    ''' in one step and leave the mode as it is.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim tb As ToolBarButton
        Select Case e.Button.Text
            Case "ZIT" ' zoom-in-track
                e.Button.Pushed = True
                Map1.Mode = ModeType.ZoomInTrack
            Case "ZI" ' zoom-in
                Map1.ZoomIn(40)
            Case "ZO"
                Map1.ZoomOut(40)
            Case "FE"
                Map1.CurrentExtent = Map1.FullExtent
            Case "TE"
                Map1.ToggleMapExtents()
            Case "PE" ' Previous Extent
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

        ' Releases every button except the clicked one, so at most one mode button looks pushed.
        ' Clicking a one-step button releases the mode buttons even though Map1.Mode does not
        ' change.
        For Each tb In ToolBar1.Buttons
            ' The Is and = operators are evaluated left to right, so this reads (tb Is e.Button) =
            ' False.
            If tb Is e.Button = False Then
                tb.Pushed = False
            End If
        Next
    End Sub

    Private Sub Map1_AfterLayerDraw(ByVal G As Graphics, ByVal Layer As Layer) Handles Map1.AfterLayerDraw
        ' The pen has zero alpha, so only the white fill shows. The pen and brush are new on each
        ' call and are disposed once drawing is done.
        Dim symbol As AreaSymbol = New AreaSymbol(New Pen(Color.FromArgb(0, 0, 0, 0)), New SolidBrush(Color.White))

        If (Layer.ShapeName = "states") Then
            Map1.DrawShape(mPolygon, symbol, G)
        ElseIf (Layer.ShapeName = "roads") Then
            Map1.DrawShape(mStraightRectangle, symbol, G)
        End If
        symbol.Pen.Dispose()
        symbol.Brush.Dispose()

    End Sub

    ''' <summary>
    ''' This runs after all labels are drawn, so the ellipse also covers labels, unlike the shapes
    ''' drawn per layer.
    ''' </summary>
    Private Sub Map1_AfterLabelsOfLayersDraw(ByVal G As Graphics) Handles Map1.AfterLabelsOfLayersDraw
        Dim symbol As AreaSymbol = New AreaSymbol(New Pen(Color.FromArgb(0, 0, 0, 0)), New SolidBrush(Color.White))

        Map1.DrawShape(mEllipse, symbol, G)
        symbol.Pen.Dispose()
        symbol.Brush.Dispose()
    End Sub

    Private Sub Map1_FinishedTrackShape(ByVal Shape As MapSuite.Geometry.BaseShape) Handles Map1.FinishedTrackShape
        ' Only area shapes are kept and trigger a refresh, and the refresh repaints them through
        ' the draw handlers. Other tracked shapes are ignored.
        If (TypeOf (Shape) Is BaseAreaShape) Then
            If (TypeOf (Shape) Is Polygon) Then
                mPolygon = Shape
            ElseIf (TypeOf (Shape) Is StraightRectangle) Then
                mStraightRectangle = Shape
            ElseIf (TypeOf (Shape) Is Ellipse) Then
                mEllipse = Shape
            End If
            Map1.Refresh()
        End If
    End Sub

    Private Sub Map1_TrackShapesDraw(ByVal X As Integer, ByVal Y As Integer, ByVal G As System.Drawing.Graphics) Handles Map1.TrackShapesDraw
        ' The first track shape with an area above zero is reported. The rectangle is skipped
        ' while it acts as the zoom tool. If no area is above zero, panel 3 keeps its old text.
        If Map1.TrackPolygon.Area() > 0 Then
            StatusBar1.Panels(3).Text = "Area: " & FormatNumber(Map1.TrackPolygon.Area, 2) & " sqrmi"
        ElseIf Map1.TrackRectangle.Area() > 0 And (Not Map1.TrackRectangle.ZoomTool) Then
            StatusBar1.Panels(3).Text = "Area: " & FormatNumber(Map1.TrackRectangle.Area, 2) & " sqrmi"
        ElseIf Map1.TrackEllipse.Area() > 0 Then
            StatusBar1.Panels(3).Text = "Area: " & FormatNumber(Map1.TrackEllipse.Area, 2) & " sqrmi"
        ElseIf Map1.TrackCircle.Area() > 0 Then
            StatusBar1.Panels(3).Text = "Area: " & FormatNumber(Map1.TrackCircle.Area, 2) & " sqrmi"
        End If
    End Sub
End Class
