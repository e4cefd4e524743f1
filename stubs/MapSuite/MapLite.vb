' Stand-in for the map library's Windows Forms map control (namespace MapSuite.WinformsLite),
' written from the forms' calls: it draws the layers with System.Drawing, navigates, prints, and
' tracks the shapes the user draws with the mouse.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports MapSuite.Geometry

Namespace WinformsLite

    Public Enum ModeType
        None = 0
        ZoomIn = 1
        Pan = 2
        TrackPoint = 3
        TrackLine = 4
        TrackPolygon = 5
        TrackRectangle = 6
        TrackCircle = 7
        TrackEllipse = 8
        Selection = 9
        [Default] = None
        Zoom = ZoomIn
        TrackZoomIn = ZoomIn
        ZoomInByRectangle = ZoomIn
        ZoomInAndTrack = ZoomIn
        ZoomInTool = ZoomIn
        RubberBandZoom = ZoomIn
        ZoomInTrack = ZoomIn
        ZoomInTracking = ZoomIn
        PanState = Pan
        PanByMouseDrag = Pan
        PanTool = Pan
        PanZoom = Pan
        Point = TrackPoint
        Line = TrackLine
        Polygon = TrackPolygon
        Rectangle = TrackRectangle
        Circle = TrackCircle
        Ellipse = TrackEllipse
    End Enum

    ''' <summary>The area shape being drawn; its measures are zero while none is.</summary>
    Public Class AreaTracker
        Public AreaSymbol As New AreaSymbol(New Pen(Color.Red, 2), New SolidBrush(Color.FromArgb(0, 0, 0, 0)))
        Friend Shape As BaseAreaShape
        Private ReadOnly mMap As MapLite

        Friend Sub New(ByVal map As MapLite)
            mMap = map
        End Sub

        ''' <summary>The area in square miles.</summary>
        Public Function Area() As Double
            Return Area(MapAreaUnits.SquareMile)
        End Function

        Public Function Area(ByVal unit As MapAreaUnits) As Double
            If Shape Is Nothing Then Return 0
            Return ConvertArea(Shape.ToGeometry().Area, mMap.MapUnit, unit)
        End Function
    End Class

    Public Class RectangleTracker
        Inherits AreaTracker
        Friend mZoomTool As Boolean

        Friend Sub New(ByVal map As MapLite)
            MyBase.New(map)
        End Sub

        ''' <summary>True while the rectangle is the zoom box.</summary>
        Public ReadOnly Property ZoomTool() As Boolean
            Get
                Return mZoomTool
            End Get
        End Property
    End Class

    ''' <summary>The line being drawn; its measures are zero while none is.</summary>
    Public Class LineTracker
        Public LineSymbol As New LineSymbol(New Pen(Color.Red, 2))
        Friend Points As List(Of PointR)
        Private ReadOnly mMap As MapLite

        Friend Sub New(ByVal map As MapLite)
            mMap = map
        End Sub

        ''' <summary>The length in miles.</summary>
        Public Function Length() As Double
            Return Length(MapLengthUnits.Miles)
        End Function

        Public Function Length(ByVal unit As MapLengthUnits) As Double
            If Points Is Nothing Then Return 0
            Dim total As Double = 0
            For i As Integer = 1 To Points.Count - 1
                total += Distance(Points(i - 1), Points(i))
            Next
            Return ConvertLength(total, mMap.MapUnit, unit)
        End Function

        Public Function LastSegmentLength(ByVal unit As MapLengthUnits) As Double
            If Points Is Nothing OrElse Points.Count < 2 Then Return 0
            Return ConvertLength(Distance(Points(Points.Count - 2), Points(Points.Count - 1)), mMap.MapUnit, unit)
        End Function

        Private Shared Function Distance(ByVal a As PointR, ByVal b As PointR) As Double
            Return Math.Sqrt((a.X - b.X) ^ 2 + (a.Y - b.Y) ^ 2)
        End Function
    End Class

    Public Class MapLite
        Inherits UserControl

        Public MapUnit As MapLengthUnits = MapLengthUnits.DecimalDegrees
        Public CanvasColor As Color = Color.White
        Public CanvasBrush As Brush
        Public SmoothingMode As SmoothingMode = SmoothingMode.HighQuality

        Private ReadOnly mLayers As LayerCollection
        Private ReadOnly mImageLayers As New Collection(Of ImageLayer)
        Private WithEvents mMapShapes As New MapShapeCollection
        Private ReadOnly mTrackPolygon As AreaTracker
        Private ReadOnly mTrackRectangle As RectangleTracker
        Private ReadOnly mTrackCircle As AreaTracker
        Private ReadOnly mTrackEllipse As AreaTracker
        Private ReadOnly mTrackLine As LineTracker
        Private WithEvents mPrintDocument As New Printing.PrintDocument
        Private mMode As ModeType
        Private mExtent As RectangleR
        Private mReported As RectangleR
        Private ReadOnly mHistory As New List(Of RectangleR)
        Private mPainted As Boolean
        Private mImage As Bitmap
        ' Mouse state: the drag start, the clicked vertices, the pointer.
        Private mDragStart As Point?
        Private mVertices As List(Of PointR)
        Private mPointer As Point

        Public Event AfterLayerDraw(ByVal G As Graphics, ByVal Layer As Layer)
        Public Event AfterLabelsOfLayersDraw(ByVal G As Graphics)
        Public Event AfterMapDraw(ByVal g As Graphics)
        Public Event MapNewScaleFactor(ByVal Extent As RectangleR, ByVal MapWidth As Integer, ByVal MapHeight As Integer, ByVal MapUnit As MapLengthUnits)
        Public Event TrackShapesDraw(ByVal X As Integer, ByVal Y As Integer, ByVal G As Graphics)
        Public Event FinishedTrackShape(ByVal Shape As BaseShape)

        Public Sub New()
            mLayers = New LayerCollection(Me)
            mTrackPolygon = New AreaTracker(Me)
            mTrackRectangle = New RectangleTracker(Me)
            mTrackCircle = New AreaTracker(Me)
            mTrackEllipse = New AreaTracker(Me)
            mTrackLine = New LineTracker(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Public ReadOnly Property Layers() As LayerCollection
            Get
                Return mLayers
            End Get
        End Property

        Public ReadOnly Property ImageLayers() As Collection(Of ImageLayer)
            Get
                Return mImageLayers
            End Get
        End Property

        Public ReadOnly Property MapShapes() As MapShapeCollection
            Get
                Return mMapShapes
            End Get
        End Property

        Public ReadOnly Property TrackPolygon() As AreaTracker
            Get
                Return mTrackPolygon
            End Get
        End Property

        Public ReadOnly Property TrackRectangle() As RectangleTracker
            Get
                Return mTrackRectangle
            End Get
        End Property

        Public ReadOnly Property TrackCircle() As AreaTracker
            Get
                Return mTrackCircle
            End Get
        End Property

        Public ReadOnly Property TrackEllipse() As AreaTracker
            Get
                Return mTrackEllipse
            End Get
        End Property

        Public ReadOnly Property TrackLine() As LineTracker
            Get
                Return mTrackLine
            End Get
        End Property

        Public ReadOnly Property PrintDocument() As Printing.PrintDocument
            Get
                Return mPrintDocument
            End Get
        End Property

        ''' <summary>What the left mouse button does; a change drops the shape being drawn.</summary>
        Public Property Mode() As ModeType
            Get
                Return mMode
            End Get
            Set(ByVal value As ModeType)
                mMode = value
                EndTracking()
                Invalidate()
            End Set
        End Property

