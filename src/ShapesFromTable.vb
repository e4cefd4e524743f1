Option Compare Text

Imports MapSuite
Imports MapSuite.Geometry
Imports MapSuite.WinformsLite
Imports MapSuite.BaseMapShape

'''<summary>
'''This example illustrates how to use a class-level layer to both display the map and query information from the data source.
'''</summary>
Public Class ShapesFromTable

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Dim mLayer As MapSuite.Layer
    Private Sub ShapesFromTable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This overrides the Meter unit set in the designer.
        Map1.MapUnit = MapLengthUnits.DecimalDegrees
        mLayer = New MapSuite.Layer("..\sampledata\usa\texas\texascounties.shp")
        Map1.CurrentExtent = mLayer.Extent
        ' Rows are sorted by name, so a grid row index is not a record ID; the ID is read from the
        ' row instead.
        DataGrid1.DataSource = mLayer.DataQuery("Select * from " & mLayer.ShapeName & " order by name", True)
    End Sub

    Private Sub DataGrid1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.CurrentCellChanged
        ' Selects takes an array, so one county needs a one-element array.
        Dim selectedFIDs(0) As Integer
        ' This relies on the query result ending with an ID column followed by a shape column;
        ' adding columns after them would break both lookups.
        selectedFIDs(0) = CInt(DataGrid1(DataGrid1.CurrentRowIndex, (CType(DataGrid1.DataSource, DataTable).Columns.Count - 2)))
        mLayer.Selects(selectedFIDs)
        Me.Map1.MapShapes.Clear()
        Me.Map1.MapShapes.Add(New AreaMapShape(CType(DataGrid1(DataGrid1.CurrentRowIndex, CType(DataGrid1.DataSource, DataTable).Columns.Count - 1), MapSuite.Geometry.BaseAreaShape)))

        Map1.Refresh()
    End Sub

    Private Sub Map1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Map1.MouseMove
        ' This block of code uses the helper class in MapSuite to convert the location that the mouse is pointing to
        ' to the world coordinate that we are pointing to.  The MapLite class itself has no idea what world coordinates
        ' the mouse is pointing to. 
        Dim worldCoordinate As PointR = Map1.ToWorldCoordinate(e.X, e.Y)

        ' Here, we are using another helper class to change the format of the coordinate to DMS language
        StatusBar1.Panels(0).Text = DecimalDegrees.DecimalDegreesToDMS(worldCoordinate)
        ' Panel indexes follow the designer order: 0 DMS, 1 decimal degrees, 2 canvas pixels.
        StatusBar1.Panels(1).Text = "X: " & worldCoordinate.X & "  Y: " & worldCoordinate.Y
        StatusBar1.Panels(2).Text = "X: " & e.X & "  Y: " & e.Y
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' This example shows how to zoom in on the map when you hit the ZoomIn button
        ' The toolbar in the form is just another control.  Implementing the zoom in function
        ' is simply a call to the ZoomIn function of the Map1 control. 
        Dim button As ToolBarButton

        ' Buttons are matched by their Text, so renaming a button's Text in the designer silently
        ' disables it. Option Compare Text makes these matches case-insensitive.
        Select Case e.Button.Text
            Case "ZIT"
                e.Button.Pushed = True
                Map1.Mode = WinformsLite.ModeType.TrackZoomIn
            Case "ZI"
                Map1.ZoomIn(40)
            Case "ZO"
                Map1.ZoomOut(40)
            Case "FE"
                Map1.CurrentExtent = mLayer.Extent
            Case "TE"
                Map1.ToggleMapExtents()
            Case "PE"
                Map1.GetPreviousExtent()
            Case "PAN"
                e.Button.Pushed = True
                Map1.Mode = WinformsLite.ModeType.PanState
            Case "P Left"
                Map1.Pan(MapSuite.PanDirection.PanLeft, 20)
            Case "P Right"
                Map1.Pan(MapSuite.PanDirection.PanRight, 20)
            Case "P Up"
                Map1.Pan(MapSuite.PanDirection.PanUp, 20)
            Case "P Down"
                Map1.Pan(MapSuite.PanDirection.PanDown, 20)
        End Select

        ' Only the clicked button stays pushed, so at most one of ZIT and PAN shows as active.
        For Each button In ToolBar1.Buttons
            If button Is e.Button Then
            Else
                button.Pushed = False
            End If
        Next button
    End Sub
End Class
