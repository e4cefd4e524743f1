Option Explicit On 

Partial Class ShapesFromLayersApp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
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
    Friend WithEvents ToolBarButtonSelect As System.Windows.Forms.ToolBarButton
    Friend WithEvents Map1 As MapSuite.WinformsLite.MapLite
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanelDMS As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanelDD As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanelCanvasCoordinate As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanelInfo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents radioBtnPolygonLayer As System.Windows.Forms.RadioButton
    Friend WithEvents radioBtnLineLayer As System.Windows.Forms.RadioButton
    Friend WithEvents radioBtnPointLayer As System.Windows.Forms.RadioButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ShapesFromLayersApp))
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButtonZIT = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButtonZI = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButtonZO = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButtonFE = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButtonTE = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButtonPE = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButtonPan = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButtonPanLeft = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButtonPanRight = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButtonPanUp = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButtonPanDown = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButtonPoint = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButtonLine = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButtonPolygon = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButtonRectangle = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButtonCircle = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButtonEllipse = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButtonSelect = New System.Windows.Forms.ToolBarButton()
        Me.Map1 = New MapSuite.WinformsLite.MapLite()
        Me.StatusBar1 = New System.Windows.Forms.StatusBar()
        Me.StatusBarPanelDMS = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanelDD = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanelCanvasCoordinate = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanelInfo = New System.Windows.Forms.StatusBarPanel()
        Me.radioBtnPolygonLayer = New System.Windows.Forms.RadioButton()
        Me.radioBtnLineLayer = New System.Windows.Forms.RadioButton()
        Me.radioBtnPointLayer = New System.Windows.Forms.RadioButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.StatusBarPanelDMS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanelDD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanelCanvasCoordinate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanelInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButtonZIT, Me.ToolBarButtonZI, Me.ToolBarButtonZO, Me.ToolBarButtonFE, Me.ToolBarButtonTE, Me.ToolBarButtonPE, Me.ToolBarButtonPan, Me.ToolBarButtonPanLeft, Me.ToolBarButtonPanRight, Me.ToolBarButtonPanUp, Me.ToolBarButtonPanDown, Me.ToolBarButtonPoint, Me.ToolBarButtonLine, Me.ToolBarButtonPolygon, Me.ToolBarButtonRectangle, Me.ToolBarButtonCircle, Me.ToolBarButtonEllipse, Me.ToolBarButtonSelect})
        Me.ToolBar1.ButtonSize = New System.Drawing.Size(16, 16)
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(928, 28)
        Me.ToolBar1.TabIndex = 16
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
        'ToolBarButtonSelect
        '
        Me.ToolBarButtonSelect.ImageIndex = 11
        Me.ToolBarButtonSelect.Text = "Select"
        Me.ToolBarButtonSelect.ToolTipText = "Select"
        '
        'Map1
        '
        Me.Map1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Map1.BackgroundImage = CType(resources.GetObject("Map1.BackgroundImage"), System.Drawing.Image)
        Me.Map1.CanvasBrush = Nothing
        Me.Map1.CanvasColor = System.Drawing.Color.White
        Me.Map1.Location = New System.Drawing.Point(112, 32)
        Me.Map1.MapUnit = MapSuite.Geometry.MapLengthUnits.Meter
        Me.Map1.Mode = MapSuite.WinformsLite.ModeType.Selection
        Me.Map1.Name = "Map1"
        Me.Map1.Size = New System.Drawing.Size(808, 584)
        Me.Map1.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        Me.Map1.TabIndex = 15
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 621)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanelDMS, Me.StatusBarPanelDD, Me.StatusBarPanelCanvasCoordinate, Me.StatusBarPanelInfo})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(928, 24)
        Me.StatusBar1.TabIndex = 14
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
        'radioBtnPolygonLayer
        '
        Me.radioBtnPolygonLayer.Checked = True
        Me.radioBtnPolygonLayer.Location = New System.Drawing.Point(8, 40)
        Me.radioBtnPolygonLayer.Name = "radioBtnPolygonLayer"
        Me.radioBtnPolygonLayer.Size = New System.Drawing.Size(96, 16)
        Me.radioBtnPolygonLayer.TabIndex = 17
        Me.radioBtnPolygonLayer.TabStop = True
        Me.radioBtnPolygonLayer.Text = "Polygon Layer"
        '
        'radioBtnLineLayer
        '
        Me.radioBtnLineLayer.Location = New System.Drawing.Point(8, 80)
        Me.radioBtnLineLayer.Name = "radioBtnLineLayer"
        Me.radioBtnLineLayer.Size = New System.Drawing.Size(96, 16)
        Me.radioBtnLineLayer.TabIndex = 18
        Me.radioBtnLineLayer.Text = "Line Layer"
        '
        'radioBtnPointLayer
        '
        Me.radioBtnPointLayer.Location = New System.Drawing.Point(8, 120)
        Me.radioBtnPointLayer.Name = "radioBtnPointLayer"
        Me.radioBtnPointLayer.Size = New System.Drawing.Size(96, 16)
        Me.radioBtnPointLayer.TabIndex = 19
        Me.radioBtnPointLayer.Text = "Point Layer"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ShapesFromLayersApp
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(928, 645)
        Me.Controls.Add(Me.radioBtnPointLayer)
        Me.Controls.Add(Me.radioBtnLineLayer)
        Me.Controls.Add(Me.radioBtnPolygonLayer)
        Me.Controls.Add(Me.ToolBar1)
        Me.Controls.Add(Me.Map1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Name = "ShapesFromLayersApp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ShapesFromLayers            Texas"
        CType(Me.StatusBarPanelDMS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanelDD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanelCanvasCoordinate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanelInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
