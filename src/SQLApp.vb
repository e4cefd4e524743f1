' A Windows form that loads a Texas county shapefile into a map control and runs a preset or typed
' SQL query against it. The matching records are shown in a grid and highlighted on the map. A
' toolbar drives zooming and panning, and mouse moves report map and screen coordinates. The load
' handler builds layer 0 and its selection symbol, and the execute handler relies on both by
' index. Option Compare Text makes string comparisons case-insensitive, including the toolbar
' captions.
Option Compare Text
Option Strict Off
Option Explicit On

Public Class SQLApp

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub SQLApp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Changing the index from none to 0 raises SelectedIndexChanged, which fills txtSQL with
        ' the first preset query before the form is shown.
        cmbQuery.SelectedIndex = 0
        Map1.MapUnit = MapSuite.Geometry.MapLengthUnits.DecimalDegrees

        Dim layer As New MapSuite.Layer("..\sampledata\usa\texas\texascounties.shp")
        Dim threshold As New MapSuite.Threshold(100000, 0)
        Dim sr As New MapSuite.SymbolRenderer(New MapSuite.AreaSymbol(New System.Drawing.Pen(System.Drawing.Color.Black, 1), New System.Drawing.SolidBrush(System.Drawing.Color.LightYellow)))
        threshold.SymbolRenderers.Add(sr)
        layer.ThresholdExtentsUnit = MapSuite.Geometry.MapLengthUnits.Kilometer
        layer.Thresholds.Add(threshold)
        Map1.Layers.Add(layer)

        ' The brush has alpha 0, so every tracked shape is outlined in red with no fill and the
        ' map stays visible underneath.
        Dim areaSymbol1 As New MapSuite.AreaSymbol(New System.Drawing.Pen(System.Drawing.Color.Red, 2), New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(0, 0, 0, 0)))
        Map1.TrackPolygon.AreaSymbol = areaSymbol1
        Map1.TrackRectangle.AreaSymbol = areaSymbol1
        Map1.TrackCircle.AreaSymbol = areaSymbol1
        Map1.TrackEllipse.AreaSymbol = areaSymbol1
        Map1.TrackLine.LineSymbol = New MapSuite.LineSymbol(New Pen(Color.Red, 2))
        ' Rows selected by the execute handler are drawn with this light pink symbol.
        Map1.Layers(0).SelectSymbols.Add(New MapSuite.AreaSymbol(New System.Drawing.Pen(System.Drawing.Color.Black), New System.Drawing.SolidBrush(System.Drawing.Color.LightPink)))
        Map1.Refresh()
    End Sub

    Private Sub cmdExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExecute.Click

        Me.Cursor = Cursors.WaitCursor
        Try
            ' The same query runs twice: the call with False feeds the grid, and the default call
            ' returns what Selects highlights on the map.
            DataGrid1.DataSource = Map1.Layers(0).DataQuery(txtSQL.Text, False)
            Map1.Layers(0).Selects(Map1.Layers(0).DataQuery(txtSQL.Text))

            Map1.Refresh()
        Finally
            Me.Cursor = Cursors.Default
        End Try

        Map1.CopyToClipboard()
    End Sub

    Private Sub cmbQuery_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbQuery.SelectedIndexChanged
        Select Case cmbQuery.SelectedIndex
            Case 0
                txtSQL.Text = "Select * from texascounties"
            Case 1
                txtSQL.Text = "Select * from texascounties where pop2001 > 100000 and pop2001 < 500000"
            Case 2
                txtSQL.Text = "Select * from texascounties where AVG_SALE97 > 1000"
            Case 3
                txtSQL.Text = "Select * from texascounties where name ='King'"
        End Select
    End Sub

    Private Sub Map1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Map1.MouseMove
        ' MapUnit is decimal degrees, so panel 0 shows the point as degrees-minutes-seconds, panel
        ' 1 shows raw map values and panel 2 shows pixels.
        Dim point As MapSuite.Geometry.PointR = Map1.ToWorldCoordinate(e.X, e.Y)
        StatusBar1.Panels(0).Text = MapSuite.Geometry.DecimalDegrees.DecimalDegreesToDMS(point)
        StatusBar1.Panels(1).Text = "X: " & point.X & "  Y: " & point.Y
        StatusBar1.Panels(2).Text = "X: " & e.X & "  Y: " & e.Y
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Select Case e.Button.Text
            Case "ZIT"
                ' ZIT and PAN set a lasting mode, so their buttons stay pushed until the loop
                ' below releases them.
                e.Button.Pushed = True
                Map1.Mode = MapSuite.WinformsLite.ModeType.ZoomInAndTrack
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

        ' Every button except the clicked one is released. A one-shot command such as ZI therefore
        ' unpushes a mode button, even though Map1.Mode stays unchanged.
        Dim toolbarButton As ToolBarButton
        For Each toolbarButton In ToolBar1.Buttons
            ' This is evaluated as (toolbarButton Is e.Button) = False, which is true for each
            ' button other than the clicked one.
            If toolbarButton Is e.Button = False Then
                toolbarButton.Pushed = False
            End If
        Next
    End Sub

End Class
