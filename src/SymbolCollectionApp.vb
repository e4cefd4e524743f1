' Sets up a map of Mexico with a city layer, then lets the user explore it from a toolbar and a
' status bar. On load, each shapefile becomes a layer and PrepareLayer gives it threshold-bound
' renderers chosen by its shape name. Mouse moves report the cursor position in three forms, and
' toolbar clicks zoom, pan or switch the map's mouse mode. Text comparison makes the shape-name
' and button-text matches below case-insensitive.
Option Compare Text
Imports MapSuite

Public Class SymbolCollectionApp
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

    ''' <summary>
    ''' The map unit is set before any layer is added, and Refresh runs once after both layers are
    ''' in place.
    ''' </summary>
    Private Sub SymbolCollectionApp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Map1.MapUnit = Geometry.MapLengthUnits.DecimalDegrees
        PrepareLayer(New Layer("..\sampledata\mexico\mexico.shp"))
        PrepareLayer(New Layer("..\sampledata\mexico\cities.shp"))
        Map1.Refresh()
    End Sub

    Private Sub PrepareLayer(ByVal Layer As Layer)
        'Make sure just show stuff when extents is lower than 10000.
        'Larger than 10000, rendering will be stopped.
        Layer.ThresholdExtentsUnit = Geometry.MapLengthUnits.Miles
        ' A layer whose shape name matches neither case gets no threshold but is still added to
        ' the map below.
        Select Case Layer.ShapeName
            Case "mexico"
                Dim threshold As Threshold = New Threshold(10000, 0)
                Dim symbols As SymbolCollection = New SymbolCollection
                ' The black symbol is added first and takes two extra arguments (3, 3); the light
                ' pink fill follows it with the same pen.
                symbols.Add(New AreaSymbol(New Pen(Color.Black), New SolidBrush(Color.Black), 3, 3))
                symbols.Add(New AreaSymbol(New Pen(Color.Black), New SolidBrush(Color.LightPink)))
                Dim render As SymbolRenderer = New SymbolRenderer(symbols)
                threshold.SymbolRenderers.Add(render)
                Layer.Thresholds.Add(threshold)

            Case "cities"
                Dim threshold As Threshold = New Threshold(10000, 0)
                Dim symbols As SymbolCollection = New SymbolCollection
                symbols.Add(New PointSymbol(PointStyleEnum.Circle, New Pen(Color.Black), New SolidBrush(Color.Black), 10, 3, 3, 0))
                symbols.Add(New PointSymbol(PointStyleEnum.Circle, New Pen(Color.Black), New SolidBrush(Color.LightGreen), 10))
                Dim render As SymbolRenderer = New SymbolRenderer(symbols)
                threshold.SymbolRenderers.Add(render)

                Dim labels As TextSymbolCollection = New TextSymbolCollection
                ' The two labels differ by one unit in each offset, (0, -20) against (-1, -21),
                ' with black added before red.
                labels.Add(New TextSymbol(New Font("Arial", 12, FontStyle.Bold), New SolidBrush(Color.Black), 0, -20))
                labels.Add(New TextSymbol(New Font("Arial", 12, FontStyle.Bold), New SolidBrush(Color.Red), -1, -21))
                ' Label text comes from the layer's "Name" field.
                threshold.LabelRenderers.Add(New LabelRenderer("Name", labels))

                Layer.Thresholds.Add(threshold)
        End Select
        Map1.Layers.Add(Layer)
    End Sub

    Private Sub Map1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Map1.MouseMove
        ' Converts the cursor's pixel position to world coordinates; panels 0 to 2 show
        ' degrees-minutes-seconds, decimal world X/Y and raw pixels, so the status bar needs at
        ' least three panels.
        Dim p1 As Geometry.PointR = Map1.ToWorldCoordinate(e.X, e.Y)
        StatusBar1.Panels(0).Text = MapSuite.Geometry.DecimalDegrees.DecimalDegreesToDMS(p1)
        StatusBar1.Panels(1).Text = "X: " & p1.X & "  Y: " & p1.Y
        StatusBar1.Panels(2).Text = "X: " & e.X & "  Y: " & e.Y
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Only ZIT and PAN set a persistent mouse mode and stay pushed; the others act once, and
        ' unmatched text does nothing.
        Select Case e.Button.Text
            Case "ZIT"
                e.Button.Pushed = True
                Map1.Mode = WinformsLite.ModeType.ZoomInByRectangle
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
                Map1.Mode = WinformsLite.ModeType.PanByMouseDrag
            Case "P Left"
                Map1.Pan(PanDirection.PanLeft, 20)
            Case "P Right"
                Map1.Pan(PanDirection.PanRight, 20)
            Case "P Up"
                Map1.Pan(PanDirection.PanUp, 20)
            Case "P Down"
                Map1.Pan(PanDirection.PanDown, 20)
        End Select

        ' Leaves at most the clicked button pushed, so mode buttons behave as a single-choice
        ' group.
        For Each thisButton As ToolBarButton In ToolBar1.Buttons
            If Not thisButton Is e.Button Then thisButton.Pushed = False
        Next
    End Sub
End Class
