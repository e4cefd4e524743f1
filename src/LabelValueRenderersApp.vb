' Builds a map of European countries and cities: each city gets a circle sized by its population
' and a name label chosen by its capital flag, and which layers show depends on zoom width. Load
' passes each new layer to PrepareLayer, which attaches thresholds and renderers based on the
' shape name and then adds the layer to the map. Five point symbols share one gradient-circle
' routine through their CustomDraw events. The legend controls get the same symbol and label
' objects the renderers use. The scale handler keeps the other-city legend in step with the 2500
' km threshold.
Option Compare Text

Imports MapSuite
Imports MapSuite.SymbolClassBreakRenderer
Imports MapSuite.Geometry
Imports MapSuite.WinformsLite

Partial Public Class LabelValueRenderersApp

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Declared WithEvents so the CustomDraw handlers below can paint each symbol; diameters grow
    ''' from 10 to 18 pixels in symbol order.
    ''' </summary>
    Private WithEvents mCustomPointSymbol1 As New MapSuite.PointSymbol(MapSuite.PointStyleEnum.EmbeddedPoint)
    Private WithEvents mCustomPointSymbol2 As New MapSuite.PointSymbol(MapSuite.PointStyleEnum.EmbeddedPoint)
    Private WithEvents mCustomPointSymbol3 As New MapSuite.PointSymbol(MapSuite.PointStyleEnum.EmbeddedPoint)
    Private WithEvents mCustomPointSymbol4 As New MapSuite.PointSymbol(MapSuite.PointStyleEnum.EmbeddedPoint)
    Private WithEvents mCustomPointSymbol5 As New MapSuite.PointSymbol(MapSuite.PointStyleEnum.EmbeddedPoint)

    Private Sub LabelValueRenderersApp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Map1.MapUnit = MapSuite.Geometry.MapLengthUnits.DecimalDegree

        'now create two layers and add them to the map
        'first layer: europe boundary
        PrepareLayer(New Layer("..\sampledata\europe\europecountries.shp"))

        'second layer: Europe cities
        PrepareLayer(New Layer("..\sampledata\europe\europecities.shp"))

        ' The "FE" toolbar button repeats these three steps, so the start view and the full-extent
        ' view change together only if both are edited.
        Dim extent As RectangleR = Map1.Layers(1).Extent
        extent.ScaleUp(4)
        Map1.CurrentExtent = extent


        Map1.Refresh()
    End Sub


    'Note :if you need the label to display for a  given actual map distance,
    'then must wite the conditional statement in the Wheel rotate event of mapLite..

    Private Sub PrepareLayer(ByVal Layer As Layer)

        ' Makes the Threshold bounds below (10000, 2500, 0) count in kilometers rather than the
        ' map's decimal degrees.
        Layer.ThresholdExtentsUnit = MapLengthUnits.Kilometer

        ' Option Compare Text makes this match ignore case. A layer whose name matches neither
        ' case is still added, but with no thresholds.
        Select Case Layer.ShapeName
            Case "europecountries"
                'SymbolRenderer is designed for solid rendering. Basically, draw one symbol for every feature
                Dim tr As New Threshold(10000, 0)
                ' Countries get a black outline and light green fill across the whole 0 to 10000
                ' range.
                Dim sr As New SymbolRenderer(New AreaSymbol(New Pen(Color.Black), New SolidBrush(Color.LightGreen)))
                tr.SymbolRenderers.Add(sr)
                Layer.Thresholds.Add(tr)
            Case "europecities"
                'first, do symbol rendering. Display only the cities
                Dim tr As New Threshold(10000, 2500)

                'use SymbolClassBreakRenderer to draw different circle
                'size for different population
                Dim breaks As SymbolClassBreakCollection = New SymbolClassBreakCollection
                ' Each break is read back by index right after it is added, so breaks(0) to
                ' breaks(2) follow this add order. The legend controls then share the renderer's
                ' own symbol collections.
                breaks.Add(New ClassBreak(500000, mCustomPointSymbol1))
                SymbolDisplayer1.Symbols = breaks(0).BelowBreakSymbols
                breaks.Add(New ClassBreak(1000000, mCustomPointSymbol2))
                SymbolDisplayer2.Symbols = breaks(1).BelowBreakSymbols
                breaks.Add(New ClassBreak(2000000, mCustomPointSymbol3))
                SymbolDisplayer3.Symbols = breaks(2).BelowBreakSymbols
                ' The cap gets two symbols: the 18-pixel symbol5 is passed first and the 16-pixel
                ' symbol4 second. SymbolDisplayer4 shows its below-break symbols and
                ' SymbolDisplayer5 its above-break symbols.
                Dim breakCap As New ClassBreakCap(5000000, mCustomPointSymbol5, mCustomPointSymbol4)
                breaks.Add(breakCap)
                SymbolDisplayer4.Symbols = breakCap.BelowBreakSymbols
                SymbolDisplayer5.Symbols = breakCap.AboveBreakSymbols


                ' Class breaks are compared against the "population" field. The same renderer
                ' instance is reused by the lower threshold, so the circles look the same at every
                ' zoom.
                Dim sr As New SymbolClassBreakRenderer("population", breaks)
                tr.SymbolRenderers.Add(sr)

                'second, do some label rendering
                'Draw the capital city name
                Dim capitalLabels As New LabelValueCollection
                ' Only features whose Capital value is "Y" get this 12pt bold label, drawn with a
                ' 0, -18 offset from the point.
                capitalLabels.Add(New LabelValueRenderer.LabelValue("Y", New TextSymbol(New Font("Arial", 12, FontStyle.Bold), New SolidBrush(Color.Black), 0, -18)))

                Dim capitalRenderer As New LabelValueRenderer("Capital", "Name", capitalLabels)
                tr.LabelRenderers.Add(capitalRenderer)

                'attach the two renderers to layer threshold
                Layer.Thresholds.Add(tr)

                'Draw the other cities
                'For zoom level smaller than 2500, also show the names of the other cities
                Dim tr_otherCities As New Threshold(2500, 0)
                ' Symbols are added again here because each threshold draws only its own
                ' renderers.
                tr_otherCities.SymbolRenderers.Add(sr)

                'create a pair of labels to display
                Dim otherCityLabels As New LabelValueCollection
                ' The "Y" label is repeated so capitals keep their larger style below 2500 km. "N"
                ' cities get a smaller 8pt label with a -15 offset.
                otherCityLabels.Add(New LabelValueRenderer.LabelValue("Y", New TextSymbol(New Font("Arial", 12, FontStyle.Bold), New SolidBrush(Color.Black), 0, -18)))

                otherCityLabels.Add(New LabelValueRenderer.LabelValue("N", New TextSymbol(New Font("Arial", 8, FontStyle.Bold), New SolidBrush(Color.Black), 0, -15)))

                Dim otherCityRenderer As New LabelValueRenderer("Capital", "Name", otherCityLabels)
                tr_otherCities.LabelRenderers.Add(otherCityRenderer)

                ' Index 0 is the "Y" entry and 1 is "N", following the Add order above. The sample
                ' city names only fill the legend.
                SymbolDisplayerCapital.TextSymbols = otherCityLabels(0).TextSymbols
                SymbolDisplayerCapital.Text = "Madrid"

                SymbolDisplayerOtherCity.TextSymbols = otherCityLabels(1).TextSymbols
                SymbolDisplayerOtherCity.Text = "Barcelona"

                Layer.Thresholds.Add(tr_otherCities)

        End Select

        ' The layer joins the map only after its thresholds are set, so its first draw already
        ' uses them.
        Map1.Layers.Add(Layer)
    End Sub

    Private Sub Map1_MapNewScaleFactor(ByVal Extent As MapSuite.Geometry.RectangleR, ByVal MapWidth As Integer, ByVal MapHeight As Integer, ByVal MapUnit As MapSuite.Geometry.MapLengthUnits) Handles Map1.MapNewScaleFactor
        ' Width is converted from the map unit to kilometers and compared with 2500, the top of
        ' tr_otherCities. For example, a 3000 km wide view hides the other-city legend.
        If Extent.Width(Map1.MapUnit, MapLengthUnits.Kilometer) < 2500 Then
            SymbolDisplayerOtherCity.Visible = True
            lblOtherCity.Visible = True
        Else
            SymbolDisplayerOtherCity.Visible = False
            lblOtherCity.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The five handlers differ only in the diameter they pass.
    ''' </summary>
    Private Sub mCustomPointSymbol1_CustomDraw(ByVal g As System.Drawing.Graphics, ByVal PointF As System.Drawing.PointF, ByVal PointSymbol As MapSuite.PointSymbol) Handles mCustomPointSymbol1.CustomDraw
        DrawCustomPointSymbol(g, PointF, 10)
    End Sub

    Private Sub mCustomPointSymbol2_CustomDraw(ByVal g As System.Drawing.Graphics, ByVal PointF As System.Drawing.PointF, ByVal PointSymbol As MapSuite.PointSymbol) Handles mCustomPointSymbol2.CustomDraw
        DrawCustomPointSymbol(g, PointF, 12)
    End Sub

    Private Sub mCustomPointSymbol3_CustomDraw(ByVal g As System.Drawing.Graphics, ByVal PointF As System.Drawing.PointF, ByVal PointSymbol As MapSuite.PointSymbol) Handles mCustomPointSymbol3.CustomDraw
        DrawCustomPointSymbol(g, PointF, 14)
    End Sub

    Private Sub mCustomPointSymbol4_CustomDraw(ByVal g As System.Drawing.Graphics, ByVal PointF As System.Drawing.PointF, ByVal PointSymbol As MapSuite.PointSymbol) Handles mCustomPointSymbol4.CustomDraw
        DrawCustomPointSymbol(g, PointF, 16)
    End Sub

    Private Sub mCustomPointSymbol5_CustomDraw(ByVal g As System.Drawing.Graphics, ByVal PointF As System.Drawing.PointF, ByVal PointSymbol As MapSuite.PointSymbol) Handles mCustomPointSymbol5.CustomDraw
        DrawCustomPointSymbol(g, PointF, 18)
    End Sub

    Private Sub DrawCustomPointSymbol(ByVal g As System.Drawing.Graphics, ByVal PointF As System.Drawing.PointF, ByVal Size As Single)
        Dim gp As New System.Drawing.Drawing2D.GraphicsPath
        Dim pgb As System.Drawing.Drawing2D.PathGradientBrush
        ' Centers a Size-by-Size square on the point: Size 10 at (100, 50) gives Rectangle(95, 45,
        ' 10, 10).
        Dim r As Rectangle = New System.Drawing.Rectangle(CInt(PointF.X - Size / 2), CInt(PointF.Y - Size / 2), CInt(Size), CInt(Size))
        gp.AddEllipse(r)
        ' The gradient follows the ellipse's path points: orange at the center fading to red at
        ' the edge. FocusScales 0.1 keeps the solid orange core at a tenth of the size.
        pgb = New System.Drawing.Drawing2D.PathGradientBrush(gp.PathPoints)
        Dim colors As Color() = New Color() {Color.Red}
        pgb.CenterColor = Color.Orange
        pgb.SurroundColors = colors
        pgb.FocusScales = New PointF(0.1F, 0.1F)

        g.FillEllipse(pgb, r)
        ' The brush and path are created on every draw call, so they are disposed here before
        ' returning.
        pgb.Dispose()
        gp.Dispose()
    End Sub

    Private Sub Map1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Map1.MouseMove
        ' Panel 0 shows the world position in degrees-minutes-seconds, panel 1 raw world X/Y, and
        ' panel 2 the pixel position.
        Dim w As PointR = Map1.ToWorldCoordinate(e.X, e.Y)
        StatusBar1.Panels(0).Text = DecimalDegrees.DecimalDegreesToDMS(w)
        StatusBar1.Panels(1).Text = "X: " & w.X & "  Y: " & w.Y
        StatusBar1.Panels(2).Text = "X: " & e.X & "  Y: " & e.Y
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' "ZIT" and "PAN" switch the mouse mode and stay pushed. The other buttons act once on the
        ' current extent.
        Select Case e.Button.Text
            Case "ZIT"
                e.Button.Pushed = True
                Map1.Mode = ModeType.TrackZoomIn
            Case "ZI"
                Map1.ZoomIn(40)
            Case "ZO"
                Map1.ZoomOut(40)
            Case "FE"
                Dim extent As RectangleR = Map1.Layers(1).Extent
                extent.ScaleUp(4)
                Map1.CurrentExtent = extent
            Case "TE"
                Map1.ToggleMapExtents()
            Case "PE"
                Map1.GetPreviousExtent()
            Case "PAN"
                e.Button.Pushed = True
                Map1.Mode = ModeType.Pan
            Case "P Left"
                Map1.Pan(PanDirection.PanWest, 20)
            Case "P Right"
                Map1.Pan(PanDirection.PanEast, 20)
            Case "P Up"
                Map1.Pan(PanDirection.PanNorth, 20)
            Case "P Down"
                Map1.Pan(PanDirection.PanSouth, 20)

        End Select

        'Set all the other buttons' pushed status as false
        Dim bt As ToolBarButton
        ' Un-pushes every button except the one clicked, so at most one button appears pushed
        ' after any click.
        For Each bt In Me.ToolBar1.Buttons
            If bt IsNot e.Button Then
                bt.Pushed = False
            End If
        Next
    End Sub
End Class
