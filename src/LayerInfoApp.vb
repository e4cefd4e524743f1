Option Compare Text

Imports MapSuite
Imports MapSuite.WinformsLite
Imports MapSuite.Geometry
Imports System.Data
Imports System.Drawing.Drawing2D

Public Class LayerInfoApp

    ''' <summary>
    ''' Declared WithEvents so mCustomAreaSymbol_CustomDraw can handle its CustomDraw event.
    ''' </summary>
    Private WithEvents mCustomAreaSymbol As New AreaSymbol(StyleType.Custom)

    Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

    Private Sub LayerInfoApp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'set the map unit to the decimal degrees of the counties shapefile
        Map1.MapUnit = Geometry.MapLengthUnits.DecimalDegrees

        'add layer of texas counties
        Dim lyrTexasCounty As New Layer("..\sampledata\usa\texas\texascounties.shp")

        Dim rend As SymbolRenderer
        Dim countyThreshold As New Threshold(4000, 0)
        rend = New SymbolRenderer(New AreaSymbol(New Pen(Color.Black, 1), New SolidBrush(Color.LightYellow)))
        countyThreshold.SymbolRenderers.Add(rend)
        lyrTexasCounty.ThresholdExtentsUnit = Geometry.MapLengthUnits.Degree
        lyrTexasCounty.Thresholds.Add(countyThreshold)
        Map1.Layers.Add(lyrTexasCounty)
        'Set symbols used for selecting shapes
        lyrTexasCounty.SelectSymbols.Clear()
        lyrTexasCounty.SelectSymbols.Add(New AreaSymbol(New Pen(Color.Black, 0), New SolidBrush(Color.Black)))
        ' Added after the black fill. Because the gradient is drawn 3 units up and left, the black
        ' fill can show along its lower right edge.
        lyrTexasCounty.SelectSymbols.Add(mCustomAreaSymbol)

        Map1.Refresh()
        'display data in table
        DataGrid1.DataSource = Map1.Layers(0).DataQuery("Select * from " & Map1.Layers(0).ShapeName & " order by name", True)
    End Sub

    Private Sub DataGrid1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.CurrentCellChanged
        'zoom to a record that is selected in the table
        Dim recordNumbers(0) As Integer
        ' Rows are sorted by name, so the row index is not the shape's record number. The record
        ' number is read from the second-to-last column, which holds only while the query's column
        ' layout stays the same.
        recordNumbers(0) = CInt(DataGrid1.Item(DataGrid1.CurrentRowIndex, DirectCast(DataGrid1.DataSource, DataTable).Columns.Count - 2))
        Map1.Layers(0).Selects(recordNumbers)
        Dim County As Polygon = Map1.Layers(0).GetShape(Map1.Layers(0).GetSelected()(0))
        Dim r As RectangleR = County.Envelope.ToRectangleR
        ' Enlarges the county envelope so the zoom leaves a margin around it.
        r.ScaleUp(200)
        Map1.CurrentExtent = r

    End Sub
    Private Sub mCustomAreaSymbol_CustomDraw(ByVal g As System.Drawing.Graphics, ByVal PointFArray As System.Collections.ArrayList, ByVal RectangleF As System.Drawing.RectangleF, ByVal AreaSymbol As MapSuite.AreaSymbol) Handles mCustomAreaSymbol.CustomDraw
        'Get the computed points that make up the polygon
        Dim Points() As System.Drawing.PointF
        Dim MinX As Single
        Dim MinY As Single
        Dim MaxX As Single
        Dim MaxY As Single
        Dim Count As Integer = 0
        Dim i As Integer
        Dim rectWidth As Single
        Dim rectHeight As Single
        For Each Points In PointFArray
            ' Bounds start from the first point of the first ring only.
            If Count = 0 Then
                MinX = Points(Count).X
                MaxX = Points(Count).X
                MinY = Points(Count).Y
                MaxY = Points(Count).Y
            End If
            For i = 0 To Points.GetLength(0) - 1
                ' Shifts each point 3 units up and left in place, so the fill below draws the
                ' moved polygon.
                Points(i).X = Points(i).X - 3
                Points(i).Y = Points(i).Y - 3
                If Points(i).X > MaxX Then MaxX = Points(i).X
                If Points(i).Y > MaxY Then MaxY = Points(i).Y
                If Points(i).X < MinX Then MinX = Points(i).X
                If Points(i).Y < MinY Then MinY = Points(i).Y
            Next
            Count += 1
        Next

        rectWidth = MaxX - MinX
        rectHeight = MaxY - MinY
        ' A shape with zero width or height gives an empty rectangle, and the LinearGradientBrush
        ' constructor throws on that.
        Dim rect As New RectangleF(MinX, MinY, rectWidth, rectHeight)
        'Create a LinearGradientBrush that spans from the leftmost X coordinate
        'To the rightmost X coordinate
        Dim b As New Drawing2D.LinearGradientBrush(rect, Color.LightPink, Color.LightGreen, 0, False)
        'Used to loop through the points, however, in this case it should only go around once.
        For Each Points In PointFArray
            'Fill using the gradient brush
            g.FillPolygon(b, Points)
        Next
        'dispose of the brush
        b.Dispose()
    End Sub

    Private Sub Map1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Map1.MouseMove
        ' Panels 0, 1 and 2 are the DMS, decimal and canvas panels, in the designer's order.
        Dim worldPoint As PointR = Map1.ToWorldCoordinate(e.X, e.Y)
        'covert map coordinate to DMS format
        StatusBar1.Panels(0).Text = DecimalDegrees.DecimalDegreesToDMS(worldPoint)
        'Read current map coordinates
        StatusBar1.Panels(1).Text = "X: " & worldPoint.X & "  Y: " & worldPoint.Y
        'Read current mouse coordinates
        StatusBar1.Panels(2).Text = "X: " & e.X & "  Y: " & e.Y
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim Button As ToolBarButton

        ' Cases match each button's Text and compare case-insensitively under Option Compare Text.
        ' Renaming a button's Text in the designer stops its case from running.
        Select Case e.Button.Text
            Case "ZIT"
                e.Button.Pushed = True
                Map1.Mode = ModeType.RubberBandZoom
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
                Map1.Mode = ModeType.Pan
            Case "P Left"
                Map1.Pan(PanDirection.Left, 20)
            Case "P Right"
                Map1.Pan(PanDirection.Right, 20)
            Case "P Up"
                Map1.Pan(PanDirection.Up, 20)
            Case "P Down"
                Map1.Pan(PanDirection.Down, 20)
        End Select


        ' set all toolbar button back to unpushed state except the new pushed button which is already pushed
        For Each Button In ToolBar1.Buttons
            ' Only the clicked button keeps its pushed state, so at most one of ZIT and PAN shows
            ' as pushed.
            If Not Button Is e.Button Then
                Button.Pushed = False
            End If
        Next

    End Sub
End Class
