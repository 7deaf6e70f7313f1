Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private _cardImage As Bitmap
    Private _curveHidden As Boolean
    Private _drawArrows As Boolean
    Private _drawMarkers As Boolean
    Private _lowerBound As Single
    Private _upperBound As Single
    Private _fixedClearance As Single
    ' Gauge suction and discharge pressures, the scale of ResultTable.
    Private _suctionPressure As Single
    Private _dischargePressure As Single

#Region " Operating Items "

    Private Sub UpdateSuctionPressure()
        ' The pressure sliders hold tenths, e.g. 7500 shows as 750 psig.
        CombustionModel.SuctionPressure = ShowSliderValue(TrackPs, lblPsVal, 10, "####0")
        _suctionPressure = CombustionModel.SuctionPressure
        ApplyOperatingChange(True)
    End Sub

    Private Sub UpdateDischPressure()
        CombustionModel.DischargePressure = ShowSliderValue(TrackPd, lblPdVal, 10, "####0")
        _dischargePressure = CombustionModel.DischargePressure
        ApplyOperatingChange(True)
    End Sub

    Private Sub UpdatePktBalPressure()
        CombustionModel.PocketBalancePressure = ShowSliderValue(TrackPktBalPrs, lblPktBalPrsVal, 10, "####0")
        ApplyOperatingChange(True)
    End Sub

    Private Sub UpdateSuctionTemp()
        CombustionModel.SuctionTemperature = ShowSliderValue(TrackTs, lblTsVal, 10, "####0")
        ApplyOperatingChange(False)
    End Sub

    Private Sub UpdateSpeed()
        CombustionModel.Speed = ShowSliderValue(TrackSpeed, lblSpeedVal, 10, "####0")
        UpdateThermalFactor()
        ApplyOperatingChange(False)
    End Sub

    Private Sub UpdateValveTiming()
        ' RunSimulation counts the timing in 0.1-degree steps.
        CombustionModel.ValveTiming = ShowSliderValue(TrackVlvTiming, lblVlvTimingVal, 10, "####0") * 10
        ApplyOperatingChange(False)
    End Sub

    Private Sub UpdatePktClearance()
        ' Percent of swept volume, stored as a fraction.
        CombustionModel.PocketClearance = ShowSliderValue(TrackPktClr, lblPktClrVal, 10, "####0.0") / 100
        ApplyOperatingChange(False)
    End Sub

    Private Sub UpdateTdcOffset()
        ' DrawCurve and ComputePistonPosition index the crank tables in 0.1-degree steps.
        CombustionModel.StartAngle = ShowSliderValue(TrackTDCOffSet, lblTDCOffSetVal, 10, "####0") * 10
        ApplyOperatingChange(False)
    End Sub

    Private Sub UpdateOpenClosed()
        ' UpdateStage reads the recycle sliders directly, so only the label changes here.
        lblRecycleVal1.Text = ShowSliderValue(TrackOpenClosed, lblRecycleVal1, 1, "##0") & "%"
        ApplyOperatingChange(False)
    End Sub

    Private Sub UpdateGasTemp()
        lblRecycleVal2.Text = ShowSliderValue(TrackGasTemp, lblRecycleVal2, 1, "##0") & " °F"
        ApplyOperatingChange(False)
    End Sub

    Private Sub UpdateVarStroke()
        CaptureZoomView()
        ' The stroke in use is the Stroke label's value times the percentage; Reset restores it.
        CombustionModel.Stroke = CSng(Val(lblStrokeVal.Text)) * TrackVarStroke.Value / 100
        UpdateThermalFactor()
        ApplyOperatingChange(False)
    End Sub

    ''' <summary>
    ''' Snaps the slider to its SmallChange, shows the value divided by divisor in the label (five
    ''' characters at most) and returns the value read back from the label.
    ''' </summary>
    Private Function ShowSliderValue(ByVal track As TrackBar, ByVal label As Label, ByVal divisor As Single, ByVal pattern As String) As Single
        CaptureZoomView()
        label.Text = Strings.Left(Format((Int((track.Value / track.SmallChange) + 0.5) * track.SmallChange) / divisor, pattern), 5)
        label.Refresh()
        Return CSng(Val(label.Text))
    End Function

    Private Sub UpdateThermalFactor()
        CombustionModel.HorsepowerFactor = CombustionModel.QuarterPi * ((CombustionModel.Bore ^ 2) - (CombustionModel.RodDiameter ^ 2)) * CombustionModel.Stroke / 12 * CombustionModel.Speed / 33000 / 0.95
    End Sub

    ''' <summary>
    ''' With correctPressures, keeps Ps below Pd and the pocket balance between them, as the other
    ''' slider handlers do; then redraws the card and the results.
    ''' </summary>
    Private Sub ApplyOperatingChange(ByVal correctPressures As Boolean)
        If correctPressures And Not CombustionModel.UpdatesSuspended Then
            If CombustionModel.SuctionPressure > CombustionModel.DischargePressure Then
                TrackPd.Value = TrackPs.Value + 10
                UpdateDischPressure()
            Else
                If CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Then
                    TrackPktBalPrs.Value = TrackPs.Value
                    UpdatePktBalPressure()
                End If
                If CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure Then
                    TrackPktBalPrs.Value = TrackPd.Value
                    UpdatePktBalPressure()
                End If
            End If
        End If

        DrawChart()
        UpdateResults()
    End Sub

#End Region

    Private Sub RepaintZoomView(ByVal sender As Object, ByVal e As EventArgs) Handles RepaintTimer.Tick
        CaptureZoomView()
    End Sub

End Class
