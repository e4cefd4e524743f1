Partial Class DistanceQueriesApp
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Friend WithEvents Map1 As MapSuite.WinformsLite.MapLite
	Friend WithEvents ScaleBar1 As MapSuite.WinformsLite.ScaleBar
	Friend WithEvents SymbolDisplayerTract As MapSuite.WinformsLite.SymbolDisplayer
	Friend WithEvents SymbolDisplayerSchool As MapSuite.WinformsLite.SymbolDisplayer
	Friend WithEvents SymbolDisplayerHighway As MapSuite.WinformsLite.SymbolDisplayer
	Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
	Friend WithEvents StatusBarPanelDMS As System.Windows.Forms.StatusBarPanel
	Friend WithEvents StatusBarPanelDD As System.Windows.Forms.StatusBarPanel
	Friend WithEvents StatusBarPanelCanvasCoordinate As System.Windows.Forms.StatusBarPanel
	Friend WithEvents StatusBarPanelInfo As System.Windows.Forms.StatusBarPanel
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
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents RadioButtonSchools As System.Windows.Forms.RadioButton
	Friend WithEvents RadioButtonTracts As System.Windows.Forms.RadioButton
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents txtBoxDistance As System.Windows.Forms.TextBox
	Friend WithEvents ComboBoxUnits As System.Windows.Forms.ComboBox
	Friend WithEvents RadioButtonHighways As System.Windows.Forms.RadioButton
	Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(DistanceQueriesApp))
		Me.Map1 = New MapSuite.WinformsLite.MapLite
		Me.SymbolDisplayerHighway = New MapSuite.WinformsLite.SymbolDisplayer
		Me.SymbolDisplayerSchool = New MapSuite.WinformsLite.SymbolDisplayer
		Me.SymbolDisplayerTract = New MapSuite.WinformsLite.SymbolDisplayer
		Me.ScaleBar1 = New MapSuite.WinformsLite.ScaleBar
		Me.StatusBar1 = New System.Windows.Forms.StatusBar
		Me.StatusBarPanelDMS = New System.Windows.Forms.StatusBarPanel
		Me.StatusBarPanelDD = New System.Windows.Forms.StatusBarPanel
		Me.StatusBarPanelCanvasCoordinate = New System.Windows.Forms.StatusBarPanel
		Me.StatusBarPanelInfo = New System.Windows.Forms.StatusBarPanel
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
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.RadioButtonHighways = New System.Windows.Forms.RadioButton
		Me.RadioButtonSchools = New System.Windows.Forms.RadioButton
		Me.RadioButtonTracts = New System.Windows.Forms.RadioButton
		Me.Label1 = New System.Windows.Forms.Label
		Me.txtBoxDistance = New System.Windows.Forms.TextBox
		Me.ComboBoxUnits = New System.Windows.Forms.ComboBox
		CType(Me.StatusBarPanelDMS, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.StatusBarPanelDD, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.StatusBarPanelCanvasCoordinate, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.StatusBarPanelInfo, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox1.SuspendLayout()
		Me.SuspendLayout()
		'
		'Map1
		'
		Me.Map1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Map1.BackgroundImage = CType(resources.GetObject("Map1.BackgroundImage"), System.Drawing.Image)
		Me.Map1.CanvasBrush = Nothing
		Me.Map1.CanvasColor = System.Drawing.Color.White
		Me.Map1.Location = New System.Drawing.Point(200, 32)
		Me.Map1.MapUnit = MapSuite.Geometry.MapLengthUnits.Inches
		Me.Map1.Mode = MapSuite.WinformsLite.ModeType.PanZoom
		Me.Map1.Name = "Map1"
		Me.Map1.Size = New System.Drawing.Size(720, 584)
		Me.Map1.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
		Me.Map1.TabIndex = 9
		'
		'SymbolDisplayerHighway
		'
		Me.SymbolDisplayerHighway.CanvasColor = System.Drawing.Color.White
		Me.SymbolDisplayerHighway.Location = New System.Drawing.Point(88, 144)
		Me.SymbolDisplayerHighway.Name = "SymbolDisplayerHighway"
		Me.SymbolDisplayerHighway.Size = New System.Drawing.Size(72, 32)
		Me.SymbolDisplayerHighway.Symbol = Nothing
		Me.SymbolDisplayerHighway.TabIndex = 16
		Me.SymbolDisplayerHighway.TextSymbol = Nothing
		'
		'SymbolDisplayerSchool
		'
		Me.SymbolDisplayerSchool.CanvasColor = System.Drawing.Color.White
		Me.SymbolDisplayerSchool.Location = New System.Drawing.Point(88, 96)
		Me.SymbolDisplayerSchool.Name = "SymbolDisplayerSchool"
		Me.SymbolDisplayerSchool.Size = New System.Drawing.Size(72, 32)
		Me.SymbolDisplayerSchool.Symbol = Nothing
		Me.SymbolDisplayerSchool.TabIndex = 15
		Me.SymbolDisplayerSchool.TextSymbol = Nothing
		'
		'SymbolDisplayerTract
		'
		Me.SymbolDisplayerTract.CanvasColor = System.Drawing.Color.White
		Me.SymbolDisplayerTract.Location = New System.Drawing.Point(88, 48)
		Me.SymbolDisplayerTract.Name = "SymbolDisplayerTract"
		Me.SymbolDisplayerTract.Size = New System.Drawing.Size(72, 32)
		Me.SymbolDisplayerTract.Symbol = Nothing
		Me.SymbolDisplayerTract.TabIndex = 14
		Me.SymbolDisplayerTract.TextSymbol = Nothing
		'
		'ScaleBar1
		'
		Me.ScaleBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ScaleBar1.BackColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.ScaleBar1.BarColor = System.Drawing.Color.Black
		Me.ScaleBar1.Location = New System.Drawing.Point(520, 576)
		Me.ScaleBar1.Map = Me.Map1
		Me.ScaleBar1.Name = "ScaleBar1"
		Me.ScaleBar1.Size = New System.Drawing.Size(392, 32)
		Me.ScaleBar1.TabIndex = 13
		Me.ScaleBar1.UnitFamily = MapSuite.Geometry.UnitSystem.Metric
		'
		'StatusBar1
		'
		Me.StatusBar1.Location = New System.Drawing.Point(0, 621)
		Me.StatusBar1.Name = "StatusBar1"
		Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanelDMS, Me.StatusBarPanelDD, Me.StatusBarPanelCanvasCoordinate, Me.StatusBarPanelInfo})
		Me.StatusBar1.ShowPanels = True
		Me.StatusBar1.Size = New System.Drawing.Size(928, 24)
		Me.StatusBar1.TabIndex = 8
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
		Me.ToolBar1.TabIndex = 7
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
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.RadioButtonHighways)
		Me.GroupBox1.Controls.Add(Me.SymbolDisplayerHighway)
		Me.GroupBox1.Controls.Add(Me.SymbolDisplayerSchool)
		Me.GroupBox1.Controls.Add(Me.SymbolDisplayerTract)
		Me.GroupBox1.Controls.Add(Me.RadioButtonSchools)
		Me.GroupBox1.Controls.Add(Me.RadioButtonTracts)
		Me.GroupBox1.Controls.Add(Me.Label1)
		Me.GroupBox1.Location = New System.Drawing.Point(0, 72)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(184, 192)
		Me.GroupBox1.TabIndex = 10
		Me.GroupBox1.TabStop = False
		'
		'RadioButtonHighways
		'
		Me.RadioButtonHighways.Location = New System.Drawing.Point(8, 152)
		Me.RadioButtonHighways.Name = "RadioButtonHighways"
		Me.RadioButtonHighways.Size = New System.Drawing.Size(72, 16)
		Me.RadioButtonHighways.TabIndex = 17
		Me.RadioButtonHighways.Text = "Highways"
		'
		'RadioButtonSchools
		'
		Me.RadioButtonSchools.Location = New System.Drawing.Point(8, 104)
		Me.RadioButtonSchools.Name = "RadioButtonSchools"
		Me.RadioButtonSchools.Size = New System.Drawing.Size(88, 16)
		Me.RadioButtonSchools.TabIndex = 9
		Me.RadioButtonSchools.Text = "Schools"
		'
		'RadioButtonTracts
		'
		Me.RadioButtonTracts.Checked = True
		Me.RadioButtonTracts.Location = New System.Drawing.Point(8, 56)
		Me.RadioButtonTracts.Name = "RadioButtonTracts"
		Me.RadioButtonTracts.Size = New System.Drawing.Size(96, 16)
		Me.RadioButtonTracts.TabIndex = 8
		Me.RadioButtonTracts.TabStop = True
		Me.RadioButtonTracts.Text = "Tracts"
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(8, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(104, 24)
		Me.Label1.TabIndex = 7
		Me.Label1.Text = "Apply Query to:"
		'
		'txtBoxDistance
		'
		Me.txtBoxDistance.Location = New System.Drawing.Point(8, 40)
		Me.txtBoxDistance.Name = "txtBoxDistance"
		Me.txtBoxDistance.Size = New System.Drawing.Size(40, 20)
		Me.txtBoxDistance.TabIndex = 11
		Me.txtBoxDistance.Text = "2"
		'
		'ComboBoxUnits
		'
		Me.ComboBoxUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBoxUnits.Items.AddRange(New Object() {"inches", " feet", "yards", " centimetres", " miles", " metres", " kilometres"})
		Me.ComboBoxUnits.Location = New System.Drawing.Point(48, 40)
		Me.ComboBoxUnits.Name = "ComboBoxUnits"
		Me.ComboBoxUnits.Size = New System.Drawing.Size(72, 21)
		Me.ComboBoxUnits.TabIndex = 12
		'
		'DistanceQueriesApp
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(928, 645)
		Me.Controls.Add(Me.ScaleBar1)
		Me.Controls.Add(Me.ComboBoxUnits)
		Me.Controls.Add(Me.txtBoxDistance)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.Map1)
		Me.Controls.Add(Me.StatusBar1)
		Me.Controls.Add(Me.ToolBar1)
		Me.Name = "DistanceQueriesApp"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "DistanceQueriesApp"
		CType(Me.StatusBarPanelDMS, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.StatusBarPanelDD, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.StatusBarPanelCanvasCoordinate, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.StatusBarPanelInfo, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
