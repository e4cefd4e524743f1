' A Windows form loads two Mexico shapefiles, country areas and cities, and gives each a threshold
' whose renderers include symbols of custom style. Those symbols raise CustomDraw events, and the
' three handlers here paint them with GDI+ gradient brushes. The symbol fields are created with
' the form, so PrepareLayer can attach them before the first Refresh. Mouse movement reports
' coordinates in the status bar, and toolbar buttons change the map mode or extent. Option Compare
' Text makes the string Select Case matches below case-insensitive.
Option Compare Text

Imports MapSuite
Imports MapSuite.WinformsLite

Public Class CustomSymbolsApp

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' WithEvents lets the Handles clauses below bind to these exact instances, so the objects
    ''' PrepareLayer puts into renderers must be these fields for the custom handlers to run.
    ''' </summary>
    Private WithEvents mCustomAreaSymbol As New AreaSymbol(StyleType.Custom)
    Private WithEvents mCustomTextSymbol As New TextSymbol(StyleType.Custom)
    Private WithEvents mCustomPointSymbol As New PointSymbol(PointStyleEnum.Triangle)

    Private Sub CustomSymbolsApp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Map1.MapUnit = MapSuite.Geometry.MapLengthUnits.DecimalDegrees

        Dim Layer1 As New MapSuite.Layer("..\sampledata\mexico\mexico.shp")
        Dim Layer2 As New MapSuite.Layer("..\sampledata\mexico\cities.shp")

        PrepareLayer(Layer1)
        PrepareLayer(Layer2)

        Map1.Refresh()

    End Sub

    Private Sub PrepareLayer(ByVal Layer As MapSuite.Layer)
        Layer.ThresholdExtentsUnit = MapSuite.Geometry.MapLengthUnits.DecimalDegrees
        ' ShapeName is compared case-insensitively; a layer matching neither name gets no
        ' threshold but is still added to the map.
        Select Case Layer.ShapeName
            Case "mexico"
                Dim FT As New Threshold(10000, 0)
                Dim SC As New SymbolCollection
                ' The solid dark green area symbol is placed in the collection ahead of the custom
                ' symbol, so both belong to the same renderer.
                SC.Add(New AreaSymbol(New System.Drawing.Pen(System.Drawing.Color.Black), New System.Drawing.SolidBrush(System.Drawing.Color.DarkGreen), 3.0!, 3.0!))
                SC.Add(mCustomAreaSymbol)
                Dim SR As New SymbolRenderer(SC)
                FT.SymbolRenderers.Add(SR)
                Layer.Thresholds.Add(FT)

            Case "cities"
                Dim FT As New Threshold(10000, 0)
                Dim SR As New SymbolRenderer(mCustomPointSymbol)
                FT.SymbolRenderers.Add(SR)
                ' Labels take their text from the Name field and are painted by
                ' mCustomTextSymbol_CustomDraw.
                FT.LabelRenderers.Add(New LabelRenderer("Name", mCustomTextSymbol))
                Layer.Thresholds.Add(FT)
        End Select

        Map1.Layers.Add(Layer)
    End Sub

    Private Sub mCustomAreaSymbol_CustomDraw(ByVal g As System.Drawing.Graphics, ByVal PointFArray As System.Collections.ArrayList, ByVal RectangleF As System.Drawing.RectangleF, ByVal AreaSymbol As MapSuite.AreaSymbol) Handles mCustomAreaSymbol.CustomDraw

        'Create a gradient brush and fill.
        Dim colors() As Color = {Color.LightGreen}
        Dim mygraphicspath As System.Drawing.Drawing2D.GraphicsPath
        Dim pgBrush As System.Drawing.Drawing2D.PathGradientBrush
        Dim pointArray() As System.Drawing.PointF
        ' Each element of the list is taken as one PointF array and filled separately, with a
        ' gradient that runs from pink at the centre to light green at every boundary point.
        For Each pointArray In PointFArray
            mygraphicspath = New System.Drawing.Drawing2D.GraphicsPath()
            mygraphicspath.AddPolygon(pointArray)
            ' A fresh path and brush are built for each array and disposed at the end of the pass,
            ' so GDI+ objects do not pile up across polygons.
            pgBrush = New System.Drawing.Drawing2D.PathGradientBrush(mygraphicspath.PathPoints)
            pgBrush.CenterColor = Color.Pink
            pgBrush.SurroundColors = colors
            g.FillPolygon(pgBrush, pointArray)
            pgBrush.Dispose()
            mygraphicspath.Dispose()
        Next

    End Sub
    Private Sub mCustomTextSymbol_CustomDraw(ByVal g As System.Drawing.Graphics, ByVal PointFArray As System.Collections.ArrayList, ByVal X As Single, ByVal Y As Single, ByVal TextSymbol As MapSuite.TextSymbol, ByVal Text As String) Handles mCustomTextSymbol.CustomDraw

        Dim myStringFormat As New System.Drawing.StringFormat()
        myStringFormat.Alignment = System.Drawing.StringAlignment.Far
        myStringFormat.LineAlignment = System.Drawing.StringAlignment.Far

        Dim font1 As New System.Drawing.Font("Arial", 12, System.Drawing.FontStyle.Bold)
        Dim mySize As SizeF = g.MeasureString(Text, font1)

        ' The rectangle is exactly the measured text size, and Y - 22 lifts it above the anchor.
        ' For example, anchor (100, 50) with text measuring 60 by 19 gives a box from (100, 28) to
        ' (160, 47).
        Dim rectF1 As New System.Drawing.RectangleF(X, Y - 22, mySize.Width, mySize.Height)
        ' An angle of 0 runs the gradient horizontally, red at the label's left edge to green at
        ' its right.
        Dim linGrBrush As New System.Drawing.Drawing2D.LinearGradientBrush(rectF1, Color.Red, Color.Green, 0, False)
        g.DrawString(Text, font1, linGrBrush, rectF1, myStringFormat)
        linGrBrush.Dispose()
        font1.Dispose()
        myStringFormat.Dispose()

    End Sub
    Private Sub mCustomPointSymbol_CustomDraw(ByVal g As System.Drawing.Graphics, ByVal PointF As System.Drawing.PointF, ByVal PointSymbol As MapSuite.PointSymbol) Handles mCustomPointSymbol.CustomDraw
        Dim path As New System.Drawing.Drawing2D.GraphicsPath()
        Dim pthGrBrush As System.Drawing.Drawing2D.PathGradientBrush

        ' A 20 by 20 box centred on the point, with CInt rounding. For example, (35.6, 12.2) gives
        ' a top-left corner of (26, 2) and a bottom-right corner of (46, 22).
        Dim rect As New System.Drawing.Rectangle(CInt(PointF.X - 10), CInt(PointF.Y - 10), 20, 20)
        path.AddEllipse(rect)

        pthGrBrush = New System.Drawing.Drawing2D.PathGradientBrush(path.PathPoints)
        ' The surround colour has zero alpha, so the yellow centre fades out to nothing at the
        ' rim. FocusScales of 0.01 keep the solid yellow core tiny.
        Dim colors() As Color = {Color.FromArgb(0, 0, 0, 0)}
        pthGrBrush.CenterColor = Color.Yellow
        pthGrBrush.SurroundColors = colors
        pthGrBrush.FocusScales = New System.Drawing.PointF(0.01!, 0.01!)

        g.FillEllipse(pthGrBrush, rect)
        pthGrBrush.Dispose()
        path.Dispose()
    End Sub

    Private Sub Map1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Map1.MouseMove
        ' The result is in decimal degrees because MapUnit is set that way in Load. Panel 0 shows
        ' it as degrees, minutes and seconds, panel 1 shows raw world values, and panel 2 shows
        ' screen pixels.
        Dim p As MapSuite.Geometry.PointR = Map1.ToWorldCoordinate(e.X, e.Y)
        StatusBar1.Panels(0).Text = MapSuite.Geometry.DecimalDegrees.DecimalDegreesToDMS(p)
        StatusBar1.Panels(1).Text = "X: " & p.X & "  Y: " & p.Y
        StatusBar1.Panels(2).Text = "X: " & e.X & "  Y: " & e.Y
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are identified by caption text, so renaming a caption stops its action from
        ' matching.
        Select Case e.Button.Text
            Case "ZIT"
                e.Button.Pushed = True
                Map1.Mode = ModeType.ZoomInTracking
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

        ' Whichever button was clicked, every other button's pushed state is cleared, leaving at
        ' most the clicked one pushed.
        For Each tb As ToolBarButton In ToolBar1.Buttons
            If tb Is e.Button Then Continue For
            tb.Pushed = False
        Next
    End Sub
End Class
