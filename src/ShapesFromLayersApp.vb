' Shows three Texas shapefile layers (counties, roads, main cities) on a Windows Forms map, each
' drawn with its own symbol, and overlays three semi-transparent red highlights taken from fixed
' features of those layers. When the user finishes tracking a shape on the map, a point moves one
' red highlight to the feature under the click, and a drawn area or line adds orange highlights
' for the features a spatial query returns. The radio buttons pick which layer is searched. Later
' code finds layers by index 0–2 and the red highlights by MapShapes index 0–2, so the load order
' fixes both. Option Compare Text makes the string Select Case matches below case-insensitive.
Option Compare Text
Option Explicit On 
Option Strict On


Imports MapSuite.WinformsLite
Imports MapSuite
Imports MapSuite.Geometry
Imports MapSuite.CoordSystems
Imports System.Drawing
Imports System.Drawing.Drawing2D


Public Class ShapesFromLayersApp
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub ShapesFromLayers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        
        Map1.MapUnit = MapSuite.Geometry.MapLengthUnits.DecimalDegrees
        ' These three calls set the layer indexes: counties become 0, roads 1 and cities 2, and
        ' PrepareShapes and the tracking handler cast shapes on that basis.
        Me.PrepareLayer(New MapSuite.Layer("..\sampledata\usa\texas\texascounties.shp"))
        Me.PrepareLayer(New MapSuite.Layer("..\sampledata\usa\texas\texasroads.shp"))
        Me.PrepareLayer(New MapSuite.Layer("..\sampledata\usa\texas\texasmaincities.shp"))
        ' This must run after the layers are added, because it reads features out of Layers(0),
        ' Layers(1) and Layers(2).
        Me.PrepareShapes()
        Map1.Refresh()
    End Sub


    ''' <summary>
    ''' Adds a single threshold with one symbol renderer, chosen by the layer's ShapeName. A layer
    ''' whose name matches no case is still added to the map, but it has no threshold.
    ''' </summary>
    Private Sub PrepareLayer(ByVal Layer As MapSuite.Layer)
        ' The extents of the thresholds created below are read in kilometers, which differs from
        ' the map's decimal-degree unit.
        Layer.ThresholdExtentsUnit = MapSuite.Geometry.MapLengthUnits.KiloMeter
        Select Case Layer.ShapeName
            Case "texascounties"
                Dim t As New MapSuite.Threshold(4000, 0)
                Dim sr As New MapSuite.SymbolRenderer( _
                    New MapSuite.AreaSymbol(New Pen(Color.Black), New SolidBrush(Color.LightYellow)))
                t.SymbolRenderers.Add(sr)
                Layer.Thresholds.Add(t)
            Case "texasroads"
                Dim t As New MapSuite.Threshold(4000, 0)
                Dim sr As MapSuite.SymbolRenderer = New MapSuite.SymbolRenderer( _
                    New MapSuite.LineSymbol(New Pen(Color.DarkMagenta, 3)))
                t.SymbolRenderers.Add(sr)
                Layer.Thresholds.Add(t)
            Case "texasmaincities"
                Dim t As New MapSuite.Threshold(4000, 0)
                Dim sr As New MapSuite.SymbolRenderer( _
                    New MapSuite.PointSymbol(MapSuite.PointStyleEnum.Circle, New Pen(Color.Black), New SolidBrush(Color.DarkGreen), 9))
                t.SymbolRenderers.Add(sr)
                Layer.Thresholds.Add(t)
        End Select

        ' The layer's position in Map1.Layers is its index in the order of the PrepareLayer calls.
        Map1.Layers.Add(Layer)
    End Sub

    ''' <summary>
    ''' Adds the three red highlights in a fixed order: county 182 at MapShapes(0), road 1051 at (1)
    ''' and city 163 at (2). The click handler later swaps the shape inside these entries rather
    ''' than adding new ones.
    ''' </summary>
    Private Sub PrepareShapes()
        Dim area As Polygon
        Dim line As BaseLineShape
        Dim point As PointShape

        ' CType throws InvalidCastException if the stored feature is not a Polygon. The same holds
        ' for the line and point casts below.
        area = CType(Map1.Layers(0).GetShape(182), Polygon)
        Me.Map1.MapShapes.Add(New MapSuite.AreaMapShape(area, _
            New AreaSymbol(New Pen(Color.Red), _
            New SolidBrush(Color.FromArgb(100, Color.Red)))))

        line = CType(Map1.Layers(1).GetShape(1051), BaseLineShape)
        Me.Map1.MapShapes.Add(New MapSuite.LineMapShape(line, _
            New LineSymbol(New Pen(Color.FromArgb(150, Color.Red), 10))))

        point = CType(Map1.Layers(2).GetShape(163), MapSuite.Geometry.PointShape)
        Me.Map1.MapShapes.Add(New MapSuite.PointMapShape(point, _
            New PointSymbol(MapSuite.PointStyleEnum.Circle, New Pen(Color.Black), _
            New SolidBrush(Color.FromArgb(150, Color.Red)), 15)))

    End Sub


    ''' <summary>
    ''' A tracked point selects the feature under the click. Any other tracked shape is used as a
    ''' spatial query filter, and each match is shown as an extra orange map shape after the three
    ''' red ones.
    ''' </summary>
    Private Sub Map1_FinishedTrackShape(ByVal Shape As MapSuite.Geometry.BaseShape) Handles Map1.FinishedTrackShape
        Dim layerShape As BaseLineShape
        Dim area As Polygon
        Dim line As BaseLineShape
        Dim point As PointShape
        Dim shapeIds() As Integer
        Dim i As Integer
        Dim containment As SpatialQueryContainment

        If TypeOf Shape Is PointShape Then
            Dim pt As PointShape = CType(Shape, PointShape)
            Dim cp As PointF
            cp = Map1.ToCanvasCoordinate(pt.X, pt.Y)
            ' A 10-pixel square is built around the click in canvas coordinates. For a click at
            ' (200,120), the rectangle starts at (195,115) after the shift below and ends at
            ' (205,125).
            Dim rf As New RectangleF(cp, New SizeF(10, 10))
            rf.Location = New PointF(rf.X - 5, rf.Y - 5)
            If radioBtnPolygonLayer.Checked Then


                ' Only the first returned id is used. If nothing is hit, the highlight stays where
                ' it was.
                shapeIds = Map1.Layers(0).CanvasQuery(Map1.CurrentExtent, _
                    Map1.Width, Map1.Height, rf)
                If shapeIds.GetLength(0) > 0 Then

                    area = CType(Map1.Layers(0).GetShape(shapeIds(0)), Polygon)
                    ' Gives the existing red highlight a new shape, so the number of MapShapes
                    ' does not change.
                    CType(Me.Map1.MapShapes(0), AreaMapShape).Shape = area

                End If
            ElseIf radioBtnLineLayer.Checked Then
                shapeIds = Map1.Layers(1).CanvasQuery(Map1.CurrentExtent, _
                    Map1.Width, Map1.Height, rf)
                If shapeIds.GetLength(0) > 0 Then
                    line = CType(Map1.Layers(1).GetShape(shapeIds(0)), BaseLineShape)
                    CType(Me.Map1.MapShapes(1), LineMapShape).Shape = line
                End If
            ElseIf radioBtnPointLayer.Checked Then
                shapeIds = Map1.Layers(2).CanvasQuery(Map1.CurrentExtent, _
                    Map1.Width, Map1.Height, rf)
                If shapeIds.GetLength(0) > 0 Then
                    point = CType(Map1.Layers(2).GetShape(shapeIds(0)), PointShape)
                    CType(Me.Map1.MapShapes(2), PointMapShape).Shape = point
                End If
            End If
        Else

            ' An area selects features Within it and a line selects features it Crosses. Any other
            ' shape type leaves containment at its default value.
            If TypeOf Shape Is BaseAreaShape Then
                containment = SpatialQueryContainment.Within
            ElseIf (TypeOf Shape Is BaseLineShape) Then
                containment = SpatialQueryContainment.Crosses
            End If

            ' The upper bound is evaluated once, so the loop runs Count-3 times and each pass
            ' removes the last entry. With 7 entries it runs for i = 0 to 3 and removes four,
            ' leaving the three red highlights. With exactly 3 entries the range 0 To -1 does not
            ' run.
            For i = 0 To Me.Map1.MapShapes.Count - 4
                Me.Map1.MapShapes.Remove(Me.Map1.MapShapes.Count - 1)
            Next i

            If radioBtnPolygonLayer.Checked Then
                ' All matching ids are appended. The clearing loop above means orange results from
                ' an earlier query do not pile up.
                shapeIds = Map1.Layers(0).SpatialQuery(Shape, containment)
                If shapeIds.GetLength(0) > 0 Then
                    For i = 0 To shapeIds.GetLength(0) - 1
                        area = CType(Map1.Layers(0).GetShape(shapeIds(i)), Polygon)
                        Me.Map1.MapShapes.Add(New MapSuite.AreaMapShape(area, _
                        New AreaSymbol(New Pen(Color.Orange), _
                        New SolidBrush(Color.FromArgb(150, Color.Orange)))))
                    Next
                End If
            ElseIf radioBtnLineLayer.Checked Then
                shapeIds = Map1.Layers(1).SpatialQuery(Shape, containment)
                If shapeIds.GetLength(0) > 0 Then
                    For i = 0 To shapeIds.GetLength(0) - 1
                        layerShape = CType(Map1.Layers(1).GetShape(shapeIds(i)), BaseLineShape)
                        Me.Map1.MapShapes.Add(New MapSuite.LineMapShape(layerShape, _
                            New LineSymbol(New Pen(Color.FromArgb(150, Color.Orange), 10))))
                    Next
                End If
            ElseIf radioBtnPointLayer.Checked Then
                shapeIds = Map1.Layers(2).SpatialQuery(Shape, containment)
                If shapeIds.GetLength(0) > 0 Then
                    For i = 0 To shapeIds.GetLength(0) - 1
                        Dim pt As MapSuite.Geometry.PointShape = CType(Map1.Layers(2).GetShape(shapeIds(i)), MapSuite.Geometry.PointShape)
                        Me.Map1.MapShapes.Add(New MapSuite.PointMapShape(pt, _
                            New PointSymbol(MapSuite.PointStyleEnum.Circle, New Pen(Color.Black), _
                            New SolidBrush(Color.FromArgb(150, Color.Orange)), 15)))
                    Next
                End If
            End If
        End If
        ' Redraws once, after whichever branch changed the map shapes.
        Map1.RefreshDynamic()
    End Sub

    ''' <summary>
    ''' Converts the pixel under the cursor to world coordinates and shows it in three forms:
    ''' degrees-minutes-seconds, decimal X/Y, and raw pixel X/Y.
    ''' </summary>
    Private Sub Map1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Map1.MouseMove
        Dim p As MapSuite.Geometry.PointR = Me.Map1.ToWorldCoordinate(e.X, e.Y)

        ' ddmmss
        StatusBar1.Panels(0).Text = DecimalDegrees.DecimalDegreesToDMS(p)
        ' dd
        StatusBar1.Panels(1).Text = "X: " & p.X & "  Y: " & p.Y
        ' Pixel
        StatusBar1.Panels(2).Text = "X: " & e.X & "  Y: " & e.Y

    End Sub

    ''' <summary>
    ''' Checks the track shapes in a fixed order and reports the first one with a positive measure.
    ''' A rectangle is skipped while it is acting as the zoom tool. If none qualifies, panel 3 keeps
    ''' its previous text.
    ''' </summary>
    Private Sub Map1_TrackShapesDraw(ByVal X As Integer, ByVal Y As Integer, ByVal G As System.Drawing.Graphics) Handles Map1.TrackShapesDraw
        If Map1.TrackPolygon.Area(MapAreaUnits.SquareMile) > 0 Then
            StatusBar1.Panels(3).Text = "Area: " & FormatNumber(Map1.TrackPolygon.Area(MapAreaUnits.SquareMile), 2) & " sqrmi"
        ElseIf Map1.TrackRectangle.Area(MapAreaUnits.SquareMile) > 0 And Not Map1.TrackRectangle.ZoomTool Then
            StatusBar1.Panels(3).Text = "Area: " & FormatNumber(Map1.TrackRectangle.Area(MapAreaUnits.SquareMile), 2) & " sqrmi"
        ElseIf Map1.TrackEllipse.Area(MapAreaUnits.SquareMile) > 0 Then
            StatusBar1.Panels(3).Text = "Area: " & FormatNumber(Map1.TrackEllipse.Area(MapAreaUnits.SquareMile), 2) & " sqrmi"
        ElseIf Map1.TrackCircle.Area(MapAreaUnits.SquareMile) > 0 Then
            StatusBar1.Panels(3).Text = "Area: " & FormatNumber(Map1.TrackCircle.Area(MapAreaUnits.SquareMile), 2) & " sqrmi"
        ElseIf Map1.TrackLine.Length(MapLengthUnits.Mile) > 0 Then
            ' For a line, this shows both the running total and the length of the segment drawn
            ' last, in miles.
            StatusBar1.Panels(3).Text = "Total Length: " & FormatNumber(Map1.TrackLine.Length(MapLengthUnits.Mile), 2) & " mi" & "   Segment Length: " & _
            FormatNumber(Map1.TrackLine.LastSegmentLength(MapLengthUnits.Mile), 2) & " mi"
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the button's caption, which Option Compare Text matches without regard to
    ''' case. Mode buttons mark themselves pushed. Navigation buttons act once and change no mode.
    ''' MultiPoint and MultiLine set the same modes as Point and Line.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim b As ToolBarButton

        Select Case e.Button.Text
            Case "ZIT"
                e.Button.Pushed = True
                Map1.Mode = MapSuite.WinformsLite.ModeType.ZoomInTool
            Case "ZI"
                Map1.ZoomIn(40)
            Case "ZO"
                Map1.ZoomOut(40)
            Case "FE"
                Me.Map1.CurrentExtent = Me.Map1.FullExtent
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
            Case "Select"
                ' Each click flips the Select button's pushed state. Releasing it selects every
                ' map shape, and pushing it deselects them all.
                Map1.Mode = MapSuite.WinformsLite.ModeType.Selection
                If e.Button.Pushed Then
                    e.Button.Pushed = False
                    Map1.MapShapes.SelectAll()
                Else
                    e.Button.Pushed = True
                    Map1.MapShapes.DeselectAll()
                End If
        End Select

        ' Releases every other button, so at most one stays pushed. This also happens after
        ' navigation clicks such as ZI, which release the current mode button without changing
        ' Map1.Mode.
        For Each b In ToolBar1.Buttons
            If b IsNot e.Button Then
                b.Pushed = False
            End If
        Next
    End Sub
End Class
