' Loads five Austin shapefiles into a map control, styles each one by zoom level, and wires legend
' swatches, status-bar readouts and toolbar commands around it. The Load handler calls
' PrepareLayer once per file. PrepareLayer picks rendering rules by the layer's shape name and
' then appends the layer, so the call order fixes each layer's index, and index 3 (streets) sets
' both the starting view and the "FE" view. MapNewScaleFactor shows or hides the detailed street
' legend at the same 3.5-mile boundary the thresholds use. Option Compare Text makes every string
' Select Case here case-insensitive.
Option Compare Text

Imports MapSuite
Imports MapSuite.Geometry
Imports MapSuite.WinformsLite
Imports System.Drawing.Drawing2D

Public Class StreetMapApp

    ''' <summary>
    ''' Only builds the form's controls; all map content is set up later in the Load handler, once
    ''' Map1 exists.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Sets up the whole map once, when the form first loads: unit, layers, starting view and
    ''' background, with a single refresh at the end.
    ''' </summary>
    Private Sub StreetMapApp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Map units must be feet before any extent is read, because MapNewScaleFactor converts
        ' extent widths from Map1.MapUnit to miles.
        Map1.MapUnit = MapSuite.Geometry.MapLengthUnits.Foot
        ' Each Add in PrepareLayer appends, so layer indexes follow this call order: water 0,
        ' polys 1, rails 2, streets 3, points 4. The relative paths resolve against the process's
        ' working directory.
        PrepareLayer(New MapSuite.Layer("..\sampledata\usa\austin\austinwater.shp"))
        PrepareLayer(New MapSuite.Layer("..\sampledata\usa\austin\austinpolys.shp"))
        PrepareLayer(New MapSuite.Layer("..\sampledata\usa\austin\austinrails.shp"))
        PrepareLayer(New MapSuite.Layer("..\sampledata\usa\austin\austinstreets.shp"))
        PrepareLayer(New MapSuite.Layer("..\sampledata\usa\austin\austinpoints.shp"))
        ' Layers(3) is the streets layer only because of the call order above, so reordering these
        ' calls changes the start view.
        Dim w As Geometry.RectangleR = Map1.Layers(3).Extent
        ' The FE toolbar button repeats this exact extent-and-ScaleDown(20) sequence, so change
        ' both places together to keep "full extent" equal to the start view.
        w.ScaleDown(20)
        Map1.CurrentExtent = w
        Map1.CanvasColor = Color.LightGoldenrodYellow
        ' One refresh after every layer, extent and colour is set, so the map is drawn once in its
        ' finished state.
        Map1.Refresh()
    End Sub

    ''' <summary>
    ''' Attaches thresholds to the layer according to its ShapeName, feeds legend SymbolDisplayers
    ''' from the same symbol collections, then adds the layer to Map1. A layer whose name matches no
    ''' case is still added, with no thresholds. Because of Option Compare Text, a name in any
    ''' letter case matches its label here.
    ''' </summary>
    Private Sub PrepareLayer(ByVal Layer As MapSuite.Layer)
        'one unit is a foot for this map.
        'NOTE: you must make sure the Threshold is set to make labels visible in the screen.
        Layer.ThresholdExtentsUnit = Geometry.MapLengthUnits.Mile
        'prepare upper level threshold.
        Select Case Layer.ShapeName
            ' Water uses one threshold spanning 100 down to 0, so a single area symbol covers the
            ' whole range.
            Case "austinwater"
                Dim AustinWaterThreshold As New Threshold(100, 0)
                Dim AustinWaterSymbolRenderer As New SymbolRenderer(New MapSuite.AreaSymbol( _
                    New Pen(Color.Black), _
                    New SolidBrush(Color.LightBlue)))
                AustinWaterThreshold.SymbolRenderers.Add(AustinWaterSymbolRenderer)
                Layer.Thresholds.Add(AustinWaterThreshold)
            ' Polygons are drawn by their "type" field in both thresholds. Only the lower one,
            ' below the 3.5 boundary, adds labels.
            Case "austinpolys"
                Dim austinPolysUpperthreshold As New Threshold(100, 3.5)
                Dim LandTypeSymbols As New MapSuite.SymbolValueCollection
                LandTypeSymbols.Add(New MapSuite.SymbolValueRenderer.Value( _
                    "mil", _
                    New MapSuite.AreaSymbol( _
                        New Pen(Color.Black), _
                        New System.Drawing.Drawing2D.HatchBrush(HatchStyle.Vertical, Color.Black, Color.CadetBlue))))
                ' Each legend displayer reads the entry at the index just added, so indexes 0 to 4
                ' must stay in step with the Add order: mil, edu, pri, park, airport. Moving an
                ' Add without its index would give a swatch the wrong land type.
                SymbolDisplayerMilitary.Symbols = LandTypeSymbols(0).Symbols
                LandTypeSymbols.Add(New MapSuite.SymbolValueRenderer.Value( _
                    "edu", _
                    New MapSuite.AreaSymbol( _
                        New Pen(Color.Black), _
                        New SolidBrush(Color.LightSeaGreen))))
                SymbolDisplayerEducation.Symbols = LandTypeSymbols(1).Symbols
                LandTypeSymbols.Add(New MapSuite.SymbolValueRenderer.Value( _
                    "pri", _
                    New MapSuite.AreaSymbol( _
                        New Pen(Color.Black), _
                        New TextureBrush(New Bitmap("../sampledata/Textures/gold bar.bmp")))))
                SymbolDisplayerPrivate.Symbols = LandTypeSymbols(2).Symbols
                LandTypeSymbols.Add(New MapSuite.SymbolValueRenderer.Value( _
                    "park", _
                    New MapSuite.AreaSymbol( _
                        New Pen(Color.Black), _
                        New TextureBrush(New Bitmap("../sampledata/Textures/richgreenwood.bmp")))))
                SymbolDisplayerPark.Symbols = LandTypeSymbols(3).Symbols
                LandTypeSymbols.Add(New MapSuite.SymbolValueRenderer.Value( _
                    "airport", _
                    New MapSuite.AreaSymbol( _
                        New Pen(Color.Black), _
                        New HatchBrush(HatchStyle.Horizontal, Color.Black, Color.SteelBlue))))
                SymbolDisplayerAirport.Symbols = LandTypeSymbols(4).Symbols
                ' Matches each polygon's "type" value against the five keys above to choose its
                ' area symbol.
                Dim austinPolysSymbolRenderer As New SymbolValueRenderer("type", LandTypeSymbols)

                austinPolysUpperthreshold.SymbolRenderers.Add(austinPolysSymbolRenderer)

                'prepare lower level threshold
                Dim austinPolysLowerthreshold As New Threshold(3.5, 0)
                'lowerthreshold refers to the same symbol renderer defined above but it'll applied text symbols.

                'Text labels. One is for specific label, another defines halo effect.
                Dim austinPolysTextSymbols As New TextSymbolCollection
                ' First of two label styles. The second, below, is identical apart from colour and
                ' its -1, -1 offset, which shifts it by one unit on each axis against this one.
                austinPolysTextSymbols.Add(New MapSuite.TextSymbol( _
                    New Font("Arial", 8, FontStyle.Bold), _
                    New SolidBrush(Color.Black)))
                austinPolysTextSymbols.Add(New MapSuite.TextSymbol( _
                    New Font("Arial", 8, FontStyle.Bold), _
                    New SolidBrush(Color.DarkGreen), _
                    -1, -1 _
                    ))
                ' Labels come from the "landname" field and use both text symbols.
                Dim austinPolysLabelRenderer As New LabelRenderer("landname", austinPolysTextSymbols)
                austinPolysLowerthreshold.LabelRenderers.Add(austinPolysLabelRenderer)
                ' The same renderer instance sits in both thresholds, so polygons look identical
                ' on either side of 3.5 and only labels differ.
                austinPolysLowerthreshold.SymbolRenderers.Add(austinPolysSymbolRenderer)

                'Adding them to the layer
                Layer.Thresholds.Add(austinPolysUpperthreshold)
                ' Both thresholds share the 3.5 value, one as its lower end and one as its upper
                ' end; MapNewScaleFactor uses 3.5 as well.
                Layer.Thresholds.Add(austinPolysLowerthreshold)
            Case "austinstreets"
                ' Above the 3.5 boundary, streets are styled by three cfcc renderers, added to
                ' this threshold in order. A cfcc value listed in several collections gets one
                ' line symbol from each; A11, for example, gets a black 10-wide pen, then a dark
                ' green 8-wide one, then a default 1-wide black one.
                Dim streetsUpperthreshold As New Threshold(100, 3.5)

                Dim FowType_cfcc_InterstateHighways As New MapSuite.SymbolValueCollection
                ' Round caps at both ends make consecutive segments of a polyline meet without
                ' notches at wide pen widths.
                Dim ih35 As New Pen(Color.Black, 10)
                ih35.EndCap = LineCap.Round
                ih35.StartCap = LineCap.Round
                FowType_cfcc_InterstateHighways.Add(New MapSuite.SymbolValueRenderer.Value( _
                "A11", _
                New LineSymbol(ih35)))
                ' One pen instance serves four cfcc values (A25, A21, A35, A31), so changing it
                ' restyles all four at once.
                Dim UsHighWays As New Pen(Color.Black, 6)
                UsHighWays.EndCap = LineCap.Round
                UsHighWays.StartCap = LineCap.Round
                FowType_cfcc_InterstateHighways.Add(New MapSuite.SymbolValueRenderer.Value( _
                "A25", _
                New LineSymbol(UsHighWays)))
                FowType_cfcc_InterstateHighways.Add(New MapSuite.SymbolValueRenderer.Value( _
                "A21", _
                New LineSymbol(UsHighWays)))
                FowType_cfcc_InterstateHighways.Add(New MapSuite.SymbolValueRenderer.Value( _
                "A35", _
                New LineSymbol(UsHighWays)))
                FowType_cfcc_InterstateHighways.Add(New MapSuite.SymbolValueRenderer.Value( _
                "A31", _
                New LineSymbol(UsHighWays)))
                ' First renderer of the upper threshold: the wide black pens.
                Dim FowType_cfcc_Highways As _
                    New MapSuite.SymbolValueRenderer("cfcc", FowType_cfcc_InterstateHighways)
                'cfcc == "A1?" is for Interestate highways
                'cfcc == "A2?" is for highways
                'cfcc == "A3?" is for streets (major)
                'cfcc == "A4?" is for streets (minor)
                Dim FowType_cfcc_Streets As New MapSuite.SymbolValueCollection
                ' Second renderer's pens. A11 gets the 8-wide dark green one, A25, A21 and A35 the
                ' 4-wide green one, and A31 the 3-wide pink one.
                Dim StreetBorder As New Pen(Color.DarkGreen, 8)
                StreetBorder.EndCap = LineCap.Round
                StreetBorder.StartCap = LineCap.Round
                Dim StreetCenter As New Pen(Color.Green, 4)
                StreetCenter.EndCap = LineCap.Round
                StreetCenter.StartCap = LineCap.Round
                Dim StreetBorder2 As New Pen(Color.LightPink, 3)
                StreetBorder2.EndCap = LineCap.Round
                StreetBorder2.StartCap = LineCap.Round

                FowType_cfcc_Streets.Add(New MapSuite.SymbolValueRenderer.Value( _
                "A11", _
                New LineSymbol(StreetBorder)))
                FowType_cfcc_Streets.Add(New MapSuite.SymbolValueRenderer.Value( _
                "A25", _
                New LineSymbol(StreetCenter)))
                FowType_cfcc_Streets.Add(New MapSuite.SymbolValueRenderer.Value( _
                "A21", _
                New LineSymbol(StreetCenter)))
                FowType_cfcc_Streets.Add(New MapSuite.SymbolValueRenderer.Value( _
                "A35", _
                New LineSymbol(StreetCenter)))
                FowType_cfcc_Streets.Add(New MapSuite.SymbolValueRenderer.Value( _
                "A31", _
                New LineSymbol(StreetBorder2)))

                ' Second renderer, holding the narrower coloured pens for the same five cfcc
                ' values as the first.
                Dim FowType_cfcc_Streets2 _
                    As New MapSuite.SymbolValueRenderer("cfcc", FowType_cfcc_Streets)
                'Backup Layer for fowType
                Dim FowType_cfcc_Street3 As New MapSuite.SymbolValueCollection
                ' Third renderer holds only A11, with a 1-wide black pen.
                FowType_cfcc_Street3.Add(New MapSuite.SymbolValueRenderer.Value( _
                    "A11", _
                    New LineSymbol(New Pen(Color.Black))))
                Dim FowType_cfcc_Street4 As New MapSuite.SymbolValueRenderer("cfcc", FowType_cfcc_Street3)
                ' Renderers are added in the order wide black, coloured, thin black; the legend
                ' code below indexes the same three collections.
                streetsUpperthreshold.SymbolRenderers.Add(FowType_cfcc_Highways)
                streetsUpperthreshold.SymbolRenderers.Add(FowType_cfcc_Streets2)
                streetsUpperthreshold.SymbolRenderers.Add(FowType_cfcc_Street4)
                Layer.Thresholds.Add(streetsUpperthreshold)

                'Type of Way is refreshed for Symbol Displayer in Legend
                SymbolDisplayerInterstate.Symbols.Add(FowType_cfcc_InterstateHighways(0).Symbols(0))
                SymbolDisplayerInterstate.Symbols.Add(FowType_cfcc_Streets(0).Symbols(0))
                SymbolDisplayerInterstate.Symbols.Add(FowType_cfcc_Street3(0).Symbols(0))
                ' Index 1 is A25 in both collections, giving the Highway swatch.
                SymbolDisplayerHighway.Symbols.Add(FowType_cfcc_InterstateHighways(1).Symbols(0))
                SymbolDisplayerHighway.Symbols.Add(FowType_cfcc_Streets(1).Symbols(0))
                ' Index 4 is A31 in both collections, giving the CountyRoad swatch; these indexes
                ' depend on the Add order above.
                SymbolDisplayerCountyRoad.Symbols.Add(FowType_cfcc_InterstateHighways(4).Symbols(0))
                SymbolDisplayerCountyRoad.Symbols.Add(FowType_cfcc_Streets(4).Symbols(0))

                'prepare lower level threshold
                Dim austinStreetsLowerthreshold As New Threshold(3.5, 0)

                'streetsLowerThresholdSymbolRenderers
                Dim FowType_cfcc_Streets_Circles As New MapSuite.SymbolValueCollection
                ' One 5-wide black pen is shared by all seven values in this collection, from A35
                ' through A64.
                Dim InterChanges As New Pen(Color.Black, 5)
                InterChanges.EndCap = LineCap.Round
                InterChanges.StartCap = LineCap.Round
                FowType_cfcc_Streets_Circles.Add(New MapSuite.SymbolValueRenderer.Value( _
                    "A35", _
                    New LineSymbol(InterChanges)))
                FowType_cfcc_Streets_Circles.Add(New MapSuite.SymbolValueRenderer.Value( _
                    "A31", _
                    New LineSymbol(InterChanges)))
                FowType_cfcc_Streets_Circles.Add(New MapSuite.SymbolValueRenderer.Value( _
                    "A41", _
                    New LineSymbol(InterChanges)))
                FowType_cfcc_Streets_Circles.Add(New MapSuite.SymbolValueRenderer.Value( _
                    "A51", _
                    New LineSymbol(InterChanges)))
                FowType_cfcc_Streets_Circles.Add(New MapSuite.SymbolValueRenderer.Value( _
                    "A74", _
                    New LineSymbol(InterChanges)))
                ' The following 2 are for service drive.
                FowType_cfcc_Streets_Circles.Add(New MapSuite.SymbolValueRenderer.Value( _
                    "A63", _
                    New LineSymbol(InterChanges)))
                FowType_cfcc_Streets_Circles.Add(New MapSuite.SymbolValueRenderer.Value( _
                    "A64", _
                    New LineSymbol(InterChanges)))
                Dim FowType_cfcc_Streets_Circles2 _
                    As New MapSuite.SymbolValueRenderer("cfcc", FowType_cfcc_Streets_Circles)

                ' Third-level pens for A35, A31 and A41. Each is 3 wide and listed after the
                ' 5-wide black pen for the same value, so it sits inside a wider black line. A41,
                ' for example, gets black 5 then WhiteSmoke 3.
                Dim FowType_cfcc_Streets_Circles3 As New MapSuite.SymbolValueCollection
                Dim LightBase As New Pen(Color.WhiteSmoke, 3)
                LightBase.EndCap = LineCap.Round
                LightBase.StartCap = LineCap.Round
                Dim StreetOutBorder2 As New Pen(Color.Green, 3)
                StreetOutBorder2.EndCap = LineCap.Round
                StreetOutBorder2.StartCap = LineCap.Round
                Dim StreetBorder3 As New Pen(Color.LightPink, 3)
                StreetBorder3.EndCap = LineCap.Round
                StreetBorder3.StartCap = LineCap.Round
                FowType_cfcc_Streets_Circles3.Add(New MapSuite.SymbolValueRenderer.Value( _
                    "A35", _
                    New LineSymbol(StreetOutBorder2)))
                FowType_cfcc_Streets_Circles3.Add(New MapSuite.SymbolValueRenderer.Value( _
                    "A31", _
                    New LineSymbol(StreetBorder3)))
                FowType_cfcc_Streets_Circles3.Add(New MapSuite.SymbolValueRenderer.Value( _
                    "A41", _
                    New LineSymbol(LightBase)))
                Dim FowType_cfcc_Streets_Circles4 _
                    As New MapSuite.SymbolValueRenderer("cfcc", FowType_cfcc_Streets_Circles3)

                '"A1?" is for Interestate highways
                '"A2?" is for highways
                '"A3?" is for streets (major)
                '"A4?" is for streets (minor)
                Dim FowType_cfcc_Streets_L As New MapSuite.SymbolValueCollection
                ' Separate pen instances with the same widths as the upper threshold's A11 and
                ' A25/A21 pens, so those roads keep their look across the boundary.
                Dim IS35Left As New Pen(Color.Black, 10)
                IS35Left.EndCap = LineCap.Round
                IS35Left.StartCap = LineCap.Round
                Dim UsHighWaysLeft As New Pen(Color.Black, 6)
                UsHighWaysLeft.EndCap = LineCap.Round
                UsHighWaysLeft.StartCap = LineCap.Round
                FowType_cfcc_Streets_L.Add(New MapSuite.SymbolValueRenderer.Value( _
                    "A11", _
                    New LineSymbol(IS35Left)))
                FowType_cfcc_Streets_L.Add(New MapSuite.SymbolValueRenderer.Value( _
                    "A25", _
                    New LineSymbol(UsHighWaysLeft)))
                FowType_cfcc_Streets_L.Add(New MapSuite.SymbolValueRenderer.Value( _
                    "A21", _
                    New LineSymbol(UsHighWaysLeft)))
                Dim FowType_cfcc_Streets_L2 _
                    As New MapSuite.SymbolValueRenderer("cfcc", FowType_cfcc_Streets_L)


                ' Coloured pens for the lower threshold: A11 and A25/A21 match the upper
                ' threshold's coloured pens, and A63 and A64 get light green and light blue.
                Dim FowType_cfcc_Streets_L3 As New MapSuite.SymbolValueCollection
                Dim StreetBorderLeft As New Pen(Color.DarkGreen, 8)
                StreetBorderLeft.EndCap = LineCap.Round
                StreetBorderLeft.StartCap = LineCap.Round
                Dim StreetCenterLeft As New Pen(Color.Green, 4)
                StreetCenterLeft.EndCap = LineCap.Round
                StreetCenterLeft.StartCap = LineCap.Round
                FowType_cfcc_Streets_L3.Add(New MapSuite.SymbolValueRenderer.Value( _
                    "A11", _
                    New LineSymbol(StreetBorderLeft)))
                FowType_cfcc_Streets_L3.Add(New MapSuite.SymbolValueRenderer.Value( _
                    "A25", _
                    New LineSymbol(StreetCenterLeft)))
                FowType_cfcc_Streets_L3.Add(New MapSuite.SymbolValueRenderer.Value( _
                    "A21", _
                    New LineSymbol(StreetCenterLeft)))

                FowType_cfcc_Streets_L3.Add(New MapSuite.SymbolValueRenderer.Value( _
                       "A63", _
                       New LineSymbol(New Pen(Color.LightGreen, 3))))

                FowType_cfcc_Streets_L3.Add(New MapSuite.SymbolValueRenderer.Value( _
                     "A64", _
                     New LineSymbol(New Pen(Color.LightBlue, 3))))

                Dim FowType_cfcc_Streets_L4 As New SymbolValueRenderer("cfcc", FowType_cfcc_Streets_L3)

                ' Same single A11, 1-wide black entry as the upper threshold's third renderer.
                Dim FowType_cfcc_Streets3C As New MapSuite.SymbolValueCollection
                FowType_cfcc_Streets3C.Add(New MapSuite.SymbolValueRenderer.Value( _
                    "A11", _
                    New LineSymbol(New Pen(Color.Black))))
                Dim FowType_cfcc_Streets3C2 As New MapSuite.SymbolValueRenderer("cfcc", FowType_cfcc_Streets3C)

                ' Built through property setters rather than the constructor used for the other
                ' layers: it labels from the "name" field and turns on StreetEnhanced.
                Dim austinStreetsLowerthresholdLabelRenderer As New LabelRenderer
                austinStreetsLowerthresholdLabelRenderer.Active = True
                austinStreetsLowerthresholdLabelRenderer.TextFieldName = "name"
                austinStreetsLowerthresholdLabelRenderer.StreetEnhanced = True
                Dim austinStreetsLowerthresholdTextSymbol As New TextSymbol
                With austinStreetsLowerthresholdTextSymbol
                    .Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point)
                    .Brush = New SolidBrush(Color.Black)
                    ' The label is pushed 14 units along X from its default position, with no
                    ' vertical shift.
                    .XOffset = 14
                    .YOffset = 0
                End With
                austinStreetsLowerthresholdLabelRenderer.Symbols.Add(austinStreetsLowerthresholdTextSymbol)

                ' Labels and the five renderers all go on the lower threshold; their order of
                ' addition matches the order of declaration above.
                austinStreetsLowerthreshold.LabelRenderers.Add(austinStreetsLowerthresholdLabelRenderer)
                austinStreetsLowerthreshold.SymbolRenderers.Add(FowType_cfcc_Streets_Circles2)
                austinStreetsLowerthreshold.SymbolRenderers.Add(FowType_cfcc_Streets_Circles4)
                austinStreetsLowerthreshold.SymbolRenderers.Add(FowType_cfcc_Streets_L2)
                austinStreetsLowerthreshold.SymbolRenderers.Add(FowType_cfcc_Streets_L4)
                austinStreetsLowerthreshold.SymbolRenderers.Add(FowType_cfcc_Streets3C2)

                'adding it to threshold and streets layer.
                Layer.Thresholds.Add(austinStreetsLowerthreshold)

                'Type of Way is refreshed for Symbol Displayer in Legend
                SymbolDisplayerStreet.Symbols.Add(FowType_cfcc_Streets_Circles(2).Symbols(0))
                SymbolDisplayerStreet.Symbols.Add(FowType_cfcc_Streets_Circles3(2).Symbols(0))
                ' Index 5 of the shared-pen collection and index 3 of the coloured one are both
                ' A63, so the InterChange swatch shows black 5 with light green 3.
                SymbolDisplayerInterChange.Symbols.Add(FowType_cfcc_Streets_Circles(5).Symbols(0))
                SymbolDisplayerInterChange.Symbols.Add(FowType_cfcc_Streets_L3(3).Symbols(0))
                ' Index 6 and index 4 are both A64, so the ServiceDrive swatch shows black 5 with
                ' light blue 3. These three legend entries are the ones MapNewScaleFactor hides
                ' above 3.5 miles.
                SymbolDisplayerServiceDrive.Symbols.Add(FowType_cfcc_Streets_Circles(6).Symbols(0))
                SymbolDisplayerServiceDrive.Symbols.Add(FowType_cfcc_Streets_L3(4).Symbols(0))

            ' Rails use one threshold over the full 100 to 0 range with a single dashed line, 2
            ' wide.
            Case "austinrails"
                Dim austinRailsthreshold As New Threshold(100, 0)
                Dim LineDashStyleRail As New Pen(Color.DarkGreen, 2)
                LineDashStyleRail.DashStyle = DashStyle.Dash
                Dim austinRailSymbolRenderer As New SymbolRenderer(New LineSymbol(LineDashStyleRail))
                austinRailsthreshold.SymbolRenderers.Add(austinRailSymbolRenderer)
                Layer.Thresholds.Add(austinRailsthreshold)
                ' Here the legend takes the renderer's own Symbols, assigned after the renderer is
                ' built.
                SymbolDisplayerRailRoad.Symbols = austinRailSymbolRenderer.Symbols
            ' Points are drawn as images chosen by their "type" field at every zoom level; the
            ' label style changes at 3.5.
            Case "austinpoints"
                Dim austinPointsUpperthreshold As New Threshold(100, 3.5)
                Dim PointTypeSymbols As New MapSuite.SymbolValueCollection
                ' Image-style point symbols take their bitmaps from files; a missing file throws
                ' during Load, as with the polygon textures.
                Dim dot As New PointSymbol(PointStyleEnum.Image)
                dot.BitMap = New Bitmap("../sampledata/Textures/greendot.gif")
                Dim save As New PointSymbol(PointStyleEnum.Image)
                save.BitMap = New Bitmap("../sampledata/Textures/save.gif")
                Dim star As New PointSymbol(PointStyleEnum.Image)
                star.BitMap = New Bitmap("../sampledata/Textures/greenstar.gif")

                PointTypeSymbols.Add(New MapSuite.SymbolValueRenderer.Value("retail", dot))
                ' Legend indexes 0, 1 and 2 follow the Add order: retail, apartments, other.
                SymbolDisplayerRetail.Symbols = PointTypeSymbols(0).Symbols

                PointTypeSymbols.Add(New MapSuite.SymbolValueRenderer.Value("apartments", save))
                SymbolDisplayerApartment.Symbols = PointTypeSymbols(1).Symbols

                PointTypeSymbols.Add(New MapSuite.SymbolValueRenderer.Value("other", star))
                SymbolDisplayerOther.Symbols = PointTypeSymbols(2).Symbols

                Dim austinPointsSymbolRenderer As New SymbolValueRenderer("type", PointTypeSymbols)

                austinPointsUpperthreshold.SymbolRenderers.Add(austinPointsSymbolRenderer)
                ' Upper-threshold labels come from the "Name" field, black, offset 0, -16 from the
                ' point.
                Dim austinPointsLabelRenderer As New LabelRenderer("Name", New TextSymbol( _
                    New Font("Arial", 8, FontStyle.Bold), _
                    New SolidBrush(Color.Black), 0, -16))
                austinPointsUpperthreshold.LabelRenderers.Add(austinPointsLabelRenderer)

                'prepare Lower Level Threshold
                Dim austinPointsLowerthreshold As New Threshold(3.5, 0)
                'lowerthreshold refers to the same symbol renderer defined above but it'll applied text symbols.
                Dim austinPointsTextSymbols As New TextSymbolCollection
                'Adding 2 text symbols.
                austinPointsTextSymbols.Add(New MapSuite.TextSymbol( _
                    New Font("Arial", 8, FontStyle.Bold), _
                    New SolidBrush(Color.Black), _
                    0, -16 _
                    ))
                ' The second label copies the first at -1, -17, one unit off on each axis, in dark
                ' green; this is the same pairing as the polygon labels.
                austinPointsTextSymbols.Add(New MapSuite.TextSymbol( _
                    New Font("Arial", 8, FontStyle.Bold), _
                    New SolidBrush(Color.DarkGreen), _
                    -1, -17))
                'Prepare a label renderer
                Dim austinPointsLabelRenderer2 As New LabelRenderer("Name", austinPointsTextSymbols)
                'apply the symbol renderer as above
                austinPointsLowerthreshold.LabelRenderers.Add(austinPointsLabelRenderer2)
                ' The same point renderer instance is shared by both thresholds, so the icons do
                ' not change at the boundary.
                austinPointsLowerthreshold.SymbolRenderers.Add(austinPointsSymbolRenderer)
                'Adding them to the layer
                Layer.Thresholds.Add(austinPointsUpperthreshold)
                Layer.Thresholds.Add(austinPointsLowerthreshold)
        End Select
        ' The layer is added after its thresholds are built, whether or not any case matched.
        Map1.Layers.Add(Layer)
    End Sub

    ''' <summary>
    ''' Shows the Street, InterChange and ServiceDrive legend entries and their labels only at the
    ''' zoom levels where the lower street threshold applies. The width is converted from
    ''' Map1.MapUnit (feet) to miles: 15840 ft gives 3 miles, which is 3.5 or less, so they show;
    ''' 21120 ft gives 4 miles, so they hide.
    ''' </summary>
    Private Sub Map1_MapNewScaleFactor(ByVal Extent As MapSuite.Geometry.RectangleR, ByVal MapWidth As Integer, ByVal MapHeight As Integer, ByVal MapUnit As MapSuite.Geometry.MapLengthUnits) Handles Map1.MapNewScaleFactor
        ' 3.5 must stay equal to the threshold boundary in PrepareLayer, or the legend and the
        ' drawn streets disagree.
        If Extent.Width(Map1.MapUnit, MapLengthUnits.Mile) <= 3.5 Then
            SymbolDisplayerStreet.Visible = True
            SymbolDisplayerInterChange.Visible = True
            SymbolDisplayerServiceDrive.Visible = True
            lblStreet.Visible = True
            lblInterchange.Visible = True
            lblServiceDrive.Visible = True
        Else
            SymbolDisplayerStreet.Visible = False
            SymbolDisplayerInterChange.Visible = False
            SymbolDisplayerServiceDrive.Visible = False
            lblStreet.Visible = False
            lblInterchange.Visible = False
            lblServiceDrive.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Converts the mouse's pixel position to world coordinates and shows it three ways in the
    ''' status bar.
    ''' </summary>
    Private Sub Map1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Map1.MouseMove
        Dim LL As PointR = Me.Map1.ToWorldCoordinate(e.X, e.Y)
        ' Panel 0 shows the world point formatted by DecimalDegreesToDMS, panel 1 its raw X and Y,
        ' and panel 2 the pixel position.
        Me.StatusBar1.Panels(0).Text = Geometry.DecimalDegrees.DecimalDegreesToDMS(LL)
        Me.StatusBar1.Panels(1).Text = "X: " & LL.X & "  Y: " & LL.Y
        Me.StatusBar1.Panels(2).Text = "X: " & e.X & "  Y: " & e.Y
    End Sub

    ''' <summary>
    ''' Reports one measurement in panel 3, checking the track shapes in a fixed priority: polygon,
    ''' rectangle, ellipse, circle, then line. The first with a positive area or length wins; if
    ''' none qualifies, panel 3 keeps its previous text. Numbers are formatted to two decimals, so
    ''' 1.2345 square miles shows as 1.23.
    ''' </summary>
    Private Sub Map1_TrackShapesDraw(ByVal X As Integer, ByVal Y As Integer, ByVal G As System.Drawing.Graphics) Handles Map1.TrackShapesDraw
        If Map1.TrackPolygon.Area > 0 Then
            Me.StatusBar1.Panels(3).Text = "Area: " & FormatNumber(Map1.TrackPolygon.Area(Geometry.MapAreaUnits.SquareMiles), 2) & " sqrmi"
        ElseIf Map1.TrackRectangle.Area() > 0 And Not Map1.TrackRectangle.ZoomTool Then
            Me.StatusBar1.Panels(3).Text = "Area: " & FormatNumber(Map1.TrackRectangle.Area(Geometry.MapAreaUnits.SquareMiles), 2) & " sqrmi"
        ElseIf Map1.TrackEllipse.Area() > 0 Then
            Me.StatusBar1.Panels(3).Text = "Area: " & FormatNumber(Map1.TrackEllipse.Area(Geometry.MapAreaUnits.SquareMiles), 2) & " sqrmi"
        ElseIf Map1.TrackCircle.Area() > 0 Then
            Me.StatusBar1.Panels(3).Text = "Area: " & FormatNumber(Map1.TrackCircle.Area(Geometry.MapAreaUnits.SquareMiles), 2) & " sqrmi"
        ElseIf Map1.TrackLine.Length > 0 Then
            ' The line readout shows both the total length and the last segment, both in miles.
            Me.StatusBar1.Panels(3).Text = "Total Length: " & FormatNumber(Map1.TrackLine.Length(Geometry.MapLengthUnits.Mile), 2) & " mi" & "   Segment Length: " & FormatNumber(Map1.TrackLine.LastSegmentLength(Geometry.MapLengthUnits.Mile), 2) & " mi"
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the button's text, case-insensitively under Option Compare Text. ZIT and PAN
    ''' switch Map1's interactive mode and stay pushed; every other case acts once.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Select Case e.Button.Text
            Case "ZIT"
                e.Button.Pushed = True
                Me.Map1.Mode = MapSuite.WinformsLite.ModeType.TrackZoomIn
            Case "ZI"
                ' ZI and ZO pass the same amount, 40, in opposite directions.
                Me.Map1.ZoomIn(40)
            Case "ZO"
                Me.Map1.ZoomOut(40)
            Case "FE"
                ' Same view as the Load handler: the streets layer's extent after ScaleDown(20).
                Dim w As Geometry.RectangleR = Map1.Layers(3).Extent
                w.ScaleDown(20)
                Map1.CurrentExtent = w
            Case "TE"
                Me.Map1.ToggleMapExtents()
            Case "PE"
                Me.Map1.GetPreviousExtent()
            Case "PAN"
                e.Button.Pushed = True
                Me.Map1.Mode = MapSuite.WinformsLite.ModeType.Pan
            Case "P Left"
                ' All four pan buttons move by the same amount, 20.
                Me.Map1.Pan(MapSuite.PanDirection.PanLeft, 20)
            Case "P Right"
                Me.Map1.Pan(MapSuite.PanDirection.PanRight, 20)
            Case "P Up"
                Me.Map1.Pan(MapSuite.PanDirection.PanUp, 20)
            Case "P Down"
                Me.Map1.Pan(MapSuite.PanDirection.PanDown, 20)
            Case "Print"
                ' The preview uses Map1's own PrintDocument, switched to landscape first.
                ' ShowDialog is modal, so the dialog is disposed only after the user closes it.
                Dim PrintPreview As New PrintPreviewDialog
                Me.Map1.PrintDocument.DefaultPageSettings.Landscape = True
                PrintPreview.Document = Me.Map1.PrintDocument
                PrintPreview.ShowDialog()
                PrintPreview.Dispose()
        End Select

        ' Clears Pushed on every other button, so at most the clicked button stays pressed. A
        ' one-shot button such as ZI also un-pushes ZIT or PAN while leaving Map1.Mode unchanged.
        For Each PushButton As System.Windows.Forms.ToolBarButton In Me.ToolBar1.Buttons
            If PushButton IsNot e.Button Then
                PushButton.Pushed = False
            End If
        Next
    End Sub

End Class
