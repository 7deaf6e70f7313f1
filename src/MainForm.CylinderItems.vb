' Holds the slider routines for the cylinder geometry and operating inputs, plus the routine that
' maps chart data coordinates onto the drawing surface. Each slider routine first calls
' CaptureZoomView, snaps its slider to a SmallChange step and shows the value in a label. It then
' parses that label back into a CombustionModel property, so the model receives exactly the
' displayed text. Next it recomputes HorsepowerFactor and pulls the discharge or pocket balance
' slider back into order when the pressures disagree, finishing with DrawChart and then
' UpdateResults. ApplyDrawingScale keeps _scaleX and _scaleY as data units per pixel, and gives
' the shared pens the inverse of the surface scale.
Option Strict Off
Option Explicit On
Partial Public Class MainForm
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Set back to 0 whenever the bore slider stores a new bore.
	''' </summary>
	Private _boreOffset As Single
	' axis fix variables.............................................
	
    Private _drawingSurface As Graphics
    ''' <summary>
    ''' Data units per pixel on each axis, from the last ApplyDrawingScale call.
    ''' </summary>
    Private _scaleX As Single
    Private _scaleY As Single
    '......................................................
    Private _dragStartY As Single

    ''' <summary>
    ''' Maps the data rectangle xMin..xMax by yMin..yMax onto a width by height pixel area. Example:
    ''' width 400 with x from 0 to 8 gives 50 pixels per unit, so x = 2 lands at pixel 100. Both
    ''' ranges need a non-zero span for the scale to be finite.
    ''' </summary>
    Private Sub ApplyDrawingScale(ByVal width As Integer, ByVal height As Integer, ByVal xMin As Single, ByVal xMax As Single, ByVal yMin As Single, ByVal yMax As Single)
        ' Resetting first keeps repeated calls from compounding scales on the same Graphics.
        _drawingSurface.ResetTransform()
        _drawingSurface.ScaleTransform(
            width / (xMax - xMin),
            height / (yMax - yMin))
        ' This is prepended to the scale, so xMin and yMin are subtracted in data units before
        ' scaling.
        _drawingSurface.TranslateTransform(-(xMin), -(yMin))

        ' The pens are reset too, so each call replaces their earlier scale instead of multiplying
        ' it.
        _bluePen.ResetTransform()
        _greenPen.ResetTransform()
        _redPen.ResetTransform()
        _darkRedPen.ResetTransform()
        _darkOliveGreenPen.ResetTransform()
        _fuchsiaPen.ResetTransform()
        _grayPen.ResetTransform()


        ' Each pen gets the inverse of the surface scale so the two cancel and line widths are not
        ' stretched with the data; in the example above the factor is 8 / 400 = 0.02.
        _bluePen.ScaleTransform((xMax - xMin) / width,
                         (yMax - yMin) / height)
        _greenPen.ScaleTransform((xMax - xMin) / width,
                         (yMax - yMin) / height)
        _redPen.ScaleTransform((xMax - xMin) / width,
                         (yMax - yMin) / height)
        _darkRedPen.ScaleTransform((xMax - xMin) / width,
                         (yMax - yMin) / height)
        _darkOliveGreenPen.ScaleTransform((xMax - xMin) / width,
                         (yMax - yMin) / height)
        _fuchsiaPen.ScaleTransform((xMax - xMin) / width,
                         (yMax - yMin) / height)
        _grayPen.ScaleTransform((xMax - xMin) / width,
                         (yMax - yMin) / height)

        ' Holds the same factors as the pens, 0.02 in the example, for turning pixel distances
        ' into data units.
        _scaleX = (xMax - xMin) / width
        _scaleY = (yMax - yMin) / height
    End Sub

    ''' <summary>
    ''' Applies the rod slider to the model and refreshes everything that depends on it; the other
    ''' slider routines below follow the same sequence.
    ''' </summary>
    Private Sub UpdateRod()
        Call CaptureZoomView()
        Dim NewValue As Single
        ' Snaps to the nearest SmallChange step and turns hundredths into units. Example: value
        ' 237 with SmallChange 5 gives Int(47.4 + 0.5) = 47, then 47 * 5 / 100 = 2.35.
        NewValue = Int(TrackRod.Value / TrackRod.SmallChange + 0.5) * TrackRod.SmallChange / 100
        ' Left(..., 5) cuts longer text, so 123.45 shows as 123.4. The model reads this label back
        ' rather than NewValue, so it holds the cut figure.
        lblRodVal.Text = Strings.Left(Format(NewValue, "####0.00"), 5)
        ' Repaints the label at once instead of waiting for the message loop, which stays busy
        ' through the chart redraw below.
        lblRodVal.Refresh()


        CombustionModel.RodDiameter = Val(lblRodVal.Text)

        ' Uses the annular area, so Bore must exceed RodDiameter or the result goes
        ' negative. Example: bore 6, rod 2, stroke 4 and speed 1000 give about 0.267. The
        ' same formula appears in every slider routine, so all copies must change together.
        CombustionModel.HorsepowerFactor = CombustionModel.QuarterPi * (CombustionModel.Bore ^ 2 - CombustionModel.RodDiameter ^ 2) * CombustionModel.Stroke / 12 * CombustionModel.Speed / 33000 / 0.95

        ' Applies only while UpdatesSuspended is False. TrackBar rejects a value outside Minimum..Maximum,
        ' so TrackPs.Value + 10 must stay within TrackPd's range.
        If CombustionModel.SuctionPressure > CombustionModel.DischargePressure And CombustionModel.UpdatesSuspended = False Then



            TrackPd.Value = TrackPs.Value + 10
            Call UpdateDischPressure()

        ElseIf (CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Or CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure) And CombustionModel.UpdatesSuspended = False Then

            ' The two bounds are tested one after the other, and the second test reads
            ' PocketBalancePressure again after any change the first made through
            ' UpdatePktBalPressure.
            If CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Then
                ' Puts the pocket balance slider on the same raw position as the suction slider.
                TrackPktBalPrs.Value = TrackPs.Value
                Call UpdatePktBalPressure()

            End If

            If CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure Then

                ' Puts the pocket balance slider on the same raw position as the discharge slider.
                TrackPktBalPrs.Value = TrackPd.Value
                Call UpdatePktBalPressure()
            End If
        End If
        ' Drawing and results come last, after every model and slider correction above.
        Call DrawChart()
        Call UpdateResults()

    End Sub

    ''' <summary>
    ''' Same sequence as UpdateRod, but choosing a bore also clears the liner slider and the bore
    ''' offset.
    ''' </summary>
    Private Sub UpdateBore()
        Call CaptureZoomView()
        Dim NewValue As Single
        NewValue = Int(TrackBore.Value / TrackBore.SmallChange + 0.5) * TrackBore.SmallChange / 100
        lblBoreVal.Text = Strings.Left(Format(NewValue, "####0.00"), 5)

        lblBoreVal.Refresh()

        Dim CurrValue As Single
        ' Parsed from the label text, so a value cut by Left matches what the user sees.
        CurrValue = Val(lblBoreVal.Text)


        ' The liner is cleared before the bore is stored, so Bore ends up as the label
        ' value whatever OnLinerChanged does. When the liner is already 0, the handler is skipped.
        If TrackLiner.Value > 0 Then
            TrackLiner.Value = 0
            Call OnLinerChanged()

        Else
            TrackLiner.Value = 0
        End If

        CombustionModel.Bore = CurrValue
        ' No earlier offset carries over to the new bore.
        _boreOffset = 0
        CombustionModel.HorsepowerFactor = CombustionModel.QuarterPi * (CombustionModel.Bore ^ 2 - CombustionModel.RodDiameter ^ 2) * CombustionModel.Stroke / 12 * CombustionModel.Speed / 33000 / 0.95

        If CombustionModel.SuctionPressure > CombustionModel.DischargePressure And CombustionModel.UpdatesSuspended = False Then


            TrackPd.Value = TrackPs.Value + 10
            Call UpdateDischPressure()

        ElseIf (CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Or CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure) And CombustionModel.UpdatesSuspended = False Then

            If CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Then
                TrackPktBalPrs.Value = TrackPs.Value
                Call UpdatePktBalPressure()

            End If

            If CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure Then

                TrackPktBalPrs.Value = TrackPd.Value
                Call UpdatePktBalPressure()
            End If
        End If

        Call DrawChart()
        Call UpdateResults()
    End Sub

    Private Sub UpdateDeadVolume()
        Call CaptureZoomView()
        Dim NewValue As Single
        NewValue = Int(TrackVND.Value / TrackVND.SmallChange + 0.5) * TrackVND.SmallChange / 100
        lblVNDVal.Text = Strings.Left(Format(NewValue, "####0.00"), 5)
        lblVNDVal.Refresh()


        CombustionModel.ValveNoseDiameter = Val(lblVNDVal.Text)


        CombustionModel.HorsepowerFactor = CombustionModel.QuarterPi * (CombustionModel.Bore ^ 2 - CombustionModel.RodDiameter ^ 2) * CombustionModel.Stroke / 12 * CombustionModel.Speed / 33000 / 0.95

        If CombustionModel.SuctionPressure > CombustionModel.DischargePressure And CombustionModel.UpdatesSuspended = False Then


            TrackPd.Value = TrackPs.Value + 10
            Call UpdateDischPressure()

        ElseIf (CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Or CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure) And CombustionModel.UpdatesSuspended = False Then

            If CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Then
                TrackPktBalPrs.Value = TrackPs.Value
                Call UpdatePktBalPressure()

            End If

            If CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure Then

                TrackPktBalPrs.Value = TrackPd.Value
                Call UpdatePktBalPressure()
            End If
        End If

        Call DrawChart()
        Call UpdateResults()
    End Sub

    ''' <summary>
    ''' Same sequence for the valve count, which is shown as a whole number.
    ''' </summary>
    Private Sub UpdateNumValves()
        Call CaptureZoomView()
        Dim NewValue As Single
        ' Example: value 600 with SmallChange 100 gives 6.
        NewValue = Int(TrackNumValves.Value / TrackNumValves.SmallChange + 0.5) * TrackNumValves.SmallChange / 100
        ' No decimals here. The count is halved into HalfValveCount, e.g. 6 valves give 3.
        lblNumValvesVal.Text = Strings.Left(Format(NewValue, "####0"), 5)
        lblNumValvesVal.Refresh()


        ' The division is done in Single, so an odd count gives a fraction, e.g. 5 valves give
        ' 2.5.
        CombustionModel.HalfValveCount = CSng(Val(lblNumValvesVal.Text)) / 2

        CombustionModel.HorsepowerFactor = CombustionModel.QuarterPi * (CombustionModel.Bore ^ 2 - CombustionModel.RodDiameter ^ 2) * CombustionModel.Stroke / 12 * CombustionModel.Speed / 33000 / 0.95

        If CombustionModel.SuctionPressure > CombustionModel.DischargePressure And CombustionModel.UpdatesSuspended = False Then

            TrackPd.Value = TrackPs.Value + 10
            Call UpdateDischPressure()

        ElseIf (CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Or CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure) And CombustionModel.UpdatesSuspended = False Then

            If CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Then
                TrackPktBalPrs.Value = TrackPs.Value
                Call UpdatePktBalPressure()

            End If

            If CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure Then

                TrackPktBalPrs.Value = TrackPd.Value
                Call UpdatePktBalPressure()
            End If
        End If

        Call DrawChart()
        Call UpdateResults()
    End Sub

    ''' <summary>
    ''' Same sequence for the connecting rod, with a lower limit tied to the stroke.
    ''' </summary>
    Private Sub UpdateConnRod()
        Call CaptureZoomView()
        Dim NewValue As Single
        NewValue = Int(TrackConnRod.Value / TrackConnRod.SmallChange + 0.5) * TrackConnRod.SmallChange / 100
        lblConnRodVal.Text = Strings.Left(Format(NewValue, "####0.00"), 5)
        lblConnRodVal.Refresh()


        CombustionModel.ConnRodLength = Val(lblConnRodVal.Text)

        ' Keeps ConnRodLength at least twice the Stroke. Example: stroke 4 with rod 7 sets the
        ' slider to 800, and the nested call shows and stores 8.00.
        If CombustionModel.ConnRodLength < 2 * CombustionModel.Stroke Then
            ' The factor 200 is 2 times the 100 hundredths per unit used by the slider; a result
            ' above TrackConnRod.Maximum makes the TrackBar throw.
            TrackConnRod.Value = CInt(200 * CombustionModel.Stroke)
            ' The nested call runs the whole routine, redraw included, before this outer call goes
            ' on and repeats the remaining steps with the corrected model.
            Call UpdateConnRod()

        End If

        CombustionModel.HorsepowerFactor = CombustionModel.QuarterPi * (CombustionModel.Bore ^ 2 - CombustionModel.RodDiameter ^ 2) * CombustionModel.Stroke / 12 * CombustionModel.Speed / 33000 / 0.95

        If CombustionModel.SuctionPressure > CombustionModel.DischargePressure And CombustionModel.UpdatesSuspended = False Then

            TrackPd.Value = TrackPs.Value + 10
            Call UpdateDischPressure()

        ElseIf (CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Or CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure) And CombustionModel.UpdatesSuspended = False Then

            If CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Then
                TrackPktBalPrs.Value = TrackPs.Value
                Call UpdatePktBalPressure()

            End If

            If CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure Then

                TrackPktBalPrs.Value = TrackPd.Value
                Call UpdatePktBalPressure()
            End If
        End If

        Call DrawChart()
        Call UpdateResults()
    End Sub

    ''' <summary>
    ''' Same sequence for the stroke, limited from above by the connecting rod length.
    ''' </summary>
    Private Sub UpdateStroke()
        Call CaptureZoomView()
        Dim NewValue As Single
        NewValue = Int(TrackStroke.Value / TrackStroke.SmallChange + 0.5) * TrackStroke.SmallChange / 100
        lblStrokeVal.Text = Strings.Left(Format(NewValue, "####0.00"), 5)
        lblStrokeVal.Refresh()


        CombustionModel.Stroke = Val(lblStrokeVal.Text)

        ' The same rule as in UpdateConnRod seen from the other side: Stroke may be at most half
        ' of ConnRodLength. Example: rod 8 with stroke 4.5 sets the slider to 400, giving 4.00.
        If ((0.5) * CombustionModel.ConnRodLength) < CombustionModel.Stroke Then
            TrackStroke.Value = CInt(50 * CombustionModel.ConnRodLength)
            ' As with the rod, the nested call finishes a full pass before this one continues.
            Call UpdateStroke()

        End If

        CombustionModel.HorsepowerFactor = CombustionModel.QuarterPi * (CombustionModel.Bore ^ 2 - CombustionModel.RodDiameter ^ 2) * CombustionModel.Stroke / 12 * CombustionModel.Speed / 33000 / 0.95

        If CombustionModel.SuctionPressure > CombustionModel.DischargePressure And CombustionModel.UpdatesSuspended = False Then

            TrackPd.Value = TrackPs.Value + 10
            Call UpdateDischPressure()

        ElseIf (CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Or CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure) And CombustionModel.UpdatesSuspended = False Then

            If CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Then
                TrackPktBalPrs.Value = TrackPs.Value
                Call UpdatePktBalPressure()

            End If

            If CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure Then

                TrackPktBalPrs.Value = TrackPd.Value
                Call UpdatePktBalPressure()
            End If
        End If

        Call DrawChart()
        Call UpdateResults()
    End Sub

    ''' <summary>
    ''' Same sequence for the atmospheric pressure slider.
    ''' </summary>
    Private Sub UpdateAtmPressure()
        Call CaptureZoomView()
        Dim NewValue As Single
        NewValue = Int(TrackAtmPress.Value / TrackAtmPress.SmallChange + 0.5) * TrackAtmPress.SmallChange / 100
        ' Two decimals fit in five characters only below 100, e.g. 14.70; a value of 100.00 would
        ' show and be stored as 100.0.
        lblAtmPressVal.Text = Strings.Left(Format(NewValue, "####0.00"), 5)
        lblAtmPressVal.Refresh()


        CombustionModel.AtmPressure = Val(lblAtmPressVal.Text)


        CombustionModel.HorsepowerFactor = CombustionModel.QuarterPi * (CombustionModel.Bore ^ 2 - CombustionModel.RodDiameter ^ 2) * CombustionModel.Stroke / 12 * CombustionModel.Speed / 33000 / 0.95

        If CombustionModel.SuctionPressure > CombustionModel.DischargePressure And CombustionModel.UpdatesSuspended = False Then

            TrackPd.Value = TrackPs.Value + 10
            Call UpdateDischPressure()

        ElseIf (CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Or CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure) And CombustionModel.UpdatesSuspended = False Then

            If CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Then
                TrackPktBalPrs.Value = TrackPs.Value
                Call UpdatePktBalPressure()
            End If

            If CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure Then
                TrackPktBalPrs.Value = TrackPd.Value
                Call UpdatePktBalPressure()
            End If
        End If

        Call DrawChart()
        Call UpdateResults()
    End Sub

End Class
