<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpatialQueriesApp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButtonZIT As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonZI As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonZO As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonFE As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonTE As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonPE As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonPan As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonPanLeft As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonPanRight As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonPanUp As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonPanDown As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonPoint As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonLine As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonPolygon As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonRectangle As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonCircle As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonEllipse As System.Windows.Forms.ToolBarButton
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanelDMS As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanelDD As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanelCanvasCoordinate As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanelInfo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ComboBoxSpatialRules As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonCounties As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonRoads As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonCities As System.Windows.Forms.RadioButton
    Friend WithEvents Map1 As MapSuite.WinformsLite.MapLite
    Friend WithEvents SymbolDisplayerCounty As MapSuite.WinformsLite.SymbolDisplayer
    Friend WithEvents SymbolDisplayerRoad As MapSuite.WinformsLite.SymbolDisplayer
    Friend WithEvents SymbolDisplayerCity As MapSuite.WinformsLite.SymbolDisplayer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SpatialQueriesApp))
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButtonZIT = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonZI = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonZO = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonFE = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonTE = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonPE = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonPan = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonPanLeft = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonPanRight = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonPanUp = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonPanDown = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonPoint = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonLine = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonPolygon = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonRectangle = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonCircle = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonEllipse = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.StatusBarPanelDMS = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanelDD = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanelCanvasCoordinate = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanelInfo = New System.Windows.Forms.StatusBarPanel
        Me.ComboBoxSpatialRules = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButtonCities = New System.Windows.Forms.RadioButton
        Me.RadioButtonRoads = New System.Windows.Forms.RadioButton
        Me.RadioButtonCounties = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.Map1 = New MapSuite.WinformsLite.MapLite
        Me.SymbolDisplayerCity = New MapSuite.WinformsLite.SymbolDisplayer
        Me.SymbolDisplayerRoad = New MapSuite.WinformsLite.SymbolDisplayer
        Me.SymbolDisplayerCounty = New MapSuite.WinformsLite.SymbolDisplayer
        CType(Me.StatusBarPanelDMS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanelDD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanelCanvasCoordinate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanelInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButtonZIT, Me.ToolBarButtonZI, Me.ToolBarButtonZO, Me.ToolBarButtonFE, Me.ToolBarButtonTE, Me.ToolBarButtonPE, Me.ToolBarButtonPan, Me.ToolBarButtonPanLeft, Me.ToolBarButtonPanRight, Me.ToolBarButtonPanUp, Me.ToolBarButtonPanDown, Me.ToolBarButtonPoint, Me.ToolBarButtonLine, Me.ToolBarButtonPolygon, Me.ToolBarButtonRectangle, Me.ToolBarButtonCircle, Me.ToolBarButtonEllipse})
        Me.ToolBar1.ButtonSize = New System.Drawing.Size(16, 16)
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(928, 28)
        Me.ToolBar1.TabIndex = 1
        '
        'ToolBarButtonZIT
        '
        Me.ToolBarButtonZIT.ImageIndex = 8
        Me.ToolBarButtonZIT.Text = "ZIT"
        Me.ToolBarButtonZIT.ToolTipText = "Track Zoom In"
        '
        'ToolBarButtonZI
        '
        Me.ToolBarButtonZI.ImageIndex = 0
        Me.ToolBarButtonZI.Text = "ZI"
        Me.ToolBarButtonZI.ToolTipText = "Zoom In"
        '
        'ToolBarButtonZO
        '
        Me.ToolBarButtonZO.ImageIndex = 1
        Me.ToolBarButtonZO.Text = "ZO"
        Me.ToolBarButtonZO.ToolTipText = "Zoom Out"
        '
        'ToolBarButtonFE
        '
        Me.ToolBarButtonFE.ImageIndex = 16
        Me.ToolBarButtonFE.Text = "FE"
        Me.ToolBarButtonFE.ToolTipText = "Full Extent"
        '
        'ToolBarButtonTE
        '
        Me.ToolBarButtonTE.Text = "TE"
        Me.ToolBarButtonTE.ToolTipText = "Toggle Extent"
        '
        'ToolBarButtonPE
        '
        Me.ToolBarButtonPE.ImageIndex = 3
        Me.ToolBarButtonPE.Text = "PE"
        Me.ToolBarButtonPE.ToolTipText = "Previous Extent"
        '
        'ToolBarButtonPan
        '
        Me.ToolBarButtonPan.ImageIndex = 2
        Me.ToolBarButtonPan.Text = "PAN"
        Me.ToolBarButtonPan.ToolTipText = "Pan"
        '
        'ToolBarButtonPanLeft
        '
        Me.ToolBarButtonPanLeft.ImageIndex = 6
        Me.ToolBarButtonPanLeft.Text = "P Left"
        Me.ToolBarButtonPanLeft.ToolTipText = "Pan Left"
        '
        'ToolBarButtonPanRight
        '
        Me.ToolBarButtonPanRight.ImageIndex = 7
        Me.ToolBarButtonPanRight.Text = "P Right"
        Me.ToolBarButtonPanRight.ToolTipText = "Pan Right"
        '
        'ToolBarButtonPanUp
        '
        Me.ToolBarButtonPanUp.ImageIndex = 4
        Me.ToolBarButtonPanUp.Text = "P Up"
        Me.ToolBarButtonPanUp.ToolTipText = "Pan Up"
        '
        'ToolBarButtonPanDown
        '
        Me.ToolBarButtonPanDown.ImageIndex = 5
        Me.ToolBarButtonPanDown.Text = "P Down"
        Me.ToolBarButtonPanDown.ToolTipText = "Pan Down"
        '
        'ToolBarButtonPoint
        '
        Me.ToolBarButtonPoint.ImageIndex = 9
        Me.ToolBarButtonPoint.Text = "Point"
        Me.ToolBarButtonPoint.ToolTipText = "Point"
        '
        'ToolBarButtonLine
        '
        Me.ToolBarButtonLine.ImageIndex = 10
        Me.ToolBarButtonLine.Text = "Line"
        Me.ToolBarButtonLine.ToolTipText = "LIne"
        '
        'ToolBarButtonPolygon
        '
        Me.ToolBarButtonPolygon.ImageIndex = 15
        Me.ToolBarButtonPolygon.Text = "Polygon"
        Me.ToolBarButtonPolygon.ToolTipText = "Polygon"
        '
        'ToolBarButtonRectangle
        '
        Me.ToolBarButtonRectangle.ImageIndex = 14
        Me.ToolBarButtonRectangle.Text = "Rectangle"
        Me.ToolBarButtonRectangle.ToolTipText = "Rectangle"
        '
        'ToolBarButtonCircle
        '
        Me.ToolBarButtonCircle.ImageIndex = 12
        Me.ToolBarButtonCircle.Text = "Circle"
        Me.ToolBarButtonCircle.ToolTipText = "Circle"
        '
        'ToolBarButtonEllipse
        '
        Me.ToolBarButtonEllipse.ImageIndex = 13
        Me.ToolBarButtonEllipse.Text = "Ellipse"
        Me.ToolBarButtonEllipse.ToolTipText = "Ellipse"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 621)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanelDMS, Me.StatusBarPanelDD, Me.StatusBarPanelCanvasCoordinate, Me.StatusBarPanelInfo})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(928, 24)
        Me.StatusBar1.TabIndex = 3
        Me.StatusBar1.Text = "StatusBar1"
        '
        'StatusBarPanelDMS
        '
        Me.StatusBarPanelDMS.Text = "1"
        Me.StatusBarPanelDMS.Width = 150
        '
        'StatusBarPanelDD
        '
        Me.StatusBarPanelDD.Text = "2"
        Me.StatusBarPanelDD.Width = 230
        '
        'StatusBarPanelInfo
        '
        Me.StatusBarPanelInfo.Width = 400
        '
        'ComboBoxSpatialRules
        '
        Me.ComboBoxSpatialRules.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSpatialRules.Items.AddRange(New Object() {" FullyContaining", " Containing", " Contained", " Intersecting", " ContainingCentroid", " Outside", " FullyOutside", " None"})
        Me.ComboBoxSpatialRules.Location = New System.Drawing.Point(8, 40)
        Me.ComboBoxSpatialRules.Name = "ComboBoxSpatialRules"
        Me.ComboBoxSpatialRules.Size = New System.Drawing.Size(160, 21)
        Me.ComboBoxSpatialRules.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.SymbolDisplayerCity)
        Me.GroupBox1.Controls.Add(Me.SymbolDisplayerRoad)
        Me.GroupBox1.Controls.Add(Me.SymbolDisplayerCounty)
        Me.GroupBox1.Controls.Add(Me.RadioButtonCities)
        Me.GroupBox1.Controls.Add(Me.RadioButtonRoads)
        Me.GroupBox1.Controls.Add(Me.RadioButtonCounties)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 72)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(160, 176)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'RadioButtonCities
        '
        Me.RadioButtonCities.Location = New System.Drawing.Point(8, 144)
        Me.RadioButtonCities.Name = "RadioButtonCities"
        Me.RadioButtonCities.Size = New System.Drawing.Size(56, 16)
        Me.RadioButtonCities.TabIndex = 10
        Me.RadioButtonCities.Text = "Cities"
        '
        'RadioButtonRoads
        '
        Me.RadioButtonRoads.Location = New System.Drawing.Point(8, 104)
        Me.RadioButtonRoads.Name = "RadioButtonRoads"
        Me.RadioButtonRoads.Size = New System.Drawing.Size(64, 16)
        Me.RadioButtonRoads.TabIndex = 9
        Me.RadioButtonRoads.Text = "Roads"
        '
        'RadioButtonCounties
        '
        Me.RadioButtonCounties.Checked = True
        Me.RadioButtonCounties.Location = New System.Drawing.Point(8, 64)
        Me.RadioButtonCounties.Name = "RadioButtonCounties"
        Me.RadioButtonCounties.Size = New System.Drawing.Size(72, 16)
        Me.RadioButtonCounties.TabIndex = 8
        Me.RadioButtonCounties.TabStop = True
        Me.RadioButtonCounties.Text = "Counties"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 24)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Apply Query to:"
        '
        'Map1
        '
        Me.Map1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Map1.BackgroundImage = CType(resources.GetObject("Map1.BackgroundImage"), System.Drawing.Image)
        Me.Map1.CanvasBrush = Nothing
        Me.Map1.CanvasColor = System.Drawing.Color.White
        Me.Map1.Location = New System.Drawing.Point(176, 32)
        Me.Map1.MapUnit = MapSuite.Geometry.MapLengthUnits.DecimalDegrees
        Me.Map1.Mode = MapSuite.WinformsLite.ModeType.None
        Me.Map1.Name = "Map1"
        Me.Map1.Size = New System.Drawing.Size(744, 584)
        Me.Map1.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        Me.Map1.TabIndex = 6
        '
        'SymbolDisplayerCity
        '
        Me.SymbolDisplayerCity.CanvasColor = System.Drawing.Color.White
        Me.SymbolDisplayerCity.Location = New System.Drawing.Point(80, 128)
        Me.SymbolDisplayerCity.Name = "SymbolDisplayerCity"
        Me.SymbolDisplayerCity.Size = New System.Drawing.Size(72, 32)
        Me.SymbolDisplayerCity.Symbol = Nothing
        Me.SymbolDisplayerCity.TabIndex = 13
        Me.SymbolDisplayerCity.TextSymbol = Nothing
        '
        'SymbolDisplayerRoad
        '
        Me.SymbolDisplayerRoad.CanvasColor = System.Drawing.Color.White
        Me.SymbolDisplayerRoad.Location = New System.Drawing.Point(80, 88)
        Me.SymbolDisplayerRoad.Name = "SymbolDisplayerRoad"
        Me.SymbolDisplayerRoad.Size = New System.Drawing.Size(72, 32)
        Me.SymbolDisplayerRoad.Symbol = Nothing
        Me.SymbolDisplayerRoad.TabIndex = 12
        Me.SymbolDisplayerRoad.TextSymbol = Nothing
        '
        'SymbolDisplayerCounty
        '
        Me.SymbolDisplayerCounty.CanvasColor = System.Drawing.Color.White
        Me.SymbolDisplayerCounty.Location = New System.Drawing.Point(80, 48)
        Me.SymbolDisplayerCounty.Name = "SymbolDisplayerCounty"
        Me.SymbolDisplayerCounty.Size = New System.Drawing.Size(72, 32)
        Me.SymbolDisplayerCounty.Symbol = Nothing
        Me.SymbolDisplayerCounty.TabIndex = 11
        Me.SymbolDisplayerCounty.TextSymbol = Nothing
        '
        'SpatialQueriesApp
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(928, 645)
        Me.Controls.Add(Me.Map1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ComboBoxSpatialRules)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.ToolBar1)
        Me.Name = "SpatialQueriesApp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SpatialQueriesApp"
        CType(Me.StatusBarPanelDMS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanelDD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanelCanvasCoordinate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanelInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