#Region "Extents"

        ''' <summary>The extent of every layer and image together.</summary>
        Public ReadOnly Property FullExtent() As RectangleR
            Get
                Dim all As New List(Of RectangleR)
                all.AddRange(mLayers.Select(Function(l) l.Extent))
                all.AddRange(mImageLayers.Select(Function(l) l.Extent))
                If all.Count = 0 Then Return If(mExtent, New RectangleR(0, 0, 1, 1)).Copy()
                Return New RectangleR(all.Min(Function(r) r.MinX), all.Min(Function(r) r.MinY), all.Max(Function(r) r.MaxX), all.Max(Function(r) r.MaxY))
            End Get
        End Property

        ''' <summary>The extent shown; the full extent until one is set. The history keeps only extents that were drawn.</summary>
        Public Property CurrentExtent() As RectangleR
            Get
                Return If(mExtent, FullExtent).Copy()
            End Get
            Set(ByVal value As RectangleR)
                If mPainted Then mHistory.Add(CurrentExtent)
                ShowExtent(value)
            End Set
        End Property

        Private Sub ShowExtent(ByVal extent As RectangleR)
            mExtent = extent.Copy()
            Refresh()
        End Sub

        Public Sub ZoomIn(ByVal percentage As Double)
            Dim e As RectangleR = CurrentExtent
            e.ScaleDown(percentage)
            CurrentExtent = e
        End Sub

        Public Sub ZoomOut(ByVal percentage As Double)
            Dim e As RectangleR = CurrentExtent
            e.ScaleUp(percentage)
            CurrentExtent = e
        End Sub

        ''' <summary>Moves the extent by the percentage of its size.</summary>
        Public Sub Pan(ByVal direction As PanDirection, ByVal percentage As Double)
            Dim e As RectangleR = CurrentExtent
            Dim dx As Double = e.WidthR * percentage / 100, dy As Double = e.HeightR * percentage / 100
            Select Case direction
                Case PanDirection.Left : e.Offset(-dx, 0)
                Case PanDirection.Right : e.Offset(dx, 0)
                Case PanDirection.Up : e.Offset(0, dy)
                Case PanDirection.Down : e.Offset(0, -dy)
            End Select
            CurrentExtent = e
        End Sub

        ''' <summary>Swaps the current extent with the one before it.</summary>
        Public Sub ToggleMapExtents()
            If mHistory.Count = 0 Then Return
            Dim previous As RectangleR = mHistory(mHistory.Count - 1)
            mHistory(mHistory.Count - 1) = CurrentExtent
            ShowExtent(previous)
        End Sub

        ''' <summary>Goes back to the extent before the current one.</summary>
        Public Sub GetPreviousExtent()
            If mHistory.Count = 0 Then Return
            Dim previous As RectangleR = mHistory(mHistory.Count - 1)
            mHistory.RemoveAt(mHistory.Count - 1)
            ShowExtent(previous)
        End Sub

        Friend Function UnitsPerPixel() As Double
            Return CanvasTransform.UnitsPerPixel(CurrentExtent, Width, Height)
        End Function

        Public Function ToWorldCoordinate(ByVal x As Integer, ByVal y As Integer) As PointR
            Return ToWorld(x, y, CurrentExtent, Width, Height)
        End Function

        Public Function ToCanvasCoordinate(ByVal x As Double, ByVal y As Double) As PointF
            Return ToCanvas(x, y, CurrentExtent, Width, Height)
        End Function

#End Region

#Region "Drawing"

        ''' <summary>Redraws the map; a new extent is first reported through MapNewScaleFactor.</summary>
        Public Overrides Sub Refresh()
            Dim e As RectangleR = CurrentExtent
            If mReported Is Nothing OrElse e.MinX <> mReported.MinX OrElse e.MinY <> mReported.MinY OrElse e.MaxX <> mReported.MaxX OrElse e.MaxY <> mReported.MaxY Then
                mReported = e
                RaiseEvent MapNewScaleFactor(e.Copy(), Width, Height, MapUnit)
            End If
            mImage = Nothing
            MyBase.Refresh()
        End Sub

        Private Sub mMapShapes_Changed() Handles mMapShapes.Changed
            mImage = Nothing
            Invalidate()
        End Sub

        ''' <summary>Redraws the map shapes over the layers.</summary>
        Public Sub RefreshDynamic()
            Refresh()
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            mImage = Nothing
            MyBase.OnResize(e)
            Invalidate()
        End Sub

        Private Function CanvasParts(ByVal shape As BaseShape, ByVal extent As RectangleR, ByVal w As Integer, ByVal h As Integer) As List(Of PointF())
            Return shape.Parts().Select(Function(part) part.Select(Function(c) ToCanvas(c.X, c.Y, extent, w, h)).ToArray()).ToList()
        End Function

        ''' <summary>Draws the shape in the symbol, in the current extent; nothing for no shape.</summary>
        Public Sub DrawShape(ByVal shape As BaseShape, ByVal symbol As BaseSymbol, ByVal g As Graphics)
            If shape Is Nothing Then Return
            symbol.Draw(g, CanvasParts(shape, CurrentExtent, Width, Height))
        End Sub

        ''' <summary>Draws the map: images, layers with their selections, labels, map shapes.</summary>
        Friend Function RenderMap(ByVal w As Integer, ByVal h As Integer) As Bitmap
            Dim bmp As New Bitmap(Math.Max(w, 1), Math.Max(h, 1))
            Dim extent As RectangleR = CurrentExtent
            Using g As Graphics = Graphics.FromImage(bmp)
                g.SmoothingMode = SmoothingMode
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                g.Clear(CanvasColor)
                For Each image As ImageLayer In mImageLayers
                    Dim ie As RectangleR = image.Extent
                    Dim a As PointF = ToCanvas(ie.MinX, ie.MaxY, extent, w, h), b As PointF = ToCanvas(ie.MaxX, ie.MinY, extent, w, h)
                    g.DrawImage(image.Image, New RectangleF(a.X, a.Y, b.X - a.X, b.Y - a.Y))
                Next
                Dim active As New Dictionary(Of Layer, Threshold)
                Dim parts As New Dictionary(Of Layer, List(Of List(Of PointF())))
                For Each layer As Layer In mLayers
                    active(layer) = layer.ActiveThreshold(extent, MapUnit)
                    Dim p As New List(Of List(Of PointF()))
                    If active(layer) IsNot Nothing OrElse layer.GetSelected().Length > 0 Then
                        For id As Integer = 1 To layer.Count
                            p.Add(CanvasParts(layer.GetShape(id), extent, w, h))
                        Next
                    End If
                    parts(layer) = p
                    If active(layer) IsNot Nothing Then
                        For Each renderer As SymbolRenderer In active(layer).SymbolRenderers
                            DrawFeatures(g, layer, Enumerable.Range(1, layer.Count), Function(id) renderer.SymbolsFor(layer.Row(id)), p)
                        Next
                    End If
                    DrawFeatures(g, layer, layer.GetSelected(), Function(id) layer.SelectSymbols, p)
                    RaiseEvent AfterLayerDraw(g, layer)
                Next
                For Each layer As Layer In mLayers
                    If active(layer) IsNot Nothing Then
                        For Each renderer As LabelRenderer In active(layer).LabelRenderers.Where(Function(r) r.Active)
                            DrawLabels(g, layer, renderer, parts(layer))
                        Next
                    End If
                Next
                RaiseEvent AfterLabelsOfLayersDraw(g)
                Dim highlight As New Pen(Color.FromArgb(180, Color.Cyan), 4)
                For Each mapShape As BaseMapShape In mMapShapes
                    If mapShape.Shape Is Nothing Then Continue For
                    Dim sp As List(Of PointF()) = CanvasParts(mapShape.Shape, extent, w, h)
                    mapShape.Symbol.Draw(g, sp)
                    If mapShape.Selected Then
                        If TypeOf mapShape Is PointMapShape Then
                            Call New PointSymbol(PointStyleEnum.Circle, highlight, Nothing, 22).Draw(g, sp)
                        Else
                            Call New AreaSymbol(highlight, Nothing).Draw(g, sp)
                        End If
                    End If
                Next
                RaiseEvent AfterMapDraw(g)
            End Using
            Return bmp
        End Function

        ''' <summary>Draws the features; each symbol of the collections goes over all features before the next.</summary>
        Private Sub DrawFeatures(ByVal g As Graphics, ByVal layer As Layer, ByVal ids As IEnumerable(Of Integer), ByVal symbolsFor As Func(Of Integer, SymbolCollection), ByVal parts As List(Of List(Of PointF())))
            Dim symbols As List(Of KeyValuePair(Of Integer, SymbolCollection)) = ids.Select(Function(id) New KeyValuePair(Of Integer, SymbolCollection)(id, symbolsFor(id))).Where(Function(p) p.Value IsNot Nothing).ToList()
            Dim most As Integer = If(symbols.Count = 0, 0, symbols.Max(Function(p) p.Value.Count))
            For i As Integer = 0 To most - 1
                For Each p As KeyValuePair(Of Integer, SymbolCollection) In symbols
                    If i < p.Value.Count Then p.Value(i).Draw(g, parts(p.Key - 1))
                Next
            Next
        End Sub

        ''' <summary>Labels points at the point, lines at the middle of their longest part, areas at an inner point.</summary>
        Private Sub DrawLabels(ByVal g As Graphics, ByVal layer As Layer, ByVal renderer As LabelRenderer, ByVal parts As List(Of List(Of PointF())))
            For id As Integer = 1 To layer.Count
                Dim symbols As TextSymbolCollection = renderer.SymbolsFor(layer.Row(id))
                Dim text As String = Convert.ToString(layer.Row(id)(renderer.TextFieldName)).Trim()
                If symbols Is Nothing OrElse text = "" Then Continue For
                Dim shape As BaseShape = layer.GetShape(id)
                Dim at As PointF, angle As Single = 0
                If TypeOf shape Is BaseAreaShape Then
                    Dim c As NetTopologySuite.Geometries.Point = shape.ToGeometry().InteriorPoint
                    at = ToCanvasCoordinate(c.X, c.Y)
                ElseIf TypeOf shape Is BaseLineShape Then
                    Dim line As PointF() = parts(id - 1).OrderByDescending(Function(p) p.Length).First()
                    Dim i As Integer = Math.Max(1, line.Length \ 2)
                    at = New PointF((line(i - 1).X + line(i).X) / 2, (line(i - 1).Y + line(i).Y) / 2)
                    If renderer.StreetEnhanced Then
                        angle = CSng(Math.Atan2(line(i).Y - line(i - 1).Y, line(i).X - line(i - 1).X) * 180 / Math.PI)
                        If angle > 90 Then angle -= 180
                        If angle < -90 Then angle += 180
                    End If
                Else
                    at = parts(id - 1)(0)(0)
                End If
                For Each symbol As TextSymbol In symbols
                    symbol.Draw(g, text, at, angle, parts(id - 1))
                Next
            Next
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            If mImage Is Nothing OrElse mImage.Width <> Math.Max(Width, 1) OrElse mImage.Height <> Math.Max(Height, 1) Then mImage = RenderMap(Width, Height)
            mPainted = True
            Dim offset As New Point(0, 0)
            If mMode = ModeType.Pan AndAlso mDragStart.HasValue Then
                offset = New Point(mPointer.X - mDragStart.Value.X, mPointer.Y - mDragStart.Value.Y)
                e.Graphics.Clear(CanvasColor)
            End If
            e.Graphics.DrawImage(mImage, offset)
            e.Graphics.SmoothingMode = SmoothingMode
            If mMode = ModeType.ZoomIn AndAlso mDragStart.HasValue Then
                Using pen As New Pen(Color.Black, 1)
                    pen.DashStyle = DashStyle.Dash
                    e.Graphics.DrawRectangle(pen, DragRectangle())
                End Using
            End If
            Dim shape As BaseShape = Nothing, symbol As BaseSymbol = Nothing, drawing As Boolean = False
            For Each tracker As AreaTracker In New AreaTracker() {mTrackPolygon, mTrackRectangle, mTrackCircle, mTrackEllipse}
                If tracker.Shape Is Nothing Then Continue For
                drawing = True
                If Not (tracker Is mTrackRectangle AndAlso mTrackRectangle.ZoomTool) Then shape = tracker.Shape : symbol = tracker.AreaSymbol
            Next
            If mTrackLine.Points IsNot Nothing Then
                drawing = True
                shape = New LineShape(Factory.CreateLineString(mTrackLine.Points.Select(Function(p) New NetTopologySuite.Geometries.Coordinate(p.X, p.Y)).ToArray()))
                symbol = mTrackLine.LineSymbol
            End If
            If shape IsNot Nothing Then DrawShape(shape, symbol, e.Graphics)
            If drawing Then RaiseEvent TrackShapesDraw(mPointer.X, mPointer.Y, e.Graphics)
            MyBase.OnPaint(e)
        End Sub

        Public Sub CopyToClipboard()
            Clipboard.SetImage(RenderMap(Width, Height))
        End Sub

        ''' <summary>Prints the map, as large as the page's margins allow, on one page.</summary>
        Private Sub mPrintDocument_PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs) Handles mPrintDocument.PrintPage
            Using image As Bitmap = RenderMap(Width, Height)
                ' Mono's preview page keeps the paper upright even for landscape, so the map keeps within what is drawn.
                Dim m As RectangleF = RectangleF.Intersect(e.MarginBounds, e.Graphics.VisibleClipBounds)
                Dim scale As Single = Math.Min(m.Width / CSng(image.Width), m.Height / CSng(image.Height))
                e.Graphics.DrawImage(image, m.X, m.Y, image.Width * scale, image.Height * scale)
            End Using
            e.HasMorePages = False
        End Sub

        ''' <summary>
        ''' Mono's print preview leaves its controller on the document and a later preview prints into
        ''' that old one, so the document gets its own controller back once this print is over.
        ''' </summary>
        Private Sub mPrintDocument_EndPrint(ByVal sender As Object, ByVal e As Printing.PrintEventArgs) Handles mPrintDocument.EndPrint
            BeginInvoke(New MethodInvoker(Sub() mPrintDocument.PrintController = New Printing.StandardPrintController()))
        End Sub

