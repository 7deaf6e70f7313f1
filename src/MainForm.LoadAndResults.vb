' Sets up the main form at load and turns the combustion model's pressure table into the
' horsepower, capacity and efficiency figures shown in the results labels. InitializeForm sets the
' slider ranges, pens and card bitmap, then runs the Update and On...Changed routines while
' CombustionModel.UpdatesSuspended is set. UpdateResults integrates CombustionModel.ResultTable
' against piston travel from ComputePistonPosition, and takes its volumetric efficiency from
' ComputeCutoffValue. The check-box and label handlers change shared flags such as _curveHidden,
' _drawArrows, _drawMarkers and CombustionModel.IsEndDeactivated, then redraw through DrawChart or
' recompute through UpdateBore.
Imports Microsoft.Win32

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub InitializeForm(ByVal sender As System.Object, _
ByVal e As System.EventArgs) Handles MyBase.Load

        ' When the updater is closing the application to install, the rest of the setup is
        ' skipped, including closing the splash form.
        If AutomaticUpdater1.ClosingForInstall = True Then
            Exit Sub
        End If

        Me.Text = "NORLETEC's P-V Card Modeler " & My.Application.Info.Copyright
        Application.DoEvents()

        Dim TempPress As Single, TempPress2 As Single, rkey As RegistryKey
        Dim LicenseAccepted As String, BigSpace As Single

        ' The key is opened read-only. When it is missing it is created, and LicenseAccepted is
        ' empty, so a first run always shows the license dialog.
        rkey = Registry.CurrentUser.OpenSubKey("Software\NORLETEC's P-V Card Modeler\", False)
        If rkey Is Nothing Then
            Registry.CurrentUser.CreateSubKey("Software\NORLETEC's P-V Card Modeler\")
            LicenseAccepted = ""
        Else
            LicenseAccepted = CStr(rkey.GetValue("LicenseAccept"))
            rkey.Close()
        End If

        ' Any value other than the exact string "1", including a missing value, shows the dialog
        ' modally before setup goes on.
        If String.Equals(LicenseAccepted, "1") = False Then ' show license
            LicenseForm.ShowDialog()
        End If

        pbZoomedImg.Top = Me.ClientRectangle.Top

        ' The backslash is integer division, so BigSpace is (1500 - 500) \ 4 = 250. That gives
        ' _pressureQuarter 750 and _pressureThreeQuarters 1250.
        TempPress = 1500 : TempPress2 = 500 : _pressureStep = 15 : BigSpace = (TempPress - TempPress2) \ 4
        _pressureQuarter = TempPress2 + 1 * BigSpace
        _pressureThreeQuarters = TempPress2 + 3 * BigSpace
        ' UpdateResults returns at once while UpdatesSuspended is True, so the update calls below run
        ' without computing results. The flag is cleared after the slider tags are stored, and the
        ' UpdateBore that follows runs with results enabled.
        CombustionModel.UpdatesSuspended = True
        ' Slider units are tenths, 50 either side of the centre. For example, a quarter pressure
        ' of 750 gives the range 7000 to 8000, and the three-quarter pressure gives 12000 to
        ' 13000.
        TrackPs.Minimum = ((_pressureQuarter - 50) * 10)
        TrackPs.Maximum = ((_pressureQuarter + 50) * 10)

        TrackPd.Minimum = ((_pressureThreeQuarters - 50) * 10)
        TrackPd.Maximum = ((_pressureThreeQuarters + 50) * 10)

        '*** Min And Max PktBalP Last
        TrackPktBalPrs.Minimum = ((_pressureQuarter - 50) * 10)
        ' TrackPktBalPrs spans both ranges, from 7000 to 13000, so it covers suction and
        ' discharge.
        TrackPktBalPrs.Maximum = ((_pressureThreeQuarters + 50) * 10)
        ' The five labels run from 1500 down to 500 in steps of 250; for example, 1250 becomes "1
        ' 2 5 0 ".
        lblPressure0.Text = SpaceOutDigits(TempPress)
        lblPressure1.Text = SpaceOutDigits(_pressureThreeQuarters)
        lblPressure2.Text = SpaceOutDigits(TempPress2 + 2 * BigSpace)
        lblPressure3.Text = SpaceOutDigits(_pressureQuarter)
        lblPressure4.Text = SpaceOutDigits(TempPress2)

        ' Each slider starts at the centre of its range: (8000 + 7000) \ 2 = 7500 for TrackPs and
        ' 12500 for TrackPd.
        TrackPs.Value = (0.0 + TrackPs.Maximum + TrackPs.Minimum) \ 2
        TrackPd.Value = (0.0 + TrackPd.Maximum + TrackPd.Minimum) \ 2

        TrackPktBalPrs.Value = TrackPktBalPrs.Minimum  ' so dont get error

        _curveHidden = False
        _drawArrows = False
        CombustionModel.UseHarmonics = False
        _tooltipsEnabled = False
        ' gbResults2 is stacked exactly over gbResults1, so ToggleResultsView can swap them in the
        ' same place.
        gbResults2.Left = gbResults1.Left : gbResults2.Top = gbResults1.Top

        ' Parenting the pressure labels to the picture box positions them relative to it and draws
        ' them over the card.
        lblSuctionPressure.Parent = Me.CardPictureBox
        lblDischargePressure.Parent = Me.CardPictureBox
        ' The bitmap matches the picture box size and becomes its Image. Drawing through
        ' _drawingSurface paints into _cardImage, which the box then shows.
        _cardImage = New Bitmap(CardPictureBox.Width, CardPictureBox.Height)
        CardPictureBox.Image = _cardImage
        _drawingSurface = Graphics.FromImage(_cardImage)
        _maxPressure = 1500 : _minPressure = 500
        _bluePen.Width = 3
        _greenPen.Width = 3
        _redPen.Width = 3
        _darkRedPen.Width = 3
        _darkOliveGreenPen.Width = 7 : _fuchsiaPen.Width = 7
        _grayPen.Width = 5
        ApplyDrawingScale(CardPictureBox.Width, CardPictureBox.Height, 0, 1, _maxPressure, _minPressure)

        _zoomDisabled = True

        UpdateBore()
        UpdateRod()
        UpdateNumValves()
        UpdateDeadVolume()
        UpdateConnRod()
        UpdateSpeed()
        UpdateStroke()
        UpdateAtmPressure()
        OnGasKChanged()
        OnSpecGravityChanged()
        OnFixClrChanged()
        UpdatePktBalPressure()
        OnPsDropChanged()
        OnPdDropChanged()
        OnRfSuctionChanged()
        UpdateSuctionTemp()
        OnRfDischChanged()
        UpdateSuctionPressure()
        UpdateDischPressure()
        UpdateValveTiming()
        UpdatePktClearance()
        OnLinerChanged()
        UpdateTdcOffset()
        ' The trig tables are built before UpdatesSuspended is cleared, so ComputePistonPosition
        ' has its CosTable and SinTable filled before UpdateResults first runs.
        CombustionModel.InitTrigTables()
        ' Each slider's value after setup is recorded in its Tag.
        TrackBore.Tag = TrackBore.Value
        TrackLiner.Tag = TrackLiner.Value
        TrackRod.Tag = TrackRod.Value
        TrackNumValves.Tag = TrackNumValves.Value
        TrackVND.Tag = TrackVND.Value
        TrackConnRod.Tag = TrackConnRod.Value
        TrackStroke.Tag = TrackStroke.Value
        TrackAtmPress.Tag = TrackAtmPress.Value
        TrackGasK.Tag = TrackGasK.Value
        TrackSpecGrav.Tag = TrackSpecGrav.Value
        TrackFixClr.Tag = TrackFixClr.Value
        TrackPsDrop.Tag = TrackPsDrop.Value
        TrackPdDrop.Tag = TrackPdDrop.Value
        TrackRfSuct.Tag = TrackRfSuct.Value
        TrackRfDisch.Tag = TrackRfDisch.Value

        TrackPs.Tag = TrackPs.Value
        TrackPd.Tag = TrackPd.Value
        TrackTs.Tag = TrackTs.Value
        TrackSpeed.Tag = TrackSpeed.Value
        TrackVlvTiming.Tag = TrackVlvTiming.Value
        TrackPktBalPrs.Tag = TrackPktBalPrs.Value
        TrackPktClr.Tag = TrackPktClr.Value
        TrackLiner.Tag = TrackLiner.Value
        TrackTDCOffSet.Tag = TrackTDCOffSet.Value
        CombustionModel.UpdatesSuspended = False

        UpdateBore()

        ' Automatic updating is switched on only after the form is fully set up.
        AutomaticUpdater1.UpdateType = wyDay.Controls.UpdateType.Automatic

        ' The form is shown at full opacity only once setup has finished.
        Me.Opacity = 1

        SplashForm.Close()

    End Sub

    ''' <summary>
    ''' Clicking one end's box clears the other, so at most one end is deactivated. IsEndDeactivated
    ''' follows only the clicked box, which means unchecking it turns deactivation off.
    ''' </summary>
    Private Sub HandleDeactivateEnd1Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDeactivateEnd1.Click

        chkDeactivateEnd2.Checked = False
        If chkDeactivateEnd1.Checked = True Then
            CombustionModel.IsEndDeactivated = True
        Else
            CombustionModel.IsEndDeactivated = False
        End If

        If CombustionModel.IsEndDeactivated = True Then
            ' DeactivatedEnd records which end is off: 0 for this box, 1 for the other.
            CombustionModel.DeactivatedEnd = 0

            ' UpdateValveTiming is called only when the slider actually moves from a positive
            ' value, which avoids a needless update at zero.
            If TrackVlvTiming.Value > 0 Then
                TrackVlvTiming.Value = 0
                UpdateValveTiming()
            Else
                TrackVlvTiming.Value = 0
            End If

            ' The balance pressure drops to the bottom of the suction range. With the default
            ' ranges that is 7000, the same as TrackPktBalPrs.Minimum.
            TrackPktBalPrs.Value = TrackPs.Minimum
            UpdatePktBalPressure()

            TrackPktClr.Value = 0
            UpdatePktClearance()
            If TrackPktClr.Value > 0 Then
                TrackPktClr.Value = 0
                UpdatePktClearance()
            Else
                TrackPktClr.Value = 0
            End If

        End If

        ' UpdateBore runs whether the box was checked or unchecked, so the results always follow
        ' the new state.
        UpdateBore()
        ' Sliders stay disabled while an end is deactivated. Unchecking re-enables them but leaves the zeroed
        ' values.
        TrackVlvTiming.Enabled = Not CombustionModel.IsEndDeactivated
        TrackPktBalPrs.Enabled = Not CombustionModel.IsEndDeactivated

        TrackPktClr.Enabled = Not CombustionModel.IsEndDeactivated

    End Sub

    ''' <summary>
    ''' Mirrors HandleDeactivateEnd1Changed, but sets DeactivatedEnd to 1 and clears the first box.
    ''' </summary>
    Private Sub HandleDeactivateEnd2Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDeactivateEnd2.Click
        chkDeactivateEnd1.Checked = False

        If chkDeactivateEnd2.Checked = True Then
            CombustionModel.IsEndDeactivated = True
        Else
            CombustionModel.IsEndDeactivated = False
        End If

        If CombustionModel.IsEndDeactivated = True Then
            CombustionModel.DeactivatedEnd = 1


            If TrackVlvTiming.Value > 0 Then
                TrackVlvTiming.Value = 0
                UpdateValveTiming()
            Else
                TrackVlvTiming.Value = 0
            End If

            TrackPktBalPrs.Value = TrackPs.Minimum
            UpdatePktBalPressure()

            TrackPktClr.Value = 0
            UpdatePktClearance()

            If TrackPktClr.Value > 0 Then
                TrackPktClr.Value = 0
                UpdatePktClearance()
            Else
                TrackPktClr.Value = 0

            End If

        End If


        UpdateBore()
        TrackVlvTiming.Enabled = Not CombustionModel.IsEndDeactivated
        TrackPktBalPrs.Enabled = Not CombustionModel.IsEndDeactivated

        TrackPktClr.Enabled = Not CombustionModel.IsEndDeactivated

    End Sub

    Private Sub MinimizeWindow(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Nothing happens while UpdatesSuspended is True. Otherwise each run fills the capacity,
    ''' horsepower, specific power, ratio, temperature, efficiency and split-loss labels from the
    ''' current CombustionModel state.
    ''' </summary>
    Public Sub UpdateResults()

        Dim WorkValue As Single, SweptVolume As Single, Angle As Single
        Dim CappedHp As Single, ClampedPressure As Single, TotalHp As Single, Capacity As Single

        If CombustionModel.UpdatesSuspended = True Then
            Exit Sub
        End If

        ' 1728 converts cubic inches to cubic feet. For example, 10 and 2
        ' give 96 * 0.7854 / 1728, about 0.0436, times Stroke. When this is not positive, no
        ' label changes and the previous results stay.
        SweptVolume = (CombustionModel.Bore ^ 2 - CombustionModel.RodDiameter ^ 2) * CombustionModel.QuarterPi / 1728 * CombustionModel.Stroke
        If SweptVolume > 0 Then
            lblResultsValues0.Text = ""
            lblResultsValues1.Text = ""
            lblResultsValues2.Text = ""
            lblResultsValues3.Text = ""
            lblResultsValues4.Text = ""
            lblResultsValues5.Text = ""
            lblResultsValues6.Text = ""
            lblResultsValues7.Text = ""

            ' ComputeCutoffValue reads CompressionRatio before this method sets it further down, so it
            ' uses the value left by the previous run.
            CombustionModel.VolumetricEfficiency(1) = ComputeCutoffValue()

            ' Standard capacity grows with speed, swept volume, suction pressure and volumetric
            ' efficiency, and falls with suction Z and gas temperature.
            WorkValue = CombustionModel.Speed * SweptVolume * CombustionModel.Pressure(1) / CombustionModel.SuctionZ(1) * CombustionModel.VolumetricEfficiency(1) / CombustionModel.GasTemperature(1) * 0.05078438

            ' TrackOpenClosed is a percentage taken off the capacity. For example, 25 leaves 0.75
            ' of it, and any value over 100 is clamped to 0.
            Capacity = WorkValue * (1 - TrackOpenClosed.Value / 100)
            If Capacity < 0 Then
                Capacity = 0
            End If
            lblResultsValues4.Text = Format(Capacity, "###0.00")
            lblResultsValues4.Refresh()

            WorkValue = 0
            ' Work is integrated as pressure times the absolute piston travel per index step. The
            ' second half of the table, 1800 to 3600, is added, and its mirror, 3600 - Angle, is
            ' subtracted, so the result is the card's enclosed area.
            For Angle = 1800 To 3600
                WorkValue += CombustionModel.ResultTable(CInt(Angle)) * Math.Abs(ComputePistonPosition(Angle) - ComputePistonPosition(Angle - 1))
                WorkValue -= CombustionModel.ResultTable(CInt(3600 - Angle)) * Math.Abs(ComputePistonPosition(3600 - Angle) - ComputePistonPosition(3601 - Angle))
            Next
            TotalHp = WorkValue * CombustionModel.HorsepowerFactor

            lblResults00Val.Text = Format(TotalHp, "###0.0")
            lblResults00Val.Refresh()
            lblResults02Val.Text = lblResultsValues4.Text
            lblResults02Val.Refresh()
            ' Specific power is horsepower per unit of capacity. A zero capacity shows N/A instead
            ' of dividing.
            If Capacity > 0 Then
                lblResults01Val.Text = Format(TotalHp / Capacity, "#####0.0")
                lblResults01Val.Refresh()
            Else
                lblResults01Val.Text = "N/A"
                lblResults01Val.Refresh()
            End If

            ' The ratio is the upper pressure over the suction pressure; for example, 1250 over
            ' 750 gives 1.667. The next ComputeCutoffValue call reads this value.
            CombustionModel.CompressionRatio = CombustionModel.UpperPressure(1) / CombustionModel.Pressure(1)
            lblResultsValues5.Text = Format(CombustionModel.CompressionRatio, "#0.000")
            lblResultsValues5.Refresh()
            lblResultsValues6.Text = Format(CombustionModel.DischargeTemperature(1) - CombustionModel.RankineOffset, "##0.0")
            lblResultsValues6.Refresh()
            lblResultsValues7.Text = Format(CombustionModel.VolumetricEfficiency(1), "##0.0%")
            lblResultsValues7.Refresh()

            ' Same integral, but second-half pressures above discharge are cut to discharge and
            ' first-half pressures below suction are raised to suction. When an end is deactivated
            ' this stays zero.
            CappedHp = 0
            WorkValue = 0
            If Not CombustionModel.IsEndDeactivated Then
                For Angle = 1800 To 3600
                    ClampedPressure = CombustionModel.ResultTable(CInt(Angle))
                    If ClampedPressure > _dischargePressure Then
                        ClampedPressure = _dischargePressure
                    End If
                    WorkValue += ClampedPressure * Math.Abs(ComputePistonPosition(Angle) - ComputePistonPosition(Angle - 1))
                    ClampedPressure = CombustionModel.ResultTable(CInt(3600 - Angle))
                    If ClampedPressure < _suctionPressure Then
                        ClampedPressure = _suctionPressure
                    End If
                    WorkValue -= ClampedPressure * Math.Abs(ComputePistonPosition(3600 - Angle) - ComputePistonPosition(3601 - Angle))
                Next
                CappedHp = WorkValue * CombustionModel.HorsepowerFactor
            End If

            If Not CombustionModel.IsEndDeactivated Then
                ' Capacity was shown with two decimals, so anything below 0.005 reads as 0.00. In
                ' that case the whole horsepower is shown as lost, and the capped and difference
                ' values show 0.0.
                If Val(lblResultsValues4.Text) < 0.01 Then
                    lblResultsValues0.Text = "0.0"
                    lblResultsValues0.Refresh()
                    lblResultsValues1.Text = "0.0"
                    lblResultsValues1.Refresh()
                    lblResultsValues2.Text = lblResults00Val.Text
                    lblResultsValues2.Refresh()
                    lblResultsValues3.Text = Format("0.0%", "")
                    lblResultsValues3.Refresh()
                Else
                    lblResultsValues0.Text = Format(CappedHp, "###0.0")
                    lblResultsValues0.Refresh()
                    lblResultsValues1.Text = Format(TotalHp - CappedHp, "###0.0")
                    lblResultsValues1.Refresh()
                    lblResultsValues2.Text = "0.0"
                    lblResultsValues2.Refresh()
                    If TotalHp > 0 Then
                        ' Efficiency is capped over total horsepower, scaled by 0.95. For example,
                        ' 95 and 100 give 0.9025, shown as "90.3%".
                        WorkValue = CappedHp * 0.95 / TotalHp
                    Else
                        WorkValue = 0
                    End If
                    lblResultsValues3.Text = Format(WorkValue, "##0.0%")
                    lblResultsValues3.Refresh()
                End If
            Else
                lblResultsValues0.Text = "0.0"
                lblResultsValues0.Refresh()
                lblResultsValues1.Text = "0.0"
                lblResults00Val.Refresh()
                lblResultsValues2.Text = lblResults00Val.Text
                lblResultsValues2.Refresh()
                lblResultsValues3.Text = Format("0.0%", "")
                lblResultsValues3.Refresh()
                lblResultsValues4.Text = Format("0", "")
                lblResultsValues4.Refresh()
                lblResults02Val.Text = Format("0", "")
                lblResults02Val.Refresh()
                lblResults01Val.Text = Format("0", "")
                lblResults01.Refresh()
            End If

            ' The short view's efficiency label copies whatever the full view just displayed.
            lblResults03Val.Text = lblResultsValues3.Text
            lblResults03Val.Refresh()

            ' 0.7456999 converts horsepower to kilowatts, and 0.02831685 converts cubic feet to
            ' cubic metres, for the metric tooltips.
            ToolTip1.SetToolTip(lblResults00Val, " " & Format(Val(lblResults00Val.Text) * 0.7456999, "####0.00") & " KW ")
            ToolTip1.SetToolTip(lblResults03Val, " " & lblResults03Val.Text & " ")
            ToolTip1.SetToolTip(lblResults02Val, " " & Format(Val(lblResults02Val.Text) * 0.02831685, "####0.0000") & " MMscmd ")
            If Val(lblResults02Val.Text) > 0 Then
                ToolTip1.SetToolTip(lblResults01Val, " " & Format(Val(lblResults00Val.Text) * 0.7456999 / (Val(lblResults02Val.Text) * 0.02831685), "#####0.000") & " KW/MMscmd ")
            Else
                ToolTip1.SetToolTip(lblResults01Val, "N/A ")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Scans the second half of the table for the first index where pressure reaches
    ''' _dischargePressure and takes the piston position there. That position is scaled by
    ''' CompressionRatio to the power 1/GasK and by suction Z over discharge Z. If no index reaches
    ''' discharge, the position stays 0 and so does the result.
    ''' </summary>
    Private Function ComputeCutoffValue() As Single

        Dim CutoffPosition As Single, Angle As Single

        ' A zero CompressionRatio returns 0 without scanning.
        If CombustionModel.CompressionRatio = 0 Then
            ComputeCutoffValue = 0
        Else
            For Angle = 1800 To 3600
                If CombustionModel.ResultTable(CInt(Angle)) >= _dischargePressure Then
                    CutoffPosition = ComputePistonPosition(Angle)
                    Exit For
                End If
            Next
            ' For example, a position of 0.3, a ratio of 2 and GasK 1.25 give 0.3 * 2^0.8, about
            ' 0.522, before the Z ratio.
            ComputeCutoffValue = CutoffPosition * CombustionModel.CompressionRatio ^ (1 / CombustionModel.GasK) * CombustionModel.SuctionZ(1) / CombustionModel.DischargeZ(1)
        End If

    End Function

    ''' <summary>
    ''' CrankAngle is offset by StartAngle before the table lookup, so angle 0 here reads table
    ''' index StartAngle.
    ''' </summary>
    Public Function ComputePistonPosition(ByVal CrankAngle As Single) As Single

        ' Gives position as a fraction of stroke with crank radius 0.5. A cos entry of 1 and a sin
        ' entry of 0 give 0; a cos entry of -1 and a sin entry of 0 give 1. The index wraps at
        ' 3600, and a RodToStrokeRatio below 0.5 can make the square root NaN.
        ComputePistonPosition = 0.5 + CombustionModel.RodToStrokeRatio - 0.5 * CombustionModel.CosTable(CInt((CrankAngle + CombustionModel.StartAngle) Mod 3600)) - Math.Sqrt(CombustionModel.RodToStrokeRatio ^ 2 - 0.25 * CombustionModel.SinTable(CInt((CrankAngle + CombustionModel.StartAngle) Mod 3600)) ^ 2)

    End Function

    Private Sub ShowTogglePlotPrompt(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTopLabel.DoubleClick

        Dim MsgClass As New NORLETEC_Message_Box.NORLETECMsgBox()

        Dim x As Integer, y As Integer

        Dim aLoc As Integer, bLoc As Integer

        ' The box is placed a quarter of the form's width and height in from its top-left corner.
        ' For example, an 800 by 600 form at (100, 50) puts it at (300, 200).
        x = CType((Me.Width / 4), Integer)
        y = CInt((Me.Height / 4))


        aLoc = Me.Location.X
        bLoc = Me.Location.Y

        MsgClass.Location = New Point(aLoc + x, bLoc + y)

        If MsgClass.Display("Toggle On/Off main P-V plot?", _
                                           MsgBoxStyle.YesNo, _
                                           "NORLETEC's P-V Card Modeler", _
                                           "Yes", _
                                           "No", _
                                           "", _
                                           Nothing, _
                                           Nothing) = MsgBoxResult.Yes Then
            ' Only a Yes answer flips the plot flag and redraws; No leaves both unchanged.
            _curveHidden = Not _curveHidden
            DrawChart()
        End If


    End Sub

    ''' <summary>
    ''' Each digit is followed by one space, including the last, so 500 becomes "5 0 0 ". A Single
    ''' argument is converted to Long on the call, and a minus sign is spaced like a digit.
    ''' </summary>
    Private Function SpaceOutDigits(ByVal InputN As Long) As String

        Dim Ganswer As String, j As Long


        Ganswer = Trim(Int(InputN))

        Dim LCV As String = ""

        For j = 1 To Len(Ganswer)
            LCV = LCV + Mid(Ganswer, j, 1) + " "
        Next

        SpaceOutDigits = LCV

    End Function


    Private Sub HandleValveLossChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkValveLoss.CheckedChanged


        ' The arrow flag is set before DrawChart reads it, and the results are recomputed
        ' afterwards.
        _drawArrows = chkValveLoss.Checked
        DrawChart()

        UpdateResults()

    End Sub


    Private Sub HandleBaseCheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBase.CheckedChanged

        ' The flag is stored before DrawChart runs, so the redraw shows or hides the base card to
        ' match the check box.
        _drawMarkers = chkBase.Checked

        If _drawMarkers = True Then

            Dim Angle As Single
            For Angle = 0 To 3600
                ' Snapshots the current card into BaseCardTable for rows 0 to 3600. Unchecking keeps
                ' the snapshot.
                CombustionModel.BaseCardTable(CInt(Angle), 0) = ComputePistonPosition(Angle)
                CombustionModel.BaseCardTable(CInt(Angle), 1) = CombustionModel.ResultTable(CInt(Angle))
            Next

        End If

        DrawChart()

    End Sub

    ''' <summary>
    ''' The button text names the view a click will switch to: "Full" while the short gbResults2
    ''' view is showing, and "Short" while the full panels are showing.
    ''' </summary>
    Private Sub ToggleResultsView(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNormal.Click
        If gbResults2.Visible = True Then
            gbResults2.Visible = False

            gbFrame.Visible = True
            gbGasItems.Visible = True
            gbResults1.Visible = True
            lblCylEndItems.Visible = False
            cmdNormal.Text = "Short"
        Else
            gbResults2.Visible = True

            gbFrame.Visible = False
            gbGasItems.Visible = False
            gbResults1.Visible = False
            lblCylEndItems.Visible = True
            cmdNormal.Text = "Full"
        End If

    End Sub

End Class
