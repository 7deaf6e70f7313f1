' Compares the base and actual pressure-volume cards held by the main form and names the leak type
' from how the card width changes with pressure. DoCalc fills three shared sample arrays with
' swept volume and the two pressures. DrawNORLETECData walks 100 pressure levels between two
' limits, measures both cards' widths at each level, plots the actual-to-base width ratio and fits
' a line whose slope and R² pick the label. Input changes rerun the main form's updates, then
' DoCalc, then DrawNORLETECData, only while frmLoaded is set. The capture button copies the same
' arrays to the clipboard as tab-separated text.
Imports NORLETEC_Message_Box

Public Class frmNORLETECModeInputs
    ''' <summary>
    ''' G draws onto bmp, which is the PictureBox image. Both are made in Load and disposed in
    ''' FormClosing, so every drawing step must run between those two events.
    ''' </summary>
    Dim G As Graphics
    Dim bmp As Bitmap
    Dim pencila As New Pen(Brushes.LightGray, -1)
    Dim pencilb As New Pen(Brushes.Black, 2)
    ''' <summary>
    ''' These arrays run in parallel on the same sample index: xBase holds swept volume in percent,
    ''' yBaseBase the base-card pressure and yBase the actual pressure. The size of 361 fits the
    ''' 360-sample mode, and the code enlarges them to 3601 for the 3600-sample mode.
    ''' </summary>
    Dim xBase(360) As Single
    Dim yBaseBase(360) As Single
    Dim yBase(360) As Single
    ''' <summary>
    ''' DrawNORLETECData starts its rising-pressure searches at this index.
    ''' </summary>
    Dim row1StartRod As Integer
    ''' <summary>
    ''' These hold the plot's Y range in percent. Load sets 60 and 140, and each DrawNORLETECData
    ''' call recomputes them from the data.
    ''' </summary>
    Dim yMin, yMax As Integer
    ''' <summary>
    ''' This flag is true only from the end of Load until FormClosing. The handlers test it so they
    ''' never draw with G before it exists or after it is disposed.
    ''' </summary>
    Dim frmLoaded As Boolean

    ''' <summary>
    ''' Runs only when the main form's base display is checked; otherwise the arrays keep their old
    ''' contents. A covers 0 to 3599, so a step of 10 yields 360 samples (indices 0 to 359) and a
    ''' step of 1 yields 3600. ii counts samples, not A.
    ''' </summary>
    Private Sub DoCalc()
        Dim A, ii As Integer
        Dim sweptPercent As Single
        Dim rod As Boolean
        Dim rodindex As Integer

        If My.Forms.MainForm.chkBase.Checked = True Then
            row1StartRod = -1
            Dim inc As Integer
            If optCondData.Checked = True Then
                inc = 10
            Else
                inc = 1
                ' ReDim without Preserve clears the arrays, but every index the loop uses is
                ' written again. The arrays only grow here; in the 360 mode the entries past 359
                ' are never read.
                If UBound(xBase) < 3600 Then
                    ReDim xBase(3600)
                    ReDim yBase(3600)
                    ReDim yBaseBase(3600)
                End If
            End If
            For A = 0 To 3599 Step inc

                sweptPercent = My.Forms.MainForm.ComputePistonPosition(A) * 100
                xBase(ii) = sweptPercent

                ' The volume is in percent, hence the tolerance. The last matching sample wins, and
                ' row1StartRod stays -1 when none matches.
                If Math.Abs(sweptPercent - 100) <= 0.01 Then
                    row1StartRod = ii
                End If

                'rod work
                If CSng(My.Forms.MainForm.lblRodVal.Text) > 0 Then
                    'backwards
                    If rod = False Then
                        ' 1800 is half of the 0 to 3599 range, giving the 180-degree shift
                        ' described on the form. Past 3599 the index wraps to 0 and then advances
                        ' with the step, 10 or 1.
                        rodindex = 1800 + A
                    Else
                        If optCondData.Checked = True Then
                            rodindex = rodindex + 10
                        Else
                            rodindex = rodindex + 1
                        End If
                    End If
                    ' Example with step 10: A = 1790 reads index 3590, and A = 1800 gives 3600,
                    ' which wraps to 0. From A = 1810 the index runs 10, 20 and on.
                    If rodindex > 3599 Then
                        rodindex = 0
                        rod = True
                    End If
                Else
                    ' With no rod value the tables are read at the same index as the piston
                    ' position.
                    rodindex = A
                End If

                ' The tables are always indexed 0 to 3599, whichever step is in use.
                yBaseBase(ii) = CombustionModel.BaseCardTable(rodindex, 1)
                yBase(ii) = CombustionModel.ResultTable(rodindex)

                ii = ii + 1
            Next
        End If
    End Sub
    ''' <summary>
    ''' Without base data it only shows a warning. Otherwise it sizes the arrays for the selected
    ''' mode, lets DoCalc refill them and writes a header with suction and discharge pressure and
    ''' suction temperature. It then adds one row per sample.
    ''' </summary>
    Private Sub cmdCaptureData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCaptureData.Click
        Dim msg As String
        Dim i As Integer
        Dim amax As Integer

        Dim NORLETECMsgBox As New NORLETECMsgBox

        If (My.Forms.MainForm.chkBase.Checked = False) Then
            NORLETECMsgBox.Display("'Show Base' must be checked on the main screen!", MsgBoxStyle.OkOnly, "NORLETEC")
        Else
            If optCondData.Checked = True Then
                amax = 359
                ReDim xBase(360)
                ReDim yBase(360)
                ReDim yBaseBase(360)
            Else
                amax = 3599
                ReDim xBase(3600)
                ReDim yBase(3600)
                ReDim yBaseBase(3600)
            End If

            msg = "NORLETEC P-V Cards" & vbCrLf
            msg = msg & "Suction Pressure:" & vbTab & My.Forms.MainForm.lblPsVal.Text & vbTab & "psiG" & vbCrLf
            msg = msg & "Discharge Pressure:" & vbTab & My.Forms.MainForm.lblPdVal.Text & vbTab & "psiG" & vbCrLf
            msg = msg & "Suction Temperature:" & vbTab & My.Forms.MainForm.lblTsVal.Text & vbTab & "°F" & vbCrLf
            msg = msg & vbCrLf
            msg = msg & "P-V Data" & vbCrLf
            msg = msg & "Swept Volume (%)" & vbTab & "Base Pressure (psiG)" & vbTab & "Actual Pressure (psiG)" & vbCrLf
            Call DoCalc()

            ' amax is the last index DoCalc writes, for example 359 in the 360-sample mode.
            For i = 0 To amax
                msg = msg & Format(xBase(i), "#####0.0000") & vbTab & Format(yBaseBase(i), "#######0.000") & vbTab & Format(yBase(i), "#######0.000") & vbCrLf
            Next
            ' This replaces whatever the clipboard held.
            Clipboard.SetText(msg)
            NORLETECMsgBox.Display("Data placed in Windows clipboard.", MsgBoxStyle.OkOnly, "NORLETEC")
        End If
    End Sub

    Private Sub frmNORLETECModeInputs_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Forms.MainForm.mnuNORLETECMode.Checked = False
        ' The drawing surface made in Load is released; nothing draws on a closed window.
        frmLoaded = False
        ' The image is detached before bmp is disposed, so the PictureBox never paints a disposed
        ' bitmap.
        pb.Image = Nothing
        G.Dispose()
        bmp.Dispose()
    End Sub
    Private Sub optCondData_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optCondData.CheckedChanged
    End Sub

    Private Sub frmNORLETECModeInputs_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The bitmap takes the PictureBox size at load time only.
        bmp = New Bitmap(pb.Width, pb.Height)
        pb.Image = bmp
        G = Graphics.FromImage(pb.Image)
        G.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        G.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        G.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighQuality

        yMin = 60
        yMax = 140

        frmLoaded = True
    End Sub
    ''' <summary>
    ''' Maps world X from Mid_X to Mid_Y across W pixels, and world Y from OppY at the top to AdjY
    ''' at the bottom. Example with (W, H, 0, 100, 110, 90) and H = 200: the Y scale is 200 / (90 -
    ''' 110) = -10, and the translation is applied first. So y = 100 maps to (100 - 110) × -10 = 100
    ''' px, the middle, and larger ratios plot higher.
    ''' </summary>
    Private Sub AdjustTransform(ByVal W As Integer, ByVal H As Integer, ByVal Mid_X As Single, ByVal Mid_Y As Single, ByVal OppY As Single, ByVal AdjY As Single)

        G.ResetTransform()
        G.ScaleTransform(W / (Mid_Y - Mid_X), H / (AdjY - OppY))
        G.TranslateTransform(0, -1 * OppY)

        pencilb.ResetTransform()
        pencila.ResetTransform()
        ' The pen is scaled by the inverse factors so its width stays about 2 pixels under the
        ' unequal, flipped scaling. pencila needs no scaling because it is used only after
        ' DrawGridLines resets the transform.
        pencilb.ScaleTransform((Mid_Y - Mid_X) / W, (AdjY - OppY) / H)
    End Sub

    ''' <summary>
    ''' This clears everything drawn so far. With 4 columns on 400 px, vertical lines fall at 100,
    ''' 200, 300 and 400.
    ''' </summary>
    Public Sub DrawGridLines(ByVal pb As PictureBox, ByVal G As Graphics, ByVal pencil As System.Drawing.Pen, ByVal Rows As Integer, ByVal Cols As Integer)


        G.ResetTransform() 'the grid lines did not like the mid move
        G.Clear(pb.BackColor)
        Dim i As Single
        For i = pb.Width / Cols To pb.Width Step pb.Width / Cols
            G.DrawLine(pencil, i, 0, i, pb.Height)
        Next
        For i = pb.Height / Rows To pb.Height Step pb.Height / Rows
            G.DrawLine(pencil, 0, i, pb.Width, i)
        Next

    End Sub
    Private Sub DrawNORLETECData()
        Dim volBase1, volActual1, volBase2, volActual2 As Single
        Dim LastX As Integer
        Dim LastY As Single
        Dim ii As Integer
        Dim lowerPBase, upperPBase As Single
        Dim Ps As Single
        Dim Pd As Single
        Dim deltaP As Single
        Dim i As Integer
        Dim ratio As Single
        Dim z0, zV As Single
        Dim P0 As Single
        Dim mSlope As Single
        Dim bIntercept As Single
        Dim pdWidthBase As Single
        Dim pdWidth As Single
        Dim amax As Integer
        Dim curveFit As New PolynomialRegressor
        Dim yMBase(100) As Single

        Ps = CSng(My.Forms.MainForm.lblPsVal.Text)
        Pd = CSng(My.Forms.MainForm.lblPdVal.Text)

        ' Example: Ps = 100, Pd = 300 and 10% for each limit give upper 280, lower 120 and deltaP
        ' 1.6. The levels then run 280, 278.4 … 121.6.
        upperPBase = Ps + ((Pd - Ps) * (1 - (ucPercDownFromPdToe.ReturnValue * 0.01)))
        lowerPBase = Ps + ((Pd - Ps) * (ucPercUpFromPsToe.ReturnValue * 0.01))
        deltaP = (upperPBase - lowerPBase) / 100

        If optCondData.Checked = True Then
            amax = 359
        Else
            amax = 3599
        End If

        'Clear screen
        G.Clear(Color.White)
        Call DrawGridLines(pb, G, pencila, 4, 4)
        pencilb.Color = Color.Magenta
        pencilb.Width = 2

        ' Without base data the arrays are not filled, so only the grid and a notice are shown.
        If My.Forms.MainForm.chkBase.Checked = False Then
            lblShowBase.Visible = True
            pb.Refresh()
            Exit Sub
        Else
            lblShowBase.Visible = False
        End If

        curveFit.Reset()
        curveFit.Degree = 1

        ' This zeroes all 101 entries on each call. Index 0 is unused, and 1 to 100 hold one ratio
        ' per pressure level.
        ReDim yMBase(100)

        For ii = 1 To 100
            'base volume where the pressure falls to the current level
            For i = 0 To amax
                ' This takes the first sample at or below the level on the falling side. If the
                ' card starts below the level, the volume is 0. If no sample qualifies, the volume
                ' keeps its value from the previous level, or 0 on the first level.
                If yBaseBase(i) <= upperPBase Then
                    If i = 0 Then
                        volBase1 = 0
                        Exit For
                    End If
                    'Find slope & intercept using the V-values surrounding the pressure level
                    z0 = yBaseBase(i)
                    zV = yBaseBase(i - 1)
                    P0 = xBase(i)
                    Dim Pi_1 As Single = xBase(i - 1)
                    ' Volume is interpolated linearly against pressure between the two samples.
                    ' Example: 285 psi at 10% and 275 psi at 12% with level 280 give slope -0.2
                    ' and intercept 67, so the volume is 11%.
                    mSlope = (Pi_1 - P0) / (zV - z0)
                    bIntercept = Pi_1 - (mSlope * zV)
                    volBase1 = (mSlope * upperPBase) + bIntercept
                    Exit For
                End If
            Next

            'actual volume where the pressure falls to the current level
            For i = 0 To amax
                If yBase(i) <= upperPBase Then
                    If i = 0 Then
                        volActual1 = 0
                        Exit For
                    End If
                    z0 = yBase(i)
                    zV = yBase(i - 1)
                    P0 = xBase(i)
                    Dim Pi_1 As Single = xBase(i - 1)
                    mSlope = (Pi_1 - P0) / (zV - z0)
                    bIntercept = Pi_1 - (mSlope * zV)
                    volActual1 = (mSlope * upperPBase) + bIntercept
                    Exit For
                End If
            Next

            'base volume where the pressure rises to the current level
            For i = row1StartRod To amax
                ' Starting at full swept volume finds the side where pressure climbs back to the
                ' level.
                If yBaseBase(i) >= upperPBase Then
                    If i = 0 Then
                        volBase2 = 0
                        Exit For
                    End If
                    z0 = yBaseBase(i)
                    zV = yBaseBase(i - 1)
                    P0 = xBase(i)
                    Dim Pi_1 As Single = xBase(i - 1)
                    mSlope = (Pi_1 - P0) / (zV - z0)
                    bIntercept = Pi_1 - (mSlope * zV)
                    volBase2 = (mSlope * upperPBase) + bIntercept
                    Exit For
                End If
            Next

            'actual volume where the pressure rises to the current level
            For i = row1StartRod To amax
                If yBase(i) >= upperPBase Then
                    If i = 0 Then
                        volActual2 = 0
                        Exit For
                    End If
                    z0 = yBase(i)
                    zV = yBase(i - 1)
                    P0 = xBase(i)
                    Dim Pi_1 As Single = xBase(i - 1)
                    mSlope = (Pi_1 - P0) / (zV - z0)
                    bIntercept = Pi_1 - (mSlope * zV)
                    volActual2 = (mSlope * upperPBase) + bIntercept
                    Exit For
                End If
            Next

            ' Example: base crossings at 11% and 95% give 84, and actual crossings at 20% and 90%
            ' give 70. The ratio is then 83.3%.
            pdWidthBase = Math.Abs(volBase1 - volBase2)
            pdWidth = Math.Abs(volActual1 - volActual2)
            ' A zero base width is treated as 100%.
            If pdWidthBase = 0 Then
                ratio = 1
            Else
                ratio = pdWidth / pdWidthBase
            End If
            ratio = ratio * 100

            ' X is the level number, where 1 is the highest pressure.
            Call curveFit.AddPoint(ii, ratio)
            yMBase(ii) = ratio

            ' If the two limit percentages add up to more than 100, upper starts below lower and
            ' the loop ends after level 1. Entries 2 to 100 then stay 0.
            upperPBase = upperPBase - deltaP
            ' Stops once the level passes the lower pressure; the axis, plot and diagnosis below
            ' still run.
            If upperPBase < lowerPBase Then Exit For
        Next

        'Get max min for Y-Axis values
        Dim yMBaseMin As Single = 999999
        ' All 100 entries are scanned, including any left at 0.
        Dim yMBaseMax As Single = -999999
        'find maximums and minimums for pseudo profile
        For ii = 1 To 100
            If yMBase(ii) > yMBaseMax Then yMBaseMax = yMBase(ii)
            If yMBase(ii) < yMBaseMin Then yMBaseMin = yMBase(ii)
        Next
        ' This rounds up to a multiple of 10, for example max 103.2 gives 110, while yMin rounds
        ' down, for example 97.5 gives 90.
        yMax = 10 * Int(yMBaseMax / 10 + 0.9999)
        yMin = 10 * Int(yMBaseMin / 10)
        ' Unless the range reaches both 110 and 90, it is widened to take in 90 to 110 as well.
        If yMax < 110 Or yMin > 90 Then
            yMax = Math.Max(yMax, 110)
            yMin = Math.Min(yMin, 90)
        End If
        lblYMid.Text = ((yMax + yMin) / 2) & "%"
        lblYMax.Text = yMax & "%"
        lblYMin.Text = yMin & "%"
        If yMin = yMax Then yMax = yMax + 1 'Kludge in something here to get the base card to plot when less than 1 % difference

        Call AdjustTransform(pb.Width, pb.Height, 0, 100, yMax, yMin)

        For ii = 1 To 100
            If ii = 1 Then
                ' The first point is drawn as a zero-length segment, and every later point joins
                ' it to the previous one.
                G.DrawLine(pencilb, New PointF(CSng(ii), yMBase(ii)), New PointF(CSng(ii), yMBase(ii)))
            Else
                G.DrawLine(pencilb, New PointF(LastX, LastY), New PointF(CSng(ii), yMBase(ii)))
            End If
            LastX = ii
            LastY = yMBase(ii)
        Next

        'now, get the slopes and rSquared
        curveFit.Evaluate(1)
        curveFit.FormatEquation()

        lblRSqrd.Text = Format(curveFit.GetRSquared(), "######0.000")
        lblRSqrd.Refresh()

        ' curveFit(1) is taken as the fitted line's slope in ratio percent per level; both the
        ' label and the diagnosis use it.
        lblSlope.Text = Format(curveFit(1), "######0.000")
        lblSlope.Refresh()

        ToolTip1.SetToolTip(Label11, curveFit.FormatEquation())

        'test for a horizontal line leak
        If Math.Abs(curveFit(1)) < ucFlatSlopeVal.ReturnValue Then 'line is essentially flat

            If curveFit.GetRSquared() > ucRSqrMin.ReturnValue Then
                lblLeakType.Text = "Healthy"
            Else
                lblLeakType.Text = "Ring Leak"
            End If

        Else 'either a suction or a discharge leak
            ' A zero slope reaches this branch only when the flat threshold is 0 or less, and then
            ' it lands in the discharge case.
            If Math.Sign(curveFit(1)) = 1 Then 'positive, could be a suction leak

                If curveFit.GetRSquared() > ucRSqrMin.ReturnValue Then
                    lblLeakType.Text = "Suct. Leak"
                Else
                    lblLeakType.Text = "Unknown"
                End If
            Else 'negative, this much be a discharge leak

                If curveFit.GetRSquared() > ucRSqrMin.ReturnValue Then
                    lblLeakType.Text = "Disch. Leak"
                Else
                    lblLeakType.Text = "Unknown"
                End If
            End If
        End If
        lblLeakType.Refresh()

        pb.Refresh()
    End Sub

    ''' <summary>
    ''' The order matters: DoCalc must run before DrawNORLETECData, which reads the arrays it fills.
    ''' </summary>
    Private Sub ucPercChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ucPercDownFromPdToe.Leave, ucPercUpFromPsToe.Leave, ucFlatSlopeVal.Leave, ucRSqrMin.Leave
        If frmLoaded = True Then
            Call My.Forms.MainForm.DrawChart()
            Call My.Forms.MainForm.UpdateResults()
            Call DoCalc()
            Call DrawNORLETECData()
        End If
    End Sub
    Private Sub optType_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPdLeak.CheckedChanged, optPsLeak.CheckedChanged, optRingLeak.CheckedChanged
        If frmLoaded = True Then
            Call My.Forms.MainForm.DrawChart()
            Call My.Forms.MainForm.UpdateResults()
            Call DoCalc()
            Call DrawNORLETECData()
        End If
    End Sub
    Private Sub HScrollBar1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollBar1.ValueChanged
        If frmLoaded = True Then
            Call My.Forms.MainForm.DrawChart()
            Call My.Forms.MainForm.UpdateResults()
            Call DoCalc()
            Call DrawNORLETECData()
        End If
    End Sub

    ''' <summary>
    ''' Moving focus raises Leave on the edited control, which triggers ucPercChanged and a full
    ''' recalculation.
    ''' </summary>
    Private Sub ucLimits_EnterKeyPressed(ByVal CtrlWithFocus As Object) Handles ucPercDownFromPdToe.EnterKeyPressed, ucPercUpFromPsToe.EnterKeyPressed, ucFlatSlopeVal.EnterKeyPressed, ucRSqrMin.EnterKeyPressed
        'make the enter key work like the tab key
        Me.SelectNextControl(CtrlWithFocus, True, True, True, True)
    End Sub
End Class
