' Shows a road shapefile over a TIFF image and wires the form's toolbar, mouse and tracking events
' to one map control. The load handler builds the layers once, with map units in feet and the road
' threshold's extent unit in miles, and then redraws. After that, each handler only reads or
' changes that same map. Option Compare Text makes the toolbar's Select Case match button text
' without regard to case.
Option Compare Text
Imports MapSuite
Imports MapSuite.WinformsLite
Imports MapSuite.Geometry
Public Class ImageApp
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub ImageApp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The road layer is fully styled before it is added to the map at the end of this handler,
        ' so the first draw already uses its threshold.
        Dim layer As New MapSuite.Layer("..\sampledata\usa\unionspring\unionspringroads.shp")
        ' Setting the MapUnit to Feet
        Map1.MapUnit = MapSuite.Geometry.MapLengthUnits.Feet
        ' The photo goes into ImageLayers, apart from the road Layers; the FE button later reads
        ' ImageLayers(0), so this must stay the first image layer.
        Map1.ImageLayers.Add(New MapSuite.ImageLayer("..\sampledata\usa\unionspring\doqq_cir_unionsprg_ny.tif"))
        ' Setting the Threshold unit to Miles
        layer.ThresholdExtentsUnit = MapSuite.Geometry.MapLengthUnits.Miles

        ' This threshold is measured in the miles unit set just above, not in the map's feet.
        Dim threshold As New MapSuite.Threshold(20, 0)
        '  Creating a SymbolCollection for the threshold
        Dim sc As New MapSuite.SymbolCollection()

        ' Adding symbols to create a border
        Dim sr As MapSuite.SymbolRenderer = New MapSuite.SymbolRenderer(New MapSuite.LineSymbol(New Pen(Color.Black, 5)))
        ' The black pen is one pixel wider than the yellow pen, and both renderers go on the same
        ' threshold to draw each road with an outline.
        Dim sr2 As MapSuite.SymbolRenderer = New MapSuite.SymbolRenderer(New MapSuite.LineSymbol(New Pen(Color.LightGoldenrodYellow, 4)))
        threshold.SymbolRenderers.Add(sr)
        threshold.SymbolRenderers.Add(sr2)

        '  Adding a LabelRenderer
        Dim lr As New MapSuite.LabelRenderer("Name", _
            New MapSuite.TextSymbol(New Font("Arial", 8, FontStyle.Bold), New SolidBrush(Color.Black)))
        ' Road labels take their text from each shape's Name field.
        threshold.LabelRenderers.Add(lr)

        '  Set the threshold of the layer
        layer.Thresholds.Add(threshold)

        '  Add the layer to the Layers collection
        Map1.Layers.Add(layer)
        ' Refresh redraws the map once every layer is in place.
        Map1.Refresh()
    End Sub


    Private Sub Map1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Map1.MouseMove
        ' Converts the pointer's pixel position into map coordinates for the status panels.
        Dim coordinate As MapSuite.Geometry.PointR = Map1.ToWorldCoordinate(e.X, e.Y)

        ' Panel 0 shows the point in degrees, minutes and seconds, panel 1 shows raw map X and Y,
        ' and panel 2 shows the pixel position.
        Me.StatusBar1.Panels(0).Text = DecimalDegrees.DecimalDegreesToDMS(coordinate)
        Me.StatusBar1.Panels(1).Text = "X: " & coordinate.X & "  Y: " & coordinate.Y
        Me.StatusBar1.Panels(2).Text = "X: " & e.X & "  Y: " & e.Y
    End Sub

    Private Sub Map1_TrackShapesDraw(ByVal X As Integer, ByVal Y As Integer, ByVal G As System.Drawing.Graphics) Handles Map1.TrackShapesDraw
        ' Only the first tracked shape with a positive measure is reported, checked in the order
        ' polygon, rectangle, ellipse, circle, line. A rectangle drawn as a zoom tool is skipped,
        ' and if nothing is positive, panel 3 keeps its old text.
        If Map1.TrackPolygon.Area(MapSuite.Geometry.MapAreaUnits.Miles) > 0 Then
            StatusBar1.Panels(3).Text = "Area: " & FormatNumber(Map1.TrackPolygon.Area(MapSuite.Geometry.MapAreaUnits.Miles), 2) & " sqrmi"
        ElseIf (Map1.TrackRectangle.Area(MapSuite.Geometry.MapAreaUnits.Miles) > 0) And Not Map1.TrackRectangle.ZoomTool Then
            StatusBar1.Panels(3).Text = "Area: " & FormatNumber(Map1.TrackRectangle.Area(MapSuite.Geometry.MapAreaUnits.Miles), 2) & " sqrmi"
        ElseIf (Map1.TrackEllipse.Area(MapSuite.Geometry.MapAreaUnits.Miles) > 0) Then
            StatusBar1.Panels(3).Text = "Area: " & FormatNumber(Map1.TrackEllipse.Area(MapSuite.Geometry.MapAreaUnits.Miles), 2) & " sqrmi"
        ElseIf (Map1.TrackCircle.Area(MapSuite.Geometry.MapAreaUnits.Miles) > 0) Then
            StatusBar1.Panels(3).Text = "Area: " & FormatNumber(Map1.TrackCircle.Area(MapSuite.Geometry.MapAreaUnits.Miles), 2) & " sqrmi"
        ElseIf Map1.TrackLine.Length(MapSuite.Geometry.MapLengthUnits.Miles) > 0 Then
            StatusBar1.Panels(3).Text = "Total Length: " & FormatNumber(Map1.TrackLine.Length(MapSuite.Geometry.MapLengthUnits.International), 2) & _
                                        " mi   Segment Length: " & FormatNumber(Map1.TrackLine.LastSegmentLength(MapSuite.Geometry.MapLengthUnits.International), 2) & _
                                        " mi"
        End If
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Select Case e.Button.Text
            Case "ZIT"
                e.Button.Pushed = True
                Map1.Mode = MapSuite.WinformsLite.ModeType.ZoomInTool
            Case "ZI"
                Map1.ZoomIn(40)
            Case "ZO"
                Map1.ZoomOut(40)
            Case "FE"
                ' The full extent comes from the first image layer and is passed through
                ' ScaleDown(20) before it becomes the current extent.
                Dim layerExtent As MapSuite.Geometry.RectangleR = Map1.ImageLayers(0).Extent
                layerExtent.ScaleDown(20)
                Map1.CurrentExtent = layerExtent
            Case "TE"
                Map1.ToggleMapExtents()
            Case "PE"
                Map1.GetPreviousExtent()
            Case "PAN"
                e.Button.Pushed = True
                Map1.Mode = MapSuite.WinformsLite.ModeType.PanTool
            Case "P Left"
                Map1.Pan(MapSuite.PanDirection.Left, 20)
            Case "P Right"
                Map1.Pan(MapSuite.PanDirection.Right, 20)
            Case "P Up"
                Map1.Pan(MapSuite.PanDirection.Up, 20)
            Case "P Down"
                Map1.Pan(MapSuite.PanDirection.Down, 20)
            Case "Print"
                Dim preview As New PrintPreviewDialog()
                ' Landscape is set on the map's own PrintDocument, so it stays set for later
                ' prints.
                Map1.PrintDocument.DefaultPageSettings.Landscape = True
                preview.Document = Map1.PrintDocument
                preview.ShowDialog()
                ' ShowDialog is modal, so the preview is disposed only after the user closes it.
                preview.Dispose()
        End Select
        Dim b As ToolBarButton
        ' Every button except the one clicked is released, so at most one button stays pushed,
        ' whether or not the clicked one changes the mode.
        For Each b In ToolBar1.Buttons
            If b IsNot e.Button Then
                b.Pushed = False
            End If
        Next


    End Sub
End Class
