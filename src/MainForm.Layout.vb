Option Explicit On

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.lblPressure0 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
        Me.chkBase = New System.Windows.Forms.CheckBox()
        Me.chkValveLoss = New System.Windows.Forms.CheckBox()
        Me.cmdReset = New System.Windows.Forms.Button()
        Me.cmdNormal = New System.Windows.Forms.Button()
        Me.lblVlvTiming = New System.Windows.Forms.Label()
        Me.lblPktBalPrs = New System.Windows.Forms.Label()
        Me.lblPktClr = New System.Windows.Forms.Label()
        Me.lblSpeed = New System.Windows.Forms.Label()
        Me.lblTs = New System.Windows.Forms.Label()
        Me.lblPd = New System.Windows.Forms.Label()
        Me.lblPs = New System.Windows.Forms.Label()
        Me.lblRfSuct = New System.Windows.Forms.Label()
        Me.lblRfDisch = New System.Windows.Forms.Label()
        Me.lblPdDrop = New System.Windows.Forms.Label()
        Me.lblPsDrop = New System.Windows.Forms.Label()
        Me.lblFixClr = New System.Windows.Forms.Label()
        Me.VndLabel = New System.Windows.Forms.Label()
        Me.lblNumValves = New System.Windows.Forms.Label()
        Me.RodLabel = New System.Windows.Forms.Label()
        Me.lblLiner = New System.Windows.Forms.Label()
        Me.lblBore = New System.Windows.Forms.Label()
        Me.lblSpecGrav = New System.Windows.Forms.Label()
        Me.GasKLabel = New System.Windows.Forms.Label()
        Me.lblAtmPress = New System.Windows.Forms.Label()
        Me.lblStroke = New System.Windows.Forms.Label()
        Me.lblConnRod = New System.Windows.Forms.Label()
        Me.lblResults7 = New System.Windows.Forms.Label()
        Me.lblResults6 = New System.Windows.Forms.Label()
        Me.lblResults5 = New System.Windows.Forms.Label()
        Me.lblResults4 = New System.Windows.Forms.Label()
        Me.lblResults3 = New System.Windows.Forms.Label()
        Me.lblResults2 = New System.Windows.Forms.Label()
        Me.lblResults1 = New System.Windows.Forms.Label()
        Me.lblResults0 = New System.Windows.Forms.Label()
        Me.chkDeactivateEnd1 = New System.Windows.Forms.CheckBox()
        Me.lblResults00 = New System.Windows.Forms.Label()
        Me.lblResults01 = New System.Windows.Forms.Label()
        Me.lblResults02 = New System.Windows.Forms.Label()
        Me.lblResults03 = New System.Windows.Forms.Label()
        Me.chkDeactivateEnd2 = New System.Windows.Forms.CheckBox()
        Me.lblCombinedGasTemp = New System.Windows.Forms.Label()
        Me.lblRecycleVal2 = New System.Windows.Forms.Label()
        Me.lblRecycleVal1 = New System.Windows.Forms.Label()
        Me.chkHighlightAHP = New System.Windows.Forms.CheckBox()
        Me.lblCylEndItems = New System.Windows.Forms.Label()
        Me.pbNORLETEC = New System.Windows.Forms.PictureBox()
        Me.lblPressure1 = New System.Windows.Forms.Label()
        Me.lblPressure2 = New System.Windows.Forms.Label()
        Me.lblPressure3 = New System.Windows.Forms.Label()
        Me.lblPressure4 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.HelpScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompRes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpdates = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLicenseAgreement = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.bordersOn = New System.Windows.Forms.ToolStripMenuItem()
        Me.windowCapture = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZoom = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tooltipOnGrid = New System.Windows.Forms.ToolStripMenuItem()
        Me.varStroke = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowRealCard = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNormalPulsations = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHighPulsations = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowUnitRecycle = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuNORLETECMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.PressureScale = New System.Windows.Forms.ToolStripMenuItem()
        Me.Scale6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Scale1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Scale2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Scale3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Scale4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Scale5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseProgram = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblSuctionPressure = New System.Windows.Forms.Label()
        Me.lblVE0 = New System.Windows.Forms.Label()
        Me.lblVE1 = New System.Windows.Forms.Label()
        Me.lblVE2 = New System.Windows.Forms.Label()
        Me.lblVE3 = New System.Windows.Forms.Label()
        Me.lblVE4 = New System.Windows.Forms.Label()
        Me.lblTopLabel = New System.Windows.Forms.Label()
        Me.gbVariableStroke = New System.Windows.Forms.GroupBox()
        Me.TrackVarStroke = New System.Windows.Forms.TrackBar()
        Me.gbOperatingItems = New System.Windows.Forms.GroupBox()
        Me.TrackPktClr = New System.Windows.Forms.TrackBar()
        Me.TrackPktBalPrs = New System.Windows.Forms.TrackBar()
        Me.TrackVlvTiming = New System.Windows.Forms.TrackBar()
        Me.TrackSpeed = New System.Windows.Forms.TrackBar()
        Me.TrackTs = New System.Windows.Forms.TrackBar()
        Me.TrackPd = New System.Windows.Forms.TrackBar()
        Me.TrackPs = New System.Windows.Forms.TrackBar()
        Me.lblPktClrVal = New System.Windows.Forms.Label()
        Me.lblPktBalPrsVal = New System.Windows.Forms.Label()
        Me.lblVlvTimingVal = New System.Windows.Forms.Label()
        Me.lblSpeedVal = New System.Windows.Forms.Label()
        Me.lblTsVal = New System.Windows.Forms.Label()
        Me.lblPdVal = New System.Windows.Forms.Label()
        Me.lblPsVal = New System.Windows.Forms.Label()
        Me.gbCylinder = New System.Windows.Forms.GroupBox()
        Me.txtFixClr = New System.Windows.Forms.TextBox()
        Me.lblPdDropVal = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblPsDropVal = New System.Windows.Forms.Label()
        Me.lblRfSuctVal = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblFixClrVal = New System.Windows.Forms.Label()
        Me.lblBoreVal = New System.Windows.Forms.Label()
        Me.lblRfDischVal = New System.Windows.Forms.Label()
        Me.TrackRfDisch = New System.Windows.Forms.TrackBar()
        Me.lblVNDVal = New System.Windows.Forms.Label()
        Me.TrackRfSuct = New System.Windows.Forms.TrackBar()
        Me.lblNumValvesVal = New System.Windows.Forms.Label()
        Me.TrackPdDrop = New System.Windows.Forms.TrackBar()
        Me.lblRodVal = New System.Windows.Forms.Label()
        Me.TrackLiner = New System.Windows.Forms.TrackBar()
        Me.TrackPsDrop = New System.Windows.Forms.TrackBar()
        Me.lblLinerVal = New System.Windows.Forms.Label()
        Me.TrackBore = New System.Windows.Forms.TrackBar()
        Me.TrackFixClr = New System.Windows.Forms.TrackBar()
        Me.TrackRod = New System.Windows.Forms.TrackBar()
        Me.TrackVND = New System.Windows.Forms.TrackBar()
        Me.TrackNumValves = New System.Windows.Forms.TrackBar()
        Me.gbGasItems = New System.Windows.Forms.GroupBox()
        Me.TrackSpecGrav = New System.Windows.Forms.TrackBar()
        Me.TrackGasK = New System.Windows.Forms.TrackBar()
        Me.TrackAtmPress = New System.Windows.Forms.TrackBar()
        Me.lblSpecGravVal = New System.Windows.Forms.Label()
        Me.lblGasKVal = New System.Windows.Forms.Label()
        Me.lblAtmPressVal = New System.Windows.Forms.Label()
        Me.gbFrame = New System.Windows.Forms.GroupBox()
        Me.TrackStroke = New System.Windows.Forms.TrackBar()
        Me.TrackConnRod = New System.Windows.Forms.TrackBar()
        Me.lblStrokeVal = New System.Windows.Forms.Label()
        Me.lblConnRodVal = New System.Windows.Forms.Label()
        Me.gbResults1 = New System.Windows.Forms.GroupBox()
        Me.lblResultsValues7 = New System.Windows.Forms.Label()
        Me.lblResultsValues6 = New System.Windows.Forms.Label()
        Me.lblResultsValues5 = New System.Windows.Forms.Label()
        Me.lblResultsValues4 = New System.Windows.Forms.Label()
        Me.lblResultsValues3 = New System.Windows.Forms.Label()
        Me.lblResultsValues2 = New System.Windows.Forms.Label()
        Me.lblResultsValues1 = New System.Windows.Forms.Label()
        Me.lblResultsValues0 = New System.Windows.Forms.Label()
        Me.lblDischargePressure = New System.Windows.Forms.Label()
        Me.gbResults2 = New System.Windows.Forms.GroupBox()
        Me.lblResults00Val = New System.Windows.Forms.Label()
        Me.lblResults02Val = New System.Windows.Forms.Label()
        Me.lblResults01Val = New System.Windows.Forms.Label()
        Me.lblResults03Val = New System.Windows.Forms.Label()
        Me.gbRecycle = New System.Windows.Forms.GroupBox()
        Me.TrackGasTemp = New System.Windows.Forms.TrackBar()
        Me.TrackOpenClosed = New System.Windows.Forms.TrackBar()
        Me.Temperature200FLabel = New System.Windows.Forms.Label()
        Me.Temperature60FLabel = New System.Windows.Forms.Label()
        Me.lblGasTemp = New System.Windows.Forms.Label()
        Me.lblOpen = New System.Windows.Forms.Label()
        Me.lblClosed = New System.Windows.Forms.Label()
        Me.lblOpenRecycle = New System.Windows.Forms.Label()
        Me.loadFD = New System.Windows.Forms.OpenFileDialog()
        Me.saveFD = New System.Windows.Forms.SaveFileDialog()
        Me.TrackTDCOffSet = New System.Windows.Forms.TrackBar()
        Me.lblTDCOffSetVal = New System.Windows.Forms.Label()
        Me.lblCapturedWindow = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me._components)
        Me.RepaintTimer = New System.Windows.Forms.Timer(Me._components)
        Me.AutomaticUpdater1 = New wyDay.Controls.AutomaticUpdater()
        Me.pbZoomedImg = New System.Windows.Forms.PictureBox()
        Me.CardPictureBox = New System.Windows.Forms.PictureBox()
        CType(Me.pbNORLETEC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.gbVariableStroke.SuspendLayout()
        CType(Me.TrackVarStroke, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbOperatingItems.SuspendLayout()
        CType(Me.TrackPktClr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackPktBalPrs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackVlvTiming, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackTs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackPd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackPs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbCylinder.SuspendLayout()
        CType(Me.TrackRfDisch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackRfSuct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackPdDrop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackLiner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackPsDrop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackFixClr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackRod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackVND, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackNumValves, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbGasItems.SuspendLayout()
        CType(Me.TrackSpecGrav, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackGasK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackAtmPress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFrame.SuspendLayout()
        CType(Me.TrackStroke, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackConnRod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbResults1.SuspendLayout()
        Me.gbResults2.SuspendLayout()
        Me.gbRecycle.SuspendLayout()
        CType(Me.TrackGasTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackOpenClosed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackTDCOffSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AutomaticUpdater1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbZoomedImg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.Color.FromArgb(240, 240, 208)
        Me.cmdHelp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHelp.Location = New System.Drawing.Point(26, 0)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(49, 26)
        Me.cmdHelp.TabIndex = 1
        Me.cmdHelp.Text = "Menu"
        Me.ToolTip1.SetToolTip(Me.cmdHelp, "Display additional P-V Card Modeler Options...")
        Me.cmdHelp.UseVisualStyleBackColor = False
        '
        'lblPressure0
        '
        Me.lblPressure0.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPressure0.Location = New System.Drawing.Point(0, 0)
        Me.lblPressure0.Name = "lblPressure0"
        Me.lblPressure0.Size = New System.Drawing.Size(17, 95)
        Me.lblPressure0.TabIndex = 2
        Me.lblPressure0.Text = "1 5 0 0"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 500
        Me.ToolTip1.UseAnimation = False
        Me.ToolTip1.UseFading = False
        '
        'chkBase
        '
        Me.chkBase.ForeColor = System.Drawing.Color.Firebrick
        Me.chkBase.Location = New System.Drawing.Point(850, 691)
        Me.chkBase.Name = "chkBase"
        Me.chkBase.Size = New System.Drawing.Size(80, 17)
        Me.chkBase.TabIndex = 19
        Me.chkBase.Text = "Show Base"
        Me.ToolTip1.SetToolTip(Me.chkBase, "Display current PV card as base PV card. ")
        Me.chkBase.UseVisualStyleBackColor = True
        '
        'chkValveLoss
        '
        Me.chkValveLoss.ForeColor = System.Drawing.Color.Firebrick
        Me.chkValveLoss.Location = New System.Drawing.Point(850, 711)
        Me.chkValveLoss.Name = "chkValveLoss"
        Me.chkValveLoss.Size = New System.Drawing.Size(80, 17)
        Me.chkValveLoss.TabIndex = 20
        Me.chkValveLoss.Text = "VLHP"
        Me.ToolTip1.SetToolTip(Me.chkValveLoss, "Highlight Areas of Valve Losses ")
        Me.chkValveLoss.UseVisualStyleBackColor = True
        '
        'cmdReset
        '
        Me.cmdReset.BackColor = System.Drawing.Color.Thistle
        Me.cmdReset.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReset.Location = New System.Drawing.Point(971, 689)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.Size = New System.Drawing.Size(43, 20)
        Me.cmdReset.TabIndex = 25
        Me.cmdReset.Text = "Reset"
        Me.cmdReset.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.cmdReset, " Reset PV Card to default.")
        Me.cmdReset.UseVisualStyleBackColor = False
        '
        'cmdNormal
        '
        Me.cmdNormal.BackColor = System.Drawing.Color.FromArgb(240, 240, 208)
        Me.cmdNormal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNormal.Location = New System.Drawing.Point(971, 710)
        Me.cmdNormal.Name = "cmdNormal"
        Me.cmdNormal.Size = New System.Drawing.Size(43, 20)
        Me.cmdNormal.TabIndex = 26
        Me.cmdNormal.Text = "Full"
        Me.cmdNormal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.cmdNormal, " Toggle Large Text mode. ")
        Me.cmdNormal.UseVisualStyleBackColor = False
        '
        'lblVlvTiming
        '
        Me.lblVlvTiming.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblVlvTiming.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVlvTiming.ForeColor = System.Drawing.Color.Indigo
        Me.lblVlvTiming.Location = New System.Drawing.Point(9, 107)
        Me.lblVlvTiming.Name = "lblVlvTiming"
        Me.lblVlvTiming.Size = New System.Drawing.Size(62, 14)
        Me.lblVlvTiming.TabIndex = 30
        Me.lblVlvTiming.Text = "Vlv. Timing:"
        Me.lblVlvTiming.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblVlvTiming, "Set Suction Valve Closing Time as a function of Crank Angle ")
        '
        'lblPktBalPrs
        '
        Me.lblPktBalPrs.BackColor = System.Drawing.Color.Lavender
        Me.lblPktBalPrs.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPktBalPrs.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblPktBalPrs.Location = New System.Drawing.Point(9, 130)
        Me.lblPktBalPrs.Name = "lblPktBalPrs"
        Me.lblPktBalPrs.Size = New System.Drawing.Size(62, 18)
        Me.lblPktBalPrs.TabIndex = 29
        Me.lblPktBalPrs.Text = "Pkt Bal Prs:"
        Me.lblPktBalPrs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblPktBalPrs, "Set Pocket's Balance Pressure (between Ps and Pd) (psig) ")
        '
        'lblPktClr
        '
        Me.lblPktClr.BackColor = System.Drawing.Color.Lavender
        Me.lblPktClr.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPktClr.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblPktClr.Location = New System.Drawing.Point(9, 148)
        Me.lblPktClr.Name = "lblPktClr"
        Me.lblPktClr.Size = New System.Drawing.Size(62, 22)
        Me.lblPktClr.TabIndex = 28
        Me.lblPktClr.Text = "Pkt's Clr%:"
        Me.lblPktClr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblPktClr, "Pocket's added clearance (% of swept volume) ")
        '
        'lblSpeed
        '
        Me.lblSpeed.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpeed.ForeColor = System.Drawing.Color.Indigo
        Me.lblSpeed.Location = New System.Drawing.Point(8, 83)
        Me.lblSpeed.Name = "lblSpeed"
        Me.lblSpeed.Size = New System.Drawing.Size(63, 14)
        Me.lblSpeed.TabIndex = 3
        Me.lblSpeed.Text = "Speed:"
        Me.lblSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblSpeed, " Set unit RPM ")
        '
        'lblTs
        '
        Me.lblTs.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTs.ForeColor = System.Drawing.Color.Black
        Me.lblTs.Location = New System.Drawing.Point(17, 61)
        Me.lblTs.Name = "lblTs"
        Me.lblTs.Size = New System.Drawing.Size(54, 13)
        Me.lblTs.TabIndex = 2
        Me.lblTs.Text = "Ts:"
        Me.lblTs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblTs, "Set Suction Gas Temperature (°F)")
        '
        'lblPd
        '
        Me.lblPd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPd.ForeColor = System.Drawing.Color.Black
        Me.lblPd.Location = New System.Drawing.Point(19, 37)
        Me.lblPd.Name = "lblPd"
        Me.lblPd.Size = New System.Drawing.Size(52, 12)
        Me.lblPd.TabIndex = 1
        Me.lblPd.Text = "Pd:"
        Me.lblPd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblPd, "Set Discharge Pressure (psig) ")
        '
        'lblPs
        '
        Me.lblPs.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPs.ForeColor = System.Drawing.Color.Black
        Me.lblPs.Location = New System.Drawing.Point(16, 17)
        Me.lblPs.Name = "lblPs"
        Me.lblPs.Size = New System.Drawing.Size(55, 12)
        Me.lblPs.TabIndex = 0
        Me.lblPs.Text = "Ps:"
        Me.lblPs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblPs, "Set Suction Pressure (psig) ")
        '
        'lblRfSuct
        '
        Me.lblRfSuct.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblRfSuct.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRfSuct.ForeColor = System.Drawing.Color.Black
        Me.lblRfSuct.Location = New System.Drawing.Point(11, 167)
        Me.lblRfSuct.Name = "lblRfSuct"
        Me.lblRfSuct.Size = New System.Drawing.Size(59, 20)
        Me.lblRfSuct.TabIndex = 34
        Me.lblRfSuct.Text = "Rf-Suct:"
        Me.lblRfSuct.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblRfSuct, "Set Suction Valves' R-f Value ")
        '
        'lblRfDisch
        '
        Me.lblRfDisch.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblRfDisch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRfDisch.ForeColor = System.Drawing.Color.Black
        Me.lblRfDisch.Location = New System.Drawing.Point(11, 187)
        Me.lblRfDisch.Name = "lblRfDisch"
        Me.lblRfDisch.Size = New System.Drawing.Size(59, 22)
        Me.lblRfDisch.TabIndex = 34
        Me.lblRfDisch.Text = "Rf-Disch:"
        Me.lblRfDisch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblRfDisch, "Set Discharge Valves' R-f Value ")
        '
        'lblPdDrop
        '
        Me.lblPdDrop.BackColor = System.Drawing.Color.Lavender
        Me.lblPdDrop.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPdDrop.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblPdDrop.Location = New System.Drawing.Point(11, 142)
        Me.lblPdDrop.Name = "lblPdDrop"
        Me.lblPdDrop.Size = New System.Drawing.Size(59, 21)
        Me.lblPdDrop.TabIndex = 34
        Me.lblPdDrop.Text = "PdDrop%:"
        Me.lblPdDrop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblPdDrop, "Set pressure drop out of cylinder (%) ")
        '
        'lblPsDrop
        '
        Me.lblPsDrop.BackColor = System.Drawing.Color.Lavender
        Me.lblPsDrop.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPsDrop.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblPsDrop.Location = New System.Drawing.Point(11, 127)
        Me.lblPsDrop.Name = "lblPsDrop"
        Me.lblPsDrop.Size = New System.Drawing.Size(59, 15)
        Me.lblPsDrop.TabIndex = 34
        Me.lblPsDrop.Text = "PsDrop%:"
        Me.lblPsDrop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblPsDrop, "Set pressure drop into cylinder (%) ")
        '
        'lblFixClr
        '
        Me.lblFixClr.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFixClr.ForeColor = System.Drawing.Color.Black
        Me.lblFixClr.Location = New System.Drawing.Point(16, 110)
        Me.lblFixClr.Name = "lblFixClr"
        Me.lblFixClr.Size = New System.Drawing.Size(54, 12)
        Me.lblFixClr.TabIndex = 34
        Me.lblFixClr.Text = "Fix Clr%: "
        Me.lblFixClr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblFixClr, "Set Head End's Fixed Clearance (%) ")
        '
        'VndLabel
        '
        Me.VndLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.VndLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VndLabel.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.VndLabel.Location = New System.Drawing.Point(11, 87)
        Me.VndLabel.Name = "lblVND"
        Me.VndLabel.Size = New System.Drawing.Size(59, 19)
        Me.VndLabel.TabIndex = 34
        Me.VndLabel.Text = "VND:"
        Me.VndLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.VndLabel, "Set Valve Nose Diameter (in) ")
        '
        'lblNumValves
        '
        Me.lblNumValves.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblNumValves.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumValves.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.lblNumValves.Location = New System.Drawing.Point(11, 67)
        Me.lblNumValves.Name = "lblNumValves"
        Me.lblNumValves.Size = New System.Drawing.Size(59, 20)
        Me.lblNumValves.TabIndex = 34
        Me.lblNumValves.Text = "#Valves:"
        Me.lblNumValves.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblNumValves, "Set Total Number of Head End Valves ")
        '
        'RodLabel
        '
        Me.RodLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RodLabel.ForeColor = System.Drawing.Color.Black
        Me.RodLabel.Location = New System.Drawing.Point(29, 49)
        Me.RodLabel.Name = "lblRod"
        Me.RodLabel.Size = New System.Drawing.Size(41, 12)
        Me.RodLabel.TabIndex = 34
        Me.RodLabel.Text = "Rod:"
        Me.RodLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.RodLabel, " Set Rod Diameter (in) ")
        '
        'lblLiner
        '
        Me.lblLiner.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLiner.ForeColor = System.Drawing.Color.Black
        Me.lblLiner.Location = New System.Drawing.Point(23, 30)
        Me.lblLiner.Name = "lblLiner"
        Me.lblLiner.Size = New System.Drawing.Size(47, 12)
        Me.lblLiner.TabIndex = 34
        Me.lblLiner.Text = "Liner:"
        Me.lblLiner.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblLiner, "Change thickness of liner (in) ")
        '
        'lblBore
        '
        Me.lblBore.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBore.ForeColor = System.Drawing.Color.Black
        Me.lblBore.Location = New System.Drawing.Point(26, 12)
        Me.lblBore.Name = "lblBore"
        Me.lblBore.Size = New System.Drawing.Size(44, 12)
        Me.lblBore.TabIndex = 33
        Me.lblBore.Text = "Bore:"
        Me.lblBore.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblBore, "Set Cylinder's Bore Diameter (in) ")
        '
        'lblSpecGrav
        '
        Me.lblSpecGrav.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecGrav.ForeColor = System.Drawing.Color.Black
        Me.lblSpecGrav.Location = New System.Drawing.Point(2, 43)
        Me.lblSpecGrav.Name = "lblSpecGrav"
        Me.lblSpecGrav.Size = New System.Drawing.Size(69, 23)
        Me.lblSpecGrav.TabIndex = 37
        Me.lblSpecGrav.Text = "Spec. Grav.:"
        Me.lblSpecGrav.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblSpecGrav, "Set Specific Gravity of Gas")
        '
        'GasKLabel
        '
        Me.GasKLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GasKLabel.ForeColor = System.Drawing.Color.Black
        Me.GasKLabel.Location = New System.Drawing.Point(10, 30)
        Me.GasKLabel.Name = "lblGasK"
        Me.GasKLabel.Size = New System.Drawing.Size(61, 12)
        Me.GasKLabel.TabIndex = 37
        Me.GasKLabel.Text = "Gas-K:"
        Me.GasKLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.GasKLabel, "Set Gas-K Value of Gas ")
        '
        'lblAtmPress
        '
        Me.lblAtmPress.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAtmPress.ForeColor = System.Drawing.Color.Black
        Me.lblAtmPress.Location = New System.Drawing.Point(2, 13)
        Me.lblAtmPress.Name = "lblAtmPress"
        Me.lblAtmPress.Size = New System.Drawing.Size(69, 12)
        Me.lblAtmPress.TabIndex = 36
        Me.lblAtmPress.Text = "Atm. Press.:"
        Me.lblAtmPress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblAtmPress, "Set Atmospheric Pressure (psi)")
        '
        'lblStroke
        '
        Me.lblStroke.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStroke.ForeColor = System.Drawing.Color.Black
        Me.lblStroke.Location = New System.Drawing.Point(9, 36)
        Me.lblStroke.Name = "lblStroke"
        Me.lblStroke.Size = New System.Drawing.Size(62, 12)
        Me.lblStroke.TabIndex = 35
        Me.lblStroke.Text = "Stroke:"
        Me.lblStroke.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblStroke, " Set Unit's Stroke (in) ")
        '
        'lblConnRod
        '
        Me.lblConnRod.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnRod.ForeColor = System.Drawing.Color.Black
        Me.lblConnRod.Location = New System.Drawing.Point(4, 15)
        Me.lblConnRod.Name = "lblConnRod"
        Me.lblConnRod.Size = New System.Drawing.Size(67, 12)
        Me.lblConnRod.TabIndex = 34
        Me.lblConnRod.Text = "Conn. Rod:"
        Me.lblConnRod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblConnRod, "Set Length of Unit's Connecting Rod (in) ")
        '
        'lblResults7
        '
        Me.lblResults7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResults7.ForeColor = System.Drawing.Color.Black
        Me.lblResults7.Location = New System.Drawing.Point(6, 114)
        Me.lblResults7.Name = "lblResults7"
        Me.lblResults7.Size = New System.Drawing.Size(118, 12)
        Me.lblResults7.TabIndex = 33
        Me.lblResults7.Text = "Suction Vol. Eff.:"
        Me.lblResults7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblResults7, "Suction Volumetric Efficiency (%) ")
        '
        'lblResults6
        '
        Me.lblResults6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResults6.ForeColor = System.Drawing.Color.Black
        Me.lblResults6.Location = New System.Drawing.Point(6, 99)
        Me.lblResults6.Name = "lblResults6"
        Me.lblResults6.Size = New System.Drawing.Size(118, 12)
        Me.lblResults6.TabIndex = 33
        Me.lblResults6.Text = "Adiabatic Temp:"
        Me.lblResults6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblResults6, "Adiabatic Temperature from Compression (°F) ")
        '
        'lblResults5
        '
        Me.lblResults5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResults5.ForeColor = System.Drawing.Color.Black
        Me.lblResults5.Location = New System.Drawing.Point(6, 85)
        Me.lblResults5.Name = "lblResults5"
        Me.lblResults5.Size = New System.Drawing.Size(118, 12)
        Me.lblResults5.TabIndex = 33
        Me.lblResults5.Text = "Pressure Ratio:"
        Me.lblResults5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblResults5, "Ratio of Outlet to Inlet Pressures ")
        '
        'lblResults4
        '
        Me.lblResults4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResults4.ForeColor = System.Drawing.Color.Black
        Me.lblResults4.Location = New System.Drawing.Point(6, 71)
        Me.lblResults4.Name = "lblResults4"
        Me.lblResults4.Size = New System.Drawing.Size(118, 12)
        Me.lblResults4.TabIndex = 33
        Me.lblResults4.Text = "Wet Flow (MMscfd):"
        Me.lblResults4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblResults4, "Flow")
        '
        'lblResults3
        '
        Me.lblResults3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResults3.ForeColor = System.Drawing.Color.Black
        Me.lblResults3.Location = New System.Drawing.Point(6, 56)
        Me.lblResults3.Name = "lblResults3"
        Me.lblResults3.Size = New System.Drawing.Size(118, 12)
        Me.lblResults3.TabIndex = 33
        Me.lblResults3.Text = "Isentropic Eff.:"
        Me.lblResults3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblResults3, "Efficiency of Cylinder (%) ")
        '
        'lblResults2
        '
        Me.lblResults2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResults2.ForeColor = System.Drawing.Color.Firebrick
        Me.lblResults2.Location = New System.Drawing.Point(6, 42)
        Me.lblResults2.Name = "lblResults2"
        Me.lblResults2.Size = New System.Drawing.Size(118, 12)
        Me.lblResults2.TabIndex = 33
        Me.lblResults2.Text = "Parasitic Loss HP:"
        Me.lblResults2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblResults2, "Wasted HP used to deactivate end ")
        '
        'lblResults1
        '
        Me.lblResults1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResults1.ForeColor = System.Drawing.Color.Green
        Me.lblResults1.Location = New System.Drawing.Point(6, 28)
        Me.lblResults1.Name = "lblResults1"
        Me.lblResults1.Size = New System.Drawing.Size(118, 12)
        Me.lblResults1.TabIndex = 33
        Me.lblResults1.Text = "Valve Loss HP:"
        Me.lblResults1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblResults1, "Extra HP used due to valves ")
        '
        'lblResults0
        '
        Me.lblResults0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResults0.ForeColor = System.Drawing.Color.Purple
        Me.lblResults0.Location = New System.Drawing.Point(6, 14)
        Me.lblResults0.Name = "lblResults0"
        Me.lblResults0.Size = New System.Drawing.Size(118, 12)
        Me.lblResults0.TabIndex = 32
        Me.lblResults0.Text = "Adiabatic HP:"
        Me.lblResults0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblResults0, "HP required to compress gas ")
        '
        'chkDeactivateEnd1
        '
        Me.chkDeactivateEnd1.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDeactivateEnd1.ForeColor = System.Drawing.Color.Firebrick
        Me.chkDeactivateEnd1.Location = New System.Drawing.Point(4, 215)
        Me.chkDeactivateEnd1.Margin = New System.Windows.Forms.Padding(1)
        Me.chkDeactivateEnd1.Name = "chkDeactivateEnd1"
        Me.chkDeactivateEnd1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkDeactivateEnd1.Size = New System.Drawing.Size(94, 17)
        Me.chkDeactivateEnd1.TabIndex = 33
        Me.chkDeactivateEnd1.Text = "Deactivate End"
        Me.ToolTip1.SetToolTip(Me.chkDeactivateEnd1, " Deactivate End at Suction Pressure ")
        Me.chkDeactivateEnd1.UseVisualStyleBackColor = True
        '
        'lblResults00
        '
        Me.lblResults00.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResults00.ForeColor = System.Drawing.Color.Firebrick
        Me.lblResults00.Location = New System.Drawing.Point(4, 12)
        Me.lblResults00.Name = "lblResults00"
        Me.lblResults00.Size = New System.Drawing.Size(183, 32)
        Me.lblResults00.TabIndex = 45
        Me.lblResults00.Text = "Power (BHP)"
        Me.lblResults00.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblResults00, "HP required to compress gas ")
        '
        'lblResults01
        '
        Me.lblResults01.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResults01.ForeColor = System.Drawing.Color.Firebrick
        Me.lblResults01.Location = New System.Drawing.Point(4, 89)
        Me.lblResults01.Name = "lblResults01"
        Me.lblResults01.Size = New System.Drawing.Size(183, 38)
        Me.lblResults01.TabIndex = 46
        Me.lblResults01.Text = "BHP/MMscfd"
        Me.lblResults01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblResults01, "BHP/MM (Flow less Recycle) ")
        '
        'lblResults02
        '
        Me.lblResults02.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResults02.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblResults02.Location = New System.Drawing.Point(4, 162)
        Me.lblResults02.Name = "lblResults02"
        Me.lblResults02.Size = New System.Drawing.Size(183, 58)
        Me.lblResults02.TabIndex = 47
        Me.lblResults02.Text = "Flow (MMscfd)"
        Me.lblResults02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblResults02, " Flow Less Recycle")
        '
        'lblResults03
        '
        Me.lblResults03.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResults03.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblResults03.Location = New System.Drawing.Point(4, 263)
        Me.lblResults03.Name = "lblResults03"
        Me.lblResults03.Size = New System.Drawing.Size(183, 58)
        Me.lblResults03.TabIndex = 48
        Me.lblResults03.Text = "Isentropic Efficiency(%)"
        Me.lblResults03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblResults03, "Efficiency of Cylinder (%) ")
        '
        'chkDeactivateEnd2
        '
        Me.chkDeactivateEnd2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDeactivateEnd2.Location = New System.Drawing.Point(132, 216)
        Me.chkDeactivateEnd2.Margin = New System.Windows.Forms.Padding(1)
        Me.chkDeactivateEnd2.Name = "chkDeactivateEnd2"
        Me.chkDeactivateEnd2.Size = New System.Drawing.Size(15, 15)
        Me.chkDeactivateEnd2.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.chkDeactivateEnd2, "Deactivate End at Discharge Pressure ")
        Me.chkDeactivateEnd2.UseVisualStyleBackColor = True
        '
        'lblCombinedGasTemp
        '
        Me.lblCombinedGasTemp.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCombinedGasTemp.ForeColor = System.Drawing.Color.Firebrick
        Me.lblCombinedGasTemp.Location = New System.Drawing.Point(8, 157)
        Me.lblCombinedGasTemp.Name = "lblCombinedGasTemp"
        Me.lblCombinedGasTemp.Size = New System.Drawing.Size(333, 24)
        Me.lblCombinedGasTemp.TabIndex = 48
        Me.lblCombinedGasTemp.Text = "Basic Joule-Thompson Effect will be Applied"
        Me.lblCombinedGasTemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblCombinedGasTemp, "Basic Joule-Thompson Effect will be Applied")
        '
        'lblRecycleVal2
        '
        Me.lblRecycleVal2.BackColor = System.Drawing.Color.Black
        Me.lblRecycleVal2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecycleVal2.ForeColor = System.Drawing.Color.White
        Me.lblRecycleVal2.Location = New System.Drawing.Point(123, 134)
        Me.lblRecycleVal2.Name = "lblRecycleVal2"
        Me.lblRecycleVal2.Size = New System.Drawing.Size(98, 23)
        Me.lblRecycleVal2.TabIndex = 49
        Me.lblRecycleVal2.Text = "120 °F"
        Me.lblRecycleVal2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblRecycleVal2, "Basic Joule-Thompson Effect will be Applied")
        '
        'lblRecycleVal1
        '
        Me.lblRecycleVal1.BackColor = System.Drawing.Color.Black
        Me.lblRecycleVal1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecycleVal1.ForeColor = System.Drawing.Color.White
        Me.lblRecycleVal1.Location = New System.Drawing.Point(123, 53)
        Me.lblRecycleVal1.Name = "lblRecycleVal1"
        Me.lblRecycleVal1.Size = New System.Drawing.Size(98, 23)
        Me.lblRecycleVal1.TabIndex = 48
        Me.lblRecycleVal1.Text = "0%"
        Me.lblRecycleVal1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblRecycleVal1, "Basic Joule-Thompson Effect will be Applied")
        '
        'chkHighlightAHP
        '
        Me.chkHighlightAHP.ForeColor = System.Drawing.Color.Firebrick
        Me.chkHighlightAHP.Location = New System.Drawing.Point(913, 711)
        Me.chkHighlightAHP.Name = "chkHighlightAHP"
        Me.chkHighlightAHP.Size = New System.Drawing.Size(49, 17)
        Me.chkHighlightAHP.TabIndex = 52
        Me.chkHighlightAHP.Text = "AHP"
        Me.ToolTip1.SetToolTip(Me.chkHighlightAHP, "Highlight Area with Adiabatic HP.")
        Me.chkHighlightAHP.UseVisualStyleBackColor = True
        '
        'lblCylEndItems
        '
        Me.lblCylEndItems.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCylEndItems.ForeColor = System.Drawing.Color.Firebrick
        Me.lblCylEndItems.Location = New System.Drawing.Point(7, 85)
        Me.lblCylEndItems.Name = "lblCylEndItems"
        Me.lblCylEndItems.Size = New System.Drawing.Size(176, 22)
        Me.lblCylEndItems.TabIndex = 53
        Me.lblCylEndItems.Text = "Cylinder End Items "
        Me.ToolTip1.SetToolTip(Me.lblCylEndItems, "Set Head End's Fixed Clearance (%) ")
        '
        'pbNORLETEC
        '
        Me.pbNORLETEC.BackColor = System.Drawing.Color.White
        Me.pbNORLETEC.BackgroundImage = ImageResources.NORLETEC_logo_icon_small
        Me.pbNORLETEC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pbNORLETEC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbNORLETEC.Location = New System.Drawing.Point(764, 682)
        Me.pbNORLETEC.Name = "pbNORLETEC"
        Me.pbNORLETEC.Size = New System.Drawing.Size(53, 26)
        Me.pbNORLETEC.TabIndex = 13
        Me.pbNORLETEC.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbNORLETEC, "Visit NORLETEC's Website...")
        '
        'lblPressure1
        '
        Me.lblPressure1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPressure1.Location = New System.Drawing.Point(0, 153)
        Me.lblPressure1.Name = "lblPressure1"
        Me.lblPressure1.Size = New System.Drawing.Size(17, 68)
        Me.lblPressure1.TabIndex = 3
        Me.lblPressure1.Text = "1 2 5 0"
        '
        'lblPressure2
        '
        Me.lblPressure2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPressure2.Location = New System.Drawing.Point(0, 334)
        Me.lblPressure2.Name = "lblPressure2"
        Me.lblPressure2.Size = New System.Drawing.Size(17, 70)
        Me.lblPressure2.TabIndex = 4
        Me.lblPressure2.Text = "1 0 0 0"
        '
        'lblPressure3
        '
        Me.lblPressure3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPressure3.Location = New System.Drawing.Point(0, 519)
        Me.lblPressure3.Name = "lblPressure3"
        Me.lblPressure3.Size = New System.Drawing.Size(17, 81)
        Me.lblPressure3.TabIndex = 5
        Me.lblPressure3.Text = "7 5 0"
        '
        'lblPressure4
        '
        Me.lblPressure4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPressure4.Location = New System.Drawing.Point(0, 661)
        Me.lblPressure4.Name = "lblPressure4"
        Me.lblPressure4.Size = New System.Drawing.Size(17, 72)
        Me.lblPressure4.TabIndex = 6
        Me.lblPressure4.Text = "5 0 0"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpScreen, Me.CompRes, Me.mnuUpdates, Me.mnuManual, Me.mnuLicenseAgreement, Me.ToolStripSeparator1, Me.bordersOn, Me.windowCapture, Me.mnuZoom, Me.ToolStripSeparator5, Me.SaveFile, Me.LoadFile, Me.ToolStripSeparator7, Me.tooltipOnGrid, Me.varStroke, Me.ShowRealCard, Me.ShowUnitRecycle, Me.ToolStripSeparator2, Me.mnuNORLETECMode, Me.ToolStripSeparator9, Me.PressureScale, Me.CloseProgram})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(207, 430)
        '
        'HelpScreen
        '
        Me.HelpScreen.Image = ImageResources.Help
        Me.HelpScreen.ImageTransparentColor = System.Drawing.Color.White
        Me.HelpScreen.Name = "HelpScreen"
        Me.HelpScreen.Size = New System.Drawing.Size(206, 22)
        Me.HelpScreen.Text = "Show Help Screen"
        '
        'CompRes
        '
        Me.CompRes.Name = "CompRes"
        Me.CompRes.Size = New System.Drawing.Size(206, 22)
        Me.CompRes.Text = "Compressor Resources"
        '
        'mnuUpdates
        '
        Me.mnuUpdates.Name = "mnuUpdates"
        Me.mnuUpdates.Size = New System.Drawing.Size(206, 22)
        Me.mnuUpdates.Text = "Check for updates"
        '
        'mnuManual
        '
        Me.mnuManual.Name = "mnuManual"
        Me.mnuManual.Size = New System.Drawing.Size(206, 22)
        Me.mnuManual.Text = "Software Manual"
        '
        'mnuLicenseAgreement
        '
        Me.mnuLicenseAgreement.Name = "mnuLicenseAgreement"
        Me.mnuLicenseAgreement.Size = New System.Drawing.Size(206, 22)
        Me.mnuLicenseAgreement.Text = "View Software License"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(203, 6)
        '
        'bordersOn
        '
        Me.bordersOn.CheckOnClick = True
        Me.bordersOn.Name = "bordersOn"
        Me.bordersOn.Size = New System.Drawing.Size(206, 22)
        Me.bordersOn.Text = "Hide Window Borders"
        '
        'windowCapture
        '
        Me.windowCapture.Name = "windowCapture"
        Me.windowCapture.Size = New System.Drawing.Size(206, 22)
        Me.windowCapture.Text = "Capture Window"
        '
        'mnuZoom
        '
        Me.mnuZoom.CheckOnClick = True
        Me.mnuZoom.Name = "mnuZoom"
        Me.mnuZoom.Size = New System.Drawing.Size(206, 22)
        Me.mnuZoom.Text = "Zoom Enabled"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(203, 6)
        '
        'SaveFile
        '
        Me.SaveFile.Image = ImageResources.Save
        Me.SaveFile.ImageTransparentColor = System.Drawing.Color.White
        Me.SaveFile.Name = "SaveFile"
        Me.SaveFile.Size = New System.Drawing.Size(206, 22)
        Me.SaveFile.Text = "Save"
        '
        'LoadFile
        '
        Me.LoadFile.Image = ImageResources.Load
        Me.LoadFile.ImageTransparentColor = System.Drawing.Color.White
        Me.LoadFile.Name = "LoadFile"
        Me.LoadFile.Size = New System.Drawing.Size(206, 22)
        Me.LoadFile.Text = "Load"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(203, 6)
        '
        'tooltipOnGrid
        '
        Me.tooltipOnGrid.CheckOnClick = True
        Me.tooltipOnGrid.Name = "tooltipOnGrid"
        Me.tooltipOnGrid.Size = New System.Drawing.Size(206, 22)
        Me.tooltipOnGrid.Text = "Show Pressure/VE Popup"
        '
        'varStroke
        '
        Me.varStroke.CheckOnClick = True
        Me.varStroke.Name = "varStroke"
        Me.varStroke.Size = New System.Drawing.Size(206, 22)
        Me.varStroke.Text = "Show Variable Stroke"
        '
        'ShowRealCard
        '
        Me.ShowRealCard.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNormalPulsations, Me.mnuHighPulsations})
        Me.ShowRealCard.Name = "ShowRealCard"
        Me.ShowRealCard.Size = New System.Drawing.Size(206, 22)
        Me.ShowRealCard.Text = "Show Real Card"
        '
        'mnuNormalPulsations
        '
        Me.mnuNormalPulsations.CheckOnClick = True
        Me.mnuNormalPulsations.Name = "mnuNormalPulsations"
        Me.mnuNormalPulsations.Size = New System.Drawing.Size(171, 22)
        Me.mnuNormalPulsations.Text = "Normal Pulsations"
        '
        'mnuHighPulsations
        '
        Me.mnuHighPulsations.CheckOnClick = True
        Me.mnuHighPulsations.Name = "mnuHighPulsations"
        Me.mnuHighPulsations.Size = New System.Drawing.Size(171, 22)
        Me.mnuHighPulsations.Text = "High Pulsations"
        '
        'ShowUnitRecycle
        '
        Me.ShowUnitRecycle.CheckOnClick = True
        Me.ShowUnitRecycle.Name = "ShowUnitRecycle"
        Me.ShowUnitRecycle.Size = New System.Drawing.Size(206, 22)
        Me.ShowUnitRecycle.Text = "Show Unit Recycle"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(203, 6)
        '
        'mnuNORLETECMode
        '
        Me.mnuNORLETECMode.Name = "mnuNORLETECMode"
        Me.mnuNORLETECMode.Size = New System.Drawing.Size(206, 22)
        Me.mnuNORLETECMode.Text = "Emulate Slippage"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(203, 6)
        '
        'PressureScale
        '
        Me.PressureScale.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Scale6, Me.Scale1, Me.Scale2, Me.Scale3, Me.Scale4, Me.Scale5})
        Me.PressureScale.Name = "PressureScale"
        Me.PressureScale.Size = New System.Drawing.Size(206, 22)
        Me.PressureScale.Text = "Pressure Scale..."
        '
        'Scale6
        '
        Me.Scale6.CheckOnClick = True
        Me.Scale6.Name = "Scale6"
        Me.Scale6.Size = New System.Drawing.Size(150, 22)
        Me.Scale6.Text = "500...2500 psig"
        '
        'Scale1
        '
        Me.Scale1.Checked = True
        Me.Scale1.CheckOnClick = True
        Me.Scale1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Scale1.Name = "Scale1"
        Me.Scale1.Size = New System.Drawing.Size(150, 22)
        Me.Scale1.Text = "500...1500 psig"
        '
        'Scale2
        '
        Me.Scale2.CheckOnClick = True
        Me.Scale2.Name = "Scale2"
        Me.Scale2.Size = New System.Drawing.Size(150, 22)
        Me.Scale2.Text = "200...1000 psig"
        '
        'Scale3
        '
        Me.Scale3.CheckOnClick = True
        Me.Scale3.Name = "Scale3"
        Me.Scale3.Size = New System.Drawing.Size(150, 22)
        Me.Scale3.Text = "100...500 psig"
        '
        'Scale4
        '
        Me.Scale4.CheckOnClick = True
        Me.Scale4.Name = "Scale4"
        Me.Scale4.Size = New System.Drawing.Size(150, 22)
        Me.Scale4.Text = "50...250 psig"
        '
        'Scale5
        '
        Me.Scale5.CheckOnClick = True
        Me.Scale5.Name = "Scale5"
        Me.Scale5.Size = New System.Drawing.Size(150, 22)
        Me.Scale5.Text = "10...50 psig"
        '
        'CloseProgram
        '
        Me.CloseProgram.Name = "CloseProgram"
        Me.CloseProgram.Size = New System.Drawing.Size(206, 22)
        Me.CloseProgram.Text = "Exit"
        '
        'lblSuctionPressure
        '
        Me.lblSuctionPressure.BackColor = System.Drawing.Color.Transparent
        Me.lblSuctionPressure.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSuctionPressure.ForeColor = System.Drawing.Color.DarkViolet
        Me.lblSuctionPressure.Location = New System.Drawing.Point(22, 548)
        Me.lblSuctionPressure.Name = "lblSuctionPressure"
        Me.lblSuctionPressure.Size = New System.Drawing.Size(157, 23)
        Me.lblSuctionPressure.TabIndex = 32
        Me.lblSuctionPressure.Text = "Suction Pressure"
        '
        'lblVE0
        '
        Me.lblVE0.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVE0.ForeColor = System.Drawing.Color.DarkRed
        Me.lblVE0.Location = New System.Drawing.Point(16, 711)
        Me.lblVE0.Name = "lblVE0"
        Me.lblVE0.Size = New System.Drawing.Size(63, 19)
        Me.lblVE0.TabIndex = 14
        Me.lblVE0.Text = "0%"
        Me.lblVE0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVE1
        '
        Me.lblVE1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVE1.ForeColor = System.Drawing.Color.DarkRed
        Me.lblVE1.Location = New System.Drawing.Point(203, 714)
        Me.lblVE1.Name = "lblVE1"
        Me.lblVE1.Size = New System.Drawing.Size(52, 19)
        Me.lblVE1.TabIndex = 15
        Me.lblVE1.Text = "25%"
        '
        'lblVE2
        '
        Me.lblVE2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVE2.ForeColor = System.Drawing.Color.DarkRed
        Me.lblVE2.Location = New System.Drawing.Point(407, 714)
        Me.lblVE2.Name = "lblVE2"
        Me.lblVE2.Size = New System.Drawing.Size(52, 19)
        Me.lblVE2.TabIndex = 16
        Me.lblVE2.Text = "50%"
        '
        'lblVE3
        '
        Me.lblVE3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVE3.ForeColor = System.Drawing.Color.DarkRed
        Me.lblVE3.Location = New System.Drawing.Point(601, 714)
        Me.lblVE3.Name = "lblVE3"
        Me.lblVE3.Size = New System.Drawing.Size(52, 19)
        Me.lblVE3.TabIndex = 17
        Me.lblVE3.Text = "75%"
        '
        'lblVE4
        '
        Me.lblVE4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVE4.ForeColor = System.Drawing.Color.DarkRed
        Me.lblVE4.Location = New System.Drawing.Point(799, 711)
        Me.lblVE4.Name = "lblVE4"
        Me.lblVE4.Size = New System.Drawing.Size(50, 19)
        Me.lblVE4.TabIndex = 18
        Me.lblVE4.Text = "100%"
        Me.lblVE4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTopLabel
        '
        Me.lblTopLabel.BackColor = System.Drawing.Color.FromArgb(240, 240, 208)
        Me.lblTopLabel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopLabel.ForeColor = System.Drawing.Color.Black
        Me.lblTopLabel.Location = New System.Drawing.Point(81, 0)
        Me.lblTopLabel.Name = "lblTopLabel"
        Me.lblTopLabel.Size = New System.Drawing.Size(738, 23)
        Me.lblTopLabel.TabIndex = 7
        Me.lblTopLabel.Text = "Area inside P-V Trace Represents Work per Revolution for Cylinder End  (Power is Rate of Work) "
        '
        'gbVariableStroke
        '
        Me.gbVariableStroke.BackColor = System.Drawing.Color.PaleTurquoise
        Me.gbVariableStroke.Controls.Add(Me.TrackVarStroke)
        Me.gbVariableStroke.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbVariableStroke.ForeColor = System.Drawing.Color.Black
        Me.gbVariableStroke.Location = New System.Drawing.Point(20, 671)
        Me.gbVariableStroke.Name = "gbVariableStroke"
        Me.gbVariableStroke.Size = New System.Drawing.Size(258, 40)
        Me.gbVariableStroke.TabIndex = 9
        Me.gbVariableStroke.TabStop = False
        Me.gbVariableStroke.Text = "Variable Stroke (From 0% to 100%): "
        Me.gbVariableStroke.Visible = False
        '
        'TrackVarStroke
        '
        Me.TrackVarStroke.AutoSize = False
        Me.TrackVarStroke.LargeChange = 10
        Me.TrackVarStroke.Location = New System.Drawing.Point(6, 17)
        Me.TrackVarStroke.Maximum = 100
        Me.TrackVarStroke.Name = "TrackVarStroke"
        Me.TrackVarStroke.Size = New System.Drawing.Size(246, 19)
        Me.TrackVarStroke.TabIndex = 46
        Me.TrackVarStroke.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackVarStroke.Value = 100
        '
        'gbOperatingItems
        '
        Me.gbOperatingItems.Controls.Add(Me.TrackPktClr)
        Me.gbOperatingItems.Controls.Add(Me.TrackPktBalPrs)
        Me.gbOperatingItems.Controls.Add(Me.TrackVlvTiming)
        Me.gbOperatingItems.Controls.Add(Me.TrackSpeed)
        Me.gbOperatingItems.Controls.Add(Me.TrackTs)
        Me.gbOperatingItems.Controls.Add(Me.TrackPd)
        Me.gbOperatingItems.Controls.Add(Me.TrackPs)
        Me.gbOperatingItems.Controls.Add(Me.lblPktClrVal)
        Me.gbOperatingItems.Controls.Add(Me.lblPktBalPrsVal)
        Me.gbOperatingItems.Controls.Add(Me.lblVlvTimingVal)
        Me.gbOperatingItems.Controls.Add(Me.lblSpeedVal)
        Me.gbOperatingItems.Controls.Add(Me.lblTsVal)
        Me.gbOperatingItems.Controls.Add(Me.lblPdVal)
        Me.gbOperatingItems.Controls.Add(Me.lblPsVal)
        Me.gbOperatingItems.Controls.Add(Me.lblVlvTiming)
        Me.gbOperatingItems.Controls.Add(Me.lblPktBalPrs)
        Me.gbOperatingItems.Controls.Add(Me.lblPktClr)
        Me.gbOperatingItems.Controls.Add(Me.lblSpeed)
        Me.gbOperatingItems.Controls.Add(Me.lblTs)
        Me.gbOperatingItems.Controls.Add(Me.lblPd)
        Me.gbOperatingItems.Controls.Add(Me.lblPs)
        Me.gbOperatingItems.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbOperatingItems.ForeColor = System.Drawing.Color.Firebrick
        Me.gbOperatingItems.Location = New System.Drawing.Point(823, 512)
        Me.gbOperatingItems.Margin = New System.Windows.Forms.Padding(1)
        Me.gbOperatingItems.Name = "gbOperatingItems"
        Me.gbOperatingItems.Size = New System.Drawing.Size(189, 175)
        Me.gbOperatingItems.TabIndex = 27
        Me.gbOperatingItems.TabStop = False
        Me.gbOperatingItems.Text = "Operating Items"
        '
        'TrackPktClr
        '
        Me.TrackPktClr.AutoSize = False
        Me.TrackPktClr.LargeChange = 50
        Me.TrackPktClr.Location = New System.Drawing.Point(110, 151)
        Me.TrackPktClr.Maximum = 1000
        Me.TrackPktClr.Name = "TrackPktClr"
        Me.TrackPktClr.Size = New System.Drawing.Size(73, 19)
        Me.TrackPktClr.SmallChange = 5
        Me.TrackPktClr.TabIndex = 47
        Me.TrackPktClr.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'TrackPktBalPrs
        '
        Me.TrackPktBalPrs.AutoSize = False
        Me.TrackPktBalPrs.LargeChange = 100
        Me.TrackPktBalPrs.Location = New System.Drawing.Point(110, 132)
        Me.TrackPktBalPrs.Maximum = 12500
        Me.TrackPktBalPrs.Minimum = 3500
        Me.TrackPktBalPrs.Name = "TrackPktBalPrs"
        Me.TrackPktBalPrs.Size = New System.Drawing.Size(73, 19)
        Me.TrackPktBalPrs.SmallChange = 10
        Me.TrackPktBalPrs.TabIndex = 47
        Me.TrackPktBalPrs.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackPktBalPrs.Value = 3500
        '
        'TrackVlvTiming
        '
        Me.TrackVlvTiming.AutoSize = False
        Me.TrackVlvTiming.LargeChange = 100
        Me.TrackVlvTiming.Location = New System.Drawing.Point(110, 107)
        Me.TrackVlvTiming.Maximum = 1800
        Me.TrackVlvTiming.Name = "TrackVlvTiming"
        Me.TrackVlvTiming.Size = New System.Drawing.Size(73, 19)
        Me.TrackVlvTiming.SmallChange = 10
        Me.TrackVlvTiming.TabIndex = 47
        Me.TrackVlvTiming.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'TrackSpeed
        '
        Me.TrackSpeed.AutoSize = False
        Me.TrackSpeed.LargeChange = 200
        Me.TrackSpeed.Location = New System.Drawing.Point(110, 83)
        Me.TrackSpeed.Maximum = 18000
        Me.TrackSpeed.Name = "TrackSpeed"
        Me.TrackSpeed.Size = New System.Drawing.Size(73, 19)
        Me.TrackSpeed.SmallChange = 50
        Me.TrackSpeed.TabIndex = 47
        Me.TrackSpeed.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackSpeed.Value = 10000
        '
        'TrackTs
        '
        Me.TrackTs.AutoSize = False
        Me.TrackTs.LargeChange = 100
        Me.TrackTs.Location = New System.Drawing.Point(110, 61)
        Me.TrackTs.Maximum = 2000
        Me.TrackTs.Name = "TrackTs"
        Me.TrackTs.Size = New System.Drawing.Size(73, 19)
        Me.TrackTs.SmallChange = 10
        Me.TrackTs.TabIndex = 47
        Me.TrackTs.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackTs.Value = 650
        '
        'TrackPd
        '
        Me.TrackPd.AutoSize = False
        Me.TrackPd.LargeChange = 100
        Me.TrackPd.Location = New System.Drawing.Point(110, 37)
        Me.TrackPd.Maximum = 12500
        Me.TrackPd.Minimum = 11500
        Me.TrackPd.Name = "TrackPd"
        Me.TrackPd.Size = New System.Drawing.Size(73, 19)
        Me.TrackPd.SmallChange = 10
        Me.TrackPd.TabIndex = 47
        Me.TrackPd.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackPd.Value = 12000
        '
        'TrackPs
        '
        Me.TrackPs.AutoSize = False
        Me.TrackPs.LargeChange = 100
        Me.TrackPs.Location = New System.Drawing.Point(110, 15)
        Me.TrackPs.Maximum = 7500
        Me.TrackPs.Minimum = 5500
        Me.TrackPs.Name = "TrackPs"
        Me.TrackPs.Size = New System.Drawing.Size(73, 19)
        Me.TrackPs.SmallChange = 10
        Me.TrackPs.TabIndex = 47
        Me.TrackPs.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackPs.Value = 6000
        '
        'lblPktClrVal
        '
        Me.lblPktClrVal.BackColor = System.Drawing.Color.Lavender
        Me.lblPktClrVal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPktClrVal.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblPktClrVal.Location = New System.Drawing.Point(69, 148)
        Me.lblPktClrVal.Name = "lblPktClrVal"
        Me.lblPktClrVal.Size = New System.Drawing.Size(41, 22)
        Me.lblPktClrVal.TabIndex = 29
        Me.lblPktClrVal.Text = "0"
        Me.lblPktClrVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPktBalPrsVal
        '
        Me.lblPktBalPrsVal.BackColor = System.Drawing.Color.Lavender
        Me.lblPktBalPrsVal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPktBalPrsVal.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblPktBalPrsVal.Location = New System.Drawing.Point(69, 130)
        Me.lblPktBalPrsVal.Name = "lblPktBalPrsVal"
        Me.lblPktBalPrsVal.Size = New System.Drawing.Size(41, 18)
        Me.lblPktBalPrsVal.TabIndex = 29
        Me.lblPktBalPrsVal.Text = "0"
        Me.lblPktBalPrsVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVlvTimingVal
        '
        Me.lblVlvTimingVal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblVlvTimingVal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVlvTimingVal.ForeColor = System.Drawing.Color.Orchid
        Me.lblVlvTimingVal.Location = New System.Drawing.Point(69, 107)
        Me.lblVlvTimingVal.Name = "lblVlvTimingVal"
        Me.lblVlvTimingVal.Size = New System.Drawing.Size(41, 14)
        Me.lblVlvTimingVal.TabIndex = 29
        Me.lblVlvTimingVal.Text = "0"
        Me.lblVlvTimingVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSpeedVal
        '
        Me.lblSpeedVal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpeedVal.ForeColor = System.Drawing.Color.BlueViolet
        Me.lblSpeedVal.Location = New System.Drawing.Point(69, 85)
        Me.lblSpeedVal.Name = "lblSpeedVal"
        Me.lblSpeedVal.Size = New System.Drawing.Size(41, 12)
        Me.lblSpeedVal.TabIndex = 29
        Me.lblSpeedVal.Text = "0"
        Me.lblSpeedVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTsVal
        '
        Me.lblTsVal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTsVal.ForeColor = System.Drawing.Color.Black
        Me.lblTsVal.Location = New System.Drawing.Point(69, 61)
        Me.lblTsVal.Name = "lblTsVal"
        Me.lblTsVal.Size = New System.Drawing.Size(41, 12)
        Me.lblTsVal.TabIndex = 29
        Me.lblTsVal.Text = "0"
        Me.lblTsVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPdVal
        '
        Me.lblPdVal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPdVal.ForeColor = System.Drawing.Color.Black
        Me.lblPdVal.Location = New System.Drawing.Point(69, 37)
        Me.lblPdVal.Name = "lblPdVal"
        Me.lblPdVal.Size = New System.Drawing.Size(41, 12)
        Me.lblPdVal.TabIndex = 29
        Me.lblPdVal.Text = "0"
        Me.lblPdVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPsVal
        '
        Me.lblPsVal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPsVal.ForeColor = System.Drawing.Color.Black
        Me.lblPsVal.Location = New System.Drawing.Point(69, 17)
        Me.lblPsVal.Name = "lblPsVal"
        Me.lblPsVal.Size = New System.Drawing.Size(41, 12)
        Me.lblPsVal.TabIndex = 28
        Me.lblPsVal.Text = "0"
        Me.lblPsVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbCylinder
        '
        Me.gbCylinder.Controls.Add(Me.lblCylEndItems)
        Me.gbCylinder.Controls.Add(Me.txtFixClr)
        Me.gbCylinder.Controls.Add(Me.lblNumValves)
        Me.gbCylinder.Controls.Add(Me.VndLabel)
        Me.gbCylinder.Controls.Add(Me.lblPdDropVal)
        Me.gbCylinder.Controls.Add(Me.Label2)
        Me.gbCylinder.Controls.Add(Me.lblPsDropVal)
        Me.gbCylinder.Controls.Add(Me.lblBore)
        Me.gbCylinder.Controls.Add(Me.lblRfSuctVal)
        Me.gbCylinder.Controls.Add(Me.Label1)
        Me.gbCylinder.Controls.Add(Me.lblFixClrVal)
        Me.gbCylinder.Controls.Add(Me.lblBoreVal)
        Me.gbCylinder.Controls.Add(Me.lblRfDischVal)
        Me.gbCylinder.Controls.Add(Me.TrackRfDisch)
        Me.gbCylinder.Controls.Add(Me.lblVNDVal)
        Me.gbCylinder.Controls.Add(Me.lblLiner)
        Me.gbCylinder.Controls.Add(Me.chkDeactivateEnd1)
        Me.gbCylinder.Controls.Add(Me.TrackRfSuct)
        Me.gbCylinder.Controls.Add(Me.lblNumValvesVal)
        Me.gbCylinder.Controls.Add(Me.RodLabel)
        Me.gbCylinder.Controls.Add(Me.chkDeactivateEnd2)
        Me.gbCylinder.Controls.Add(Me.TrackPdDrop)
        Me.gbCylinder.Controls.Add(Me.lblRodVal)
        Me.gbCylinder.Controls.Add(Me.TrackLiner)
        Me.gbCylinder.Controls.Add(Me.TrackPsDrop)
        Me.gbCylinder.Controls.Add(Me.lblLinerVal)
        Me.gbCylinder.Controls.Add(Me.lblFixClr)
        Me.gbCylinder.Controls.Add(Me.TrackBore)
        Me.gbCylinder.Controls.Add(Me.TrackFixClr)
        Me.gbCylinder.Controls.Add(Me.lblRfSuct)
        Me.gbCylinder.Controls.Add(Me.lblPsDrop)
        Me.gbCylinder.Controls.Add(Me.TrackRod)
        Me.gbCylinder.Controls.Add(Me.TrackVND)
        Me.gbCylinder.Controls.Add(Me.lblRfDisch)
        Me.gbCylinder.Controls.Add(Me.lblPdDrop)
        Me.gbCylinder.Controls.Add(Me.TrackNumValves)
        Me.gbCylinder.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCylinder.ForeColor = System.Drawing.Color.Firebrick
        Me.gbCylinder.Location = New System.Drawing.Point(824, 271)
        Me.gbCylinder.Margin = New System.Windows.Forms.Padding(1)
        Me.gbCylinder.Name = "gbCylinder"
        Me.gbCylinder.Size = New System.Drawing.Size(189, 239)
        Me.gbCylinder.TabIndex = 28
        Me.gbCylinder.TabStop = False
        Me.gbCylinder.Text = "Cylinder End Items"
        '
        'txtFixClr
        '
        Me.txtFixClr.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFixClr.Location = New System.Drawing.Point(68, 107)
        Me.txtFixClr.Name = "txtFixClr"
        Me.txtFixClr.Size = New System.Drawing.Size(40, 21)
        Me.txtFixClr.TabIndex = 52
        Me.txtFixClr.Text = "0"
        Me.txtFixClr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPdDropVal
        '
        Me.lblPdDropVal.BackColor = System.Drawing.Color.Lavender
        Me.lblPdDropVal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPdDropVal.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblPdDropVal.Location = New System.Drawing.Point(68, 142)
        Me.lblPdDropVal.Name = "lblPdDropVal"
        Me.lblPdDropVal.Size = New System.Drawing.Size(41, 21)
        Me.lblPdDropVal.TabIndex = 35
        Me.lblPdDropVal.Text = "0"
        Me.lblPdDropVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(150, 217)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "Disch."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPsDropVal
        '
        Me.lblPsDropVal.BackColor = System.Drawing.Color.Lavender
        Me.lblPsDropVal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPsDropVal.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblPsDropVal.Location = New System.Drawing.Point(68, 127)
        Me.lblPsDropVal.Name = "lblPsDropVal"
        Me.lblPsDropVal.Size = New System.Drawing.Size(41, 15)
        Me.lblPsDropVal.TabIndex = 35
        Me.lblPsDropVal.Text = "0"
        Me.lblPsDropVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRfSuctVal
        '
        Me.lblRfSuctVal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblRfSuctVal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRfSuctVal.ForeColor = System.Drawing.Color.Black
        Me.lblRfSuctVal.Location = New System.Drawing.Point(68, 167)
        Me.lblRfSuctVal.Name = "lblRfSuctVal"
        Me.lblRfSuctVal.Size = New System.Drawing.Size(41, 20)
        Me.lblRfSuctVal.TabIndex = 35
        Me.lblRfSuctVal.Text = "0"
        Me.lblRfSuctVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(99, 217)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "Suct."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFixClrVal
        '
        Me.lblFixClrVal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFixClrVal.ForeColor = System.Drawing.Color.Black
        Me.lblFixClrVal.Location = New System.Drawing.Point(68, 110)
        Me.lblFixClrVal.Name = "lblFixClrVal"
        Me.lblFixClrVal.Size = New System.Drawing.Size(41, 12)
        Me.lblFixClrVal.TabIndex = 35
        Me.lblFixClrVal.Text = "0"
        Me.lblFixClrVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBoreVal
        '
        Me.lblBoreVal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBoreVal.ForeColor = System.Drawing.Color.Black
        Me.lblBoreVal.Location = New System.Drawing.Point(68, 12)
        Me.lblBoreVal.Name = "lblBoreVal"
        Me.lblBoreVal.Size = New System.Drawing.Size(41, 12)
        Me.lblBoreVal.TabIndex = 34
        Me.lblBoreVal.Text = "0"
        Me.lblBoreVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRfDischVal
        '
        Me.lblRfDischVal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblRfDischVal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRfDischVal.ForeColor = System.Drawing.Color.Black
        Me.lblRfDischVal.Location = New System.Drawing.Point(68, 187)
        Me.lblRfDischVal.Name = "lblRfDischVal"
        Me.lblRfDischVal.Size = New System.Drawing.Size(41, 22)
        Me.lblRfDischVal.TabIndex = 35
        Me.lblRfDischVal.Text = "0"
        Me.lblRfDischVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrackRfDisch
        '
        Me.TrackRfDisch.AutoSize = False
        Me.TrackRfDisch.LargeChange = 2000
        Me.TrackRfDisch.Location = New System.Drawing.Point(109, 190)
        Me.TrackRfDisch.Maximum = 32000
        Me.TrackRfDisch.Name = "TrackRfDisch"
        Me.TrackRfDisch.Size = New System.Drawing.Size(73, 19)
        Me.TrackRfDisch.SmallChange = 100
        Me.TrackRfDisch.TabIndex = 47
        Me.TrackRfDisch.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackRfDisch.Value = 10000
        '
        'lblVNDVal
        '
        Me.lblVNDVal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblVNDVal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVNDVal.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.lblVNDVal.Location = New System.Drawing.Point(68, 87)
        Me.lblVNDVal.Name = "lblVNDVal"
        Me.lblVNDVal.Size = New System.Drawing.Size(41, 19)
        Me.lblVNDVal.TabIndex = 35
        Me.lblVNDVal.Text = "0"
        Me.lblVNDVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrackRfSuct
        '
        Me.TrackRfSuct.AutoSize = False
        Me.TrackRfSuct.LargeChange = 2000
        Me.TrackRfSuct.Location = New System.Drawing.Point(109, 169)
        Me.TrackRfSuct.Maximum = 32000
        Me.TrackRfSuct.Name = "TrackRfSuct"
        Me.TrackRfSuct.Size = New System.Drawing.Size(73, 19)
        Me.TrackRfSuct.SmallChange = 100
        Me.TrackRfSuct.TabIndex = 47
        Me.TrackRfSuct.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackRfSuct.Value = 10000
        '
        'lblNumValvesVal
        '
        Me.lblNumValvesVal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblNumValvesVal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumValvesVal.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.lblNumValvesVal.Location = New System.Drawing.Point(68, 67)
        Me.lblNumValvesVal.Name = "lblNumValvesVal"
        Me.lblNumValvesVal.Size = New System.Drawing.Size(41, 20)
        Me.lblNumValvesVal.TabIndex = 35
        Me.lblNumValvesVal.Text = "0"
        Me.lblNumValvesVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrackPdDrop
        '
        Me.TrackPdDrop.AutoSize = False
        Me.TrackPdDrop.LargeChange = 100
        Me.TrackPdDrop.Location = New System.Drawing.Point(109, 145)
        Me.TrackPdDrop.Maximum = 1000
        Me.TrackPdDrop.Name = "TrackPdDrop"
        Me.TrackPdDrop.Size = New System.Drawing.Size(73, 19)
        Me.TrackPdDrop.SmallChange = 10
        Me.TrackPdDrop.TabIndex = 47
        Me.TrackPdDrop.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'lblRodVal
        '
        Me.lblRodVal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRodVal.ForeColor = System.Drawing.Color.Black
        Me.lblRodVal.Location = New System.Drawing.Point(68, 49)
        Me.lblRodVal.Name = "lblRodVal"
        Me.lblRodVal.Size = New System.Drawing.Size(41, 12)
        Me.lblRodVal.TabIndex = 35
        Me.lblRodVal.Text = "0"
        Me.lblRodVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrackLiner
        '
        Me.TrackLiner.AutoSize = False
        Me.TrackLiner.LargeChange = 25
        Me.TrackLiner.Location = New System.Drawing.Point(109, 29)
        Me.TrackLiner.Maximum = 150
        Me.TrackLiner.Name = "TrackLiner"
        Me.TrackLiner.Size = New System.Drawing.Size(73, 19)
        Me.TrackLiner.SmallChange = 5
        Me.TrackLiner.TabIndex = 46
        Me.TrackLiner.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'TrackPsDrop
        '
        Me.TrackPsDrop.AutoSize = False
        Me.TrackPsDrop.LargeChange = 100
        Me.TrackPsDrop.Location = New System.Drawing.Point(109, 127)
        Me.TrackPsDrop.Maximum = 1000
        Me.TrackPsDrop.Name = "TrackPsDrop"
        Me.TrackPsDrop.Size = New System.Drawing.Size(73, 19)
        Me.TrackPsDrop.SmallChange = 10
        Me.TrackPsDrop.TabIndex = 47
        Me.TrackPsDrop.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'lblLinerVal
        '
        Me.lblLinerVal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinerVal.ForeColor = System.Drawing.Color.Black
        Me.lblLinerVal.Location = New System.Drawing.Point(68, 30)
        Me.lblLinerVal.Name = "lblLinerVal"
        Me.lblLinerVal.Size = New System.Drawing.Size(41, 12)
        Me.lblLinerVal.TabIndex = 35
        Me.lblLinerVal.Text = "0"
        Me.lblLinerVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrackBore
        '
        Me.TrackBore.AutoSize = False
        Me.TrackBore.LargeChange = 100
        Me.TrackBore.Location = New System.Drawing.Point(109, 11)
        Me.TrackBore.Maximum = 4000
        Me.TrackBore.Minimum = 525
        Me.TrackBore.Name = "TrackBore"
        Me.TrackBore.Size = New System.Drawing.Size(73, 19)
        Me.TrackBore.SmallChange = 25
        Me.TrackBore.TabIndex = 47
        Me.TrackBore.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBore.Value = 700
        '
        'TrackFixClr
        '
        Me.TrackFixClr.AutoSize = False
        Me.TrackFixClr.LargeChange = 1000
        Me.TrackFixClr.Location = New System.Drawing.Point(109, 109)
        Me.TrackFixClr.Maximum = 20000
        Me.TrackFixClr.Minimum = 100
        Me.TrackFixClr.Name = "TrackFixClr"
        Me.TrackFixClr.Size = New System.Drawing.Size(73, 19)
        Me.TrackFixClr.SmallChange = 10
        Me.TrackFixClr.TabIndex = 47
        Me.TrackFixClr.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackFixClr.Value = 2140
        '
        'TrackRod
        '
        Me.TrackRod.AutoSize = False
        Me.TrackRod.LargeChange = 500
        Me.TrackRod.Location = New System.Drawing.Point(109, 48)
        Me.TrackRod.Maximum = 500
        Me.TrackRod.Name = "TrackRod"
        Me.TrackRod.Size = New System.Drawing.Size(73, 19)
        Me.TrackRod.SmallChange = 25
        Me.TrackRod.TabIndex = 47
        Me.TrackRod.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'TrackVND
        '
        Me.TrackVND.AutoSize = False
        Me.TrackVND.LargeChange = 100
        Me.TrackVND.Location = New System.Drawing.Point(109, 89)
        Me.TrackVND.Maximum = 1400
        Me.TrackVND.Minimum = 100
        Me.TrackVND.Name = "TrackVND"
        Me.TrackVND.Size = New System.Drawing.Size(73, 19)
        Me.TrackVND.SmallChange = 10
        Me.TrackVND.TabIndex = 47
        Me.TrackVND.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackVND.Value = 540
        '
        'TrackNumValves
        '
        Me.TrackNumValves.AutoSize = False
        Me.TrackNumValves.LargeChange = 400
        Me.TrackNumValves.Location = New System.Drawing.Point(109, 70)
        Me.TrackNumValves.Maximum = 1600
        Me.TrackNumValves.Minimum = 200
        Me.TrackNumValves.Name = "TrackNumValves"
        Me.TrackNumValves.Size = New System.Drawing.Size(73, 19)
        Me.TrackNumValves.SmallChange = 200
        Me.TrackNumValves.TabIndex = 47
        Me.TrackNumValves.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackNumValves.Value = 200
        '
        'gbGasItems
        '
        Me.gbGasItems.Controls.Add(Me.TrackSpecGrav)
        Me.gbGasItems.Controls.Add(Me.TrackGasK)
        Me.gbGasItems.Controls.Add(Me.TrackAtmPress)
        Me.gbGasItems.Controls.Add(Me.lblSpecGravVal)
        Me.gbGasItems.Controls.Add(Me.lblGasKVal)
        Me.gbGasItems.Controls.Add(Me.lblAtmPressVal)
        Me.gbGasItems.Controls.Add(Me.lblSpecGrav)
        Me.gbGasItems.Controls.Add(Me.GasKLabel)
        Me.gbGasItems.Controls.Add(Me.lblAtmPress)
        Me.gbGasItems.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbGasItems.ForeColor = System.Drawing.Color.Firebrick
        Me.gbGasItems.Location = New System.Drawing.Point(823, 196)
        Me.gbGasItems.Margin = New System.Windows.Forms.Padding(1)
        Me.gbGasItems.Name = "gbGasItems"
        Me.gbGasItems.Size = New System.Drawing.Size(189, 73)
        Me.gbGasItems.TabIndex = 29
        Me.gbGasItems.TabStop = False
        Me.gbGasItems.Text = "Natural Gas Items"
        '
        'TrackSpecGrav
        '
        Me.TrackSpecGrav.AutoSize = False
        Me.TrackSpecGrav.Location = New System.Drawing.Point(111, 48)
        Me.TrackSpecGrav.Maximum = 150
        Me.TrackSpecGrav.Minimum = 10
        Me.TrackSpecGrav.Name = "TrackSpecGrav"
        Me.TrackSpecGrav.Size = New System.Drawing.Size(73, 19)
        Me.TrackSpecGrav.TabIndex = 47
        Me.TrackSpecGrav.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackSpecGrav.Value = 58
        '
        'TrackGasK
        '
        Me.TrackGasK.AutoSize = False
        Me.TrackGasK.LargeChange = 10
        Me.TrackGasK.Location = New System.Drawing.Point(111, 29)
        Me.TrackGasK.Maximum = 150
        Me.TrackGasK.Minimum = 110
        Me.TrackGasK.Name = "TrackGasK"
        Me.TrackGasK.Size = New System.Drawing.Size(73, 19)
        Me.TrackGasK.TabIndex = 47
        Me.TrackGasK.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackGasK.Value = 130
        '
        'TrackAtmPress
        '
        Me.TrackAtmPress.AutoSize = False
        Me.TrackAtmPress.LargeChange = 100
        Me.TrackAtmPress.Location = New System.Drawing.Point(111, 12)
        Me.TrackAtmPress.Maximum = 1600
        Me.TrackAtmPress.Minimum = 1000
        Me.TrackAtmPress.Name = "TrackAtmPress"
        Me.TrackAtmPress.Size = New System.Drawing.Size(73, 19)
        Me.TrackAtmPress.SmallChange = 10
        Me.TrackAtmPress.TabIndex = 47
        Me.TrackAtmPress.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackAtmPress.Value = 1469
        '
        'lblSpecGravVal
        '
        Me.lblSpecGravVal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecGravVal.ForeColor = System.Drawing.Color.Black
        Me.lblSpecGravVal.Location = New System.Drawing.Point(66, 49)
        Me.lblSpecGravVal.Name = "lblSpecGravVal"
        Me.lblSpecGravVal.Size = New System.Drawing.Size(44, 12)
        Me.lblSpecGravVal.TabIndex = 33
        Me.lblSpecGravVal.Text = "0"
        Me.lblSpecGravVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblGasKVal
        '
        Me.lblGasKVal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasKVal.ForeColor = System.Drawing.Color.Black
        Me.lblGasKVal.Location = New System.Drawing.Point(66, 30)
        Me.lblGasKVal.Name = "lblGasKVal"
        Me.lblGasKVal.Size = New System.Drawing.Size(44, 12)
        Me.lblGasKVal.TabIndex = 33
        Me.lblGasKVal.Text = "0"
        Me.lblGasKVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAtmPressVal
        '
        Me.lblAtmPressVal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAtmPressVal.ForeColor = System.Drawing.Color.Black
        Me.lblAtmPressVal.Location = New System.Drawing.Point(66, 11)
        Me.lblAtmPressVal.Name = "lblAtmPressVal"
        Me.lblAtmPressVal.Size = New System.Drawing.Size(44, 16)
        Me.lblAtmPressVal.TabIndex = 33
        Me.lblAtmPressVal.Text = "0"
        Me.lblAtmPressVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbFrame
        '
        Me.gbFrame.Controls.Add(Me.TrackStroke)
        Me.gbFrame.Controls.Add(Me.TrackConnRod)
        Me.gbFrame.Controls.Add(Me.lblStrokeVal)
        Me.gbFrame.Controls.Add(Me.lblConnRodVal)
        Me.gbFrame.Controls.Add(Me.lblStroke)
        Me.gbFrame.Controls.Add(Me.lblConnRod)
        Me.gbFrame.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFrame.ForeColor = System.Drawing.Color.Firebrick
        Me.gbFrame.Location = New System.Drawing.Point(824, 133)
        Me.gbFrame.Margin = New System.Windows.Forms.Padding(1)
        Me.gbFrame.Name = "gbFrame"
        Me.gbFrame.Size = New System.Drawing.Size(188, 59)
        Me.gbFrame.TabIndex = 30
        Me.gbFrame.TabStop = False
        Me.gbFrame.Text = "Frame Items"
        '
        'TrackStroke
        '
        Me.TrackStroke.AutoSize = False
        Me.TrackStroke.LargeChange = 100
        Me.TrackStroke.Location = New System.Drawing.Point(110, 34)
        Me.TrackStroke.Maximum = 2000
        Me.TrackStroke.Minimum = 200
        Me.TrackStroke.Name = "TrackStroke"
        Me.TrackStroke.Size = New System.Drawing.Size(73, 19)
        Me.TrackStroke.SmallChange = 25
        Me.TrackStroke.TabIndex = 47
        Me.TrackStroke.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackStroke.Value = 650
        '
        'TrackConnRod
        '
        Me.TrackConnRod.AutoSize = False
        Me.TrackConnRod.LargeChange = 100
        Me.TrackConnRod.Location = New System.Drawing.Point(110, 15)
        Me.TrackConnRod.Maximum = 5000
        Me.TrackConnRod.Minimum = 500
        Me.TrackConnRod.Name = "TrackConnRod"
        Me.TrackConnRod.Size = New System.Drawing.Size(73, 19)
        Me.TrackConnRod.SmallChange = 25
        Me.TrackConnRod.TabIndex = 47
        Me.TrackConnRod.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackConnRod.Value = 1700
        '
        'lblStrokeVal
        '
        Me.lblStrokeVal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStrokeVal.ForeColor = System.Drawing.Color.Black
        Me.lblStrokeVal.Location = New System.Drawing.Point(66, 36)
        Me.lblStrokeVal.Name = "lblStrokeVal"
        Me.lblStrokeVal.Size = New System.Drawing.Size(43, 12)
        Me.lblStrokeVal.TabIndex = 32
        Me.lblStrokeVal.Text = "0"
        Me.lblStrokeVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblConnRodVal
        '
        Me.lblConnRodVal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnRodVal.ForeColor = System.Drawing.Color.Black
        Me.lblConnRodVal.Location = New System.Drawing.Point(67, 15)
        Me.lblConnRodVal.Name = "lblConnRodVal"
        Me.lblConnRodVal.Size = New System.Drawing.Size(42, 12)
        Me.lblConnRodVal.TabIndex = 32
        Me.lblConnRodVal.Text = "0"
        Me.lblConnRodVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbResults1
        '
        Me.gbResults1.Controls.Add(Me.lblResultsValues7)
        Me.gbResults1.Controls.Add(Me.lblResultsValues6)
        Me.gbResults1.Controls.Add(Me.lblResultsValues5)
        Me.gbResults1.Controls.Add(Me.lblResultsValues4)
        Me.gbResults1.Controls.Add(Me.lblResultsValues3)
        Me.gbResults1.Controls.Add(Me.lblResultsValues2)
        Me.gbResults1.Controls.Add(Me.lblResultsValues1)
        Me.gbResults1.Controls.Add(Me.lblResultsValues0)
        Me.gbResults1.Controls.Add(Me.lblResults7)
        Me.gbResults1.Controls.Add(Me.lblResults6)
        Me.gbResults1.Controls.Add(Me.lblResults5)
        Me.gbResults1.Controls.Add(Me.lblResults4)
        Me.gbResults1.Controls.Add(Me.lblResults3)
        Me.gbResults1.Controls.Add(Me.lblResults2)
        Me.gbResults1.Controls.Add(Me.lblResults1)
        Me.gbResults1.Controls.Add(Me.lblResults0)
        Me.gbResults1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbResults1.ForeColor = System.Drawing.Color.Firebrick
        Me.gbResults1.Location = New System.Drawing.Point(823, 0)
        Me.gbResults1.Margin = New System.Windows.Forms.Padding(1)
        Me.gbResults1.Name = "gbResults1"
        Me.gbResults1.Size = New System.Drawing.Size(189, 131)
        Me.gbResults1.TabIndex = 31
        Me.gbResults1.TabStop = False
        Me.gbResults1.Text = "Results"
        '
        'lblResultsValues7
        '
        Me.lblResultsValues7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultsValues7.ForeColor = System.Drawing.Color.Black
        Me.lblResultsValues7.Location = New System.Drawing.Point(120, 114)
        Me.lblResultsValues7.Name = "lblResultsValues7"
        Me.lblResultsValues7.Size = New System.Drawing.Size(64, 12)
        Me.lblResultsValues7.TabIndex = 32
        Me.lblResultsValues7.Text = "0"
        Me.lblResultsValues7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblResultsValues6
        '
        Me.lblResultsValues6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultsValues6.ForeColor = System.Drawing.Color.Black
        Me.lblResultsValues6.Location = New System.Drawing.Point(120, 99)
        Me.lblResultsValues6.Name = "lblResultsValues6"
        Me.lblResultsValues6.Size = New System.Drawing.Size(64, 12)
        Me.lblResultsValues6.TabIndex = 32
        Me.lblResultsValues6.Text = "0"
        Me.lblResultsValues6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblResultsValues5
        '
        Me.lblResultsValues5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultsValues5.ForeColor = System.Drawing.Color.Black
        Me.lblResultsValues5.Location = New System.Drawing.Point(120, 85)
        Me.lblResultsValues5.Name = "lblResultsValues5"
        Me.lblResultsValues5.Size = New System.Drawing.Size(64, 12)
        Me.lblResultsValues5.TabIndex = 32
        Me.lblResultsValues5.Text = "0"
        Me.lblResultsValues5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblResultsValues4
        '
        Me.lblResultsValues4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultsValues4.ForeColor = System.Drawing.Color.Black
        Me.lblResultsValues4.Location = New System.Drawing.Point(120, 71)
        Me.lblResultsValues4.Name = "lblResultsValues4"
        Me.lblResultsValues4.Size = New System.Drawing.Size(64, 12)
        Me.lblResultsValues4.TabIndex = 32
        Me.lblResultsValues4.Text = "0"
        Me.lblResultsValues4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblResultsValues3
        '
        Me.lblResultsValues3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultsValues3.ForeColor = System.Drawing.Color.Black
        Me.lblResultsValues3.Location = New System.Drawing.Point(120, 56)
        Me.lblResultsValues3.Name = "lblResultsValues3"
        Me.lblResultsValues3.Size = New System.Drawing.Size(63, 12)
        Me.lblResultsValues3.TabIndex = 32
        Me.lblResultsValues3.Text = "0"
        Me.lblResultsValues3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblResultsValues2
        '
        Me.lblResultsValues2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultsValues2.ForeColor = System.Drawing.Color.Black
        Me.lblResultsValues2.Location = New System.Drawing.Point(120, 42)
        Me.lblResultsValues2.Name = "lblResultsValues2"
        Me.lblResultsValues2.Size = New System.Drawing.Size(63, 12)
        Me.lblResultsValues2.TabIndex = 32
        Me.lblResultsValues2.Text = "0"
        Me.lblResultsValues2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblResultsValues1
        '
        Me.lblResultsValues1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultsValues1.ForeColor = System.Drawing.Color.Black
        Me.lblResultsValues1.Location = New System.Drawing.Point(120, 28)
        Me.lblResultsValues1.Name = "lblResultsValues1"
        Me.lblResultsValues1.Size = New System.Drawing.Size(63, 12)
        Me.lblResultsValues1.TabIndex = 32
        Me.lblResultsValues1.Text = "0"
        Me.lblResultsValues1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblResultsValues0
        '
        Me.lblResultsValues0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultsValues0.ForeColor = System.Drawing.Color.Black
        Me.lblResultsValues0.Location = New System.Drawing.Point(120, 14)
        Me.lblResultsValues0.Name = "lblResultsValues0"
        Me.lblResultsValues0.Size = New System.Drawing.Size(63, 12)
        Me.lblResultsValues0.TabIndex = 32
        Me.lblResultsValues0.Text = "0"
        Me.lblResultsValues0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDischargePressure
        '
        Me.lblDischargePressure.BackColor = System.Drawing.Color.Transparent
        Me.lblDischargePressure.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDischargePressure.ForeColor = System.Drawing.Color.DarkViolet
        Me.lblDischargePressure.Location = New System.Drawing.Point(617, 186)
        Me.lblDischargePressure.Name = "lblDischargePressure"
        Me.lblDischargePressure.Size = New System.Drawing.Size(166, 23)
        Me.lblDischargePressure.TabIndex = 43
        Me.lblDischargePressure.Text = "Discharge Pressure"
        '
        'gbResults2
        '
        Me.gbResults2.Controls.Add(Me.lblResults00Val)
        Me.gbResults2.Controls.Add(Me.lblResults02Val)
        Me.gbResults2.Controls.Add(Me.lblResults01Val)
        Me.gbResults2.Controls.Add(Me.lblResults03)
        Me.gbResults2.Controls.Add(Me.lblResults03Val)
        Me.gbResults2.Controls.Add(Me.lblResults02)
        Me.gbResults2.Controls.Add(Me.lblResults01)
        Me.gbResults2.Controls.Add(Me.lblResults00)
        Me.gbResults2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbResults2.ForeColor = System.Drawing.Color.Firebrick
        Me.gbResults2.Location = New System.Drawing.Point(281, 0)
        Me.gbResults2.Margin = New System.Windows.Forms.Padding(1)
        Me.gbResults2.Name = "gbResults2"
        Me.gbResults2.Size = New System.Drawing.Size(189, 358)
        Me.gbResults2.TabIndex = 44
        Me.gbResults2.TabStop = False
        Me.gbResults2.Text = "Results"
        '
        'lblResults00Val
        '
        Me.lblResults00Val.BackColor = System.Drawing.Color.LightBlue
        Me.lblResults00Val.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResults00Val.ForeColor = System.Drawing.Color.Black
        Me.lblResults00Val.Location = New System.Drawing.Point(2, 48)
        Me.lblResults00Val.Name = "lblResults00Val"
        Me.lblResults00Val.Size = New System.Drawing.Size(183, 34)
        Me.lblResults00Val.TabIndex = 45
        Me.lblResults00Val.Text = "0"
        Me.lblResults00Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblResults02Val
        '
        Me.lblResults02Val.BackColor = System.Drawing.Color.LightBlue
        Me.lblResults02Val.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResults02Val.ForeColor = System.Drawing.Color.Black
        Me.lblResults02Val.Location = New System.Drawing.Point(2, 226)
        Me.lblResults02Val.Name = "lblResults02Val"
        Me.lblResults02Val.Size = New System.Drawing.Size(183, 33)
        Me.lblResults02Val.TabIndex = 49
        Me.lblResults02Val.Text = "0"
        Me.lblResults02Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblResults01Val
        '
        Me.lblResults01Val.BackColor = System.Drawing.Color.LightBlue
        Me.lblResults01Val.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResults01Val.ForeColor = System.Drawing.Color.Black
        Me.lblResults01Val.Location = New System.Drawing.Point(2, 127)
        Me.lblResults01Val.Name = "lblResults01Val"
        Me.lblResults01Val.Size = New System.Drawing.Size(183, 33)
        Me.lblResults01Val.TabIndex = 46
        Me.lblResults01Val.Text = "0"
        Me.lblResults01Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblResults03Val
        '
        Me.lblResults03Val.BackColor = System.Drawing.Color.LightBlue
        Me.lblResults03Val.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResults03Val.ForeColor = System.Drawing.Color.Black
        Me.lblResults03Val.Location = New System.Drawing.Point(2, 323)
        Me.lblResults03Val.Name = "lblResults03Val"
        Me.lblResults03Val.Size = New System.Drawing.Size(183, 33)
        Me.lblResults03Val.TabIndex = 50
        Me.lblResults03Val.Text = "0"
        Me.lblResults03Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbRecycle
        '
        Me.gbRecycle.BackColor = System.Drawing.Color.PaleTurquoise
        Me.gbRecycle.Controls.Add(Me.TrackGasTemp)
        Me.gbRecycle.Controls.Add(Me.TrackOpenClosed)
        Me.gbRecycle.Controls.Add(Me.lblCombinedGasTemp)
        Me.gbRecycle.Controls.Add(Me.lblRecycleVal2)
        Me.gbRecycle.Controls.Add(Me.Temperature200FLabel)
        Me.gbRecycle.Controls.Add(Me.Temperature60FLabel)
        Me.gbRecycle.Controls.Add(Me.lblGasTemp)
        Me.gbRecycle.Controls.Add(Me.lblOpen)
        Me.gbRecycle.Controls.Add(Me.lblRecycleVal1)
        Me.gbRecycle.Controls.Add(Me.lblClosed)
        Me.gbRecycle.Controls.Add(Me.lblOpenRecycle)
        Me.gbRecycle.Location = New System.Drawing.Point(472, 0)
        Me.gbRecycle.Name = "gbRecycle"
        Me.gbRecycle.Padding = New System.Windows.Forms.Padding(1)
        Me.gbRecycle.Size = New System.Drawing.Size(345, 186)
        Me.gbRecycle.TabIndex = 45
        Me.gbRecycle.TabStop = False
        Me.gbRecycle.Visible = False
        '
        'TrackGasTemp
        '
        Me.TrackGasTemp.AutoSize = False
        Me.TrackGasTemp.LargeChange = 10
        Me.TrackGasTemp.Location = New System.Drawing.Point(9, 112)
        Me.TrackGasTemp.Maximum = 200
        Me.TrackGasTemp.Minimum = 60
        Me.TrackGasTemp.Name = "TrackGasTemp"
        Me.TrackGasTemp.Size = New System.Drawing.Size(330, 19)
        Me.TrackGasTemp.TabIndex = 48
        Me.TrackGasTemp.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackGasTemp.Value = 120
        '
        'TrackOpenClosed
        '
        Me.TrackOpenClosed.AutoSize = False
        Me.TrackOpenClosed.LargeChange = 10
        Me.TrackOpenClosed.Location = New System.Drawing.Point(9, 31)
        Me.TrackOpenClosed.Maximum = 100
        Me.TrackOpenClosed.Name = "TrackOpenClosed"
        Me.TrackOpenClosed.Size = New System.Drawing.Size(330, 19)
        Me.TrackOpenClosed.TabIndex = 47
        Me.TrackOpenClosed.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Temperature200FLabel
        '
        Me.Temperature200FLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperature200FLabel.ForeColor = System.Drawing.Color.Firebrick
        Me.Temperature200FLabel.Location = New System.Drawing.Point(227, 131)
        Me.Temperature200FLabel.Name = "lbl200f"
        Me.Temperature200FLabel.Size = New System.Drawing.Size(114, 26)
        Me.Temperature200FLabel.TabIndex = 48
        Me.Temperature200FLabel.Text = "200 °F"
        Me.Temperature200FLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Temperature60FLabel
        '
        Me.Temperature60FLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperature60FLabel.ForeColor = System.Drawing.Color.Firebrick
        Me.Temperature60FLabel.Location = New System.Drawing.Point(6, 131)
        Me.Temperature60FLabel.Name = "lbl60f"
        Me.Temperature60FLabel.Size = New System.Drawing.Size(114, 26)
        Me.Temperature60FLabel.TabIndex = 48
        Me.Temperature60FLabel.Text = "60 °F"
        Me.Temperature60FLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblGasTemp
        '
        Me.lblGasTemp.BackColor = System.Drawing.Color.PaleTurquoise
        Me.lblGasTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasTemp.Location = New System.Drawing.Point(6, 89)
        Me.lblGasTemp.Name = "lblGasTemp"
        Me.lblGasTemp.Size = New System.Drawing.Size(333, 23)
        Me.lblGasTemp.TabIndex = 47
        Me.lblGasTemp.Text = "Temperature of Gas recycled back to Suction:"
        '
        'lblOpen
        '
        Me.lblOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOpen.ForeColor = System.Drawing.Color.Firebrick
        Me.lblOpen.Location = New System.Drawing.Point(227, 50)
        Me.lblOpen.Name = "lblOpen"
        Me.lblOpen.Size = New System.Drawing.Size(110, 23)
        Me.lblOpen.TabIndex = 48
        Me.lblOpen.Text = "Fully OPEN"
        Me.lblOpen.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblClosed
        '
        Me.lblClosed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClosed.ForeColor = System.Drawing.Color.Firebrick
        Me.lblClosed.Location = New System.Drawing.Point(6, 50)
        Me.lblClosed.Name = "lblClosed"
        Me.lblClosed.Size = New System.Drawing.Size(114, 26)
        Me.lblClosed.TabIndex = 47
        Me.lblClosed.Text = "Fully CLOSED"
        '
        'lblOpenRecycle
        '
        Me.lblOpenRecycle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOpenRecycle.Location = New System.Drawing.Point(6, 16)
        Me.lblOpenRecycle.Name = "lblOpenRecycle"
        Me.lblOpenRecycle.Size = New System.Drawing.Size(333, 23)
        Me.lblOpenRecycle.TabIndex = 46
        Me.lblOpenRecycle.Text = "Position OPEN of Unit's Recycle (Bypass) Valve:"
        '
        'TrackTDCOffSet
        '
        Me.TrackTDCOffSet.AutoSize = False
        Me.TrackTDCOffSet.LargeChange = 50
        Me.TrackTDCOffSet.Location = New System.Drawing.Point(757, 663)
        Me.TrackTDCOffSet.Maximum = 900
        Me.TrackTDCOffSet.Minimum = -900
        Me.TrackTDCOffSet.Name = "TrackTDCOffSet"
        Me.TrackTDCOffSet.Size = New System.Drawing.Size(26, 10)
        Me.TrackTDCOffSet.SmallChange = 10
        Me.TrackTDCOffSet.TabIndex = 47
        Me.TrackTDCOffSet.Visible = False
        '
        'lblTDCOffSetVal
        '
        Me.lblTDCOffSetVal.Location = New System.Drawing.Point(734, 663)
        Me.lblTDCOffSetVal.Name = "lblTDCOffSetVal"
        Me.lblTDCOffSetVal.Size = New System.Drawing.Size(17, 10)
        Me.lblTDCOffSetVal.TabIndex = 48
        Me.lblTDCOffSetVal.Text = "0"
        Me.lblTDCOffSetVal.Visible = False
        '
        'lblCapturedWindow
        '
        Me.lblCapturedWindow.BackColor = System.Drawing.Color.Firebrick
        Me.lblCapturedWindow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCapturedWindow.ForeColor = System.Drawing.Color.White
        Me.lblCapturedWindow.Location = New System.Drawing.Point(327, 323)
        Me.lblCapturedWindow.Name = "lblCapturedWindow"
        Me.lblCapturedWindow.Size = New System.Drawing.Size(235, 40)
        Me.lblCapturedWindow.TabIndex = 49
        Me.lblCapturedWindow.Text = "Captured the window. The image is now in the Windows Clipboard."
        Me.lblCapturedWindow.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'AutomaticUpdater1
        '
        Me.AutomaticUpdater1.BackColor = System.Drawing.Color.White
        Me.AutomaticUpdater1.ContainerForm = Me
        Me.AutomaticUpdater1.DaysBetweenChecks = 7
        Me.AutomaticUpdater1.GUID = "b3d6b247-e3c1-485b-9084-1923d2b37e9b"
        Me.AutomaticUpdater1.Location = New System.Drawing.Point(26, 28)
        Me.AutomaticUpdater1.Name = "AutomaticUpdater1"
        Me.AutomaticUpdater1.Size = New System.Drawing.Size(16, 16)
        Me.AutomaticUpdater1.TabIndex = 51
        Me.AutomaticUpdater1.ToolStripItem = Me.mnuUpdates
        Me.AutomaticUpdater1.UpdateType = wyDay.Controls.UpdateType.DoNothing
        Me.AutomaticUpdater1.WaitBeforeCheckSecs = 300
        Me.AutomaticUpdater1.wyUpdateCommandline = Nothing
        '
        'pbZoomedImg
        '
        Me.pbZoomedImg.BackColor = System.Drawing.Color.Gainsboro
        Me.pbZoomedImg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbZoomedImg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbZoomedImg.Location = New System.Drawing.Point(417, 371)
        Me.pbZoomedImg.Name = "pbZoomedImg"
        Me.pbZoomedImg.Size = New System.Drawing.Size(400, 200)
        Me.pbZoomedImg.TabIndex = 50
        Me.pbZoomedImg.TabStop = False
        Me.pbZoomedImg.Visible = False
        '
        'CardPictureBox
        '
        Me.CardPictureBox.BackColor = System.Drawing.Color.White
        Me.CardPictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CardPictureBox.Location = New System.Drawing.Point(20, 0)
        Me.CardPictureBox.Name = "pb"
        Me.CardPictureBox.Size = New System.Drawing.Size(799, 711)
        Me.CardPictureBox.TabIndex = 46
        Me.CardPictureBox.TabStop = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(1018, 730)
        Me.Controls.Add(Me.gbResults2)
        Me.Controls.Add(Me.gbCylinder)
        Me.Controls.Add(Me.chkHighlightAHP)
        Me.Controls.Add(Me.pbZoomedImg)
        Me.Controls.Add(Me.gbRecycle)
        Me.Controls.Add(Me.lblDischargePressure)
        Me.Controls.Add(Me.lblCapturedWindow)
        Me.Controls.Add(Me.lblTDCOffSetVal)
        Me.Controls.Add(Me.TrackTDCOffSet)
        Me.Controls.Add(Me.AutomaticUpdater1)
        Me.Controls.Add(Me.lblPressure4)
        Me.Controls.Add(Me.lblPressure3)
        Me.Controls.Add(Me.lblPressure2)
        Me.Controls.Add(Me.lblPressure1)
        Me.Controls.Add(Me.lblPressure0)
        Me.Controls.Add(Me.lblTopLabel)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.lblSuctionPressure)
        Me.Controls.Add(Me.gbVariableStroke)
        Me.Controls.Add(Me.gbGasItems)
        Me.Controls.Add(Me.gbResults1)
        Me.Controls.Add(Me.pbNORLETEC)
        Me.Controls.Add(Me.cmdNormal)
        Me.Controls.Add(Me.gbOperatingItems)
        Me.Controls.Add(Me.gbFrame)
        Me.Controls.Add(Me.lblVE4)
        Me.Controls.Add(Me.cmdReset)
        Me.Controls.Add(Me.chkValveLoss)
        Me.Controls.Add(Me.lblVE3)
        Me.Controls.Add(Me.chkBase)
        Me.Controls.Add(Me.lblVE1)
        Me.Controls.Add(Me.lblVE2)
        Me.Controls.Add(Me.lblVE0)
        Me.Controls.Add(Me.CardPictureBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Opacity = 0.0R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NORLETEC's P-V Card Modeler"
        Me.ToolTip1.SetToolTip(Me, "Drag here to move this window")
        CType(Me.pbNORLETEC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.gbVariableStroke.ResumeLayout(False)
        CType(Me.TrackVarStroke, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbOperatingItems.ResumeLayout(False)
        CType(Me.TrackPktClr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackPktBalPrs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackVlvTiming, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackTs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackPd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackPs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbCylinder.ResumeLayout(False)
        Me.gbCylinder.PerformLayout()
        CType(Me.TrackRfDisch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackRfSuct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackPdDrop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackLiner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackPsDrop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackFixClr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackRod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackVND, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackNumValves, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbGasItems.ResumeLayout(False)
        CType(Me.TrackSpecGrav, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackGasK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackAtmPress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFrame.ResumeLayout(False)
        CType(Me.TrackStroke, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackConnRod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbResults1.ResumeLayout(False)
        Me.gbResults2.ResumeLayout(False)
        Me.gbRecycle.ResumeLayout(False)
        CType(Me.TrackGasTemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackOpenClosed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackTDCOffSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AutomaticUpdater1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbZoomedImg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
