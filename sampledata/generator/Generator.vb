' Writes the made-up sample data that the forms load: shapefiles, the aerial image with its world
' file, and the placeholder textures. Run from this folder: mono bin/Generator.exe ..
Imports System.Drawing
Imports System.IO
Imports NetTopologySuite.Features
Imports NetTopologySuite.Geometries
Imports NetTopologySuite.IO.Esri

''' <summary>
''' Writes made-up sample data under the root folder given as the first argument: shapefiles through
''' NetTopologySuite's shapefile writer, a TIFF image with its world file, and 16-pixel solid-colour
''' textures. Small helpers turn flat coordinate lists and name/value pairs into features. Write
''' resolves each relative path against Root and creates its folder. Main must set Root before any
''' writer runs. A single seeded Random is drawn from in call order by the Texas, Austin and Union
''' Springs writers. The same call order gives the same files on each run. Reordering the calls, or
''' adding draws, shifts every random shape and colour after that point.
''' </summary>
Module Generator
    ''' <summary>
    ''' One factory builds every geometry here, so all of them share its default precision model.
    ''' </summary>
    Private ReadOnly F As New GeometryFactory()
    ''' <summary>
    ''' The fixed seed keeps the output repeatable; every random draw below consumes this one
    ''' sequence.
    ''' </summary>
    Private ReadOnly Rnd As New Random(7)
    Private Root As String

    Sub Main(ByVal args() As String)
        ' A missing argument throws here, before any file is written.
        Root = args(0)
        Mexico()
        Texas()
        Austin()
        Utah()
        UnionSprings()
        Europe()
        Textures()
    End Sub

    Private Sub Write(ByVal path As String, ByVal features As IEnumerable(Of Feature))
        ' Paths are given relative to the root with forward slashes, for example
        ' "usa/texas/texasroads.shp".
        path = IO.Path.Combine(Root, path)
        ' Creates the whole chain of missing folders and does nothing when they already exist, so
        ' the writer always finds its folder in place.
        Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        Shapefile.WriteAllFeatures(features, path)
    End Sub

    ''' <summary>A feature with attributes given as name, value, name, value, ...</summary>
    Private Function Feat(ByVal g As Geometry, ByVal ParamArray attributes() As Object) As Feature
        ' The attributes alternate name and value, so an odd count makes attributes(i + 1) run
        ' past the end and throw.
        Dim table As New AttributesTable()
        For i As Integer = 0 To attributes.Length - 1 Step 2
            table.Add(CStr(attributes(i)), attributes(i + 1))
        Next
        Return New Feature(g, table)
    End Function

    Private Function Coords(ByVal xy() As Double) As Coordinate()
        ' Pairs consecutive values into coordinates; integer division drops a trailing odd value,
        ' so five values give two coordinates.
        Return Enumerable.Range(0, xy.Length \ 2).Select(Function(i) New Coordinate(xy(2 * i), xy(2 * i + 1))).ToArray()
    End Function

    Private Function Poly(ByVal ParamArray xy() As Double) As Polygon
        ' Callers pass open rings; appending the first coordinate closes the ring, so three
        ' vertices (six values) make a four-point ring, the least a polygon accepts.
        Dim c As List(Of Coordinate) = Coords(xy).ToList()
        c.Add(c(0))
        Return F.CreatePolygon(c.ToArray())
    End Function

    Private Function Rect(ByVal x0 As Double, ByVal y0 As Double, ByVal x1 As Double, ByVal y1 As Double) As Polygon
        ' Lists the four corners, starting at (x0, y0), and Poly closes them into a five-point
        ' ring.
        Return Poly(x0, y0, x1, y0, x1, y1, x0, y1)
    End Function

    Private Function Line(ByVal ParamArray xy() As Double) As LineString
        Return F.CreateLineString(Coords(xy))
    End Function

    Private Function Pt(ByVal x As Double, ByVal y As Double) As NetTopologySuite.Geometries.Point
        Return F.CreatePoint(New Coordinate(x, y))
    End Function

    ''' <summary>A wandering line of n vertices from (x, y), each step up to the given size.</summary>
    Private Function Wander(ByVal x As Double, ByVal y As Double, ByVal n As Integer, ByVal stepSize As Double) As LineString
        ' The start counts as the first of the n vertices, so the loop adds n - 1 steps.
        Dim c As New List(Of Coordinate) From {New Coordinate(x, y)}
        For i As Integer = 2 To n
            ' NextDouble is in [0, 1), so x moves between -0.3 and +0.7 of the step size and
            ' drifts east by 0.2 of it on average; with a step of 0.3, each move lies in [-0.09,
            ' 0.21).
            x += (Rnd.NextDouble() - 0.3) * stepSize
            ' Centred on zero, so y has no drift.
            y += (Rnd.NextDouble() - 0.5) * stepSize
            c.Add(New Coordinate(x, y))
        Next
        Return F.CreateLineString(c.ToArray())
    End Function

    Private Sub Mexico()
        ' A hand-drawn outline in longitude and latitude; Poly appends the closing vertex.
        Dim outline As Polygon = Poly(-117.1, 32.5, -114.7, 32.7, -111.0, 31.3, -108.2, 31.3, -106.4, 31.8, -104.5, 29.6, -103.0, 29.0, -101.4, 29.8,
            -99.5, 27.5, -97.2, 25.9, -97.7, 22.0, -96.5, 19.5, -94.5, 18.2, -91.0, 18.7, -90.4, 21.0, -87.0, 21.5, -88.3, 18.5, -89.2, 17.8,
            -91.4, 17.3, -92.2, 14.6, -94.5, 16.1, -97.0, 15.7, -101.0, 17.3, -105.5, 20.5, -105.7, 22.8, -109.4, 25.8, -112.8, 30.5, -114.8, 31.8)
        Write("mexico/mexico.shp", {Feat(outline, "NAME", "Mexico")})
        ' Seven edges bound six longitude strips, strip i running from bands(i) to bands(i + 1).
        ' They span -118 to -86, wider than the outline.
        Dim bands() As Double = {-118, -111, -106, -101, -97, -93, -86}
        Dim names() As String = {"Sonora", "Chihuahua", "Jalisco", "Veracruz", "Oaxaca", "Yucatan"}
        ' Each strip runs from latitude 14 to 33, which covers the outline's whole height, so the
        ' intersection cuts the outline into pieces by longitude alone; a piece can come out as a
        ' multipolygon.
        Write("mexico/states.shp", Enumerable.Range(0, 6).Select(Function(i) Feat(outline.Intersection(Rect(bands(i), 14, bands(i + 1), 33)), "NAME", names(i))))
        Write("mexico/roads.shp", {
            Feat(Line(-110.96, 29.07, -109, 26, -105.5, 22, -103.35, 20.67, -99.13, 19.43), "NAME", "Highway 15"),
            Feat(Line(-99.13, 19.43, -100.32, 25.67, -101.4, 29.5), "NAME", "Highway 57"),
            Feat(Line(-97.8, 22.2, -96.5, 19.2, -92.5, 18.3, -89.62, 20.97), "NAME", "Highway 180"),
            Feat(Line(-106.08, 28.63, -104, 24, -103.35, 20.67), "NAME", "Highway 45")})
        Write("mexico/cities.shp", {
            Feat(Pt(-99.13, 19.43), "NAME", "Mexico City"), Feat(Pt(-103.35, 20.67), "NAME", "Guadalajara"),
            Feat(Pt(-100.32, 25.67), "NAME", "Monterrey"), Feat(Pt(-89.62, 20.97), "NAME", "Merida"),
            Feat(Pt(-106.08, 28.63), "NAME", "Chihuahua"), Feat(Pt(-96.72, 17.06), "NAME", "Oaxaca"),
            Feat(Pt(-110.96, 29.07), "NAME", "Hermosillo")})
    End Sub

    Private Sub Texas()
        ' The grid is 16 columns wide, spanning 13.1 degrees of longitude and 10.7 of latitude in
        ' sixteenths.
        Const W As Double = 13.1 / 16, H As Double = 10.7 / 16
        ' 254 cells fill 15 whole rows of 16 and 14 cells of row 15; i Mod 16 is the column and i
        ' \ 16 the row, so i = 17 sits in column 1, row 1.
        Write("usa/texas/texascounties.shp", Enumerable.Range(0, 254).Select(Function(i) Feat(
            Rect(-106.6 + (i Mod 16) * W, 25.8 + (i \ 16) * H, -106.6 + (i Mod 16 + 1) * W, 25.8 + (i \ 16 + 1) * H),
            "NAME", If(i = 100, "King", "County " & (i + 1).ToString("000")),
            "POP2001", 2000 + ((i * 7919) Mod 600) * 1000,
            "AVG_SALE97", ((i * 131) Mod 2000) + 0.5)).ToList())
        ' Each road draws its start x, its start y and then three Wander steps from Rnd. ToList
        ' runs every draw here, before the cities are drawn.
        Write("usa/texas/texasroads.shp", Enumerable.Range(1, 1060).Select(Function(i) Feat(
            Wander(-106.2 + Rnd.NextDouble() * 12, 26.2 + Rnd.NextDouble() * 9.8, 4, 0.3), "NAME", "Road " & i)).ToList())
        ' The cities and main cities are scattered over the same box, somewhat larger than the
        ' roads' start box.
        Write("usa/texas/texascities.shp", Enumerable.Range(1, 30).Select(Function(i) Feat(
            Pt(-106.3 + Rnd.NextDouble() * 12.5, 26 + Rnd.NextDouble() * 10.2), "NAME", "City " & i)).ToList())
        Write("usa/texas/texasmaincities.shp", Enumerable.Range(1, 170).Select(Function(i) Feat(
            Pt(-106.3 + Rnd.NextDouble() * 12.5, 26 + Rnd.NextDouble() * 10.2), "NAME", "Main City " & i)).ToList())
    End Sub

    Private Sub Austin()
        ' A 5-by-5 grid of tracts, each 0.06 by 0.08 degrees, from (-97.9, 30.1).
        Write("usa/austin/austintracts.shp", Enumerable.Range(0, 25).Select(Function(i) Feat(
            Rect(-97.9 + (i Mod 5) * 0.06, 30.1 + (i \ 5) * 0.08, -97.9 + (i Mod 5 + 1) * 0.06, 30.1 + (i \ 5 + 1) * 0.08), "NAME", "Tract " & (i + 1))).ToList())
        Write("usa/austin/austinroads.shp", {
            Feat(Line(-97.72, 30.12, -97.73, 30.3, -97.7, 30.48), "NAME", "IH 35"),
            Feat(Line(-97.85, 30.2, -97.8, 30.35, -97.75, 30.47), "NAME", "Loop 1"),
            Feat(Line(-97.88, 30.25, -97.75, 30.27, -97.62, 30.28), "NAME", "Highway 71"),
            Feat(Line(-97.86, 30.4, -97.74, 30.42, -97.63, 30.41), "NAME", "Highway 183"),
            Feat(Line(-97.65, 30.12, -97.64, 30.3, -97.66, 30.48), "NAME", "Highway 130")})
        ' The schools fall inside the tract grid: longitude -97.88 to -97.62, latitude 30.12 to
        ' 30.48.
        Write("usa/austin/austinschools.shp", Enumerable.Range(1, 12).Select(Function(i) Feat(
            Pt(-97.88 + Rnd.NextDouble() * 0.26, 30.12 + Rnd.NextDouble() * 0.36), "NAME", "School " & i)).ToList())

        ' The street map, in feet: about ten miles wide.
        Const X0 As Double = 3090000, Y0 As Double = 10050000
        Write("usa/austin/austinwater.shp", {
            Feat(Line(X0 - 2000, Y0 + 22000, X0 + 15000, Y0 + 26000, X0 + 30000, Y0 + 23000, X0 + 55000, Y0 + 27000).Buffer(700), "NAME", "Colorado River"),
            Feat(Rect(X0 + 8000, Y0 + 38000, X0 + 14000, Y0 + 42000), "NAME", "Lake")})
        Dim types() As String = {"mil", "edu", "pri", "park", "airport"}
        ' Fifteen squares of 5,000 feet, 5 columns 10,000 feet apart in 3 rows 14,000 feet apart.
        ' TYPE follows the column. For example, i = 7 is column 2, row 1, from (X0 + 23000, Y0 +
        ' 19000) to (X0 + 28000, Y0 + 24000), with TYPE "pri".
        Write("usa/austin/austinpolys.shp", Enumerable.Range(0, 15).Select(Function(i) Feat(
            Rect(X0 + 3000 + (i Mod 5) * 10000, Y0 + 5000 + (i \ 5) * 14000, X0 + 8000 + (i Mod 5) * 10000, Y0 + 10000 + (i \ 5) * 14000),
            "TYPE", types(i Mod 5), "LANDNAME", "Land " & (i + 1))).ToList())
        Write("usa/austin/austinrails.shp", {
            Feat(Line(X0, Y0 + 2000, X0 + 25000, Y0 + 20000, X0 + 52800, Y0 + 30000), "NAME", "Union Pacific"),
            Feat(Line(X0 + 20000, Y0, X0 + 22000, Y0 + 50000), "NAME", "Capital Metro")})
        Dim cfcc() As String = {"A11", "A21", "A25", "A31", "A35", "A41", "A51", "A63", "A64", "A74"}
        Dim streets As New List(Of Feature)
        ' Twelve east-west streets 4,400 feet apart, each bent 300 feet at its middle, and twelve
        ' north-south avenues 4,800 feet apart. All of them span 52,800 feet, ten miles.
        For i As Integer = 0 To 11
            streets.Add(Feat(Line(X0, Y0 + i * 4400, X0 + 26400, Y0 + i * 4400 + 300, X0 + 52800, Y0 + i * 4400), "CFCC", cfcc(i Mod 10), "NAME", (i + 1) & "th Street"))
            ' The avenues' codes are offset by three from the streets', and ChrW(65 + i) letters
            ' them A to L, so i = 2 gives "Avenue C".
            streets.Add(Feat(Line(X0 + i * 4800, Y0, X0 + i * 4800 + 300, Y0 + 25000, X0 + i * 4800, Y0 + 50000), "CFCC", cfcc((i + 3) Mod 10), "NAME", "Avenue " & ChrW(65 + i)))
        Next
        Write("usa/austin/austinstreets.shp", streets)
        Dim pointTypes() As String = {"retail", "apartments", "other"}
        ' Positions follow i Mod 5 while types follow i Mod 3, so the types don't line up with
        ' columns. For example, i = 4 is column 4, row 0, with TYPE "apartments".
        Write("usa/austin/austinpoints.shp", Enumerable.Range(0, 15).Select(Function(i) Feat(
            Pt(X0 + 2400 + (i Mod 5) * 10000, Y0 + 2200 + (i \ 5) * 16000), "TYPE", pointTypes(i Mod 3), "NAME", "Place " & (i + 1))).ToList())
    End Sub

    Private Sub Utah()
        ' Six vertices in projected units, not degrees: a rectangle with its north-east corner cut
        ' away above 4,546,000 east of 560,000.
        Write("usa/utah/utahstate.shp", {Feat(Poly(228000, 4094000, 652000, 4094000, 652000, 4546000, 560000, 4546000, 560000, 4653000, 228000, 4653000), "NAME", "Utah")})
        Dim features() As String = {"Lake", "Lake Dry", "Lake Intermittent", "Reservoir", "Reservoir Intermittent"}
        ' Ten 40,000-unit squares in two rows 250,000 apart; the feature type cycles with the
        ' column.
        Write("usa/utah/utahhydropoly.shp", Enumerable.Range(0, 10).Select(Function(i) Feat(
            Rect(260000 + (i Mod 5) * 75000, 4200000 + (i \ 5) * 250000, 300000 + (i Mod 5) * 75000, 4240000 + (i \ 5) * 250000), "FEATURE", features(i Mod 5))).ToList())
        Dim lines() As String = {"Canal", "Dam", "Stream", "Stream Intermittent"}
        Write("usa/utah/utahhydroline.shp", Enumerable.Range(0, 12).Select(Function(i) Feat(
            Line(250000 + i * 32000, 4120000, 262000 + i * 32000, 4350000, 245000 + i * 32000, 4620000), "FEATURE", lines(i Mod 4))).ToList())
        Write("usa/utah/utahurban.shp", {
            Feat(Rect(415000, 4485000, 440000, 4520000), "NAME", "Salt Lake City"),
            Feat(Rect(435000, 4440000, 450000, 4460000), "NAME", "Provo"),
            Feat(Rect(265000, 4100000, 280000, 4112000), "NAME", "St. George")})
    End Sub

    Private Sub UnionSprings()
        ' Feet, about three miles wide; the image covers the same ground at 50 feet a pixel.
        Const X0 As Double = 730000, Y0 As Double = 1050000
        ' Coordinates are in feet from the same origin the world file uses, so the roads land on
        ' the image.
        Write("usa/unionspring/unionspringroads.shp", {
            Feat(Line(X0 + 1000, Y0 + 6000, X0 + 8000, Y0 + 6500, X0 + 15000, Y0 + 6200), "NAME", "Route 90"),
            Feat(Line(X0 + 7500, Y0 + 500, X0 + 7800, Y0 + 6000, X0 + 7200, Y0 + 11500), "NAME", "Cayuga Street"),
            Feat(Line(X0 + 2000, Y0 + 1500, X0 + 6000, Y0 + 4000, X0 + 7700, Y0 + 5000), "NAME", "Chapel Street"),
            Feat(Line(X0 + 8000, Y0 + 9000, X0 + 12000, Y0 + 10500, X0 + 15500, Y0 + 11000), "NAME", "Lake Road"),
            Feat(Line(X0 + 9000, Y0 + 1000, X0 + 11000, Y0 + 4000, X0 + 13500, Y0 + 5000), "NAME", "Factory Street")})
        ' 320 by 240 pixels at 50 feet a pixel covers 16,000 by 12,000 feet.
        Using image As New Bitmap(320, 240)
            Using g As Graphics = Graphics.FromImage(image)
                g.Clear(Color.FromArgb(84, 122, 60))
                For i As Integer = 1 To 60
                    ' Next(n) gives 0 to n - 1, so each channel stays near the base green.
                    Using b As New SolidBrush(Color.FromArgb(90 + Rnd.Next(80), 100 + Rnd.Next(70), 50 + Rnd.Next(40)))
                        ' The rectangles start inside the image, but one up to 59 pixels wide can
                        ' run past the edge; drawing clips it.
                        g.FillRectangle(b, Rnd.Next(300), Rnd.Next(220), 10 + Rnd.Next(50), 10 + Rnd.Next(40))
                    End Using
                Next
            End Using
            image.Save(Path.Combine(Root, "usa/unionspring/doqq_cir_unionsprg_ny.tif"), Imaging.ImageFormat.Tiff)
        End Using
        ' The six world-file lines are the x pixel size, two rotation terms, a negative y pixel
        ' size because rows run south, and the centre of the top-left pixel. That centre lies half
        ' a pixel in from the corner (X0, Y0 + 12000), at (730025, 1061975). These are whole
        ' numbers, so ToString writes no culture-dependent decimal separator.
        File.WriteAllLines(Path.Combine(Root, "usa/unionspring/doqq_cir_unionsprg_ny.tfw"), {"50", "0", "0", "-50", (X0 + 25).ToString(), (Y0 + 12000 - 25).ToString()})
    End Sub

    Private Sub Europe()
        ' A 4-by-3 grid of 10-by-8-degree boxes from (-10, 36). For example, i = 5 spans longitude
        ' 0 to 10 and latitude 44 to 52.
        Write("europe/europecountries.shp", Enumerable.Range(0, 12).Select(Function(i) Feat(
            Rect(-10 + (i Mod 4) * 10, 36 + (i \ 4) * 8, (i Mod 4) * 10, 44 + (i \ 4) * 8), "NAME", "Country " & (i + 1))).ToList())
        ' Each row holds name, longitude, latitude, population and capital flag, as boxed objects.
        Dim cities(,) As Object = {
            {"London", -0.12, 51.5, 7000000, "Y"}, {"Istanbul", 28.98, 41.01, 8800000, "N"}, {"Paris", 2.35, 48.86, 2100000, "Y"},
            {"Madrid", -3.7, 40.42, 3100000, "Y"}, {"Berlin", 13.4, 52.52, 3400000, "Y"}, {"Rome", 12.5, 41.9, 2700000, "Y"},
            {"Barcelona", 2.17, 41.39, 1600000, "N"}, {"Milan", 9.19, 45.46, 1300000, "N"}, {"Munich", 11.58, 48.14, 1200000, "N"},
            {"Vienna", 16.37, 48.21, 1600000, "Y"}, {"Warsaw", 21.01, 52.23, 1700000, "Y"}, {"Hamburg", 9.99, 53.55, 1700000, "N"},
            {"Prague", 14.42, 50.08, 1150000, "Y"}, {"Amsterdam", 4.9, 52.37, 730000, "Y"}, {"Lisbon", -9.14, 38.72, 560000, "Y"},
            {"Athens", 23.73, 37.98, 660000, "Y"}, {"Stockholm", 18.07, 59.33, 980000, "Y"}, {"Naples", 14.27, 40.85, 960000, "N"},
            {"Lyon", 4.84, 45.76, 480000, "N"}, {"Bern", 7.45, 46.95, 140000, "Y"}, {"Bordeaux", -0.58, 44.84, 250000, "N"},
            {"Porto", -8.61, 41.15, 240000, "N"}}
        Write("europe/europecities.shp", Enumerable.Range(0, cities.GetLength(0)).Select(Function(i) Feat(
            Pt(CDbl(cities(i, 1)), CDbl(cities(i, 2))), "NAME", cities(i, 0), "POPULATION", cities(i, 3), "CAPITAL", cities(i, 4))).ToList())
    End Sub

    ''' <summary>Plain placeholder art for the textures and point images.</summary>
    Private Sub Textures()
        Dim folder As String = Path.Combine(Root, "Textures")
        Directory.CreateDirectory(folder)
        ' Alternating file name and fill colour, read two at a time below.
        Dim art() As Object = {"rust pebbles.bmp", Color.Sienna, "gold bar.bmp", Color.Goldenrod, "richgreenwood.bmp", Color.DarkOliveGreen,
                               "greendot.gif", Color.Green, "save.gif", Color.SteelBlue, "greenstar.gif", Color.LimeGreen}
        For i As Integer = 0 To art.Length - 1 Step 2
            Using image As New Bitmap(16, 16)
                Using g As Graphics = Graphics.FromImage(image)
                    g.Clear(CType(art(i + 1), Color))
                End Using
                Dim name As String = CStr(art(i))
                ' The format follows the extension: ".gif" names are saved as GIF and all others
                ' as BMP.
                image.Save(Path.Combine(folder, name), If(name.EndsWith(".gif"), Imaging.ImageFormat.Gif, Imaging.ImageFormat.Bmp))
            End Using
        Next
    End Sub
End Module
