Imports MapSuite.Geometry
Imports MapSuite.WinformsLite

''' <summary>The drawing, navigation, legend and print jobs, through the forms.</summary>
Public Class DrawingTests
    ''' <summary>The colour the map shows at a world point.</summary>
    Private Shared Function ColorAt(ByVal map As MapLite, ByVal x As Double, ByVal y As Double) As Color
        ' Floor picks the pixel whose square contains the canvas point, where CInt would round to
        ' the nearest one and could land on the neighbour; the snapshot is disposed only after
        ' GetPixel has copied the colour out.
        Dim p As PointF = map.ToCanvasCoordinate(x, y)
        Using shot As Bitmap = FormHost.Snapshot(map)
            Return shot.GetPixel(CInt(Math.Floor(p.X)), CInt(Math.Floor(p.Y)))
        End Using
    End Function

    Private Shared Sub Near(ByVal expected As Color, ByVal actual As Color, Optional ByVal tolerance As Integer = 12)
        ' Alpha is ignored. Each channel goes through CInt first so the difference is an Integer
        ' and may go negative, e.g. expected R 10 against actual 20 gives −10, whose absolute
        ' value 10 passes the default tolerance of 12.
        Assert.True(Math.Abs(CInt(expected.R) - actual.R) <= tolerance AndAlso Math.Abs(CInt(expected.G) - actual.G) <= tolerance AndAlso Math.Abs(CInt(expected.B) - actual.B) <= tolerance, "expected " & expected.ToString() & ", got " & actual.ToString())
    End Sub

    Private Shared Function Centre(ByVal r As RectangleR) As PointR
        ' For MinX 0 and MaxX 10 the centre's X is 5. On a non-convex polygon the envelope's
        ' centre can fall outside the shape, so callers rely on their chosen shapes covering it.
        Return New PointR((r.MinX + r.MaxX) / 2, (r.MinY + r.MaxY) / 2)
    End Function

    <Fact>
    Sub SymbolRendererFillsCountiesAndSelectionIsPink()
        Using form As SampleApps.SQLApp = FormHost.Open(Of SampleApps.SQLApp)()
            ' Putting text on the clipboard first means the later ContainsImage check can only
            ' pass if executing the query put an image there.
            Clipboard.SetText("none")
            form.cmbQuery.SelectedIndex = 3
            form.cmdExecute.PerformClick()
            ' Shapes 101 and 102 are sampled at their envelope centres: the first must show the
            ' LightPink fill and the second the LightYellow one.
            Dim king As PointR = Centre(CType(form.Map1.Layers(0).GetShape(101), Polygon).Envelope.ToRectangleR())
            Dim other As PointR = Centre(CType(form.Map1.Layers(0).GetShape(102), Polygon).Envelope.ToRectangleR())
            Near(Color.LightPink, ColorAt(form.Map1, king.X, king.Y))
            Near(Color.LightYellow, ColorAt(form.Map1, other.X, other.Y))
            Assert.True(Clipboard.ContainsImage())
        End Using
    End Sub

    <Fact>
    Sub ValueRendererPicksEachFeaturesSymbolByItsField()
        Using form As SampleApps.ValueRenderersApp = FormHost.Open(Of SampleApps.ValueRenderersApp)()
            Dim water As MapSuite.Layer = form.Map1.Layers(1)
            Dim rows As DataTable = water.DataQuery("select * from utahhydropoly", True)
            ' Only Lake and Reservoir features are checked: lakes must show LightSkyBlue and
            ' reservoirs SeaGreen, each sampled at the vertical centre of its envelope.
            For Each row As DataRow In rows.Rows.Cast(Of DataRow).Where(Function(r) CStr(r("FEATURE")) = "Lake" OrElse CStr(r("FEATURE")) = "Reservoir")
                ' 5 km in from the left edge no stream crosses.
                Dim box As RectangleR = CType(row("Shape"), Polygon).Envelope.ToRectangleR()
                Near(If(CStr(row("FEATURE")) = "Lake", Color.LightSkyBlue, Color.SeaGreen), ColorAt(form.Map1, box.MinX + 5000, Centre(box).Y))
            Next
            ' The legend control's centre pixel must show the same lake colour as the map.
            Near(Color.LightSkyBlue, FormHost.Snapshot(form.SymbolDisplayerLake).GetPixel(form.SymbolDisplayerLake.Width \ 2, form.SymbolDisplayerLake.Height \ 2))
        End Using
    End Sub

    <Fact>
    Sub ClassBreaksDrawCitiesByPopulationThroughCustomDraw()
        Using form As SampleApps.LabelValueRenderersApp = FormHost.Open(Of SampleApps.LabelValueRenderersApp)()
            Dim cities As MapSuite.Layer = form.Map1.Layers(1)
            ' London (over 5 million) gets an 18-pixel circle, Bern (under 500,000) a 10-pixel one.
            Dim london As PointShape = CType(cities.GetShape(1), PointShape), bern As PointShape = CType(cities.GetShape(20), PointShape)
            Dim l As PointF = form.Map1.ToCanvasCoordinate(london.X, london.Y), b As PointF = form.Map1.ToCanvasCoordinate(bern.X, bern.Y)
            Using shot As Bitmap = FormHost.Snapshot(form.Map1)
                ' Seven pixels right of the centre lies inside an 18-pixel circle (radius 9) but
                ' outside a 10-pixel one (radius 5). So London's marker hides the LightGreen
                ' there, while Bern's background still shows it.
                Assert.NotEqual(Color.LightGreen.ToArgb(), shot.GetPixel(CInt(l.X) + 7, CInt(l.Y)).ToArgb())
                Near(Color.LightGreen, shot.GetPixel(CInt(b.X) + 7, CInt(b.Y)))
                ' The centre of Bern's marker must be strongly red, and so must the centre of the
                ' legend's fifth symbol displayer.
                Assert.True(shot.GetPixel(CInt(b.X), CInt(b.Y)).R > 200)
            End Using
            Assert.True(FormHost.Snapshot(form.SymbolDisplayer5).GetPixel(form.SymbolDisplayer5.Width \ 2, form.SymbolDisplayer5.Height \ 2).R > 200)
        End Using
    End Sub

    <Fact>
    Sub CustomDrawnAreaAndPointSymbols()
        Using form As SampleApps.CustomSymbolsApp = FormHost.Open(Of SampleApps.CustomSymbolsApp)()
            ' Inside Mexico the gradient shows, neither white nor the shadow's dark green; Mexico City is yellow.
            Dim inside As Color = ColorAt(form.Map1, -102, 24)
            ' The colour is only bounded, not matched exactly: it must differ from white and have
            ' R above 120 and G above 150.
            Assert.NotEqual(Color.White.ToArgb(), inside.ToArgb())
            Assert.True(inside.R > 120 AndAlso inside.G > 150, inside.ToString())
            Dim city As PointShape = CType(form.Map1.Layers(1).GetShape(1), PointShape)
            ' The city's marker is compared with a wider tolerance of 40 rather than the default
            ' 12.
            Near(Color.Yellow, ColorAt(form.Map1, city.X, city.Y), 40)
        End Using
    End Sub

    <Fact>
    Sub SymbolCollectionsDrawMexicosShadowAndShadowedRedLabels()
        Using form As SampleApps.SymbolCollectionApp = FormHost.Open(Of SampleApps.SymbolCollectionApp)()
            ' Mexico's east coast crosses 24 degrees north at -97.44; its shadow lies 3 pixels right and down.
            Dim coast As PointF = form.Map1.ToCanvasCoordinate(-97.44, 24)
            Dim city As PointShape = CType(form.Map1.Layers(1).GetShape(7), PointShape)
            Dim label As PointF = form.Map1.ToCanvasCoordinate(city.X, city.Y)
            Using shot As Bitmap = FormHost.Snapshot(form.Map1)
                ' Five pixels left of the coast lies on land (LightPink), two pixels right lies in
                ' the 3-pixel shadow (near black), and seven pixels right lies past the shadow on
                ' white.
                Near(Color.LightPink, shot.GetPixel(CInt(coast.X) - 5, CInt(coast.Y)))
                Near(Color.Black, shot.GetPixel(CInt(coast.X) + 2, CInt(coast.Y)), 40)
                Near(Color.White, shot.GetPixel(CInt(coast.X) + 7, CInt(coast.Y)))
                ' Samples a 60 by 20 block from 30 pixels left of the city to 29 right and from 30
                ' to 11 pixels above it. The label must show both red text pixels and near-black
                ' shadow pixels there.
                Dim text As List(Of Color) = (From x As Integer In Enumerable.Range(CInt(label.X) - 30, 60) From y As Integer In Enumerable.Range(CInt(label.Y) - 30, 20) Select shot.GetPixel(x, y)).ToList()
                Assert.Contains(text, Function(c) c.R > 200 AndAlso c.G < 60 AndAlso c.B < 60)
                Assert.Contains(text, Function(c) c.R < 40 AndAlso c.G < 40 AndAlso c.B < 40)
            End Using
        End Using
    End Sub

    <Fact>
    Sub ImageLayerDrawsTheAerialUnderTheRoadsAndFullExtentIsTheImage()
        Using form As SampleApps.ImageApp = FormHost.Open(Of SampleApps.ImageApp)()
            ' The image is opened by a path relative to the test's working directory, and its
            ' pixel is compared with the map's colour at the matching world point, with a
            ' tolerance of 30.
            Using tif As New Bitmap("../sampledata/usa/unionspring/doqq_cir_unionsprg_ny.tif")
                ' Pixel (40, 40) of the image lies 2,025 feet in from its top-left corner.
                Near(tif.GetPixel(40, 40), ColorAt(form.Map1, 730000 + 2025, 1062000 - 2025), 30)
            End Using
            FormHost.ClickButton(form.ToolBar1, "FE")
            Dim e As RectangleR = form.Map1.CurrentExtent
            ' After Full Extent the width must be 16000 × 0.8 = 12800 and the centre X 738000; the
            ' precision argument compares both to three decimal places.
            Assert.Equal(16000 * 0.8, e.MaxX - e.MinX, 3)
            Assert.Equal(738000, (e.MinX + e.MaxX) / 2, 3)
        End Using
    End Sub

    ''' <summary>Every form's toolbar navigates, and the pointer's position fills panels 0 to 2.</summary>
    <Theory>
    <InlineData("ComboQuery")>
    <InlineData("CustomSymbolsApp")>
    <InlineData("DistanceQueriesApp")>
    <InlineData("ImageApp")>
    <InlineData("LabelValueRenderersApp")>
    <InlineData("LayerInfoApp")>
    <InlineData("MapEvents")>
    <InlineData("SQLApp")>
    <InlineData("SelectedInfoApp")>
    <InlineData("ShapesFromLayersApp")>
    <InlineData("ShapesFromTable")>
    <InlineData("SpatialQueriesApp")>
    <InlineData("StreetMapApp")>
    <InlineData("SymbolCollectionApp")>
    <InlineData("ValueRenderersApp")>
    Sub ToolbarNavigatesAndStatusBarReadsThePointer(ByVal name As String)
        Using form As Form = FormHost.Open(name)
            Dim m As MapLite = FormHost.Find(Of MapLite)(form, "Map1")
            Dim bar As ToolBar = FormHost.Find(Of ToolBar)(form, "ToolBar1")
            Dim start As RectangleR = m.CurrentExtent
            ' The check lambda takes the expected width as a fraction of the starting width, and
            ' centre shifts in units of the starting width and height, compared to six decimal
            ' places.
            Dim w As Double = start.MaxX - start.MinX, h As Double = start.MaxY - start.MinY
            Dim check As Action(Of Double, Double, Double) = Sub(width As Double, dx As Double, dy As Double)
                            Dim e As RectangleR = m.CurrentExtent
                            Assert.Equal(width, (e.MaxX - e.MinX) / w, 6)
                            Assert.Equal(Centre(start).X + dx * w, Centre(e).X, 6)
                            Assert.Equal(Centre(start).Y + dy * h, Centre(e).Y, 6)
                        End Sub
            ' The widths traced are 1 → 0.6 after ZI → 0.84 after ZO (0.6 × 1.4) → 0.6 after PE,
            ' then 1 and 0.6 after the two TE clicks, with the centre unmoved throughout.
            FormHost.ClickButton(bar, "ZI") : check(0.6, 0, 0)
            FormHost.ClickButton(bar, "ZO") : check(0.84, 0, 0)
            FormHost.ClickButton(bar, "PE") : check(0.6, 0, 0)
            FormHost.ClickButton(bar, "TE") : check(1, 0, 0)
            FormHost.ClickButton(bar, "TE") : check(0.6, 0, 0)
            ' Each pan moves the centre by 0.12 of the starting size, which is 0.2 of the current
            ' 0.6 width. Up raises the world Y, and the four pans return the centre to where it
            ' began.
            FormHost.ClickButton(bar, "P Left") : check(0.6, -0.12, 0)
            FormHost.ClickButton(bar, "P Up") : check(0.6, -0.12, 0.12)
            FormHost.ClickButton(bar, "P Right") : check(0.6, 0, 0.12)
            FormHost.ClickButton(bar, "P Down") : check(0.6, 0, 0)
            FormHost.ClickButton(bar, "FE")
            ' ImageApp's full extent is not its starting extent, so only the other forms are held
            ' to a width of 1 there.
            If name <> "ImageApp" Then check(1, 0, 0)
            FormHost.ClickButton(bar, "ZIT")
            Assert.Equal(ModeType.ZoomIn, m.Mode)
            FormHost.ClickButton(bar, "PAN")
            Assert.Equal(ModeType.Pan, m.Mode)
            ' Pressing PAN must leave it as the only pushed button, so the ZIT button pressed just
            ' before must have been released.
            Assert.Equal(New String() {"PAN"}, bar.Buttons.Cast(Of ToolBarButton).Where(Function(b) b.Pushed).Select(Function(b) b.Text))

            ' After a move to canvas (30, 40), panel 0 holds the DMS text of the world point,
            ' panel 1 its world X and Y separated by two spaces, and panel 2 the raw pixel
            ' position.
            FormHost.Mouse(m, "Move", 30, 40)
            Dim p As PointR = m.ToWorldCoordinate(30, 40)
            Dim status As StatusBar = FormHost.Find(Of StatusBar)(form, "StatusBar1")
            Assert.Equal(DecimalDegrees.DecimalDegreesToDMS(p), status.Panels(0).Text)
            Assert.Equal("X: " & p.X & "  Y: " & p.Y, status.Panels(1).Text)
            Assert.Equal("X: 30  Y: 40", status.Panels(2).Text)
        End Using
    End Sub

    ''' <summary>Zoomed out past its layers' upper threshold, read from the map's degrees, the map draws nothing.</summary>
    <Theory>
    <InlineData("CustomSymbolsApp", 10000.0)>
    <InlineData("LayerInfoApp", 4000.0)>
    <InlineData("SQLApp", 100000 / 111.31949)>
    Sub NothingDrawsPastTheUpperThreshold(ByVal name As String, ByVal degrees As Double)
        Using form As Form = FormHost.Open(name)
            Dim m As MapLite = FormHost.Find(Of MapLite)(form, "Map1")
            Dim bar As ToolBar = FormHost.Find(Of ToolBar)(form, "ToolBar1")
            ' Zooms out until the width first reaches the given value. The loop ends only because
            ' each ZO click widens the extent.
            While m.CurrentExtent.MaxX - m.CurrentExtent.MinX < degrees
                FormHost.ClickButton(bar, "ZO")
            End While
            Using shot As Bitmap = FormHost.Snapshot(m)
                ' A 200 by 200 block around the map's centre must be one colour, the one at its
                ' top-left corner. Any drawn feature inside it would break that.
                Dim x0 As Integer = m.Width \ 2 - 100, y0 As Integer = m.Height \ 2 - 100
                Dim background As Integer = shot.GetPixel(x0, y0).ToArgb()
                Assert.All((From x As Integer In Enumerable.Range(x0, 200) From y As Integer In Enumerable.Range(y0, 200) Select shot.GetPixel(x, y).ToArgb()), Sub(c As Integer) Assert.Equal(background, c))
            End Using
        End Using
    End Sub

    <Fact>
    Sub MapEventsPaintsEachSketchAtItsDepth()
        Using form As SampleApps.MapEvents = FormHost.Open(Of SampleApps.MapEvents)()
            Dim m As MapLite = form.Map1
            ' Converts a world point to a whole canvas pixel; CInt rounds to the nearest one.
            Dim px As Func(Of Double, Double, Point) = Function(x As Double, y As Double) As Point
                         Dim p As PointF = m.ToCanvasCoordinate(x, y)
                         Return New Point(CInt(p.X), CInt(p.Y))
                     End Function
            ' A polygon over part of Highway 57: the road stays on top of the white polygon.
            FormHost.ClickButton(form.ToolBar1, "Polygon")
            ' Each vertex is a press and release at the same pixel. The fourth corner is first
            ' only hovered, while the sketch is open, so the Area readout in panel 3 can be
            ' checked before that vertex is placed.
            For Each c As Point In {px(-102, 26.8), px(-99.8, 26.8), px(-99.8, 28.2)}
                FormHost.Mouse(m, "Down", c.X, c.Y)
                FormHost.Mouse(m, "Up", c.X, c.Y)
            Next
            Dim last As Point = px(-102, 28.2)
            FormHost.Mouse(m, "Move", last.X, last.Y)
            Assert.StartsWith("Area: ", form.StatusBar1.Panels(3).Text)
            FormHost.Mouse(m, "Down", last.X, last.Y)
            FormHost.Mouse(m, "Up", last.X, last.Y)
            ' The last press passes a click count of 2 as the double-click that finishes the
            ' polygon. After it, white fills the inside and the road (red, tolerance 40) still
            ' shows on top.
            FormHost.Mouse(m, "Down", last.X, last.Y, 2)
            Near(Color.White, ColorAt(m, -101.6, 27.1))
            Near(Color.Red, ColorAt(m, -100.836, 27.5), 40)

            ' A rectangle around Monterrey covers the road but not the city.
            FormHost.ClickButton(form.ToolBar1, "Rectangle")
            ' The rectangle is dragged between the canvas pixels of its two world corners.
            Dim a As Point = px(-101, 25.2), b As Point = px(-99.6, 26.2)
            FormHost.Drag(m, a.X, a.Y, b.X, b.Y)
            Near(Color.White, ColorAt(m, -100.268, 25.4))
            Near(Color.LightGreen, ColorAt(m, -100.32, 25.67))

            ' An ellipse over Guadalajara covers the city and its label too.
            Near(Color.LightGreen, ColorAt(m, -103.35, 20.67))
            FormHost.ClickButton(form.ToolBar1, "Ellipse")
            a = px(-104.5, 19.5) : b = px(-102.2, 21.9)
            FormHost.Drag(m, a.X, a.Y, b.X, b.Y)
            Near(Color.White, ColorAt(m, -103.35, 20.67))
            Near(Color.LightPink, ColorAt(m, -101.5, 20.67), 30)
        End Using
    End Sub

    <Fact>
    Sub LabelValueLegendShowsOtherCitiesBelow2500Kilometres()
        Using form As SampleApps.LabelValueRenderersApp = FormHost.Open(Of SampleApps.LabelValueRenderersApp)()
            ' The OtherCity legend starts hidden and must appear once the width drops below 2500
            ' km, measured by converting the extent's width from degrees. Full Extent must hide it
            ' again.
            Assert.False(form.SymbolDisplayerOtherCity.Visible)
            While form.Map1.CurrentExtent.Width(MapLengthUnits.DecimalDegrees, MapLengthUnits.Kilometer) >= 2500
                FormHost.ClickButton(form.ToolBar1, "ZI")
            End While
            Assert.True(form.SymbolDisplayerOtherCity.Visible)
            Assert.True(form.lblOtherCity.Visible)
            FormHost.ClickButton(form.ToolBar1, "FE")
            Assert.False(form.SymbolDisplayerOtherCity.Visible)
        End Using
    End Sub

    <Fact>
    Sub StreetMapShowsStreetLegendAndLabelsBelowThreeAndAHalfMiles()
        Using form As SampleApps.StreetMapApp = FormHost.Open(Of SampleApps.StreetMapApp)()
            ' At the start the street legend is hidden, and the map's corner pixel and the
            ' education legend's centre pixel show their expected colours.
            Assert.False(form.SymbolDisplayerStreet.Visible)
            Near(Color.LightGoldenrodYellow, FormHost.Snapshot(form.Map1).GetPixel(2, 2))
            Near(Color.LightSeaGreen, FormHost.Snapshot(form.SymbolDisplayerEducation).GetPixel(form.SymbolDisplayerEducation.Width \ 2, form.SymbolDisplayerEducation.Height \ 2))
            ' Zooms in until the width is at most 3.5 miles; at that point the street, interchange
            ' and service-drive legends and the street label must all be visible.
            While form.Map1.CurrentExtent.Width(MapLengthUnits.Feet, MapLengthUnits.Miles) > 3.5
                FormHost.ClickButton(form.ToolBar1, "ZI")
            End While
            Assert.True(form.SymbolDisplayerStreet.Visible AndAlso form.SymbolDisplayerInterChange.Visible AndAlso form.SymbolDisplayerServiceDrive.Visible)
            Assert.True(form.lblStreet.Visible)
        End Using
    End Sub

    ''' <summary>
    ''' Clicks Print as many times as asked; each preview is snapshotted, then closed. Any other dialog
    ''' on the way, such as Mono's message that no printer is installed, is closed too and fails the
    ''' test, which would otherwise wait on it for ever.
    ''' </summary>
    Private Shared Function Previews(ByVal form As Form, ByVal prints As Integer) As List(Of Bitmap)
        ' Screenshots are kept in the order the previews appeared; the titles of any other dialogs
        ' are gathered so they can fail the test after the loop.
        Dim shots As New List(Of Bitmap), others As New List(Of String)
        ' A Windows Forms timer ticks on the UI thread, including inside a modal dialog's message
        ' loop. That lets it close the dialog that each Print click blocks on.
        Dim closer As New Timer With {.Interval = 300}
        AddHandler closer.Tick, Sub()
                                    ' ToList copies the matching forms first, because closing a
                                    ' form while enumerating OpenForms would change that
                                    ' collection underneath the loop.
                                    For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(open) open IsNot form AndAlso open.Modal).ToList()
                                        If TypeOf f Is PrintPreviewDialog Then
                                            shots.Add(FormHost.Snapshot(CType(f, PrintPreviewDialog).PrintPreviewControl))
                                        Else
                                            others.Add(f.Text)
                                        End If
                                        f.Close()
                                    Next
                                End Sub
        closer.Start()
        For i As Integer = 1 To prints
            FormHost.ClickButton(FormHost.Find(Of ToolBar)(form, "ToolBar1"), "Print")
        Next
        closer.Stop()
        Assert.Empty(others)
        Return shots
    End Function

    <Theory>
    <InlineData("ImageApp")>
    <InlineData("StreetMapApp")>
    Sub PrintPreviewsOneLandscapePageWithTheMap(ByVal name As String)
        Using form As Form = FormHost.Open(name)
            ' One Print click runs the form's own print path. The document is then printed again
            ' into a PreviewPrintController, which keeps its pages as in-memory images to inspect.
            Previews(form, 1)
            Dim document As Printing.PrintDocument = FormHost.Find(Of MapLite)(form, "Map1").PrintDocument
            Assert.True(document.DefaultPageSettings.Landscape)
            Dim preview As New Printing.PreviewPrintController()
            document.PrintController = preview
            document.Print()
            Dim pages As Printing.PreviewPageInfo() = preview.GetPreviewPageInfo()
            Assert.Single(pages)
            Dim page As Bitmap = CType(pages(0).Image, Bitmap)
            ' The pixel a third of the way into the page must not be white, so some of the map was
            ' drawn on the single landscape page.
            Assert.NotEqual(Color.White.ToArgb(), page.GetPixel(page.Width \ 3, page.Height \ 3).ToArgb())
        End Using
    End Sub

    <Fact>
    Sub SecondPrintPreviewAlsoShowsTheMap()
        Using form As SampleApps.StreetMapApp = FormHost.Open(Of SampleApps.StreetMapApp)()
            ' Index 1 is the second preview, and the indexing fails if fewer than two were
            ' captured; the corner pixel serves as the preview's background colour.
            Dim shot As Bitmap = Previews(form, 2)(1), background As Color = shot.GetPixel(0, 0)
            ' Counts every pixel that is neither the background nor white. More than 500 of them
            ' means the map appeared on the second preview as well.
            Dim mapPixels As Integer = (From x As Integer In Enumerable.Range(0, shot.Width) From y As Integer In Enumerable.Range(0, shot.Height) Let c As Color = shot.GetPixel(x, y)
                                        Where c.ToArgb() <> background.ToArgb() AndAlso c.ToArgb() <> Color.White.ToArgb()).Count()
            Assert.True(mapPixels > 500, mapPixels.ToString())
        End Using
    End Sub

    <Fact>
    Sub SpatialQueriesAppDrawsSelectedCountiesInTheSelectionColour()
        Using form As SampleApps.SpatialQueriesApp = FormHost.Open(Of SampleApps.SpatialQueriesApp)()
            form.ComboBoxSpatialRules.SelectedIndex = 3
            Dim county As RectangleR = CType(form.Map1.Layers(0).GetShape(50), Polygon).Envelope.ToRectangleR()
            ' Clicks a point a quarter of the way in from county 50's lower-left envelope corner,
            ' which must select only that county.
            Dim p As PointF = form.Map1.ToCanvasCoordinate(county.MinX + (county.MaxX - county.MinX) / 4, county.MinY + (county.MaxY - county.MinY) / 4)
            FormHost.ClickButton(form.ToolBar1, "Point")
            FormHost.Mouse(form.Map1, "Down", CInt(p.X), CInt(p.Y))
            FormHost.Mouse(form.Map1, "Up", CInt(p.X), CInt(p.Y))
            Assert.Equal(New Integer() {50}, form.Map1.Layers(0).GetSelected())
            Dim selected As Color = ColorAt(form.Map1, Centre(county).X, Centre(county).Y)
            ' The point one county-width east of the centre must keep the unselected LightSkyBlue.
            ' The selected centre's blue must differ from LightSkyBlue's blue of 250 by more than
            ' 100, i.e. be below 150.
            Near(Color.LightSkyBlue, ColorAt(form.Map1, Centre(county).X + (county.MaxX - county.MinX), Centre(county).Y))
            Assert.True(Math.Abs(CInt(selected.B) - Color.LightSkyBlue.B) > 100, selected.ToString())
        End Using
    End Sub

    ''' <summary>The bar is 1, 2 or 5 times a power of ten metres long at the map's scale.</summary>
    <Fact>
    Sub ScaleBarShowsARoundLengthAtTheMapsScale()
        Using form As Form = FormHost.Open("DistanceQueriesApp")
            Dim m As MapLite = FormHost.Find(Of MapLite)(form, "Map1")
            Dim bar As ScaleBar = FormHost.Find(Of ScaleBar)(form, "ScaleBar1")
            Dim e As RectangleR = m.CurrentExtent
            ' Takes the larger of the horizontal and vertical world units per pixel and scales it
            ' by 111319.49 to get the length one pixel of the bar stands for.
            Dim metres As Double = Math.Max((e.MaxX - e.MinX) / m.Width, (e.MaxY - e.MinY) / m.Height) * 111319.49
            Using shot As Bitmap = FormHost.Snapshot(bar)
                Dim x As Integer = 10
                ' Walks right from x = 10 while the next pixel on the row seven pixels above the
                ' bottom is black. If the bar runs from 10 to 109, x ends at 109 and the bar is
                ' 100 pixels.
                While shot.GetPixel(x + 1, bar.Height - 7).ToArgb() = Color.Black.ToArgb()
                    x += 1
                End While
                Dim length As Double = (x - 9) * metres
                ' For a length of 2300 the power is 1000 and the ratio 2.3, which fails. A ratio
                ' of 9.97 rounds to 10.0, which is why 10 is accepted alongside 1, 2 and 5.
                Dim power As Double = Math.Pow(10, Math.Floor(Math.Log10(length)))
                Assert.Contains(Math.Round(length / power, 1), {1.0, 2.0, 5.0, 10.0})
            End Using
        End Using
    End Sub
End Class
