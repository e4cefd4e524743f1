Partial Public Class StreetMapApp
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButtonZIT As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonZI As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonZO As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonFE As System.Windows.Forms.ToolBarButton
    Friend WithEvents Map1 As MapSuite.WinformsLite.MapLite
    Friend WithEvents SymbolDisplayerMilitary As MapSuite.WinformsLite.SymbolDisplayer
    Friend WithEvents SymbolDisplayerPrivate As MapSuite.WinformsLite.SymbolDisplayer
    Friend WithEvents SymbolDisplayerEducation As MapSuite.WinformsLite.SymbolDisplayer
    Friend WithEvents SymbolDisplayerPark As MapSuite.WinformsLite.SymbolDisplayer
    Friend WithEvents SymbolDisplayerAirport As MapSuite.WinformsLite.SymbolDisplayer
    Friend WithEvents SymbolDisplayerOther As MapSuite.WinformsLite.SymbolDisplayer
    Friend WithEvents SymbolDisplayerApartment As MapSuite.WinformsLite.SymbolDisplayer
    Friend WithEvents SymbolDisplayerRetail As MapSuite.WinformsLite.SymbolDisplayer
    Friend WithEvents SymbolDisplayerHighway As MapSuite.WinformsLite.SymbolDisplayer
    Friend WithEvents SymbolDisplayerInterstate As MapSuite.WinformsLite.SymbolDisplayer
    Friend WithEvents SymbolDisplayerCountyRoad As MapSuite.WinformsLite.SymbolDisplayer
    Friend WithEvents SymbolDisplayerRailRoad As MapSuite.WinformsLite.SymbolDisplayer
    Friend WithEvents SymbolDisplayerStreet As MapSuite.WinformsLite.SymbolDisplayer
    Friend WithEvents SymbolDisplayerInterChange As MapSuite.WinformsLite.SymbolDisplayer
    Friend WithEvents SymbolDisplayerServiceDrive As MapSuite.WinformsLite.SymbolDisplayer
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanelDMS As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanelDD As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanelCanvasCoordinate As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanelInfo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblPark As System.Windows.Forms.Label
    Friend WithEvents lblAirport As System.Windows.Forms.Label
    Friend WithEvents lblMilitary As System.Windows.Forms.Label
    Friend WithEvents lblPrivate As System.Windows.Forms.Label
    Friend WithEvents lblEducation As System.Windows.Forms.Label
    Friend WithEvents lblOther As System.Windows.Forms.Label
    Friend WithEvents lblApartment As System.Windows.Forms.Label
    Friend WithEvents lblRetail As System.Windows.Forms.Label
    Friend WithEvents lblHighway As System.Windows.Forms.Label
    Friend WithEvents lblInterstate As System.Windows.Forms.Label
    Friend WithEvents lblCountyRoad As System.Windows.Forms.Label
    Friend WithEvents lblRailRoad As System.Windows.Forms.Label
    Friend WithEvents lblStreet As System.Windows.Forms.Label
    Friend WithEvents lblInterchange As System.Windows.Forms.Label
    Friend WithEvents lblServiceDrive As System.Windows.Forms.Label
    Friend WithEvents ToolBarButtonPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolBarButtonTE As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonPE As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonPan As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonPanLeft As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonPanRight As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonPanUp As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonPanDown As System.Windows.Forms.ToolBarButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(StreetMapApp))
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
        Me.ToolBarButtonPrint = New System.Windows.Forms.ToolBarButton
        Me.Map1 = New MapSuite.WinformsLite.MapLite
        Me.SymbolDisplayerServiceDrive = New MapSuite.WinformsLite.SymbolDisplayer
        Me.SymbolDisplayerInterChange = New MapSuite.WinformsLite.SymbolDisplayer
        Me.SymbolDisplayerStreet = New MapSuite.WinformsLite.SymbolDisplayer
        Me.SymbolDisplayerRailRoad = New MapSuite.WinformsLite.SymbolDisplayer
        Me.SymbolDisplayerCountyRoad = New MapSuite.WinformsLite.SymbolDisplayer
        Me.SymbolDisplayerHighway = New MapSuite.WinformsLite.SymbolDisplayer
        Me.SymbolDisplayerInterstate = New MapSuite.WinformsLite.SymbolDisplayer
        Me.SymbolDisplayerOther = New MapSuite.WinformsLite.SymbolDisplayer
        Me.SymbolDisplayerApartment = New MapSuite.WinformsLite.SymbolDisplayer
        Me.SymbolDisplayerRetail = New MapSuite.WinformsLite.SymbolDisplayer
        Me.SymbolDisplayerPark = New MapSuite.WinformsLite.SymbolDisplayer
        Me.SymbolDisplayerAirport = New MapSuite.WinformsLite.SymbolDisplayer
        Me.SymbolDisplayerMilitary = New MapSuite.WinformsLite.SymbolDisplayer
        Me.SymbolDisplayerPrivate = New MapSuite.WinformsLite.SymbolDisplayer
        Me.SymbolDisplayerEducation = New MapSuite.WinformsLite.SymbolDisplayer
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.StatusBarPanelDMS = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanelDD = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanelCanvasCoordinate = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanelInfo = New System.Windows.Forms.StatusBarPanel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblServiceDrive = New System.Windows.Forms.Label
        Me.lblInterchange = New System.Windows.Forms.Label
        Me.lblStreet = New System.Windows.Forms.Label
        Me.lblRailRoad = New System.Windows.Forms.Label
        Me.lblCountyRoad = New System.Windows.Forms.Label
        Me.lblHighway = New System.Windows.Forms.Label
        Me.lblInterstate = New System.Windows.Forms.Label
        Me.lblOther = New System.Windows.Forms.Label
        Me.lblApartment = New System.Windows.Forms.Label
        Me.lblRetail = New System.Windows.Forms.Label
        Me.lblPark = New System.Windows.Forms.Label
        Me.lblAirport = New System.Windows.Forms.Label
        Me.lblMilitary = New System.Windows.Forms.Label
        Me.lblPrivate = New System.Windows.Forms.Label
        Me.lblEducation = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.StatusBarPanelDMS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanelDD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanelCanvasCoordinate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanelInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButtonZIT, Me.ToolBarButtonZI, Me.ToolBarButtonZO, Me.ToolBarButtonFE, Me.ToolBarButtonTE, Me.ToolBarButtonPE, Me.ToolBarButtonPan, Me.ToolBarButtonPanLeft, Me.ToolBarButtonPanRight, Me.ToolBarButtonPanUp, Me.ToolBarButtonPanDown, Me.ToolBarButtonPrint})
        Me.ToolBar1.ButtonSize = New System.Drawing.Size(16, 16)
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(984, 28)
        Me.ToolBar1.TabIndex = 19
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
        'ToolBarButtonPrint
        '
        Me.ToolBarButtonPrint.ImageIndex = 17
        Me.ToolBarButtonPrint.Text = "Print"
        '
        'Map1
        '
        Me.Map1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Map1.BackgroundImage = CType(resources.GetObject("Map1.BackgroundImage"), System.Drawing.Image)
        Me.Map1.CanvasBrush = Nothing
        Me.Map1.CanvasColor = System.Drawing.Color.White
        Me.Map1.Location = New System.Drawing.Point(200, 48)
        Me.Map1.MapUnit = MapSuite.Geometry.MapLengthUnits.Meter
        Me.Map1.Mode = MapSuite.WinformsLite.ModeType.None
        Me.Map1.Name = "Map1"
        Me.Map1.Size = New System.Drawing.Size(776, 656)
        Me.Map1.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        Me.Map1.TabIndex = 18
        '
        'SymbolDisplayerServiceDrive
        '
        Me.SymbolDisplayerServiceDrive.CanvasColor = System.Drawing.Color.White
        Me.SymbolDisplayerServiceDrive.Location = New System.Drawing.Point(96, 592)
        Me.SymbolDisplayerServiceDrive.Name = "SymbolDisplayerServiceDrive"
        Me.SymbolDisplayerServiceDrive.Size = New System.Drawing.Size(72, 32)
        Me.SymbolDisplayerServiceDrive.Symbol = Nothing
        Me.SymbolDisplayerServiceDrive.TabIndex = 40
        Me.SymbolDisplayerServiceDrive.TextSymbol = Nothing
        '
        'SymbolDisplayerInterChange
        '
        Me.SymbolDisplayerInterChange.CanvasColor = System.Drawing.Color.White
        Me.SymbolDisplayerInterChange.Location = New System.Drawing.Point(96, 552)
        Me.SymbolDisplayerInterChange.Name = "SymbolDisplayerInterChange"
        Me.SymbolDisplayerInterChange.Size = New System.Drawing.Size(72, 32)
        Me.SymbolDisplayerInterChange.Symbol = Nothing
        Me.SymbolDisplayerInterChange.TabIndex = 38
        Me.SymbolDisplayerInterChange.TextSymbol = Nothing
        '
        'SymbolDisplayerStreet
        '
        Me.SymbolDisplayerStreet.CanvasColor = System.Drawing.Color.White
        Me.SymbolDisplayerStreet.Location = New System.Drawing.Point(96, 512)
        Me.SymbolDisplayerStreet.Name = "SymbolDisplayerStreet"
        Me.SymbolDisplayerStreet.Size = New System.Drawing.Size(72, 32)
        Me.SymbolDisplayerStreet.Symbol = Nothing
        Me.SymbolDisplayerStreet.TabIndex = 36
        Me.SymbolDisplayerStreet.TextSymbol = Nothing
        '
        'SymbolDisplayerRailRoad
        '
        Me.SymbolDisplayerRailRoad.CanvasColor = System.Drawing.Color.White
        Me.SymbolDisplayerRailRoad.Location = New System.Drawing.Point(96, 472)
        Me.SymbolDisplayerRailRoad.Name = "SymbolDisplayerRailRoad"
        Me.SymbolDisplayerRailRoad.Size = New System.Drawing.Size(72, 32)
        Me.SymbolDisplayerRailRoad.Symbol = Nothing
        Me.SymbolDisplayerRailRoad.TabIndex = 34
        Me.SymbolDisplayerRailRoad.TextSymbol = Nothing
        '
        'SymbolDisplayerCountyRoad
        '
        Me.SymbolDisplayerCountyRoad.CanvasColor = System.Drawing.Color.White
        Me.SymbolDisplayerCountyRoad.Location = New System.Drawing.Point(96, 432)
        Me.SymbolDisplayerCountyRoad.Name = "SymbolDisplayerCountyRoad"
        Me.SymbolDisplayerCountyRoad.Size = New System.Drawing.Size(72, 32)
        Me.SymbolDisplayerCountyRoad.Symbol = Nothing
        Me.SymbolDisplayerCountyRoad.TabIndex = 32
        Me.SymbolDisplayerCountyRoad.TextSymbol = Nothing
        '
        'SymbolDisplayerHighway
        '
        Me.SymbolDisplayerHighway.CanvasColor = System.Drawing.Color.White
        Me.SymbolDisplayerHighway.Location = New System.Drawing.Point(96, 392)
        Me.SymbolDisplayerHighway.Name = "SymbolDisplayerHighway"
        Me.SymbolDisplayerHighway.Size = New System.Drawing.Size(72, 32)
        Me.SymbolDisplayerHighway.Symbol = Nothing
        Me.SymbolDisplayerHighway.TabIndex = 21
        Me.SymbolDisplayerHighway.TextSymbol = Nothing
        '
        'SymbolDisplayerInterstate
        '
        Me.SymbolDisplayerInterstate.CanvasColor = System.Drawing.Color.White
        Me.SymbolDisplayerInterstate.Location = New System.Drawing.Point(96, 352)
        Me.SymbolDisplayerInterstate.Name = "SymbolDisplayerInterstate"
        Me.SymbolDisplayerInterstate.Size = New System.Drawing.Size(72, 32)
        Me.SymbolDisplayerInterstate.Symbol = Nothing
        Me.SymbolDisplayerInterstate.TabIndex = 20
        Me.SymbolDisplayerInterstate.TextSymbol = Nothing
        '
        'SymbolDisplayerOther
        '
        Me.SymbolDisplayerOther.CanvasColor = System.Drawing.Color.White
        Me.SymbolDisplayerOther.Location = New System.Drawing.Point(96, 304)
        Me.SymbolDisplayerOther.Name = "SymbolDisplayerOther"
        Me.SymbolDisplayerOther.Size = New System.Drawing.Size(72, 32)
        Me.SymbolDisplayerOther.Symbol = Nothing
        Me.SymbolDisplayerOther.TabIndex = 19
        Me.SymbolDisplayerOther.TextSymbol = Nothing
        '
        'SymbolDisplayerApartment
        '
        Me.SymbolDisplayerApartment.CanvasColor = System.Drawing.Color.White
        Me.SymbolDisplayerApartment.Location = New System.Drawing.Point(96, 264)
        Me.SymbolDisplayerApartment.Name = "SymbolDisplayerApartment"
        Me.SymbolDisplayerApartment.Size = New System.Drawing.Size(72, 32)
        Me.SymbolDisplayerApartment.Symbol = Nothing
        Me.SymbolDisplayerApartment.TabIndex = 18
        Me.SymbolDisplayerApartment.TextSymbol = Nothing
        '
        'SymbolDisplayerRetail
        '
        Me.SymbolDisplayerRetail.CanvasColor = System.Drawing.Color.White
        Me.SymbolDisplayerRetail.Location = New System.Drawing.Point(96, 224)
        Me.SymbolDisplayerRetail.Name = "SymbolDisplayerRetail"
        Me.SymbolDisplayerRetail.Size = New System.Drawing.Size(72, 32)
        Me.SymbolDisplayerRetail.Symbol = Nothing
        Me.SymbolDisplayerRetail.TabIndex = 17
        Me.SymbolDisplayerRetail.TextSymbol = Nothing
        '
        'SymbolDisplayerPark
        '
        Me.SymbolDisplayerPark.CanvasColor = System.Drawing.Color.White
        Me.SymbolDisplayerPark.Location = New System.Drawing.Point(96, 184)
        Me.SymbolDisplayerPark.Name = "SymbolDisplayerPark"
        Me.SymbolDisplayerPark.Size = New System.Drawing.Size(72, 32)
        Me.SymbolDisplayerPark.Symbol = Nothing
        Me.SymbolDisplayerPark.TabIndex = 16
        Me.SymbolDisplayerPark.TextSymbol = Nothing
        '
        'SymbolDisplayerAirport
        '
        Me.SymbolDisplayerAirport.CanvasColor = System.Drawing.Color.White
        Me.SymbolDisplayerAirport.Location = New System.Drawing.Point(96, 144)
        Me.SymbolDisplayerAirport.Name = "SymbolDisplayerAirport"
        Me.SymbolDisplayerAirport.Size = New System.Drawing.Size(72, 32)
        Me.SymbolDisplayerAirport.Symbol = Nothing
        Me.SymbolDisplayerAirport.TabIndex = 15
        Me.SymbolDisplayerAirport.TextSymbol = Nothing
        '
        'SymbolDisplayerMilitary
        '
        Me.SymbolDisplayerMilitary.CanvasColor = System.Drawing.Color.White
        Me.SymbolDisplayerMilitary.Location = New System.Drawing.Point(96, 104)
        Me.SymbolDisplayerMilitary.Name = "SymbolDisplayerMilitary"
        Me.SymbolDisplayerMilitary.Size = New System.Drawing.Size(72, 32)
        Me.SymbolDisplayerMilitary.Symbol = Nothing
        Me.SymbolDisplayerMilitary.TabIndex = 14
        Me.SymbolDisplayerMilitary.TextSymbol = Nothing
        '
        'SymbolDisplayerPrivate
        '
        Me.SymbolDisplayerPrivate.CanvasColor = System.Drawing.Color.White
        Me.SymbolDisplayerPrivate.Location = New System.Drawing.Point(96, 64)
        Me.SymbolDisplayerPrivate.Name = "SymbolDisplayerPrivate"
        Me.SymbolDisplayerPrivate.Size = New System.Drawing.Size(72, 32)
        Me.SymbolDisplayerPrivate.Symbol = Nothing
        Me.SymbolDisplayerPrivate.TabIndex = 13
        Me.SymbolDisplayerPrivate.TextSymbol = Nothing
        '
        'SymbolDisplayerEducation
        '
        Me.SymbolDisplayerEducation.CanvasColor = System.Drawing.Color.White
        Me.SymbolDisplayerEducation.Location = New System.Drawing.Point(96, 24)
        Me.SymbolDisplayerEducation.Name = "SymbolDisplayerEducation"
        Me.SymbolDisplayerEducation.Size = New System.Drawing.Size(72, 32)
        Me.SymbolDisplayerEducation.Symbol = Nothing
        Me.SymbolDisplayerEducation.TabIndex = 12
        Me.SymbolDisplayerEducation.TextSymbol = Nothing
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 709)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanelDMS, Me.StatusBarPanelDD, Me.StatusBarPanelCanvasCoordinate, Me.StatusBarPanelInfo})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(984, 24)
        Me.StatusBar1.TabIndex = 17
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblServiceDrive)
        Me.GroupBox1.Controls.Add(Me.SymbolDisplayerServiceDrive)
        Me.GroupBox1.Controls.Add(Me.lblInterchange)
        Me.GroupBox1.Controls.Add(Me.SymbolDisplayerInterChange)
        Me.GroupBox1.Controls.Add(Me.lblStreet)
        Me.GroupBox1.Controls.Add(Me.SymbolDisplayerStreet)
        Me.GroupBox1.Controls.Add(Me.lblRailRoad)
        Me.GroupBox1.Controls.Add(Me.SymbolDisplayerRailRoad)
        Me.GroupBox1.Controls.Add(Me.lblCountyRoad)
        Me.GroupBox1.Controls.Add(Me.SymbolDisplayerCountyRoad)
        Me.GroupBox1.Controls.Add(Me.lblHighway)
        Me.GroupBox1.Controls.Add(Me.lblInterstate)
        Me.GroupBox1.Controls.Add(Me.lblOther)
        Me.GroupBox1.Controls.Add(Me.lblApartment)
        Me.GroupBox1.Controls.Add(Me.lblRetail)
        Me.GroupBox1.Controls.Add(Me.lblPark)
        Me.GroupBox1.Controls.Add(Me.lblAirport)
        Me.GroupBox1.Controls.Add(Me.lblMilitary)
        Me.GroupBox1.Controls.Add(Me.lblPrivate)
        Me.GroupBox1.Controls.Add(Me.lblEducation)
        Me.GroupBox1.Controls.Add(Me.SymbolDisplayerHighway)
        Me.GroupBox1.Controls.Add(Me.SymbolDisplayerInterstate)
        Me.GroupBox1.Controls.Add(Me.SymbolDisplayerOther)
        Me.GroupBox1.Controls.Add(Me.SymbolDisplayerApartment)
        Me.GroupBox1.Controls.Add(Me.SymbolDisplayerRetail)
        Me.GroupBox1.Controls.Add(Me.SymbolDisplayerPark)
        Me.GroupBox1.Controls.Add(Me.SymbolDisplayerAirport)
        Me.GroupBox1.Controls.Add(Me.SymbolDisplayerMilitary)
        Me.GroupBox1.Controls.Add(Me.SymbolDisplayerPrivate)
        Me.GroupBox1.Controls.Add(Me.SymbolDisplayerEducation)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(184, 640)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Legend"
        '
        'lblServiceDrive
        '
        Me.lblServiceDrive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServiceDrive.Location = New System.Drawing.Point(8, 600)
        Me.lblServiceDrive.Name = "lblServiceDrive"
        Me.lblServiceDrive.Size = New System.Drawing.Size(88, 24)
        Me.lblServiceDrive.TabIndex = 41
        Me.lblServiceDrive.Text = "Service Drive"
        '
        'lblInterchange
        '
        Me.lblInterchange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInterchange.Location = New System.Drawing.Point(8, 560)
        Me.lblInterchange.Name = "lblInterchange"
        Me.lblInterchange.Size = New System.Drawing.Size(88, 24)
        Me.lblInterchange.TabIndex = 39
        Me.lblInterchange.Text = "Interchange"
        '
        'lblStreet
        '
        Me.lblStreet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStreet.Location = New System.Drawing.Point(8, 520)
        Me.lblStreet.Name = "lblStreet"
        Me.lblStreet.Size = New System.Drawing.Size(88, 24)
        Me.lblStreet.TabIndex = 37
        Me.lblStreet.Text = "Street"
        '
        'lblRailRoad
        '
        Me.lblRailRoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRailRoad.Location = New System.Drawing.Point(8, 480)
        Me.lblRailRoad.Name = "lblRailRoad"
        Me.lblRailRoad.Size = New System.Drawing.Size(88, 24)
        Me.lblRailRoad.TabIndex = 35
        Me.lblRailRoad.Text = "Rail Road"
        '
        'lblCountyRoad
        '
        Me.lblCountyRoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountyRoad.Location = New System.Drawing.Point(8, 440)
        Me.lblCountyRoad.Name = "lblCountyRoad"
        Me.lblCountyRoad.Size = New System.Drawing.Size(88, 24)
        Me.lblCountyRoad.TabIndex = 33
        Me.lblCountyRoad.Text = "County Road"
        '
        'lblHighway
        '
        Me.lblHighway.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHighway.Location = New System.Drawing.Point(8, 400)
        Me.lblHighway.Name = "lblHighway"
        Me.lblHighway.Size = New System.Drawing.Size(88, 24)
        Me.lblHighway.TabIndex = 31
        Me.lblHighway.Text = "Highway"
        '
        'lblInterstate
        '
        Me.lblInterstate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInterstate.Location = New System.Drawing.Point(8, 360)
        Me.lblInterstate.Name = "lblInterstate"
        Me.lblInterstate.Size = New System.Drawing.Size(88, 32)
        Me.lblInterstate.TabIndex = 30
        Me.lblInterstate.Text = "Interstate Highway"
        '
        'lblOther
        '
        Me.lblOther.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOther.Location = New System.Drawing.Point(8, 312)
        Me.lblOther.Name = "lblOther"
        Me.lblOther.Size = New System.Drawing.Size(88, 24)
        Me.lblOther.TabIndex = 29
        Me.lblOther.Text = "Other"
        '
        'lblApartment
        '
        Me.lblApartment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApartment.Location = New System.Drawing.Point(8, 272)
        Me.lblApartment.Name = "lblApartment"
        Me.lblApartment.Size = New System.Drawing.Size(88, 32)
        Me.lblApartment.TabIndex = 28
        Me.lblApartment.Text = "Apartment Complex"
        '
        'lblRetail
        '
        Me.lblRetail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRetail.Location = New System.Drawing.Point(8, 240)
        Me.lblRetail.Name = "lblRetail"
        Me.lblRetail.Size = New System.Drawing.Size(88, 24)
        Me.lblRetail.TabIndex = 27
        Me.lblRetail.Text = "Retail Center"
        '
        'lblPark
        '
        Me.lblPark.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPark.Location = New System.Drawing.Point(8, 192)
        Me.lblPark.Name = "lblPark"
        Me.lblPark.Size = New System.Drawing.Size(88, 32)
        Me.lblPark.TabIndex = 26
        Me.lblPark.Text = "Park/Golf"
        '
        'lblAirport
        '
        Me.lblAirport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAirport.Location = New System.Drawing.Point(8, 152)
        Me.lblAirport.Name = "lblAirport"
        Me.lblAirport.Size = New System.Drawing.Size(88, 24)
        Me.lblAirport.TabIndex = 25
        Me.lblAirport.Text = "Airport"
        '
        'lblMilitary
        '
        Me.lblMilitary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMilitary.Location = New System.Drawing.Point(8, 112)
        Me.lblMilitary.Name = "lblMilitary"
        Me.lblMilitary.Size = New System.Drawing.Size(88, 24)
        Me.lblMilitary.TabIndex = 24
        Me.lblMilitary.Text = "Military Facility"
        '
        'lblPrivate
        '
        Me.lblPrivate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrivate.Location = New System.Drawing.Point(8, 72)
        Me.lblPrivate.Name = "lblPrivate"
        Me.lblPrivate.Size = New System.Drawing.Size(88, 24)
        Me.lblPrivate.TabIndex = 23
        Me.lblPrivate.Text = "Private Facility"
        '
        'lblEducation
        '
        Me.lblEducation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEducation.Location = New System.Drawing.Point(8, 32)
        Me.lblEducation.Name = "lblEducation"
        Me.lblEducation.Size = New System.Drawing.Size(88, 32)
        Me.lblEducation.TabIndex = 22
        Me.lblEducation.Text = "Education Facility"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'StreetMapApp
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(984, 733)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolBar1)
        Me.Controls.Add(Me.Map1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Name = "StreetMapApp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "StreetMapApp       Austin, Texas"
        CType(Me.StatusBarPanelDMS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanelDD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanelCanvasCoordinate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanelInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
