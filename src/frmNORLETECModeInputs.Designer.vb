<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORLETECModeInputs
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNORLETECModeInputs))
        Me.cmdCaptureData = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.ucPercDownFromPdToe = New UnitConversion.UnitConvert
        Me.Label6 = New System.Windows.Forms.Label
        Me.ucPercUpFromPsToe = New UnitConversion.UnitConvert
        Me.pb = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblYMin = New System.Windows.Forms.Label
        Me.lblYMid = New System.Windows.Forms.Label
        Me.lblYMax = New System.Windows.Forms.Label
        Me.lblShowBase = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblSlope = New System.Windows.Forms.Label
        Me.lblRSqrd = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblLeakType = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.ucFlatSlopeVal = New UnitConversion.UnitConvert
        Me.ucRSqrMin = New UnitConversion.UnitConvert
        Me.Label15 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label8 = New System.Windows.Forms.Label
        Me.optPsLeak = New System.Windows.Forms.RadioButton
        Me.optPdLeak = New System.Windows.Forms.RadioButton
        Me.optRingLeak = New System.Windows.Forms.RadioButton
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.optCondData = New System.Windows.Forms.RadioButton
        Me.optFullData = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        CType(Me.pb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCaptureData
        '
        Me.cmdCaptureData.BackColor = System.Drawing.Color.Snow
        Me.cmdCaptureData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCaptureData.Location = New System.Drawing.Point(155, 445)
        Me.cmdCaptureData.Name = "cmdCaptureData"
        Me.cmdCaptureData.Size = New System.Drawing.Size(119, 46)
        Me.cmdCaptureData.TabIndex = 7
        Me.cmdCaptureData.Text = "Capture Base and Actual Data"
        Me.cmdCaptureData.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(296, 442)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(172, 57)
        Me.Label4.TabIndex = 141
        Me.Label4.Text = "To simulate Crank End, set Rod Diameter to be greater than 0. Collected data will" & _
            " be 180 degrees out of phase."
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(5, 129)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(168, 21)
        Me.Label5.TabIndex = 145
        Me.Label5.Text = "Percent Down from Disch. Toe:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ucPercDownFromPdToe
        '
        Me.ucPercDownFromPdToe.ActualText = "0.0"
        Me.ucPercDownFromPdToe.AtmPressure = 14.696!
        Me.ucPercDownFromPdToe.AutoAdjustMinMax = False
        Me.ucPercDownFromPdToe.BackColor = System.Drawing.Color.Transparent
        Me.ucPercDownFromPdToe.BasePressurePSIA = 14.696!
        Me.ucPercDownFromPdToe.BaseTemperatureR = 519.67!
        Me.ucPercDownFromPdToe.BaseZ = 0.9971!
        Me.ucPercDownFromPdToe.ControlFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucPercDownFromPdToe.Density_g_cm3 = 1.0!
        Me.ucPercDownFromPdToe.DisplayUnit = "%"
        Me.ucPercDownFromPdToe.DisplayUnitType = UnitConversion.UnitTypeEnum.TypePercent
        Me.ucPercDownFromPdToe.DisplayValue = 0.0!
        Me.ucPercDownFromPdToe.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucPercDownFromPdToe.FormatNumber = "######0.0"
        Me.ucPercDownFromPdToe.HideRightSide = False
        Me.ucPercDownFromPdToe.HideSlider = True
        Me.ucPercDownFromPdToe.HideTooltipOnTextbox = False
        Me.ucPercDownFromPdToe.Location = New System.Drawing.Point(175, 129)
        Me.ucPercDownFromPdToe.LockedUnitBackColor = System.Drawing.Color.SandyBrown
        Me.ucPercDownFromPdToe.LockText = False
        Me.ucPercDownFromPdToe.LockUnits = False
        Me.ucPercDownFromPdToe.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPercDownFromPdToe.Max = 50.0!
        Me.ucPercDownFromPdToe.Min = 0.0!
        Me.ucPercDownFromPdToe.MoleWeight = 16.94745!
        Me.ucPercDownFromPdToe.Name = "ucPercDownFromPdToe"
        Me.ucPercDownFromPdToe.Redraw = True
        Me.ucPercDownFromPdToe.ReturnUnit = "%"
        Me.ucPercDownFromPdToe.ReturnValue = 0.0!
        Me.ucPercDownFromPdToe.ScrollBarLargeChange = 100
        Me.ucPercDownFromPdToe.ScrollBarMax = 10099
        Me.ucPercDownFromPdToe.ScrollBarMin = 0
        Me.ucPercDownFromPdToe.ScrollBarSmallChange = 10
        Me.ucPercDownFromPdToe.ShowOnlyUnits = False
        Me.ucPercDownFromPdToe.Size = New System.Drawing.Size(76, 21)
        Me.ucPercDownFromPdToe.SpecificGravity = 0.585!
        Me.ucPercDownFromPdToe.SuppressMsgs = True
        Me.ucPercDownFromPdToe.TabIndex = 4
        Me.ucPercDownFromPdToe.TextBackColor = System.Drawing.Color.White
        Me.ucPercDownFromPdToe.TextBoxBorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ucPercDownFromPdToe.TextBoxWidth = 41
        Me.ucPercDownFromPdToe.TextForeColor = System.Drawing.Color.Black
        Me.ucPercDownFromPdToe.TurnsPerInch = 8.0!
        Me.ucPercDownFromPdToe.UnitsBackColor = System.Drawing.Color.PeachPuff
        Me.ucPercDownFromPdToe.UnitsForeColor = System.Drawing.Color.Black
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(2, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(171, 21)
        Me.Label6.TabIndex = 143
        Me.Label6.Text = "Percent Up from Suct. Toe:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ucPercUpFromPsToe
        '
        Me.ucPercUpFromPsToe.ActualText = "0.0"
        Me.ucPercUpFromPsToe.AtmPressure = 14.696!
        Me.ucPercUpFromPsToe.AutoAdjustMinMax = False
        Me.ucPercUpFromPsToe.BackColor = System.Drawing.Color.Transparent
        Me.ucPercUpFromPsToe.BasePressurePSIA = 14.696!
        Me.ucPercUpFromPsToe.BaseTemperatureR = 519.67!
        Me.ucPercUpFromPsToe.BaseZ = 0.9971!
        Me.ucPercUpFromPsToe.ControlFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucPercUpFromPsToe.Density_g_cm3 = 1.0!
        Me.ucPercUpFromPsToe.DisplayUnit = "%"
        Me.ucPercUpFromPsToe.DisplayUnitType = UnitConversion.UnitTypeEnum.TypePercent
        Me.ucPercUpFromPsToe.DisplayValue = 0.0!
        Me.ucPercUpFromPsToe.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucPercUpFromPsToe.FormatNumber = "######0.0"
        Me.ucPercUpFromPsToe.HideRightSide = False
        Me.ucPercUpFromPsToe.HideSlider = True
        Me.ucPercUpFromPsToe.HideTooltipOnTextbox = False
        Me.ucPercUpFromPsToe.Location = New System.Drawing.Point(175, 104)
        Me.ucPercUpFromPsToe.LockedUnitBackColor = System.Drawing.Color.SandyBrown
        Me.ucPercUpFromPsToe.LockText = False
        Me.ucPercUpFromPsToe.LockUnits = False
        Me.ucPercUpFromPsToe.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPercUpFromPsToe.Max = 50.0!
        Me.ucPercUpFromPsToe.Min = 0.0!
        Me.ucPercUpFromPsToe.MoleWeight = 16.94745!
        Me.ucPercUpFromPsToe.Name = "ucPercUpFromPsToe"
        Me.ucPercUpFromPsToe.Redraw = True
        Me.ucPercUpFromPsToe.ReturnUnit = "%"
        Me.ucPercUpFromPsToe.ReturnValue = 0.0!
        Me.ucPercUpFromPsToe.ScrollBarLargeChange = 100
        Me.ucPercUpFromPsToe.ScrollBarMax = 10099
        Me.ucPercUpFromPsToe.ScrollBarMin = 0
        Me.ucPercUpFromPsToe.ScrollBarSmallChange = 10
        Me.ucPercUpFromPsToe.ShowOnlyUnits = False
        Me.ucPercUpFromPsToe.Size = New System.Drawing.Size(76, 21)
        Me.ucPercUpFromPsToe.SpecificGravity = 0.585!
        Me.ucPercUpFromPsToe.SuppressMsgs = True
        Me.ucPercUpFromPsToe.TabIndex = 3
        Me.ucPercUpFromPsToe.TextBackColor = System.Drawing.Color.White
        Me.ucPercUpFromPsToe.TextBoxBorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ucPercUpFromPsToe.TextBoxWidth = 41
        Me.ucPercUpFromPsToe.TextForeColor = System.Drawing.Color.Black
        Me.ucPercUpFromPsToe.TurnsPerInch = 8.0!
        Me.ucPercUpFromPsToe.UnitsBackColor = System.Drawing.Color.PeachPuff
        Me.ucPercUpFromPsToe.UnitsForeColor = System.Drawing.Color.Black
        '
        'pb
        '
        Me.pb.BackColor = System.Drawing.Color.White
        Me.pb.Location = New System.Drawing.Point(57, 189)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(331, 233)
        Me.pb.TabIndex = 146
        Me.pb.TabStop = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(159, 170)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(164, 16)
        Me.Label7.TabIndex = 147
        Me.Label7.Text = "Profile (Volume Change)"
        '
        'lblYMin
        '
        Me.lblYMin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYMin.ForeColor = System.Drawing.Color.Black
        Me.lblYMin.Location = New System.Drawing.Point(13, 411)
        Me.lblYMin.Name = "lblYMin"
        Me.lblYMin.Size = New System.Drawing.Size(38, 16)
        Me.lblYMin.TabIndex = 148
        Me.lblYMin.Text = "60%"
        Me.lblYMin.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblYMid
        '
        Me.lblYMid.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYMid.ForeColor = System.Drawing.Color.Black
        Me.lblYMid.Location = New System.Drawing.Point(13, 297)
        Me.lblYMid.Name = "lblYMid"
        Me.lblYMid.Size = New System.Drawing.Size(38, 16)
        Me.lblYMid.TabIndex = 149
        Me.lblYMid.Text = "100%"
        Me.lblYMid.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblYMax
        '
        Me.lblYMax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYMax.ForeColor = System.Drawing.Color.Black
        Me.lblYMax.Location = New System.Drawing.Point(13, 183)
        Me.lblYMax.Name = "lblYMax"
        Me.lblYMax.Size = New System.Drawing.Size(38, 16)
        Me.lblYMax.TabIndex = 150
        Me.lblYMax.Text = "140%"
        Me.lblYMax.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblShowBase
        '
        Me.lblShowBase.BackColor = System.Drawing.Color.Red
        Me.lblShowBase.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShowBase.ForeColor = System.Drawing.Color.White
        Me.lblShowBase.Location = New System.Drawing.Point(137, 297)
        Me.lblShowBase.Name = "lblShowBase"
        Me.lblShowBase.Size = New System.Drawing.Size(163, 16)
        Me.lblShowBase.TabIndex = 151
        Me.lblShowBase.Text = """Show Based"" must be checked!"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(394, 189)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 16)
        Me.Label11.TabIndex = 152
        Me.Label11.Text = "Slope"
        '
        'lblSlope
        '
        Me.lblSlope.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSlope.ForeColor = System.Drawing.Color.Black
        Me.lblSlope.Location = New System.Drawing.Point(394, 205)
        Me.lblSlope.Name = "lblSlope"
        Me.lblSlope.Size = New System.Drawing.Size(81, 16)
        Me.lblSlope.TabIndex = 153
        Me.lblSlope.Text = "0.0000"
        '
        'lblRSqrd
        '
        Me.lblRSqrd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRSqrd.ForeColor = System.Drawing.Color.Black
        Me.lblRSqrd.Location = New System.Drawing.Point(394, 245)
        Me.lblRSqrd.Name = "lblRSqrd"
        Me.lblRSqrd.Size = New System.Drawing.Size(81, 16)
        Me.lblRSqrd.TabIndex = 155
        Me.lblRSqrd.Text = "0.0000"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(394, 229)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(76, 16)
        Me.Label14.TabIndex = 154
        Me.Label14.Text = "R-squared"
        '
        'lblLeakType
        '
        Me.lblLeakType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLeakType.ForeColor = System.Drawing.Color.Black
        Me.lblLeakType.Location = New System.Drawing.Point(394, 288)
        Me.lblLeakType.Name = "lblLeakType"
        Me.lblLeakType.Size = New System.Drawing.Size(81, 16)
        Me.lblLeakType.TabIndex = 157
        Me.lblLeakType.Text = "Healthy"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(394, 272)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(76, 16)
        Me.Label13.TabIndex = 156
        Me.Label13.Text = "Diagnostic"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(296, 103)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(86, 21)
        Me.Label12.TabIndex = 158
        Me.Label12.Text = "Flat Slope:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ucFlatSlopeVal
        '
        Me.ucFlatSlopeVal.ActualText = "0.100"
        Me.ucFlatSlopeVal.AtmPressure = 14.696!
        Me.ucFlatSlopeVal.AutoAdjustMinMax = False
        Me.ucFlatSlopeVal.BackColor = System.Drawing.Color.Transparent
        Me.ucFlatSlopeVal.BasePressurePSIA = 14.696!
        Me.ucFlatSlopeVal.BaseTemperatureR = 519.67!
        Me.ucFlatSlopeVal.BaseZ = 0.9971!
        Me.ucFlatSlopeVal.ControlFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucFlatSlopeVal.Density_g_cm3 = 1.0!
        Me.ucFlatSlopeVal.DisplayUnit = "%"
        Me.ucFlatSlopeVal.DisplayUnitType = UnitConversion.UnitTypeEnum.TypePercent
        Me.ucFlatSlopeVal.DisplayValue = 0.1!
        Me.ucFlatSlopeVal.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucFlatSlopeVal.FormatNumber = "######0.000"
        Me.ucFlatSlopeVal.HideRightSide = True
        Me.ucFlatSlopeVal.HideSlider = False
        Me.ucFlatSlopeVal.HideTooltipOnTextbox = False
        Me.ucFlatSlopeVal.Location = New System.Drawing.Point(381, 105)
        Me.ucFlatSlopeVal.LockedUnitBackColor = System.Drawing.Color.SandyBrown
        Me.ucFlatSlopeVal.LockText = False
        Me.ucFlatSlopeVal.LockUnits = False
        Me.ucFlatSlopeVal.Margin = New System.Windows.Forms.Padding(0)
        Me.ucFlatSlopeVal.Max = 1.0!
        Me.ucFlatSlopeVal.Min = 0.0!
        Me.ucFlatSlopeVal.MoleWeight = 16.94745!
        Me.ucFlatSlopeVal.Name = "ucFlatSlopeVal"
        Me.ucFlatSlopeVal.Redraw = True
        Me.ucFlatSlopeVal.ReturnUnit = "%"
        Me.ucFlatSlopeVal.ReturnValue = 0.1!
        Me.ucFlatSlopeVal.ScrollBarLargeChange = 100
        Me.ucFlatSlopeVal.ScrollBarMax = 10099
        Me.ucFlatSlopeVal.ScrollBarMin = 0
        Me.ucFlatSlopeVal.ScrollBarSmallChange = 10
        Me.ucFlatSlopeVal.ShowOnlyUnits = False
        Me.ucFlatSlopeVal.Size = New System.Drawing.Size(52, 21)
        Me.ucFlatSlopeVal.SpecificGravity = 0.585!
        Me.ucFlatSlopeVal.SuppressMsgs = True
        Me.ucFlatSlopeVal.TabIndex = 5
        Me.ucFlatSlopeVal.TextBackColor = System.Drawing.Color.White
        Me.ucFlatSlopeVal.TextBoxBorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ucFlatSlopeVal.TextBoxWidth = 0
        Me.ucFlatSlopeVal.TextForeColor = System.Drawing.Color.Black
        Me.ucFlatSlopeVal.TurnsPerInch = 8.0!
        Me.ucFlatSlopeVal.UnitsBackColor = System.Drawing.Color.PeachPuff
        Me.ucFlatSlopeVal.UnitsForeColor = System.Drawing.Color.Black
        '
        'ucRSqrMin
        '
        Me.ucRSqrMin.ActualText = "0.650"
        Me.ucRSqrMin.AtmPressure = 14.696!
        Me.ucRSqrMin.AutoAdjustMinMax = False
        Me.ucRSqrMin.BackColor = System.Drawing.Color.Transparent
        Me.ucRSqrMin.BasePressurePSIA = 14.696!
        Me.ucRSqrMin.BaseTemperatureR = 519.67!
        Me.ucRSqrMin.BaseZ = 0.9971!
        Me.ucRSqrMin.ControlFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucRSqrMin.Density_g_cm3 = 1.0!
        Me.ucRSqrMin.DisplayUnit = "%"
        Me.ucRSqrMin.DisplayUnitType = UnitConversion.UnitTypeEnum.TypePercent
        Me.ucRSqrMin.DisplayValue = 0.65!
        Me.ucRSqrMin.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucRSqrMin.FormatNumber = "######0.000"
        Me.ucRSqrMin.HideRightSide = True
        Me.ucRSqrMin.HideSlider = False
        Me.ucRSqrMin.HideTooltipOnTextbox = False
        Me.ucRSqrMin.Location = New System.Drawing.Point(381, 129)
        Me.ucRSqrMin.LockedUnitBackColor = System.Drawing.Color.SandyBrown
        Me.ucRSqrMin.LockText = False
        Me.ucRSqrMin.LockUnits = False
        Me.ucRSqrMin.Margin = New System.Windows.Forms.Padding(0)
        Me.ucRSqrMin.Max = 1.0!
        Me.ucRSqrMin.Min = 0.0!
        Me.ucRSqrMin.MoleWeight = 16.94745!
        Me.ucRSqrMin.Name = "ucRSqrMin"
        Me.ucRSqrMin.Redraw = True
        Me.ucRSqrMin.ReturnUnit = "%"
        Me.ucRSqrMin.ReturnValue = 0.65!
        Me.ucRSqrMin.ScrollBarLargeChange = 100
        Me.ucRSqrMin.ScrollBarMax = 10099
        Me.ucRSqrMin.ScrollBarMin = 0
        Me.ucRSqrMin.ScrollBarSmallChange = 10
        Me.ucRSqrMin.ShowOnlyUnits = False
        Me.ucRSqrMin.Size = New System.Drawing.Size(52, 21)
        Me.ucRSqrMin.SpecificGravity = 0.585!
        Me.ucRSqrMin.SuppressMsgs = True
        Me.ucRSqrMin.TabIndex = 6
        Me.ucRSqrMin.TextBackColor = System.Drawing.Color.White
        Me.ucRSqrMin.TextBoxBorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ucRSqrMin.TextBoxWidth = 0
        Me.ucRSqrMin.TextForeColor = System.Drawing.Color.Black
        Me.ucRSqrMin.TurnsPerInch = 8.0!
        Me.ucRSqrMin.UnitsBackColor = System.Drawing.Color.PeachPuff
        Me.ucRSqrMin.UnitsForeColor = System.Drawing.Color.Black
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(296, 127)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(86, 21)
        Me.Label15.TabIndex = 160
        Me.Label15.Text = "R-square Min.:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Green
        Me.Label8.Location = New System.Drawing.Point(42, 50)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 16)
        Me.Label8.TabIndex = 161
        Me.Label8.Text = "None"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'optPsLeak
        '
        Me.optPsLeak.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optPsLeak.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPsLeak.Location = New System.Drawing.Point(53, 12)
        Me.optPsLeak.Name = "optPsLeak"
        Me.optPsLeak.Size = New System.Drawing.Size(119, 21)
        Me.optPsLeak.TabIndex = 162
        Me.optPsLeak.Text = "Suction Valve Leak:"
        Me.optPsLeak.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optPsLeak.UseVisualStyleBackColor = True
        '
        'optPdLeak
        '
        Me.optPdLeak.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optPdLeak.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPdLeak.Location = New System.Drawing.Point(189, 12)
        Me.optPdLeak.Name = "optPdLeak"
        Me.optPdLeak.Size = New System.Drawing.Size(130, 21)
        Me.optPdLeak.TabIndex = 163
        Me.optPdLeak.Text = "Discharge Valve Leak:"
        Me.optPdLeak.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optPdLeak.UseVisualStyleBackColor = True
        '
        'optRingLeak
        '
        Me.optRingLeak.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optRingLeak.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRingLeak.Location = New System.Drawing.Point(325, 12)
        Me.optRingLeak.Name = "optRingLeak"
        Me.optRingLeak.Size = New System.Drawing.Size(82, 21)
        Me.optRingLeak.TabIndex = 164
        Me.optRingLeak.Text = "Ring Leak:"
        Me.optRingLeak.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optRingLeak.UseVisualStyleBackColor = True
        '
        'HScrollBar1
        '
        Me.HScrollBar1.LargeChange = 5
        Me.HScrollBar1.Location = New System.Drawing.Point(53, 68)
        Me.HScrollBar1.Maximum = 55
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(354, 20)
        Me.HScrollBar1.TabIndex = 165
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label9.Location = New System.Drawing.Point(145, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 16)
        Me.Label9.TabIndex = 166
        Me.Label9.Text = "Slight"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Yellow
        Me.Label10.Location = New System.Drawing.Point(248, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 16)
        Me.Label10.TabIndex = 167
        Me.Label10.Text = "Moderate"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Crimson
        Me.Label16.Location = New System.Drawing.Point(369, 50)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(56, 16)
        Me.Label16.TabIndex = 168
        Me.Label16.Text = "Severe"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'optCondData
        '
        Me.optCondData.AutoSize = True
        Me.optCondData.Checked = True
        Me.optCondData.Location = New System.Drawing.Point(2, 4)
        Me.optCondData.Name = "optCondData"
        Me.optCondData.Size = New System.Drawing.Size(105, 17)
        Me.optCondData.TabIndex = 169
        Me.optCondData.TabStop = True
        Me.optCondData.Text = "Condensed Data"
        Me.optCondData.UseVisualStyleBackColor = True
        '
        'optFullData
        '
        Me.optFullData.AutoSize = True
        Me.optFullData.Location = New System.Drawing.Point(2, 28)
        Me.optFullData.Name = "optFullData"
        Me.optFullData.Size = New System.Drawing.Size(67, 17)
        Me.optFullData.TabIndex = 170
        Me.optFullData.Text = "Full Data"
        Me.optFullData.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.optCondData)
        Me.Panel1.Controls.Add(Me.optFullData)
        Me.Panel1.Location = New System.Drawing.Point(3, 455)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(116, 49)
        Me.Panel1.TabIndex = 171
        '
        'frmNORLETECModeInputs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(482, 508)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.HScrollBar1)
        Me.Controls.Add(Me.optRingLeak)
        Me.Controls.Add(Me.optPdLeak)
        Me.Controls.Add(Me.optPsLeak)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ucRSqrMin)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.ucFlatSlopeVal)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.lblLeakType)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.lblRSqrd)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.lblSlope)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblShowBase)
        Me.Controls.Add(Me.lblYMax)
        Me.Controls.Add(Me.lblYMid)
        Me.Controls.Add(Me.lblYMin)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.pb)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ucPercDownFromPdToe)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ucPercUpFromPsToe)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdCaptureData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNORLETECModeInputs"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "NORLETEC Mode Items"
        CType(Me.pb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdCaptureData As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ucPercDownFromPdToe As UnitConversion.UnitConvert
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ucPercUpFromPsToe As UnitConversion.UnitConvert
    Friend WithEvents pb As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblYMin As System.Windows.Forms.Label
    Friend WithEvents lblYMid As System.Windows.Forms.Label
    Friend WithEvents lblYMax As System.Windows.Forms.Label
    Friend WithEvents lblShowBase As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblSlope As System.Windows.Forms.Label
    Friend WithEvents lblRSqrd As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblLeakType As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ucFlatSlopeVal As UnitConversion.UnitConvert
    Friend WithEvents ucRSqrMin As UnitConversion.UnitConvert
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents optPsLeak As System.Windows.Forms.RadioButton
    Friend WithEvents optPdLeak As System.Windows.Forms.RadioButton
    Friend WithEvents optRingLeak As System.Windows.Forms.RadioButton
    Friend WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents optCondData As System.Windows.Forms.RadioButton
    Friend WithEvents optFullData As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
