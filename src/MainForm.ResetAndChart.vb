' Resets the card inputs and draws the pressure chart. Each slider's Scroll handler forwards to
' one update method. ResetSliders restores the listed sliders from their Tag values or from stored
' pressures, then pushes them through those same update methods while
' CombustionModel.UpdatesSuspended is set, and finally draws once. DrawChart clears the surface,
' draws the grid and pressure levels, and sets _lowerBound and _upperBound. It then runs a plain
' or pocket simulation on CombustionModel and hands ResultTable to DrawCurve, and it may redraw
' itself once with the deactivated-end settings. Shared state lives in CombustionModel and in the
' form's pen, bound and scale fields.
Option Explicit On

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DrawChart draws nothing while UpdatesSuspended is True, so the updates below run without drawing.
    ''' Drawing resumes only for the UpdateBore call after UpdatesSuspended is cleared.
    ''' </summary>
    Private Sub ResetSliders(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReset.Click
        ' Stroke is written straight from the label text before updates are suspended; Val reads
        ' the leading number and gives 0 for text that does not start with one.
        CombustionModel.Stroke = CSng(Val(lblStrokeVal.Text))
        CombustionModel.UpdatesSuspended = True
        ' Assigning TrackBar.Value does not raise Scroll, so none of the Scroll handlers run here;
        ' the update calls further down push each value into the model. A value outside a bar's
        ' Minimum to Maximum range throws. The stored pressure is multiplied by 10, e.g. 2.5
        ' becomes 25.
        TrackPs.Value = _pressureQuarter * 10
        TrackPd.Value = _pressureThreeQuarters * 10
        ' The pocket balance bar goes to its Minimum and is applied at once; it is applied again
        ' with the other updates below.
        TrackPktBalPrs.Value = TrackPktBalPrs.Minimum
        UpdatePktBalPressure()
        ' Each bar's default is kept in its Tag and read back with Val, and the Double result is
        ' rounded to the bar's Integer Value.
        TrackBore.Value = Val(TrackBore.Tag)
        TrackLiner.Value = Val(TrackLiner.Tag)
        TrackRod.Value = Val(TrackRod.Tag)
        TrackNumValves.Value = Val(TrackNumValves.Tag)
        TrackVND.Value = Val(TrackVND.Tag)
        TrackConnRod.Value = Val(TrackConnRod.Tag)
        TrackStroke.Value = Val(TrackStroke.Tag)
        TrackAtmPress.Value = Val(TrackAtmPress.Tag)
        TrackGasK.Value = Val(TrackGasK.Tag)
        TrackSpecGrav.Value = Val(TrackSpecGrav.Tag)
        TrackFixClr.Value = Val(TrackFixClr.Tag)
        TrackPsDrop.Value = Val(TrackPsDrop.Tag)
        TrackPdDrop.Value = Val(TrackPdDrop.Tag)
        TrackRfSuct.Value = Val(TrackRfSuct.Tag)
        TrackRfDisch.Value = Val(TrackRfDisch.Tag)
        TrackTs.Value = Val(TrackTs.Tag)
        TrackSpeed.Value = Val(TrackSpeed.Tag)
        TrackVlvTiming.Value = Val(TrackVlvTiming.Tag)
        TrackPktClr.Value = Val(TrackPktClr.Tag)
        TrackLiner.Value = Val(TrackLiner.Tag)
        TrackTDCOffSet.Value = Val(TrackTDCOffSet.Tag)
        ' These calls mirror the Scroll handlers and read each bar into CombustionModel; with
        ' updates suspended, none of them draws.
        UpdateBore()
        UpdateRod()
        UpdateNumValves()
        UpdateDeadVolume()
        UpdateConnRod()
        UpdateStroke()
        UpdateAtmPressure()
        OnGasKChanged()
        OnSpecGravityChanged()
        OnFixClrChanged()
        OnPsDropChanged()
        OnPdDropChanged()
        OnRfSuctionChanged()
        OnRfDischChanged()
        UpdateSuctionPressure()
        UpdateDischPressure()
        UpdateSuctionTemp()
        UpdateSpeed()
        UpdateValveTiming()
        UpdatePktBalPressure()
        UpdatePktClearance()
        OnLinerChanged()
        UpdateTdcOffset()
        CombustionModel.UpdatesSuspended = False
        ' StartAngle is zeroed before the one drawing update, so DrawCurve starts its walk of
        ' ResultTable at index 0.
        CombustionModel.StartAngle = 0
        UpdateBore()
    End Sub

    ''' <summary>
    ''' Each Scroll handler below forwards to one update method. Scroll fires when the user moves a
    ''' bar, not when code sets Value.
    ''' </summary>
    Private Sub TrackBoreScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBore.Scroll

        UpdateBore()

    End Sub

    Private Sub TrackRodScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackRod.Scroll

        UpdateRod()

    End Sub

    Private Sub TrackNumValvesScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackNumValves.Scroll

        UpdateNumValves()

    End Sub

    Private Sub TrackVNDScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackVND.Scroll

        UpdateDeadVolume()

    End Sub

    Private Sub TrackConnRodScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackConnRod.Scroll

        UpdateConnRod()

    End Sub

    Private Sub TrackStrokeScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackStroke.Scroll

        UpdateStroke()

    End Sub

    Private Sub TrackAtmPressScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackAtmPress.Scroll

        UpdateAtmPressure()

    End Sub

    Private Sub TrackGasKScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackGasK.Scroll

        OnGasKChanged()

    End Sub

    Private Sub TrackSpecGravScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackSpecGrav.Scroll

        OnSpecGravityChanged()

    End Sub

    Private Sub TrackFixClrScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackFixClr.Scroll

        OnFixClrChanged()

    End Sub

    Private Sub TrackPsDropScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackPsDrop.Scroll

        OnPsDropChanged()

    End Sub

    Private Sub TrackPdDropScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackPdDrop.Scroll

        OnPdDropChanged()

    End Sub

    Private Sub TrackRfSuctScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackRfSuct.Scroll

        OnRfSuctionChanged()

    End Sub

    Private Sub TrackRfDischScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackRfDisch.Scroll

        OnRfDischChanged()

    End Sub

    Private Sub TrackLinerScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackLiner.Scroll

        OnLinerChanged()

    End Sub

    Private Sub TrackPsScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackPs.Scroll

        UpdateSuctionPressure()

    End Sub

    Private Sub TrackPdScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackPd.Scroll

        UpdateDischPressure()

    End Sub

    Private Sub TrackTsScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackTs.Scroll

        UpdateSuctionTemp()

    End Sub

    Private Sub TrackSpeedScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackSpeed.Scroll

        UpdateSpeed()

    End Sub

    Private Sub TrackVlvTimingScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackVlvTiming.Scroll

        UpdateValveTiming()

    End Sub

    Private Sub TrackPktBalPrsScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackPktBalPrs.Scroll

        UpdatePktBalPressure()

    End Sub

    Private Sub TrackPktClrScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackPktClr.Scroll

        UpdatePktClearance()

    End Sub

    Private Sub TrackTDCOffSetScroll(ByVal sender As System.Object, ByVal e As System.EventArgs)

        UpdateTdcOffset()

    End Sub

    ''' <summary>
    ''' These three bars are not among those that ResetSliders restores.
    ''' </summary>
    Private Sub TrackOpenClosedScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackOpenClosed.Scroll

        UpdateOpenClosed()

    End Sub

    Private Sub TrackGasTempScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackGasTemp.Scroll

        UpdateGasTemp()

    End Sub

    Private Sub TrackVarStrokeScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackVarStroke.Scroll

        UpdateVarStroke()

    End Sub

    ''' <summary>
    ''' Clears the card and redraws the grid, pressure levels and simulated curve from the current
    ''' CombustionModel values; nothing happens while UpdatesSuspended is True.
    ''' </summary>
    Public Sub DrawChart()

        Dim dashPattern() As Single = {0.005F, 0.005F, 0.005F, 0.005F}
        Dim gridStep As Integer

        If Not CombustionModel.UpdatesSuspended Then
            _drawingSurface.Clear(CardPictureBox.BackColor)
            ' gridStep is an Integer, so a quarter of the pressure span is rounded. For example, a
            ' span from 0 to 500 gives 125, with grid lines at 125, 250 and 375. The vertical
            ' lines split x from 0 to 1 into quarters.
            gridStep = (_maxPressure - _minPressure) / 4
            _drawingSurface.DrawLine(_lightGrayPen, 0, _minPressure + gridStep, 1, _minPressure + gridStep)
            _drawingSurface.DrawLine(_lightGrayPen, 0, _minPressure + 2 * gridStep, 1, _minPressure + 2 * gridStep)
            _drawingSurface.DrawLine(_lightGrayPen, 0, _minPressure + 3 * gridStep, 1, _minPressure + 3 * gridStep)
            _drawingSurface.DrawLine(_lightGrayPen, 0.25F, _minPressure, 0.25F, _maxPressure)
            _drawingSurface.DrawLine(_lightGrayPen, 0.5F, _minPressure, 0.5F, _maxPressure)
            _drawingSurface.DrawLine(_lightGrayPen, 0.75F, _minPressure, 0.75F, _maxPressure)
            If _drawMarkers Then
                DrawDataMarkers()
            End If

            ' _lowerBound and _upperBound are fields that DrawCurve reads for coloring, arrows and
            ' clamping, so they must be set here before DrawCurve runs.
            If CombustionModel.SuctionDrop > 0 Then
                ' Scales the offset-shifted value, then shifts back, e.g. suction 100, AtmPressure 460,
                ' drop 0.1 gives 560 * 0.9 - 460 = 44.
                _lowerBound = ((CombustionModel.SuctionPressure + CombustionModel.AtmPressure) * (1 - CombustionModel.SuctionDrop)) - CombustionModel.AtmPressure
                _drawingSurface.DrawLine(_bluePen, 0, _lowerBound, 1, _lowerBound)
                ' The dash pattern is set after the bound line, so the bound stays solid and the
                ' suction line below is dashed. The style is reset to solid afterwards.
                _bluePen.DashPattern = dashPattern
            Else
                ' With no drop, the bound sits on the suction line itself.
                _lowerBound = CombustionModel.SuctionPressure
            End If
            _drawingSurface.DrawLine(_bluePen, 0, CombustionModel.SuctionPressure, 1, CombustionModel.SuctionPressure)
            _bluePen.DashStyle = Drawing2D.DashStyle.Solid

            If CombustionModel.DischargeDrop > 0 Then
                ' Same shift as the lower bound, e.g. discharge 200, AtmPressure 460, drop 0.05 gives 660
                ' * 1.05 - 460 = 233.
                _upperBound = ((CombustionModel.DischargePressure + CombustionModel.AtmPressure) * (1 + CombustionModel.DischargeDrop)) - CombustionModel.AtmPressure
                _drawingSurface.DrawLine(_redPen, 0, _upperBound, 1, _upperBound)
                _redPen.DashPattern = dashPattern
            Else
                _upperBound = CombustionModel.DischargePressure
            End If
            _drawingSurface.DrawLine(_redPen, 0, CombustionModel.DischargePressure, 1, CombustionModel.DischargePressure)
            _redPen.DashStyle = Drawing2D.DashStyle.Solid

            ' The pocket balance level is drawn only when a pocket clearance is set.
            If CombustionModel.PocketClearance > 0 Then
                _drawingSurface.DrawLine(_greenPen, 0, CombustionModel.PocketBalancePressure, 1, CombustionModel.PocketBalancePressure)
            End If
            ' The position and coefficient tables are rebuilt on each draw, before any simulation
            ' runs.
            CombustionModel.InitPositionTable()
            CombustionModel.InitCoefficientTable()

            ' PocketClearance 0 means a plain run. Otherwise the branch depends on where PocketBalancePressure sits
            ' between the suction and discharge levels.
            If CombustionModel.PocketClearance = 0 Then
                CombustionModel.UpdateStage(1)
                CombustionModel.RunSimulation()
            Else
                ' PocketBalancePressure within 2% of SuctionPressure runs once with FixedClearance raised by
                ' PocketClearance. The saved value is restored so later draws start from the original.
                If CombustionModel.PocketBalancePressure <= 1.02 * CombustionModel.SuctionPressure Then
                    Dim SaveFixedClearance As Single = CombustionModel.FixedClearance
                    CombustionModel.FixedClearance += CombustionModel.PocketClearance
                    CombustionModel.UpdateStage(1)
                    CombustionModel.RunSimulation()
                    CombustionModel.FixedClearance = SaveFixedClearance
                ElseIf CombustionModel.PocketBalancePressure * 1.005 >= CombustionModel.DischargePressure Then
                    CombustionModel.UpdateStage(1)
                    CombustionModel.RunSimulation()
                Else
                    ' A balance strictly between those two bands uses the staged pocket run.
                    CombustionModel.UpdatePocketStages()
                    CombustionModel.RunPocketSimulation()
                End If
            End If

            ' DrawCurve draws from ResultTable against the bounds just set.
            DrawCurve()

            ' When a plain run leaves sample 3600 below 90% of DischargePressure, the card is
            ' cleared and redrawn once with DeactivatedEnd 0 and IsEndDeactivated set. IsEndDeactivated stops the
            ' nested DrawChart from repeating this, and ResultTable must hold at least 3601
            ' entries.
            If CombustionModel.PocketClearance = 0 AndAlso (Not CombustionModel.IsEndDeactivated And CombustionModel.ResultTable(3600) < 0.9 * CombustionModel.DischargePressure) Then
                _drawingSurface.Clear(CardPictureBox.BackColor)
                CombustionModel.IsEndDeactivated = True
                ' The nested call runs the full draw, including a fresh simulation, with
                ' IsEndDeactivated set, so DrawCurve paints every sample dark red; the saved
                ' DeactivatedEnd is put back only after it returns.
                Dim SaveMode As Single
                SaveMode = CombustionModel.DeactivatedEnd
                CombustionModel.DeactivatedEnd = 0
                DrawChart()
                CombustionModel.IsEndDeactivated = False
                CombustionModel.DeactivatedEnd = SaveMode
            End If

            ' Refresh forces the picture box to repaint with what was drawn.
            CardPictureBox.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Draws a gray marker for each BaseCardTable point; DrawChart calls it before drawing the
    ''' pressure lines and the curve, so those land on top of the markers.
    ''' </summary>
    Private Sub DrawDataMarkers()

        _grayPen.Color = Color.FromArgb(205, 201, 201)
        Dim Ndx As Single
        Dim OldX As Single = CombustionModel.BaseCardTable(0, 0)
        Dim X As Single
        Dim OldY As Single = CombustionModel.BaseCardTable(0, 1)
        ' BaseCardTable needs at least 3600 rows, with X in column 0 and Y in column 1.
        For Ndx = 0 To 3599
            X = CombustionModel.BaseCardTable(Ndx, 0)
            Dim Y As Single = CombustionModel.BaseCardTable(Ndx, 1)
            ' Marker size is multiplied by _scaleX and _scaleY. Each pass draws the point held
            ' from the previous pass, starting with row 0.
            _drawingSurface.DrawEllipse(_grayPen, CSng(OldX - (3.5 * _scaleX)), CSng(OldY - (3.5 * _scaleY)), 5 * _scaleX, 5 * _scaleY)
            OldX = X
            OldY = Y
        Next
    End Sub

    ''' <summary>
    ''' Draws the simulated curve as one circle per sample, colored by whether its pressure lies
    ''' between _lowerBound and _upperBound, and can fill the clamped loop.
    ''' </summary>
    Private Sub DrawCurve()

        Dim Ndx As Single
        Dim PVCalc(0 To 3599) As PointF

        If Not _curveHidden Then
            Dim PvFixedClrAvg As Single
            ' The half difference is only tested against zero below.
            PvFixedClrAvg = (CombustionModel.DischargePressure - CombustionModel.SuctionPressure) / 2
            ' Nothing is drawn when discharge equals suction or Speed is 0.
            If PvFixedClrAvg <> 0 And CombustionModel.Speed <> 0 Then
                Dim OldX As Single
                Dim OldY As Single
                Dim X As Single
                Dim Y As Single
                Dim PVClrCurve As Pen
                OldX = ComputePistonPosition(0)
                OldY = CombustionModel.ResultTable(CombustionModel.StartAngle)
                ' X comes from ComputePistonPosition at the unshifted index, while Y is read at
                ' (Ndx + StartAngle) Mod 3600. For example, StartAngle 100 and Ndx 3550 read index
                ' 50.
                For Ndx = 0 To 3600 - 1
                    If CombustionModel.IsEndDeactivated Then
                        PVClrCurve = _darkRedPen
                    Else
                        ' Samples between _lowerBound and _upperBound draw fuchsia, the rest olive
                        ' green. A run with an end deactivated draws all dark red.
                        If (CombustionModel.ResultTable((Ndx + CombustionModel.StartAngle) Mod 3600) >= _lowerBound) And (CombustionModel.ResultTable((Ndx + CombustionModel.StartAngle) Mod 3600) <= _upperBound) Then
                            PVClrCurve = _fuchsiaPen
                        Else
                            PVClrCurve = _darkOliveGreenPen
                        End If
                    End If
                    X = ComputePistonPosition(Ndx)
                    Y = CombustionModel.ResultTable((Ndx + CombustionModel.StartAngle) Mod 3600)
                    ' Each circle is drawn at the previous sample, which for Ndx 0 is the starting
                    ' point set above.
                    _drawingSurface.DrawEllipse(PVClrCurve, CSng(OldX - (3.5 * _scaleX)), CSng(OldY - (3.5 * _scaleY)), 7 * _scaleX, 7 * _scaleY)
                    ' Arrows mark only out-of-band samples: two lines run from the previous point,
                    ' offset below _lowerBound when Y is at or below it, and otherwise above
                    ' _upperBound.
                    If _drawArrows And (PVClrCurve Is _darkOliveGreenPen) Then
                        If Y <= _lowerBound Then
                            _drawingSurface.DrawLine(PVClrCurve, OldX, OldY, X - (2 * _scaleX), _lowerBound - (2 * _scaleY))
                            _drawingSurface.DrawLine(PVClrCurve, OldX, OldY, X - (2 * _scaleX), CombustionModel.ResultTable((Ndx + CombustionModel.StartAngle) Mod 3600) - (2 * _scaleY))
                        Else
                            _drawingSurface.DrawLine(PVClrCurve, OldX, OldY, X + (2 * _scaleX), _upperBound + (2 * _scaleY))
                            _drawingSurface.DrawLine(PVClrCurve, OldX, OldY, X + (2 * _scaleX), CombustionModel.ResultTable((Ndx + CombustionModel.StartAngle) Mod 3600) + (2 * _scaleY))
                        End If
                    End If
                    OldX = X
                    OldY = Y
                    PVCalc(Ndx).X = X
                    ' PVCalc keeps Y clamped into the band; for example, bounds 44 and 233 turn
                    ' 250 into 233.
                    PVCalc(Ndx).Y = Math.Min(Math.Max(Y, _lowerBound), _upperBound)
                Next
                If chkHighlightAHP.Checked And Not CombustionModel.IsEndDeactivated Then
                    PVClrCurve = _fuchsiaPen
                    For I As Integer = 0 To 3599
                        _drawingSurface.DrawLine(PVClrCurve, PVCalc(I).X, PVCalc(I).Y, PVCalc(3599 - I).X, PVCalc(3599 - I).Y)
                    Next
                End If
                CardPictureBox.Refresh()
            End If
        End If

    End Sub

End Class
