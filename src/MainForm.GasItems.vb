' Each handler here reacts to one slider or text box for gas properties, clearance, pressure
' drops, valve factors or liner size. It snaps the slider to its SmallChange step, shows the value
' in a label, and stores the label's text into the shared CombustionModel. It then recomputes
' HorsepowerFactor and moves the discharge or pocket-balance slider so that suction stays at or
' below discharge and pocket balance stays between them. Last it calls DrawChart and then
' UpdateResults. CombustionModel.UpdatesSuspended switches those slider corrections off;
' OnLinerChanged sets it while it drives the fixed-clearance handler, and _boreOffset carries the
' previous liner size from one call to the next.
Partial Public Class MainForm
    Inherits Form

#Region " Event Procedures "

    Private Sub OnGasKChanged()
        ' The zoom view is captured before any model value changes, so that DrawChart at the end
        ' works from the view as it was before this edit.
        CaptureZoomView()

        Dim sliderValue As Single
        ' Int(x + 0.5) rounds Value / SmallChange to the nearest step, and the result is scaled
        ' down by 100. With Value 237 and SmallChange 5: 47.4 + 0.5 = 47.9, Int gives 47, times 5
        ' is 235, and 235 / 100 = 2.35.
        sliderValue = (Int((TrackGasK.Value / TrackGasK.SmallChange) + 0.5) * TrackGasK.SmallChange) / 100
        ' Strings.Left keeps at most five characters of the formatted text. Values up to 99.99
        ' show in full, but larger values lose their trailing digits.
        lblGasKVal.Text = Strings.Left(Format(sliderValue, "####0.00"), 5)
        lblGasKVal.Refresh()

        ' The model takes the label's text and not sliderValue, so the value used in the
        ' calculations is exactly the one shown to the user.
        CombustionModel.GasK = Val(lblGasKVal.Text)

        'Calculate the different positions from this new value
        CombustionModel.HorsepowerFactor = CombustionModel.QuarterPi * ((CombustionModel.Bore ^ 2) - (CombustionModel.RodDiameter ^ 2)) * CombustionModel.Stroke / 12 * CombustionModel.Speed / 33000 / 0.95

        ' When suction exceeds discharge, discharge is reset to ten slider units above suction and its
        ' handler runs. None of these corrections run while UpdatesSuspended is set.
        If CombustionModel.SuctionPressure > CombustionModel.DischargePressure And Not CombustionModel.UpdatesSuspended Then
            ' A TrackBar throws an ArgumentOutOfRangeException if Value is set outside
            ' Minimum..Maximum, so TrackPs.Value + 10 has to fit within TrackPd's range.
            TrackPd.Value = TrackPs.Value + 10
            UpdateDischPressure()
        ElseIf (CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Or CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure) And Not CombustionModel.UpdatesSuspended Then
            ' These are two separate Ifs rather than ElseIf. The second test therefore reads
            ' PocketBalancePressure after any change that the first correction made.
            If CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Then
                TrackPktBalPrs.Value = TrackPs.Value
                UpdatePktBalPressure()
            End If
            If CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure Then
                TrackPktBalPrs.Value = TrackPd.Value
                UpdatePktBalPressure()
            End If
        End If

        ' The chart is drawn and then the results are refreshed, and both happen only after every
        ' model value and corrected slider above has been set.
        DrawChart()
        UpdateResults()

    End Sub

    ''' <summary>
    ''' This follows the same path as OnGasKChanged, but the two-decimal label value goes into
    ''' SpecificGravity.
    ''' </summary>
    Private Sub OnSpecGravityChanged()
        CaptureZoomView()

        Dim sliderValue As Single
        sliderValue = (Int((TrackSpecGrav.Value / TrackSpecGrav.SmallChange) + 0.5) * TrackSpecGrav.SmallChange) / 100
        lblSpecGravVal.Text = Strings.Left(Format(sliderValue, "####0.00"), 5)
        lblSpecGravVal.Refresh()

        CombustionModel.SpecificGravity = Val(lblSpecGravVal.Text)

        'Calculate the different positions from this new value
        CombustionModel.HorsepowerFactor = CombustionModel.QuarterPi * ((CombustionModel.Bore ^ 2) - (CombustionModel.RodDiameter ^ 2)) * CombustionModel.Stroke / 12 * CombustionModel.Speed / 33000 / 0.95

        If CombustionModel.SuctionPressure > CombustionModel.DischargePressure And Not CombustionModel.UpdatesSuspended Then
            TrackPd.Value = TrackPs.Value + 10
            UpdateDischPressure()
        ElseIf (CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Or CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure) And Not CombustionModel.UpdatesSuspended Then
            If CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Then
                TrackPktBalPrs.Value = TrackPs.Value
                UpdatePktBalPressure()
            End If
            If CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure Then
                TrackPktBalPrs.Value = TrackPd.Value
                UpdatePktBalPressure()
            End If
        End If

        DrawChart()
        UpdateResults()

    End Sub

    ''' <summary>
    ''' The rounded value is formatted to one decimal and copied into txtFixClr, so the label and
    ''' the text box match. The model work is then handed to RecalculateFixClr.
    ''' </summary>
    Private Sub OnFixClrChanged()

        CaptureZoomView()

        Dim sliderValue As Single
        sliderValue = (Int((TrackFixClr.Value / TrackFixClr.SmallChange) + 0.5) * TrackFixClr.SmallChange) / 100
        lblFixClrVal.Text = Strings.Left(Format(sliderValue, "####0.0"), 5)
        lblFixClrVal.Refresh()

        txtFixClr.Text = lblFixClrVal.Text
        txtFixClr.Refresh()

        ' OnLinerChanged also reaches this call indirectly; it sets UpdatesSuspended first so that
        ' the pressure corrections inside are skipped.
        RecalculateFixClr()

    End Sub

    ''' <summary>
    ''' The label shows a percentage and the model holds a fraction. For example, a label of "12.5"
    ''' becomes 0.125.
    ''' </summary>
    Private Sub RecalculateFixClr()

        CombustionModel.FixedClearance = CSng(Val(lblFixClrVal.Text)) / 100

        ' _fixedClearance keeps a form-level copy of the fraction that was just stored in the
        ' model.
        _fixedClearance = CombustionModel.FixedClearance

        'Calculate the different positions from this new value
        CombustionModel.HorsepowerFactor = CombustionModel.QuarterPi * ((CombustionModel.Bore ^ 2) - (CombustionModel.RodDiameter ^ 2)) * CombustionModel.Stroke / 12 * CombustionModel.Speed / 33000 / 0.95

        If CombustionModel.SuctionPressure > CombustionModel.DischargePressure And Not CombustionModel.UpdatesSuspended Then
            TrackPd.Value = TrackPs.Value + 10
            UpdateDischPressure()
        ElseIf (CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Or CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure) And Not CombustionModel.UpdatesSuspended Then
            If CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Then
                TrackPktBalPrs.Value = TrackPs.Value
                UpdatePktBalPressure()
            End If
            If CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure Then
                TrackPktBalPrs.Value = TrackPd.Value
                UpdatePktBalPressure()
            End If
        End If

        DrawChart()
        UpdateResults()

    End Sub

    ''' <summary>
    ''' Assigning ChrW(0) to e.KeyChar swallows the keystroke, and e.Handled = True discards it.
    ''' Digits, backspace, one decimal separator and one leading minus sign get through.
    ''' </summary>
    Private Sub DecimalTextBoxKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFixClr.KeyPress

        Dim tb As System.Windows.Forms.TextBox = sender
        Select Case e.KeyChar
            ' The separator comes from the current culture, so a comma is accepted where the
            ' culture uses one. CChar takes only its first character.
            Case CChar(Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator)
                ' SelectionLength is at least the text length only when the whole text is selected
                ' or the box is empty. In that case the text is cleared and the typed separator
                ' then starts a fresh entry.
                If tb.SelectionLength >= Len(tb.Text) Then
                    'If text is selected, delete it
                    tb.Text = ""
                End If
                ' Both branches apply the same rule: a separator is refused if the text already
                ' contains one. After the clear above, none is found, so the separator is
                ' accepted.
                If tb.SelectionLength > 0 Then
                    If InStr(tb.Text, Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator) Then
                        e.KeyChar = ChrW(0)
                    End If
                Else
                    If InStr(tb.Text, Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator) Then
                        e.KeyChar = ChrW(0)
                    End If
                End If
            Case Chr(13)
                'allow enter to go to next box
                SelectNextControl(ActiveControl, True, True, True, True)
            ' If the whole text is selected, the box is cleared and the minus sign is kept.
            ' Otherwise it is refused when the text already has a minus or the caret is not at
            ' position 0.
            Case "-"c
                ' only allow minus sign at start of box and don't allow more than one minus sign.

                If tb.SelectionLength >= Len(tb.Text) Then
                    'If text is selected, delete it
                    tb.Text = ""
                ElseIf InStr(tb.Text, "-") Then
                    e.KeyChar = ChrW(0)
                ElseIf tb.SelectionStart <> 0 Then
                    e.KeyChar = ChrW(0)
                End If

            Case ChrW(8) 'allow backspace

            Case "0"c To "9"c
                'numbers are valid

            Case Else
                ' Any other character is thrown away. This includes letters, spaces and control
                ' characters other than backspace and Enter.
                e.Handled = True
        End Select

    End Sub

    'Let enter key move to next box
    Private Sub TextBoxEnterKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFixClr.KeyDown

        'Let the enter key move to the next item in the control table.
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ' Setting SuppressKeyPress stops the Enter character from reaching the text box. Focus
            ' then moves forward through the tab order, wrapping around at the end.
            e.SuppressKeyPress = True
            SelectNextControl(ActiveControl, True, True, True, True)
            Exit Sub
        End If

    End Sub

    Private Sub OnPsDropChanged()

        CaptureZoomView()

        Dim sliderValue As Single
        sliderValue = (Int((TrackPsDrop.Value / TrackPsDrop.SmallChange) + 0.5) * TrackPsDrop.SmallChange) / 100
        lblPsDropVal.Text = Strings.Left(Format(sliderValue, "####0.0"), 5)
        lblPsDropVal.Refresh()

        CombustionModel.SuctionDrop = CSng(Val(lblPsDropVal.Text)) / 100

        'Calculate the different positions from this new value
        CombustionModel.HorsepowerFactor = CombustionModel.QuarterPi * ((CombustionModel.Bore ^ 2) - (CombustionModel.RodDiameter ^ 2)) * CombustionModel.Stroke / 12 * CombustionModel.Speed / 33000 / 0.95

        If CombustionModel.SuctionPressure > CombustionModel.DischargePressure And Not CombustionModel.UpdatesSuspended Then
            TrackPd.Value = TrackPs.Value + 10
            UpdateDischPressure()
        ElseIf (CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Or CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure) And Not CombustionModel.UpdatesSuspended Then
            If CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Then
                TrackPktBalPrs.Value = TrackPs.Value
                UpdatePktBalPressure()
            End If
            If CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure Then
                TrackPktBalPrs.Value = TrackPd.Value
                UpdatePktBalPressure()
            End If
        End If

        DrawChart()
        UpdateResults()

    End Sub

    ''' <summary>
    ''' This is the discharge counterpart of OnPsDropChanged: the one-decimal percentage becomes the
    ''' DischargeDrop fraction.
    ''' </summary>
    Private Sub OnPdDropChanged()

        CaptureZoomView()

        Dim sliderValue As Single
        sliderValue = (Int((TrackPdDrop.Value / TrackPdDrop.SmallChange) + 0.5) * TrackPdDrop.SmallChange) / 100
        lblPdDropVal.Text = Strings.Left(Format(sliderValue, "####0.0"), 5)
        lblPdDropVal.Refresh()

        CombustionModel.DischargeDrop = CSng(Val(lblPdDropVal.Text)) / 100

        'Calculate the different positions from this new value
        CombustionModel.HorsepowerFactor = CombustionModel.QuarterPi * ((CombustionModel.Bore ^ 2) - (CombustionModel.RodDiameter ^ 2)) * CombustionModel.Stroke / 12 * CombustionModel.Speed / 33000 / 0.95

        If CombustionModel.SuctionPressure > CombustionModel.DischargePressure And Not CombustionModel.UpdatesSuspended Then
            TrackPd.Value = TrackPs.Value + 10
            UpdateDischPressure()
        ElseIf (CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Or CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure) And Not CombustionModel.UpdatesSuspended Then
            If CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Then
                TrackPktBalPrs.Value = TrackPs.Value
                UpdatePktBalPressure()
            End If
            If CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure Then
                TrackPktBalPrs.Value = TrackPd.Value
                UpdatePktBalPressure()
            End If
        End If

        DrawChart()
        UpdateResults()

    End Sub

    Private Sub OnRfSuctionChanged()
        CaptureZoomView()

        Dim sliderValue As Single
        sliderValue = (Int((TrackRfSuct.Value / TrackRfSuct.SmallChange) + 0.5) * TrackRfSuct.SmallChange) / 100
        ' The "####0" format rounds the display to a whole number. The model receives that whole
        ' number, not the unrounded sliderValue.
        lblRfSuctVal.Text = Strings.Left(Format(sliderValue, "####0"), 5)
        lblRfSuctVal.Refresh()

        'Now update the Rf
        CombustionModel.SuctionRf = Val(lblRfSuctVal.Text)

        'Calculate the different positions from this new value
        CombustionModel.HorsepowerFactor = CombustionModel.QuarterPi * ((CombustionModel.Bore ^ 2) - (CombustionModel.RodDiameter ^ 2)) * CombustionModel.Stroke / 12 * CombustionModel.Speed / 33000 / 0.95

        If CombustionModel.SuctionPressure > CombustionModel.DischargePressure And Not CombustionModel.UpdatesSuspended Then
            TrackPd.Value = TrackPs.Value + 10
            UpdateDischPressure()
        ElseIf (CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Or CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure) And Not CombustionModel.UpdatesSuspended Then
            If CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Then
                TrackPktBalPrs.Value = TrackPs.Value
                UpdatePktBalPressure()
            End If
            If CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure Then
                TrackPktBalPrs.Value = TrackPd.Value
                UpdatePktBalPressure()
            End If
        End If

        DrawChart()
        UpdateResults()

    End Sub

    ''' <summary>
    ''' This follows the same path as OnRfSuctionChanged, but the whole-number label value goes into
    ''' DischargeRf.
    ''' </summary>
    Private Sub OnRfDischChanged()
        CaptureZoomView()

        Dim sliderValue As Single
        sliderValue = (Int((TrackRfDisch.Value / TrackRfDisch.SmallChange) + 0.5) * TrackRfDisch.SmallChange) / 100
        lblRfDischVal.Text = Strings.Left(Format(sliderValue, "####0"), 5)
        lblRfDischVal.Refresh()

        'Now update the Rf
        CombustionModel.DischargeRf = Val(lblRfDischVal.Text)

        'Calculate the different positions from this new value
        CombustionModel.HorsepowerFactor = CombustionModel.QuarterPi * ((CombustionModel.Bore ^ 2) - (CombustionModel.RodDiameter ^ 2)) * CombustionModel.Stroke / 12 * CombustionModel.Speed / 33000 / 0.95

        If CombustionModel.SuctionPressure > CombustionModel.DischargePressure And Not CombustionModel.UpdatesSuspended Then
            TrackPd.Value = TrackPs.Value + 10
            UpdateDischPressure()
        ElseIf (CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Or CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure) And Not CombustionModel.UpdatesSuspended Then
            If CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Then
                TrackPktBalPrs.Value = TrackPs.Value
                UpdatePktBalPressure()
            End If
            If CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure Then
                TrackPktBalPrs.Value = TrackPd.Value
                UpdatePktBalPressure()
            End If
        End If

        DrawChart()
        UpdateResults()

    End Sub

    ''' <summary>
    ''' A liner change alters both the effective bore and the clearance volume. Clearance is
    ''' recomputed and pushed through the clearance slider first, and only then is the new Bore
    ''' stored.
    ''' </summary>
    Private Sub OnLinerChanged()

        Dim linerSize As Single
        Dim sliderValue As Single

        CaptureZoomView()

        ' The liner label uses two decimals. linerSize is read back from that label, so later
        ' arithmetic uses the displayed value.
        sliderValue = (Int((TrackLiner.Value / TrackLiner.SmallChange) + 0.5) * TrackLiner.SmallChange) / 100
        lblLinerVal.Text = Strings.Left(Format(sliderValue, "####0.00"), 5)
        lblLinerVal.Refresh()

        linerSize = Val(lblLinerVal.Text)

        ' sliderValue is reused here to hold the change in clearance volume. It is driven by the
        ' difference between this liner size and the previous one in _boreOffset; if the liner has
        ' not changed, the difference is zero.
        sliderValue = CombustionModel.HalfValveCount * (CombustionModel.ValveNoseDiameter ^ 2) * (linerSize - _boreOffset)
        ' The new clearance fraction is the old clearance volume plus that change, divided by the
        ' annulus of the new bore (lblBoreVal less twice the liner). Bore still holds the
        ' old bore here, so this line must stay ahead of the Bore assignment below.
        CombustionModel.FixedClearance = (Val(lblFixClrVal.Text) / 100 * ((CombustionModel.Bore ^ 2) - (CombustionModel.RodDiameter ^ 2)) * CombustionModel.Stroke + sliderValue) / ((((Val(lblBoreVal.Text) - 2 * linerSize) ^ 2) - (CombustionModel.RodDiameter ^ 2)) * CombustionModel.Stroke)
        ' The fraction is turned into slider units, which are the percentage times 100. Int
        ' truncates, so 0.12349 gives 1234 units.
        sliderValue = Int(CombustionModel.FixedClearance * 10000)
        ' Values below 100 units are raised to 100, which is a floor of 1.0% clearance on the
        ' slider.
        If sliderValue < 100 Then sliderValue = 100
        ' UpdatesSuspended is forced on so the nested clearance handler skips its pressure corrections,
        ' which would otherwise run against the old bore. The saved value is restored afterwards,
        ' and the corrections then run once below with the new bore.
        Dim wasReady As Boolean = CombustionModel.UpdatesSuspended
        ' The caller's flag is saved first, so a caller that had already suspended updates keeps
        ' them suspended.
        CombustionModel.UpdatesSuspended = True
        ' At or above the slider maximum, the slider and its label keep their old value, while
        ' FixedClearance keeps the figure computed above.
        If sliderValue < TrackFixClr.Maximum Then
            ' Going through the slider rounds the clearance to what the label can show. With 1234
            ' units, the label reads "12.3" and RecalculateFixClr replaces the computed fraction
            ' with 0.123.
            TrackFixClr.Value = sliderValue
            OnFixClrChanged()

        End If
        ' The caller's flag is restored before the corrections below, so they run with the new
        ' bore unless the caller had suspended them.
        CombustionModel.UpdatesSuspended = wasReady

        'set _boreOffset for next time.

        _boreOffset = linerSize

        'set boresize based on linersize and set clearance
        CombustionModel.Bore = Val(lblBoreVal.Text) - (2 * linerSize)

        'Calculate the different positions from this new value
        CombustionModel.HorsepowerFactor = CombustionModel.QuarterPi * ((CombustionModel.Bore ^ 2) - (CombustionModel.RodDiameter ^ 2)) * CombustionModel.Stroke / 12 * CombustionModel.Speed / 33000 / 0.95

        ' The corrections here use the new Bore and the clearance that was just set.
        ' HorsepowerFactor has already been recomputed from that bore.
        If CombustionModel.SuctionPressure > CombustionModel.DischargePressure And Not CombustionModel.UpdatesSuspended Then
            TrackPd.Value = TrackPs.Value + 10
            UpdateDischPressure()
        ElseIf (CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Or CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure) And Not CombustionModel.UpdatesSuspended Then
            If CombustionModel.PocketBalancePressure < CombustionModel.SuctionPressure Then
                TrackPktBalPrs.Value = TrackPs.Value
                UpdatePktBalPressure()
            End If
            If CombustionModel.PocketBalancePressure > CombustionModel.DischargePressure Then
                TrackPktBalPrs.Value = TrackPd.Value
                UpdatePktBalPressure()
            End If
        End If

        DrawChart()
        UpdateResults()

    End Sub
#End Region

End Class
