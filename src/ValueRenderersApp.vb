' Sets up a Windows Forms map viewer that loads four Utah shapefile layers and styles each one by
' its shape name. It also hands the same symbols to on-form legend displayers. The Load handler
' sends each layer through PrepareLayer, which adds one threshold with its renderers and then adds
' the layer to Map1. Mouse moves report the pointer on the status bar, and toolbar clicks drive
' zoom, pan and extent commands. Option Compare Text makes the Select Case matches on shape names
' and button captions case-insensitive.
Option Compare Text

Public Class ValueRenderersApp

    Public Sub New()
        ' Designer controls such as Map1, ToolBar1 and the legend displayers exist only after
        ' InitializeComponent, which the handlers below rely on.
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Adds layers in a fixed order (state, water polygons, water lines, urban) and refreshes once
    ''' after all four are in place; the relative paths resolve against the process working
    ''' directory.
    ''' </summary>
    Private Sub ValueRenderersApp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Map1.MapUnit = MapSuite.Geometry.MapLengthUnits.Meter
        PrepareLayer(New MapSuite.Layer("..\sampledata\usa\utah\utahstate.shp"))
        PrepareLayer(New MapSuite.Layer("..\sampledata\usa\utah\utahhydropoly.shp"))
        PrepareLayer(New MapSuite.Layer("..\sampledata\usa\utah\utahhydroline.shp"))
        PrepareLayer(New MapSuite.Layer("..\sampledata\usa\utah\utahurban.shp"))
        Map1.Refresh()
    End Sub

    ''' <summary>
    ''' Chooses styling by the layer's ShapeName; a name matching no Case is still added to the map,
    ''' but with no thresholds.
    ''' </summary>
    Private Sub PrepareLayer(ByVal Layer As MapSuite.Layer)
        Layer.ThresholdExtentsUnit = MapSuite.Geometry.MapLengthUnits.Miles
        Select Case Layer.ShapeName
            Case "utahstate"
                Dim state_t01 As MapSuite.Threshold = New MapSuite.Threshold(10000, 0)
                ' Alpha 0 in the pen colour makes the outline invisible, so the state is a plain
                ' beige fill; every water polygon below uses the same transparent pen.
                Dim state_r01_state As MapSuite.SymbolRenderer = New MapSuite.SymbolRenderer(New MapSuite.AreaSymbol(New System.Drawing.Pen(System.Drawing.Color.FromArgb(0, 0, 0, 0)), New System.Drawing.SolidBrush(System.Drawing.Color.Beige)))
                state_t01.SymbolRenderers.Add(state_r01_state)
                Layer.Thresholds.Add(state_t01)

            Case "utahhydropoly"
                Dim hydropoly_t01 As MapSuite.Threshold = New MapSuite.Threshold(10000, 0)

                Dim hydropoly_r03_Lakes As MapSuite.SymbolValueCollection = New MapSuite.SymbolValueCollection
                hydropoly_r03_Lakes.Add(New MapSuite.SymbolValueRenderer.Value("Lake", New MapSuite.AreaSymbol(New System.Drawing.Pen(System.Drawing.Color.FromArgb(0, 0, 0, 0)), New System.Drawing.SolidBrush(System.Drawing.Color.LightSkyBlue))))
                ' Each legend displayer reads the entry just added, so Item(n) must follow the
                ' order of the Add calls; inserting or reordering values would show the wrong
                ' symbol in a legend.
                Me.SymbolDisplayerLake.Symbols = hydropoly_r03_Lakes.Item(0).Symbols
                hydropoly_r03_Lakes.Add(New MapSuite.SymbolValueRenderer.Value("Lake Dry", New MapSuite.AreaSymbol(New System.Drawing.Pen(System.Drawing.Color.FromArgb(0, 0, 0, 0)), New System.Drawing.TextureBrush(New System.Drawing.Bitmap("../sampledata/Textures/rust pebbles.bmp")))))
                Me.SymbolDisplayerLakeDry.Symbols = hydropoly_r03_Lakes.Item(1).Symbols
                hydropoly_r03_Lakes.Add(New MapSuite.SymbolValueRenderer.Value("Lake Intermittent", New MapSuite.AreaSymbol(New System.Drawing.Pen(System.Drawing.Color.FromArgb(0, 0, 0, 0)), New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.Percent20, System.Drawing.Color.Black, System.Drawing.Color.LightSkyBlue))))
                Me.SymbolDisplayerLakeIntermittent.Symbols = hydropoly_r03_Lakes.Item(2).Symbols
                hydropoly_r03_Lakes.Add(New MapSuite.SymbolValueRenderer.Value("Reservoir", New MapSuite.AreaSymbol(New System.Drawing.Pen(System.Drawing.Color.FromArgb(0, 0, 0, 0)), New System.Drawing.SolidBrush(System.Drawing.Color.SeaGreen))))
                Me.SymbolDisplayerReservoir.Symbols = hydropoly_r03_Lakes.Item(3).Symbols
                hydropoly_r03_Lakes.Add(New MapSuite.SymbolValueRenderer.Value("Reservoir Intermittent", New MapSuite.AreaSymbol(New System.Drawing.Pen(System.Drawing.Color.FromArgb(0, 0, 0, 0)), New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.Percent20, System.Drawing.Color.Black, System.Drawing.Color.SeaGreen))))
                Me.SymbolDisplayerReservoirIntermittent.Symbols = hydropoly_r03_Lakes.Item(4).Symbols

                ' Pairs the Feature field with the five values above, so each polygon's symbol is
                ' chosen from this collection by that field's value.
                Dim hydropoly_r03_Water As MapSuite.SymbolValueRenderer = New MapSuite.SymbolValueRenderer("Feature", hydropoly_r03_Lakes)
                hydropoly_t01.SymbolRenderers.Add(hydropoly_r03_Water)
                Layer.Thresholds.Add(hydropoly_t01)

            Case "utahhydroline"
                Dim hydroline_t01 As MapSuite.Threshold = New MapSuite.Threshold(1000, 0)
                Dim hydroline_Streams As MapSuite.SymbolValueCollection = New MapSuite.SymbolValueCollection
                ' This dashed pen is used only for Stream Intermittent, after it is recoloured
                ' dark blue below; Canal gets its own solid pen.
                Dim streamPen As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.DarkGreen, 1.0F)
                streamPen.DashStyle = Drawing2D.DashStyle.DashDotDot

                hydroline_Streams.Add(New MapSuite.SymbolValueRenderer.Value("Canal", New MapSuite.LineSymbol(New System.Drawing.Pen(System.Drawing.Color.DarkGreen, 1.0F))))
                Me.SymbolDisplayerCanal.Symbols = hydroline_Streams.Item(0).Symbols
                hydroline_Streams.Add(New MapSuite.SymbolValueRenderer.Value("Dam", New MapSuite.LineSymbol(New System.Drawing.Pen(System.Drawing.Color.Orange, 5.0F))))
                Me.SymbolDisplayerDam.Symbols = hydroline_Streams.Item(1).Symbols
                hydroline_Streams.Add(New MapSuite.SymbolValueRenderer.Value("Stream", New MapSuite.LineSymbol(New System.Drawing.Pen(System.Drawing.Color.DarkBlue, 1.0F))))
                Me.SymbolDisplayerStream.Symbols = hydroline_Streams.Item(2).Symbols
                ' Recolouring before the Add gives intermittent streams the same dark blue as
                ' regular streams, differing only by the dash-dot-dot pattern.
                streamPen.Color = Color.DarkBlue
                hydroline_Streams.Add(New MapSuite.SymbolValueRenderer.Value("Stream Intermittent", New MapSuite.LineSymbol(streamPen)))
                Me.SymbolDisplayerStreamIntermittent.Symbols = hydroline_Streams.Item(3).Symbols

                Dim hydroline_r02_Waterways As MapSuite.SymbolValueRenderer = New MapSuite.SymbolValueRenderer("Feature", hydroline_Streams)
                hydroline_t01.SymbolRenderers.Add(hydroline_r02_Waterways)
                Layer.Thresholds.Add(hydroline_t01)

            Case "utahurban"
                Dim urban_t01 As MapSuite.Threshold = New MapSuite.Threshold(1000, 0)
                ' The outline has alpha 200 and the fill alpha 100 out of 255, so urban areas are
                ' tinted red while what lies beneath stays partly visible.
                Dim urban_r01_urban As MapSuite.SymbolRenderer = New MapSuite.SymbolRenderer(New MapSuite.AreaSymbol(New System.Drawing.Pen(System.Drawing.Color.FromArgb(200, System.Drawing.Color.DarkRed)), New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(100, System.Drawing.Color.Red))))
                urban_t01.SymbolRenderers.Add(urban_r01_urban)
                Me.SymbolDisplayerUrban.Symbols = urban_r01_urban.Symbols
                Layer.Thresholds.Add(urban_t01)

        End Select
        Map1.Layers.Add(Layer)
    End Sub

    ' MouseMove Event
    Private Sub Map1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Map1.MouseMove
        ' Panel 0 shows the world point as degrees-minutes-seconds, panel 1 as raw X and Y, and
        ' panel 2 shows the untouched pixel position, so StatusBar1 needs at least three panels.
        Dim world_coord As MapSuite.Geometry.PointR = Map1.ToWorldCoordinate(e.X, e.Y)
        StatusBar1.Panels(0).Text = MapSuite.Geometry.DecimalDegrees.DecimalDegreesToDMS(world_coord)
        StatusBar1.Panels(1).Text = "X: " & world_coord.X & "  Y: " & world_coord.Y
        StatusBar1.Panels(2).Text = "X: " & e.X & "  Y: " & e.Y
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are told apart by caption, so changing a button's Text breaks its action; ZIT
        ' and PAN switch the map into an interactive mode and mark themselves pushed, while the
        ' others act once.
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
        End Select
        ' Clears Pushed on every button except the one clicked, so at most one appears pushed; a
        ' one-shot click therefore also releases ZIT or PAN visually, while Map1.Mode keeps its
        ' last setting.
        Dim btn As ToolBarButton
        For Each btn In ToolBar1.Buttons
            ' Reference comparison; the empty Then branch leaves the clicked button as the Select
            ' set it.
            If btn Is e.Button Then
            Else
                btn.Pushed = False
            End If
        Next
    End Sub

End Class