#End Region

#Region "Mouse"

        Private Function DragRectangle() As Rectangle
            Dim s As Point = mDragStart.Value
            Return Rectangle.FromLTRB(Math.Min(s.X, mPointer.X), Math.Min(s.Y, mPointer.Y), Math.Max(s.X, mPointer.X), Math.Max(s.Y, mPointer.Y))
        End Function

        Private Sub EndTracking()
            mDragStart = Nothing
            mVertices = Nothing
            mTrackLine.Points = Nothing
            mTrackPolygon.Shape = Nothing
            mTrackRectangle.Shape = Nothing
            mTrackRectangle.mZoomTool = False
            mTrackCircle.Shape = Nothing
            mTrackEllipse.Shape = Nothing
        End Sub

        Private Sub Finish(ByVal shape As BaseShape)
            EndTracking()
            Invalidate()
            RaiseEvent FinishedTrackShape(shape)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Return
            mPointer = e.Location
            Select Case mMode
                Case ModeType.ZoomIn, ModeType.Pan, ModeType.TrackRectangle, ModeType.TrackCircle, ModeType.TrackEllipse
                    mDragStart = e.Location
                Case ModeType.TrackLine, ModeType.TrackPolygon
                    If e.Clicks >= 2 Then
                        FinishVertices()
                    Else
                        If mVertices Is Nothing Then mVertices = New List(Of PointR)
                        mVertices.Add(ToWorldCoordinate(e.X, e.Y))
                        UpdateTracking()
                    End If
            End Select
        End Sub

        Private Sub FinishVertices()
            If mVertices Is Nothing Then Return
            Dim coordinates As New List(Of NetTopologySuite.Geometries.Coordinate)
            For Each p As PointR In mVertices
                If coordinates.Count = 0 OrElse coordinates.Last().X <> p.X OrElse coordinates.Last().Y <> p.Y Then coordinates.Add(New NetTopologySuite.Geometries.Coordinate(p.X, p.Y))
            Next
            If mMode = ModeType.TrackLine AndAlso coordinates.Count >= 2 Then
                Finish(New LineShape(Factory.CreateLineString(coordinates.ToArray())))
            ElseIf mMode = ModeType.TrackPolygon AndAlso coordinates.Count >= 3 Then
                coordinates.Add(coordinates(0))
                Finish(New Polygon(Factory.CreatePolygon(coordinates.ToArray())))
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            mPointer = e.Location
            If mDragStart.HasValue OrElse mVertices IsNot Nothing Then
                UpdateTracking()
                Invalidate()
            End If
        End Sub

        ''' <summary>Builds the shape being drawn from the clicks or the drag and the pointer.</summary>
        Private Sub UpdateTracking()
            Dim pointer As PointR = ToWorldCoordinate(mPointer.X, mPointer.Y)
            If mVertices IsNot Nothing Then
                Dim points As New List(Of PointR)(mVertices)
                points.Add(pointer)
                If mMode = ModeType.TrackLine Then
                    mTrackLine.Points = points
                ElseIf points.Count >= 3 Then
                    points.Add(points(0))
                    mTrackPolygon.Shape = New Polygon(Factory.CreatePolygon(points.Select(Function(p) New NetTopologySuite.Geometries.Coordinate(p.X, p.Y)).ToArray()))
                End If
            ElseIf mDragStart.HasValue Then
                Dim start As PointR = ToWorldCoordinate(mDragStart.Value.X, mDragStart.Value.Y)
                Select Case mMode
                    Case ModeType.ZoomIn, ModeType.TrackRectangle
                        mTrackRectangle.mZoomTool = (mMode = ModeType.ZoomIn)
                        mTrackRectangle.Shape = New StraightRectangle(New RectangleR(Math.Min(start.X, pointer.X), Math.Min(start.Y, pointer.Y), Math.Max(start.X, pointer.X), Math.Max(start.Y, pointer.Y)))
                    Case ModeType.TrackCircle
                        Dim r As Double = Math.Sqrt((pointer.X - start.X) ^ 2 + (pointer.Y - start.Y) ^ 2)
                        mTrackCircle.Shape = New Ellipse(start, r, r)
                    Case ModeType.TrackEllipse
                        mTrackEllipse.Shape = New Ellipse(New PointR((start.X + pointer.X) / 2, (start.Y + pointer.Y) / 2), Math.Abs(pointer.X - start.X) / 2, Math.Abs(pointer.Y - start.Y) / 2)
                End Select
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button <> MouseButtons.Left Then Return
            mPointer = e.Location
            If mMode = ModeType.TrackPoint Then
                Dim p As PointR = ToWorldCoordinate(e.X, e.Y)
                Finish(New PointShape(p.X, p.Y))
                Return
            End If
            If Not mDragStart.HasValue Then Return
            Dim moved As Boolean = Math.Abs(e.X - mDragStart.Value.X) > 2 OrElse Math.Abs(e.Y - mDragStart.Value.Y) > 2
            Dim start As PointR = ToWorldCoordinate(mDragStart.Value.X, mDragStart.Value.Y), pointer As PointR = ToWorldCoordinate(e.X, e.Y)
            Select Case mMode
                Case ModeType.ZoomIn
                    EndTracking()
                    If moved Then CurrentExtent = New RectangleR(Math.Min(start.X, pointer.X), Math.Min(start.Y, pointer.Y), Math.Max(start.X, pointer.X), Math.Max(start.Y, pointer.Y))
                Case ModeType.Pan
                    EndTracking()
                    Dim extent As RectangleR = CurrentExtent
                    extent.Offset(start.X - pointer.X, start.Y - pointer.Y)
                    If moved Then CurrentExtent = extent
                Case Else
                    UpdateTracking()
                    Dim shape As BaseShape = If(mMode = ModeType.TrackRectangle, mTrackRectangle.Shape, If(mMode = ModeType.TrackCircle, mTrackCircle.Shape, mTrackEllipse.Shape))
                    If moved Then Finish(shape) Else EndTracking()
            End Select
            Invalidate()
        End Sub

#End Region

    End Class

End Namespace
