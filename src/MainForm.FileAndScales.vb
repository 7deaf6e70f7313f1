' Loads saved slider settings from a text or binary file, and switches the pressure chart between
' fixed scales. Each scale change re-ranges the suction, discharge and packing balance sliders,
' relabels the axis and redraws. The binary load path depends on the scale handlers: the stored
' top pressure picks a scale option, and that option's handler sets the slider ranges before the
' stored values are assigned. CombustionModel.UpdatesSuspended is shared state: it is raised while
' sliders are filled or re-ranged, and dropped before a final update or redraw. When ShowRealCard
' is checked, each scale change also regenerates random pressure harmonics through
' GeneratePulsations, which redraws and refreshes the results itself.
Imports System.IO
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Loads a saved parameter set into the sliders, then rebuilds the dependent values and
    ''' redraws. Files ending ".txt" use the line-per-value text layout and anything else uses the
    ''' binary layout; the extension test ignores case, so ".TXT" is read as text too.
    ''' </summary>
    Private Sub LoadFileClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadFile.Click

        With loadFD
            .Filter = "NORLETEC P-V Card Modeler file (*.apvm)|*.apvm|NORLETEC P-V Card Modeler Text File (*.txt)|*.txt"
            .FilterIndex = 1
            .RestoreDirectory = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' The chosen path is kept as the default name at once, so it stays even when
                ' reading the file then fails.
                _defaultFileName = .FileName

                If LCase(IO.Path.GetExtension(.FileName)) = ".txt" Then
                    Dim loadStream As IO.Stream
                    loadStream = .OpenFile()
                    If (loadStream IsNot Nothing) Then
                        Using str As New IO.StreamReader(loadStream)
                            ' UpdatesSuspended stays True while the sliders are filled and the Update/On
                            ' calls run, and is cleared only before the last UpdateBore.
                            CombustionModel.UpdatesSuspended = True
                            Try
                                ' Lines are read in a fixed order of 23 values, bore first and TDC
                                ' offset last. Val takes the leading number of each line, and the
                                ' assignment rounds it to the slider's Integer, half to even.
                                Me.TrackBore.Value = Val(str.ReadLine())
                                Me.TrackRod.Value = Val(str.ReadLine())
                                Me.TrackNumValves.Value = Val(str.ReadLine())
                                Me.TrackVND.Value = Val(str.ReadLine())
                                Me.TrackConnRod.Value = Val(str.ReadLine())
                                Me.TrackStroke.Value = Val(str.ReadLine())
                                Me.TrackAtmPress.Value = Val(str.ReadLine())
                                Me.TrackGasK.Value = Val(str.ReadLine())
                                Me.TrackSpecGrav.Value = Val(str.ReadLine())
                                Me.TrackFixClr.Value = Val(str.ReadLine())
                                Me.TrackPsDrop.Value = Val(str.ReadLine())
                                Me.TrackPdDrop.Value = Val(str.ReadLine())
                                Me.TrackRfSuct.Value = Val(str.ReadLine())
                                Me.TrackRfDisch.Value = Val(str.ReadLine())
                                ' No scale is chosen on this path, so the suction, discharge and
                                ' packing balance values must lie within the ranges of whatever
                                ' scale is already selected, or the assignment throws.
                                Me.TrackPs.Value = Val(str.ReadLine())
                                Me.TrackPd.Value = Val(str.ReadLine())
                                Me.TrackTs.Value = Val(str.ReadLine())
                                Me.TrackSpeed.Value = Val((str.ReadLine()))
                                Me.TrackVlvTiming.Value = Val((str.ReadLine()))
                                Me.TrackPktBalPrs.Value = Val((str.ReadLine()))
                                Me.TrackPktClr.Value = Val((str.ReadLine()))
                                Me.TrackLiner.Value = Val((str.ReadLine()))
                                Me.TrackTDCOffSet.Value = Val((str.ReadLine()))
                            Catch ex As Exception
                                ' Sliders assigned before the failing line keep their new values,
                                ' and none of the Update or On calls below run, so the model is
                                ' not refreshed from them.
                                MsgBox("An error has occured loading in the file. Most likely this was caused by the old Pressure Scale of 1500-300, which this program does not support any longer.")
                                loadStream.Close()
                                ' Cleared before the early exit so the model is not left
                                ' suspended.
                                CombustionModel.UpdatesSuspended = False
                                Exit Sub
                            End Try
                        End Using
                        loadStream.Close()
                        ' The Update and On calls match the slider assignments above one for one
                        ' and in the same order, passing each slider's value on while updates are
                        ' still suspended.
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
                        ' UpdateBore runs a second time after UpdatesSuspended is cleared, so it also runs
                        ' once with the flag False after every value is in place.
                        CombustionModel.UpdatesSuspended = False
                        UpdateBore()
                        ' Shown after each text load that gets this far; answering Yes raises
                        ' SaveFile's click handler.
                        If MsgBox("You loaded in an old file format. It is recommended you save these values using the .apvm file format before you continue. Would you like to save now?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            SaveFile.PerformClick()
                        End If
                    End If
                Else
                    Dim loadStream As IO.Stream
                    loadStream = .OpenFile()
                    If (loadStream IsNot Nothing) Then

                        ' Binary layout: 25 four-byte Singles, 100 bytes in all. The chart's top
                        ' and bottom pressures come first, then the same 23 slider values in the
                        ' text layout's order.
                        Using str As New BinaryReader(loadStream)
                            CombustionModel.UpdatesSuspended = True
                            Try
                                _maxPressure = str.ReadSingle
                                _minPressure = str.ReadSingle
                                ' The stored top pressure selects a scale by exact match: 2500,
                                ' 1500, 1000, 500, 250 or 50. A match runs that scale's handler,
                                ' which acts only when its option reads as checked after the
                                ' click. That handler sets the pressure slider ranges the values
                                ' below must fit, and the handlers in this file replace
                                ' _maxPressure and _minPressure with their own pair, so 1500
                                ' always gives 500 as the bottom. Any other value leaves the
                                ' current scale in place, while both fields keep what was read.
                                Select Case _maxPressure
                                    Case 2500
                                        Scale6.PerformClick()
                                    Case 1500
                                        Scale1.PerformClick()
                                    Case 1000
                                        Scale2.PerformClick()
                                    Case 500
                                        Scale3.PerformClick()
                                    Case 250
                                        Scale4.PerformClick()
                                    Case 50
                                        Scale5.PerformClick()
                                End Select

                                ' Set again because the scale handlers clear UpdatesSuspended when they finish.
                                CombustionModel.UpdatesSuspended = True
                                ' CInt rounds halves to even, so a stored 2.5 becomes 2. A value
                                ' outside its slider's range, or a file cut short, runs the Catch
                                ' below, as in the text layout.
                                Me.TrackBore.Value = CInt(str.ReadSingle)
                                Me.TrackRod.Value = CInt(str.ReadSingle)
                                Me.TrackNumValves.Value = CInt(str.ReadSingle)
                                Me.TrackVND.Value = CInt(str.ReadSingle)
                                Me.TrackConnRod.Value = CInt(str.ReadSingle)
                                Me.TrackStroke.Value = CInt(str.ReadSingle)
                                Me.TrackAtmPress.Value = CInt(str.ReadSingle)
                                Me.TrackGasK.Value = CInt(str.ReadSingle)
                                Me.TrackSpecGrav.Value = CInt(str.ReadSingle)
                                Me.TrackFixClr.Value = CInt(str.ReadSingle)
                                Me.TrackPsDrop.Value = CInt(str.ReadSingle)
                                Me.TrackPdDrop.Value = CInt(str.ReadSingle)
                                Me.TrackRfSuct.Value = CInt(str.ReadSingle)
                                Me.TrackRfDisch.Value = CInt(str.ReadSingle)
                                Me.TrackPs.Value = CInt(str.ReadSingle)
                                Me.TrackPd.Value = CInt(str.ReadSingle)
                                Me.TrackTs.Value = CInt(str.ReadSingle)
                                Me.TrackSpeed.Value = CInt(str.ReadSingle)
                                Me.TrackVlvTiming.Value = CInt(str.ReadSingle)
                                Me.TrackPktBalPrs.Value = CInt(str.ReadSingle)
                                Me.TrackPktClr.Value = CInt(str.ReadSingle)
                                Me.TrackLiner.Value = CInt(str.ReadSingle)
                                Me.TrackTDCOffSet.Value = CInt(str.ReadSingle)
                            Catch ex As Exception
                                ' As on the text path, sliders set before the failure keep their
                                ' values, and a scale chosen above also stays applied.
                                MsgBox("An error has occured loading in the file.")
                                loadStream.Close()
                                CombustionModel.UpdatesSuspended = False
                                Exit Sub
                            End Try
                        End Using

                        loadStream.Close()
                        ' This path shows the form before refreshing the model; the text path
                        ' makes no Show call.
                        Me.Show()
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
                        UpdateBore()
                    End If
                End If

            End If
        End With

    End Sub

    ''' <summary>
    ''' Has no body, so clicking ShowRealCard does nothing here; the scale handlers read its Checked
    ''' state to decide whether to call GeneratePulsations.
    ''' </summary>
    Private Sub ShowRealCardClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowRealCard.Click
    End Sub

    ''' <summary>
    ''' Builds random pressure pulsations for the model. Harmonics 1 to 30 of the suction and
    ''' discharge pressures each get, with a 15 percent chance, an amplitude that falls off toward
    ''' the top harmonic; then the chart and results are redrawn.
    ''' </summary>
    Private Sub GeneratePulsations()

        ' Either menu turns harmonics on; if both are checked, the normal level wins below.
        CombustionModel.UseHarmonics = mnuNormalPulsations.Checked Or mnuHighPulsations.Checked

        If CombustionModel.UseHarmonics Then

            If mnuNormalPulsations.Checked Then
                ' This overwrites the _pressureStep set by the scale handlers, so the amplitudes
                ' here depend on the pulsation level only, not on the chosen scale.
                _pressureStep = 15
            Else
                _pressureStep = 45
            End If

            ' Each harmonic draws Rnd separately for the chance and for the size, so suction and
            ' discharge get independent patterns. The (30 - i) / 30 factor is zero at i = 30, so
            ' harmonic 30 always ends up 0.
            For i As Long = 1 To 30
                If Rnd() < 0.15 Then
                    ' Example at the normal level with i = 1: 15 * 29 / 30 = 14.5, times Rnd()
                    ' below 1, then halved, gives a suction amplitude up to 7.25; at the high
                    ' level the cap is 21.75.
                    CombustionModel.SuctionHarmonics(i) = _pressureStep * (30 - i) / 30 * Rnd() / 2
                Else
                    CombustionModel.SuctionHarmonics(i) = 0
                End If
                If Rnd() < 0.15 Then
                    ' Discharge amplitudes use 1.5 times the step and are not halved, three times
                    ' the suction cap: up to 21.75 at the normal level with i = 1, and up to 65.25
                    ' at the high level.
                    CombustionModel.DischargeHarmonics(i) = _pressureStep * 1.5 * (30 - i) / 30 * Rnd()
                Else
                    CombustionModel.DischargeHarmonics(i) = 0
                End If
            Next
        End If

        ' The chart and results are refreshed even when harmonics are off; in that case the arrays
        ' keep their earlier values and only UseHarmonics changes.
        Call DrawChart()
        Call UpdateResults()
    End Sub

    ''' <summary>
    ''' Shows the recycle group only while ShowUnitRecycle is checked. Turning it off drives the
    ''' open/closed slider to 0 and sets the label to the basic Joule-Thompson message; turning it
    ''' on changes nothing else here.
    ''' </summary>
    Private Sub ShowUnitRecycleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowUnitRecycle.Click

        gbRecycle.Visible = ShowUnitRecycle.Checked

        If Not ShowUnitRecycle.Checked Then
            If TrackOpenClosed.Value > 0 Then 'if values does not start at 0 to change to 0, then force to occur (when being switched back on)
                TrackOpenClosed.Value = 0
                UpdateOpenClosed()
                lblCombinedGasTemp.Text = "Basic Joule-Thompson Effect will be Applied"
            Else
                ' The slider is already at 0 here, so UpdateOpenClosed is not called and the
                ' assignment below leaves the value as it is.
                lblCombinedGasTemp.Text = "Basic Joule-Thompson Effect will be Applied"
                TrackOpenClosed.Value = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets the 1500 to 500 pressure scale. It unchecks the other five scale options, re-ranges the
    ''' suction, discharge and packing balance sliders around the quarter and three-quarter lines,
    ''' relabels the axis, centres the sliders and redraws. The 1000, 500 and 250 handlers below
    ''' follow the same steps with their own numbers.
    ''' </summary>
    Private Sub ApplyScale1500(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Scale1.Click

        If Scale1.Checked Then

            Scale2.Checked = False
            Scale3.Checked = False
            Scale4.Checked = False
            Scale5.Checked = False
            Scale6.Checked = False

            Dim tbase As Boolean
            ' CheckState converts to False only when Unchecked, so an Indeterminate box comes back
            ' as Checked when it is restored at the end.
            tbase = chkBase.CheckState
            chkBase.Checked = False

            Dim ymax As Long
            Dim ymin As Long

            ymax = 1500
            ymin = 500
            _pressureStep = 15

            Dim step1 As Long
            ' Integer division splits the span into four bands: (1500 - 500) \ 4 = 250, giving the
            ' quarter line at 750 and the three-quarter line at 1250.
            step1 = (ymax - ymin) \ 4
            _pressureQuarter = ymin + 1 * step1
            _pressureThreeQuarters = ymin + 3 * step1

            ' Held True through every slider change below and cleared only after the sliders are
            ' centred.
            CombustionModel.UpdatesSuspended = True

            ' Sliders count ten steps per pressure unit. Suction spans 7000 to 8000, which is 700
            ' to 800 around the 750 line, and discharge spans 12000 to 13000. The Update call
            ' after each pair of bounds runs with whatever value the slider then holds.
            Me.TrackPs.Minimum = (_pressureQuarter - 50) * 10
            Me.TrackPs.Maximum = (_pressureQuarter + 50) * 10
            UpdateSuctionPressure()
            Me.TrackPd.Minimum = (_pressureThreeQuarters - 50) * 10
            Me.TrackPd.Maximum = (_pressureThreeQuarters + 50) * 10
            UpdateDischPressure()
            ' Packing balance covers both bands, 7000 to 13000.
            Me.TrackPktBalPrs.Minimum = (_pressureQuarter - 50) * 10
            Me.TrackPktBalPrs.Maximum = (_pressureThreeQuarters + 50) * 10
            UpdatePktBalPressure()

            ' The five axis labels, top to bottom, read 1500, 1250, 1000, 750 and 500.
            lblPressure0.Text = SpaceOutDigits(ymax)
            lblPressure1.Text = SpaceOutDigits(_pressureThreeQuarters)
            lblPressure2.Text = SpaceOutDigits(ymin + 2 * step1)
            lblPressure3.Text = SpaceOutDigits(_pressureQuarter)
            lblPressure4.Text = SpaceOutDigits(ymin)

            ' Adding 0.0 makes the sum a Double, and \ rounds it to Long before dividing. Suction
            ' therefore centres at (8000 + 7000) \ 2 = 7500, and discharge centres at 12500.
            Me.TrackPs.Value = CInt((0.0 + Me.TrackPs.Maximum + Me.TrackPs.Minimum) \ 2)
            UpdateSuctionPressure()
            Me.TrackPd.Value = CInt((0.0 + Me.TrackPd.Maximum + Me.TrackPd.Minimum) \ 2)
            UpdateDischPressure()
            ' Packing balance starts equal to the suction value, 7500.
            Me.TrackPktBalPrs.Value = Me.TrackPs.Value
            UpdatePktBalPressure()
            CombustionModel.UpdatesSuspended = False

            _maxPressure = ymax
            _minPressure = ymin
            ApplyDrawingScale(CardPictureBox.Width, CardPictureBox.Height, 0, 1, _maxPressure, _minPressure)

            ' With a real card shown, fresh random pulsations are drawn for the new scale.
            ' GeneratePulsations also redraws and refreshes the results, so both happen twice in
            ' that case.
            If ShowRealCard.Checked Then
                Call GeneratePulsations()
            End If

            DrawChart()
            UpdateResults()

            ' Restores the base option as it was saved at the start, after the redraw is done.
            chkBase.Checked = tbase
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the 1500 scale, with 1000 to 200: step1 = 200 and lines at 400 and 800.
    ''' Suction spans 3500 to 4500, centred at 4000; discharge spans 7500 to 8500, centred at 8000;
    ''' packing balance spans 3500 to 8500; and _pressureStep is 10.
    ''' </summary>
    Private Sub ApplyScale1000(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Scale2.Click

        If Scale2.Checked Then

            Scale1.Checked = False
            Scale3.Checked = False
            Scale4.Checked = False
            Scale5.Checked = False
            Scale6.Checked = False

            Dim tbase As Boolean
            tbase = chkBase.CheckState
            chkBase.Checked = False

            Dim ymax As Long
            Dim ymin As Long

            ymax = 1000
            ymin = 200

            _pressureStep = 10

            Dim step1 As Long
            step1 = (ymax - ymin) \ 4
            _pressureQuarter = ymin + 1 * step1
            _pressureThreeQuarters = ymin + 3 * step1

            CombustionModel.UpdatesSuspended = True

            Me.TrackPs.Minimum = (_pressureQuarter - 50) * 10
            Me.TrackPs.Maximum = (_pressureQuarter + 50) * 10
            UpdateSuctionPressure()
            Me.TrackPd.Minimum = (_pressureThreeQuarters - 50) * 10
            Me.TrackPd.Maximum = (_pressureThreeQuarters + 50) * 10
            UpdateDischPressure()
            Me.TrackPktBalPrs.Minimum = (_pressureQuarter - 50) * 10
            Me.TrackPktBalPrs.Maximum = (_pressureThreeQuarters + 50) * 10
            UpdatePktBalPressure()

            lblPressure0.Text = SpaceOutDigits(ymax)
            lblPressure1.Text = SpaceOutDigits(_pressureThreeQuarters)
            lblPressure2.Text = SpaceOutDigits(ymin + 2 * step1)
            lblPressure3.Text = SpaceOutDigits(_pressureQuarter)
            lblPressure4.Text = SpaceOutDigits(ymin)

            Me.TrackPs.Value = CInt((0.0 + Me.TrackPs.Maximum + Me.TrackPs.Minimum) \ 2)
            UpdateSuctionPressure()
            Me.TrackPd.Value = CInt((0.0 + Me.TrackPd.Maximum + Me.TrackPd.Minimum) \ 2)
            UpdateDischPressure()

            Me.TrackPktBalPrs.Value = Me.TrackPs.Value

            UpdatePktBalPressure()
            CombustionModel.UpdatesSuspended = False

            _maxPressure = ymax
            _minPressure = ymin
            ApplyDrawingScale(CardPictureBox.Width, CardPictureBox.Height, 0, 1, _maxPressure, _minPressure)

            If ShowRealCard.Checked Then
                Call GeneratePulsations()
            End If

            DrawChart()
            UpdateResults()

            chkBase.Checked = tbase
        End If
    End Sub

    ''' <summary>
    ''' Same steps, with 500 to 100: step1 = 100 and lines at 200 and 400. Suction spans 1500 to
    ''' 2500, centred at 2000; discharge spans 3500 to 4500, centred at 4000; packing balance spans
    ''' 1500 to 4500; and _pressureStep is 5.
    ''' </summary>
    Private Sub ApplyScale500(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Scale3.Click

        If Scale3.Checked Then

            Scale2.Checked = False
            Scale1.Checked = False
            Scale4.Checked = False
            Scale5.Checked = False
            Scale6.Checked = False

            Dim tbase As Boolean
            tbase = chkBase.CheckState
            chkBase.Checked = False

            Dim ymax As Long
            Dim ymin As Long

            ymax = 500
            ymin = 100
            _pressureStep = 5

            Dim step1 As Long
            step1 = (ymax - ymin) \ 4
            _pressureQuarter = ymin + 1 * step1
            _pressureThreeQuarters = ymin + 3 * step1

            CombustionModel.UpdatesSuspended = True


            Me.TrackPs.Minimum = (_pressureQuarter - 50) * 10
            Me.TrackPs.Maximum = (_pressureQuarter + 50) * 10
            UpdateSuctionPressure()
            Me.TrackPd.Minimum = (_pressureThreeQuarters - 50) * 10
            Me.TrackPd.Maximum = (_pressureThreeQuarters + 50) * 10
            UpdateDischPressure()
            Me.TrackPktBalPrs.Minimum = (_pressureQuarter - 50) * 10
            Me.TrackPktBalPrs.Maximum = (_pressureThreeQuarters + 50) * 10
            UpdatePktBalPressure()


            lblPressure0.Text = SpaceOutDigits(ymax)
            lblPressure1.Text = SpaceOutDigits(_pressureThreeQuarters)
            lblPressure2.Text = SpaceOutDigits(ymin + 2 * step1)
            lblPressure3.Text = SpaceOutDigits(_pressureQuarter)
            lblPressure4.Text = SpaceOutDigits(ymin)

            Me.TrackPs.Value = CInt((0.0 + Me.TrackPs.Maximum + Me.TrackPs.Minimum) \ 2)
            UpdateSuctionPressure()
            Me.TrackPd.Value = CInt((0.0 + Me.TrackPd.Maximum + Me.TrackPd.Minimum) \ 2)
            UpdateDischPressure()
            Me.TrackPktBalPrs.Value = Me.TrackPs.Value

            UpdatePktBalPressure()
            CombustionModel.UpdatesSuspended = False

            _maxPressure = ymax
            _minPressure = ymin
            ApplyDrawingScale(CardPictureBox.Width, CardPictureBox.Height, 0, 1, _maxPressure, _minPressure)

            If ShowRealCard.Checked Then
                Call GeneratePulsations()
            End If

            DrawChart()
            UpdateResults()

            chkBase.Checked = tbase
        End If
    End Sub

    ''' <summary>
    ''' Same steps, with 250 to 50: step1 = 50, lines at 100 and 200, and _pressureStep 3.
    ''' </summary>
    Private Sub ApplyScale250(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Scale4.Click

        If Scale4.Checked Then

            Scale2.Checked = False
            Scale3.Checked = False
            Scale1.Checked = False
            Scale5.Checked = False
            Scale6.Checked = False

            Dim tbase As Boolean
            tbase = chkBase.CheckState
            chkBase.Checked = False

            Dim ymax As Long
            Dim ymin As Long

            ymax = 250
            ymin = 50
            _pressureStep = 3

            Dim step1 As Long
            step1 = (ymax - ymin) \ 4
            _pressureQuarter = ymin + 1 * step1
            _pressureThreeQuarters = ymin + 3 * step1

            CombustionModel.UpdatesSuspended = True


            ' This scale uses a margin of 25 rather than 50. Suction spans 750 to 1250, centred at
            ' 1000; discharge spans 1750 to 2250, centred at 2000; packing balance spans 750 to
            ' 2250.
            Me.TrackPs.Minimum = (_pressureQuarter - 25) * 10
            Me.TrackPs.Maximum = (_pressureQuarter + 25) * 10
            UpdateSuctionPressure()
            Me.TrackPd.Minimum = (_pressureThreeQuarters - 25) * 10
            Me.TrackPd.Maximum = (_pressureThreeQuarters + 25) * 10
            UpdateDischPressure()
            Me.TrackPktBalPrs.Minimum = (_pressureQuarter - 25) * 10
            Me.TrackPktBalPrs.Maximum = (_pressureThreeQuarters + 25) * 10
            UpdatePktBalPressure()

            lblPressure0.Text = SpaceOutDigits(ymax)
            lblPressure1.Text = SpaceOutDigits(_pressureThreeQuarters)
            lblPressure2.Text = SpaceOutDigits(ymin + 2 * step1)
            lblPressure3.Text = SpaceOutDigits(_pressureQuarter)
            lblPressure4.Text = SpaceOutDigits(ymin)

            Me.TrackPs.Value = CInt((0.0 + Me.TrackPs.Maximum + Me.TrackPs.Minimum) \ 2)
            UpdateSuctionPressure()
            Me.TrackPd.Value = CInt((0.0 + Me.TrackPd.Maximum + Me.TrackPd.Minimum) \ 2)
            UpdateDischPressure()
            Me.TrackPktBalPrs.Value = Me.TrackPs.Value

            UpdatePktBalPressure()
            CombustionModel.UpdatesSuspended = False

            _maxPressure = ymax
            _minPressure = ymin
            ApplyDrawingScale(CardPictureBox.Width, CardPictureBox.Height, 0, 1, _maxPressure, _minPressure)

            If ShowRealCard.Checked Then
                Call GeneratePulsations()
            End If

            DrawChart()
            UpdateResults()

            chkBase.Checked = tbase
        End If
    End Sub

End Class
