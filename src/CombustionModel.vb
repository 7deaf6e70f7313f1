''' <summary>
''' Simulates a pressure trace over one crank turn in tenth-degree steps and writes it, less
''' AtmPressure, into ResultTable. Module globals carry every input and intermediate table, so calls
''' must run in order. First, InitTrigTables, InitPositionTable and InitCoefficientTable build the
''' angle tables. Next, UpdateStage (or UpdatePocketStages for stages 1 to 4) derives pressures,
''' exponents, clearances and valve losses. Then RunSimulation or RunPocketSimulation walks the
''' angles, using SolveCubic, the harmonic sums and TurbulentStallFactor along the way.
''' CaptureControl and CaptureRegion copy a control's pixels into a Bitmap through BitBlt.
''' </summary>
Module CombustionModel

    ''' <summary>
    ''' Imported from GDI32 with the Auto character set; CaptureRegion calls it to copy pixels from
    ''' one device context to another.
    ''' </summary>
    Public Declare Auto Function BitBlt Lib "GDI32.DLL" Alias "BitBlt" (ByVal hdcDest As IntPtr, ByVal nXDest As Int32, ByVal nYDest As Int32, ByVal nWidth As Int32, ByVal nHeight As Int32, ByVal hdcSrc As IntPtr, ByVal nXSrc As Int32, ByVal nYSrc As Int32, ByVal dwRop As Int32) As Boolean

    Public Const Pi As Single = 3.14159265358979 'pi
    Public Const HalfPi As Single = Pi / 2 'pi / 2
    Public Const QuarterPi As Single = HalfPi / 2 'pi / 4
    Public Const RadiansPerDegree As Single = Pi / 180 'Pi / 180  Converts degrees to radians.
    ''' <summary>
    ''' Added to temperatures before the gas calculations and subtracted again for display, as
    ''' UpdateStage and UpdatePocketStages do.
    ''' </summary>
    Public Const RankineOffset As Single = 459.67
    Public Const OneThird As Single = 1 / 3
    Public Const OneNinth As Single = 1 / 9
    Public Const OneTwentySeventh As Single = 1 / 27
    Public Const SmallEpsilon As Single = 0.001
    Public Const DegreeToRadian As Single = Pi / 180

    Public UpdatesSuspended As Boolean

    Public StartAngle, ConnRodLength As Single
    Public Stroke, Bore As Single
    Public RodDiameter, HalfValveCount As Single
    Public ValveNoseDiameter As Single
    Public FixedClearance, SuctionDrop As Single
    Public CompressionRatio As Single
    Public DischargeDrop, SuctionRf As Single
    Public DischargeRf, AtmPressure As Single
    Public GasK As Single
    Public SpecificGravity As Single
    Public SuctionPressure, DischargePressure As Single
    Public SuctionTemperature As Single
    Public Speed, ValveTiming As Single
    Public PocketBalancePressure As Single
    Public PocketClearance As Single
    Public IsEndDeactivated As Boolean
    ''' <summary>
    ''' DeactivatedEnd is compared with 0 and 1: with 0, UpdateStage puts the upper pressure 0.1
    ''' above suction; otherwise it puts suction 0.1 below the upper pressure. RodToStrokeRatio is
    ''' set by InitPositionTable.
    ''' </summary>
    Public DeactivatedEnd, RodToStrokeRatio As Single
    Public CrankToRod, CrankToRodSquared As Single
    Public HorsepowerFactor As Single
    ''' <summary>
    ''' When False, HarmonicLeadSum and HarmonicLagSum return 0 without reading the harmonic arrays.
    ''' </summary>
    Public UseHarmonics As Boolean

    ''' <summary>
    ''' Stage arrays are indexed 1 to 4; UpdatePocketStages fills each stage through UpdateStage, and
    ''' element 0 is not written here.
    ''' </summary>
    Public DischargeTemperature(4), SuctionZ(4), DischargeZ(4) As Single
    Public VolumetricEfficiency(4), Pressure(4) As Single
    Public UpperPressure(4), GasTemperature(4), Exponent(4), EffectiveClearance(4) As Single
    Public SuctionValveLoss(4), DischargeValveLoss(4) As Single
    ''' <summary>
    ''' Angle tables have 3601 entries, indices 0 to 3600, one per tenth of a degree, so the first
    ''' and last entries are a full turn apart.
    ''' </summary>
    Public CosTable(3600), SinSquaredTable(3600) As Single
    Public SinTable(3600), SinDoubleTable(3600) As Single
    Public RootTable(3600), CoefficientTable(3600) As Single
    ''' <summary>
    ''' ResultTable holds the simulated pressure at each tenth of a degree, on the same gauge scale
    ''' as SuctionPressure.
    ''' </summary>
    Public ResultTable(3600), BaseCardTable(3600, 1) As Single
    Public Buffer(3600), PositionTable(3600) As Single
    ''' <summary>
    ''' Indices 1 to 30 hold harmonic amplitudes; the harmonic sums skip index 0 and any zero entry.
    ''' </summary>
    Public SuctionHarmonics(30), DischargeHarmonics(30) As Single


    ''' <summary>
    ''' RunSimulation reads the leak options and scroll bar from this form only while it is visible;
    ''' otherwise every leak stays zero.
    ''' </summary>
    Public Window As New frmNORLETECModeInputs

    ''' <summary>
    ''' Solves a cubic in closed form from a pressure and a temperature and returns one real root;
    ''' UpdateStage stores the results in SuctionZ and DischargeZ and uses their ratio.
    ''' </summary>
    Function SolveCubic(ByVal pressureValue As Single, ByVal temperatureValue As Single) As Single
        Const velocityConstant As Single = 38.12581
        Const widthConstant As Single = 0.045209654

        Dim term, scaledConstant, widthValue, reducedP As Single
        Dim ratio, reducedQ As Single
        Dim rootDiscriminant As Single
        Dim shiftedP, discriminant, root As Single

        ' Worked through, term equals velocityConstant squared times pressureValue over
        ' temperatureValue to the power 2.5, while ratio is widthConstant times pressureValue over
        ' temperatureValue.
        scaledConstant = velocityConstant * velocityConstant / widthConstant
        widthValue = widthConstant
        ratio = widthValue * pressureValue / temperatureValue
        term = ratio * scaledConstant / (temperatureValue ^ 1.5)
        ' reducedP and reducedQ put the cubic in depressed form, shifted by one third; the sign of
        ' the discriminant then picks Cardano's one-root form, the trigonometric three-root form,
        ' or the repeated-root form.
        reducedP = (term - ratio - ratio * ratio) * OneThird
        reducedQ = OneTwentySeventh + (term * ratio - reducedP) * 0.5
        shiftedP = reducedP - OneNinth
        discriminant = shiftedP ^ 3 + reducedQ * reducedQ

        Select Case discriminant
            Case Is > 0 'One Real Root
                rootDiscriminant = Math.Sqrt(discriminant)
                term = (Math.Abs(reducedQ - rootDiscriminant)) ^ OneThird
                ratio = (Math.Abs(reducedQ + rootDiscriminant)) ^ OneThird
                If reducedQ - rootDiscriminant >= 0 Then root = term Else root = -term
                If reducedQ + rootDiscriminant >= 0 Then root = root + ratio Else root = root - ratio
                ' When the summed cube roots and shiftedP are both negative, the root is raised by
                ' the square root of |1 - 9 reducedP| before the one-third shift is added back.
                If root < 0 And shiftedP < 0 Then root = root + Math.Sqrt(Math.Abs(1 - 9 * reducedP))
                root = root + OneThird
                ' Results at or below 0.254 are returned as 0.254, so this branch never gives less
                ' than that floor.
                If root > 0.254 Then SolveCubic = root Else SolveCubic = 0.254
            Case Is < 0 'Three Real Roots
                If reducedQ = 0 Then
                    term = HalfPi
                Else
                    ' Abs keeps the angle between 0 and HalfPi; a zero reducedQ would divide by
                    ' zero, so that case takes HalfPi directly.
                    term = Math.Abs(Math.Atan(Math.Sqrt(-discriminant) / reducedQ))
                End If
                ' The cosine of one third of the angle gives the largest of the three roots of the
                ' trigonometric form.
                SolveCubic = 2 * Math.Sqrt(-shiftedP) * Math.Cos(term * OneThird) + OneThird
            Case Else
                ' Zero discriminant: with shiftedP non-negative the root is twice the cube root of
                ' |reducedQ|, otherwise twice the square root of -reducedQ, each shifted by one
                ' third.
                If shiftedP >= 0 Then SolveCubic = 2 * (Math.Abs(reducedQ) ^ OneThird) + OneThird Else SolveCubic = 2 * Math.Sqrt(-reducedQ) + OneThird
        End Select
    End Function
    ''' <summary>
    ''' Must run before InitPositionTable and InitCoefficientTable, which read these tables. Index
    ''' 900 with StartAngle 0 is 90 degrees.
    ''' </summary>
    Sub InitTrigTables()
        Dim angle As Single

        For angleIndex As Single = 0 To 3600 Step 1
            ' Each index is a tenth of a degree past StartAngle; with StartAngle 30, for example,
            ' index 600 is 90 degrees.
            angle = (angleIndex / 10 + StartAngle) * RadiansPerDegree
            CosTable(angleIndex) = Math.Cos(angle)
            SinTable(angleIndex) = Math.Sin(angle)
            SinDoubleTable(angleIndex) = Math.Sin(2 * angle)
            ' Stored squared so InitPositionTable can form the rod-angle root without squaring
            ' again.
            SinSquaredTable(angleIndex) = SinTable(angleIndex) * SinTable(angleIndex)
        Next angleIndex
    End Sub
    Sub InitPositionTable()
        Dim angleIndex As Long
        Dim rootArgument As Single

        ' Needs InitTrigTables first. Negative root arguments (very short ConnRodLength) are clamped to
        ' zero, and zero roots become 0.01 because InitCoefficientTable divides by RootTable.
        RodToStrokeRatio = ConnRodLength / Stroke
        ' With Stroke 4 and ConnRodLength 12, RodToStrokeRatio is 3 and CrankToRod is 1/6, so
        ' CrankToRodSquared is 1/36.
        CrankToRod = 1 / (2 * RodToStrokeRatio)
        CrankToRodSquared = CrankToRod * CrankToRod
        For angleIndex = 0 To 3600 Step 1
            rootArgument = 1 - CrankToRodSquared * SinSquaredTable(angleIndex)
            If rootArgument < 0 Then rootArgument = 0
            RootTable(angleIndex) = Math.Sqrt(rootArgument)
            If RootTable(angleIndex) <= 0 Then RootTable(angleIndex) = 0.01
            ' Position is the fraction of stroke travelled. With StartAngle 0, index 0 has cosine
            ' 1 and root 1, giving 0, and index 1800 has cosine -1 and sine 0, giving (1 + 1) x
            ' 0.5 = 1.
            PositionTable(angleIndex) = (1 - CosTable(angleIndex)) * 0.5 + RodToStrokeRatio * (1 - RootTable(angleIndex))
        Next angleIndex
    End Sub
    ''' <summary>
    ''' Needs InitPositionTable first for CrankToRod and RootTable, and the table must be rebuilt
    ''' whenever Stroke, SpecificGravity or Speed change.
    ''' </summary>
    Sub InitCoefficientTable()
        Dim angleIndex As Long
        Dim velocityTerm As Single

        Dim strokeFactor As Single = 0.2618 * Stroke
        Dim flowFactor As Single = SpecificGravity * Speed * Speed

        For angleIndex = 0 To 3600 Step 1
            ' The bracket follows the slope of the position curve. Squaring it below makes every
            ' coefficient non-negative, and with StartAngle 0 both sines vanish at indices 0 and
            ' 1800, so valve losses drop to zero there.
            velocityTerm = strokeFactor * (1.05 * SinTable(angleIndex) + 0.5 * CrankToRod * SinDoubleTable(angleIndex) / RootTable(angleIndex))
            ' Each entry scales with Speed squared: doubling Speed multiplies it by four.
            CoefficientTable(angleIndex) = 8.0917323E-08 * velocityTerm * velocityTerm * flowFactor
        Next angleIndex
    End Sub
    ''' <summary>
    ''' Builds ResultTable for stage 1 from UpdateStage's values. The first half turn re-expands gas
    ''' from UpperPressure and the second compresses from Pressure. Valve losses plus harmonics
    ''' clamp each half at the valve pressures.
    ''' </summary>
    Sub RunSimulation()
        Dim angleIndex As Integer
        Dim pressureValue, pressureRise As Single
        Dim portPressure, pressureStep As Single
        Dim midPressure, rootPressure As Single
        Dim dischargeLeak, suctionLeak As Single
        Dim normalizer As Single

        Dim pdLeak As Single = 0.0
        Dim psLeak As Single = 0.0
        Dim forcedLeak As Single = 0.0
        If Window.Visible = True Then
            If Window.optPdLeak.Checked = True Then
                ' A scroll value of 20 gives 0.2 here, or 1.0 as forcedLeak in the last branch.
                pdLeak = Window.HScrollBar1.Value * 0.01
            ElseIf Window.optPsLeak.Checked = True Then
                psLeak = Window.HScrollBar1.Value * 0.01
            Else
                forcedLeak = Window.HScrollBar1.Value * 0.05
            End If
        End If
        ' dischargeLeak comes out positive and suctionLeak negative, each scaled by the clearance;
        ' both are added to the clearance in the first half turn and subtracted in the second.
        dischargeLeak = EffectiveClearance(1) * (pdLeak + forcedLeak)
        suctionLeak = (-EffectiveClearance(1)) * (psLeak + forcedLeak)
        If pdLeak = 0 And psLeak = 0 And forcedLeak = 0 Then dischargeLeak = 0 : suctionLeak = 0
        If pdLeak > 0 And psLeak = 0 And forcedLeak = 0 Then suctionLeak = 0
        If pdLeak = 0 And psLeak > 0 And forcedLeak = 0 Then dischargeLeak = 0

        ' rootPressure becomes the lower turning point of the cubic (p - UpperPressure)(p -
        ' midPressure)(p - Pressure), found from the roots of its derivative; normalizer is 25
        ' times the cubic's size there.
        midPressure = (UpperPressure(1) + Pressure(1)) / 2
        rootPressure = (UpperPressure(1) + midPressure + Pressure(1)) / 3
        rootPressure = rootPressure - Math.Sqrt(rootPressure * rootPressure - (UpperPressure(1) * Pressure(1) + UpperPressure(1) * midPressure + midPressure * Pressure(1)) / 3)
        normalizer = Math.Abs((rootPressure - UpperPressure(1)) * (rootPressure - midPressure) * (rootPressure - Pressure(1))) * 25

        For angleIndex = 0 To 3600 Step 1
            If angleIndex <= 1800 Then

                If forcedLeak > 0 Then
                    ' Re-expansion from the clearance: with EffectiveClearance 0.1, position 0.1
                    ' and Exponent 1.3, the factor 0.5 to the power 1.3 is about 0.406, so an
                    ' UpperPressure of 500 gives about 203.
                    pressureValue = UpperPressure(1) * (EffectiveClearance(1) / (PositionTable(angleIndex) + EffectiveClearance(1))) ^ Exponent(1)

                    ' The cubic is zero at both valve pressures and their midpoint, so those
                    ' pressures pass unchanged. At the turning point the factor is 1 + 1/25, a 4
                    ' percent rise, which forcedLeak then blends in.
                    rootPressure = ((pressureValue - UpperPressure(1)) * (pressureValue - midPressure) * (pressureValue - Pressure(1)) / normalizer + 1) * pressureValue
                    pressureValue = pressureValue * (1 - forcedLeak) + rootPressure * forcedLeak
                Else
                    pressureValue = UpperPressure(1) * ((EffectiveClearance(1) + dischargeLeak + suctionLeak) / (PositionTable(angleIndex) + EffectiveClearance(1) + dischargeLeak + suctionLeak)) ^ Exponent(1)
                End If

                ' Suction valve loss lowers the floor below Pressure(1); the lead harmonics are
                ' subtracted from that loss.
                pressureRise = CoefficientTable(angleIndex) * SuctionValveLoss(1) - HarmonicLeadSum(angleIndex)

                ' While IsEndDeactivated is set, the clamp applies at every angle, not only past the
                ' floor.
                If pressureValue <= Pressure(1) - pressureRise Or IsEndDeactivated = True Then
                    ' With DeactivatedEnd 1 the suction side sits 0.1 below UpperPressure, so the
                    ' trace is held just under the discharge level.
                    If IsEndDeactivated = True And DeactivatedEnd = 1 Then
                        pressureValue = UpperPressure(1) - pressureRise
                    Else
                        pressureValue = Pressure(1) - pressureRise
                    End If
                End If

            Else
                ' ValveTiming counts table steps, tenths of a degree; 0 means compression starts
                ' at index 1800 with no delay.
                If ValveTiming = 0 Then
                    If forcedLeak > 0 Then
                        ' Compression runs from the full volume 1 + EffectiveClearance down to the
                        ' current position, so with StartAngle 0 it starts at Pressure(1) at index
                        ' 1800, where position is 1.
                        pressureValue = Pressure(1) * ((1 + EffectiveClearance(1)) / (PositionTable(angleIndex) + EffectiveClearance(1))) ^ Exponent(1)

                        rootPressure = ((pressureValue - UpperPressure(1)) * (pressureValue - midPressure) * (pressureValue - Pressure(1)) / normalizer + 1) * pressureValue
                        pressureValue = pressureValue * (1 - forcedLeak) + rootPressure * forcedLeak
                    Else
                        pressureValue = Pressure(1) * ((1 + EffectiveClearance(1) - dischargeLeak - suctionLeak) / (PositionTable(angleIndex) + EffectiveClearance(1) - dischargeLeak - suctionLeak)) ^ Exponent(1)
                    End If

                    pressureRise = CoefficientTable(angleIndex) * DischargeValveLoss(1) + HarmonicLagSum(angleIndex)

                    If pressureValue >= UpperPressure(1) + pressureRise Or IsEndDeactivated = True Then
                        ' With DeactivatedEnd 0 the discharge side was placed 0.1 above
                        ' Pressure(1), so the trace is held near suction.
                        If IsEndDeactivated = True And DeactivatedEnd = 0 Then
                            pressureValue = Pressure(1) + pressureRise
                        Else
                            pressureValue = UpperPressure(1) + pressureRise
                        End If
                    End If
                ElseIf angleIndex <= 1800 + ValveTiming Then
                    ' During the delay the trace follows suction pressure plus a loss formed as in
                    ' UpdateStage, but with a fixed 40 in place of SuctionRf; the last value is
                    ' kept in portPressure.
                    pressureRise = Bore * Bore - RodDiameter * RodDiameter
                    pressureRise = Pressure(1) * 40 / (SuctionZ(1) * GasTemperature(1)) * (pressureRise / (HalfValveCount * ValveNoseDiameter * ValveNoseDiameter)) ^ 2
                    pressureRise = CoefficientTable(angleIndex) * pressureRise - HarmonicLeadSum(angleIndex)
                    pressureValue = Pressure(1) + pressureRise
                    portPressure = pressureValue
                Else
                    ' After the delay, compression starts from portPressure using the position
                    ' ValveTiming/2 steps earlier. pressureStep stays zero until the first pass
                    ' here, then records the jump so that later angles are shifted down by it.
                    pressureValue = portPressure * ((1 + EffectiveClearance(1)) / (PositionTable(angleIndex - ValveTiming / 2) + EffectiveClearance(1))) ^ Exponent(1) - pressureStep

                    If pressureStep <> 0 Then
                        ' From the second pass on, the usual discharge-valve clamp applies.
                        pressureRise = CoefficientTable(angleIndex) * DischargeValveLoss(1) + HarmonicLagSum(angleIndex)
                        If pressureValue >= UpperPressure(1) + pressureRise Then pressureValue = UpperPressure(1) + pressureRise
                    Else
                        ' On that first pass the table repeats the previous entry, so the trace
                        ' does not jump where the delayed compression begins.
                        pressureStep = pressureValue - portPressure
                        pressureValue = ResultTable(angleIndex - 1) + AtmPressure
                    End If
                End If
            End If
            If pressureValue > Pressure(1) And 0 Then
                pressureValue = pressureValue * 0.95 + 0.05 * Pressure(1)
            End If
            ' UpdateStage adds AtmPressure to the inputs; subtracting it here returns the table to the
            ' scale of SuctionPressure and DischargePressure.
            ResultTable(angleIndex) = pressureValue - AtmPressure

        Next angleIndex

    End Sub
    ''' <summary>
    ''' Reads and writes module globals and the main window's recycle controls, and rewrites the combined gas
    ''' temperature label as a side effect.
    ''' </summary>
    Sub UpdateStage(ByVal stageIndex As Long)
        Dim workValue As Single
        Dim temperatureDrop As Single
        Dim inverseGasK As Single = 1 / GasK
        Pressure(stageIndex) = SuctionPressure + AtmPressure
        ' Suction pressure is made absolute and cut by SuctionDrop: SuctionPressure 100,
        ' AtmPressure 14.7 and SuctionDrop 0.02 give 114.7 x 0.98, about 112.4.
        Pressure(stageIndex) = Pressure(stageIndex) * (1 - SuctionDrop)
        UpperPressure(stageIndex) = DischargePressure + AtmPressure
        ' DischargeDrop raises the absolute discharge pressure by that fraction.
        UpperPressure(stageIndex) = UpperPressure(stageIndex) * (1 + DischargeDrop)
        If IsEndDeactivated = True Then
            If DeactivatedEnd = 0 Then
                UpperPressure(stageIndex) = Pressure(stageIndex) + 0.1
            Else
                Pressure(stageIndex) = UpperPressure(stageIndex) - 0.1
            End If
        End If
        workValue = My.Forms.MainForm.TrackGasTemp.Value
        ' The recycle temperature falls 7 degrees per 100 of pressure difference, so a difference
        ' of 300 lowers it by 21.
        temperatureDrop = 7 * ((UpperPressure(stageIndex) - Pressure(stageIndex)) / 100)
        workValue = workValue - temperatureDrop
        ' Mixes suction and recycle temperature by the open percentage, then adds RankineOffset. At
        ' 25 percent open the result is 75 percent suction and 25 percent recycle.
        GasTemperature(stageIndex) = SuctionTemperature * (1 - My.Forms.MainForm.TrackOpenClosed.Value / 100) + (workValue * My.Forms.MainForm.TrackOpenClosed.Value / 100) + RankineOffset
        'This updates the combined gas temperature for when the bypass valve is open.
        My.Forms.MainForm.lblCombinedGasTemp.Text = "Combined Gas Temperature = " + Format(GasTemperature(stageIndex) - RankineOffset, "##0.0") + " "
        ' Keeps the pressure ratio above 1 for the logarithms and powers below.
        If UpperPressure(stageIndex) < Pressure(stageIndex) Then UpperPressure(stageIndex) = Pressure(stageIndex) + 0.1
        workValue = UpperPressure(stageIndex) / Pressure(stageIndex)
        'This eliminates the possibility of infinity.
        If workValue <= 1 Then workValue = 1.005
        ' With a ratio of 2 and GasK 1.4, the factor is 2 to the power 0.2857, about 1.22.
        DischargeTemperature(stageIndex) = GasTemperature(stageIndex) * workValue ^ (1 - inverseGasK)
        SuctionZ(stageIndex) = SolveCubic(Pressure(stageIndex), GasTemperature(stageIndex))
        DischargeZ(stageIndex) = SolveCubic(UpperPressure(stageIndex), DischargeTemperature(stageIndex))
        If Math.Abs(SuctionZ(stageIndex) / DischargeZ(stageIndex) - 1) < 0.01 Or IsEndDeactivated = True Then
            ' If the two cubic roots agree within 1 percent, the exponent is GasK itself.
            Exponent(stageIndex) = 1 / inverseGasK
        Else
            ' When the cubic roots match, the denominator reduces to Log(ratio)/GasK and the
            ' exponent equals GasK, so both branches agree in that limit.
            Exponent(stageIndex) = Math.Log(workValue) / Math.Log(((workValue ^ inverseGasK) * SuctionZ(stageIndex) / DischargeZ(stageIndex)))
        End If

        If FixedClearance > 0.00002 And IsEndDeactivated = False Then
            ' The added term shrinks as the ratio rises; further down it is capped by the
            ' clearance at which volumetric efficiency reaches zero.
            EffectiveClearance(stageIndex) = workValue * 0.025 / (workValue ^ (1 / Exponent(stageIndex)) - 1) + FixedClearance
        Else
            EffectiveClearance(stageIndex) = FixedClearance
        End If
        Dim pressureRatio As Single
        pressureRatio = UpperPressure(stageIndex) / Pressure(stageIndex)
        ' Before its final value this holds the expansion term ratio^(1/GasK) x SuctionZ /
        ' DischargeZ - 1; with ratio 2, GasK 1.4 and equal roots it is about 0.641.
        VolumetricEfficiency(stageIndex) = pressureRatio ^ inverseGasK * SuctionZ(stageIndex) / DischargeZ(stageIndex) - 1

        ' Guards the division on the line after the next.
        If VolumetricEfficiency(stageIndex) = 0 Then VolumetricEfficiency(stageIndex) = 0.01

        ' workValue is the clearance that would bring efficiency to zero: in the example above,
        ' (0.98 - 0.02) / 0.641 is about 1.50.
        workValue = (0.98 - (pressureRatio * 0.01)) / VolumetricEfficiency(stageIndex)

        ' With FixedClearance 0.15 the example gives 0.98 - 0.02 - 0.15 x 0.641, about 0.864.
        VolumetricEfficiency(stageIndex) = 0.98 - (pressureRatio * 0.01) - FixedClearance * VolumetricEfficiency(stageIndex)
        If IsEndDeactivated = True Then VolumetricEfficiency(stageIndex) = 1

        If EffectiveClearance(stageIndex) > workValue Then EffectiveClearance(stageIndex) = workValue
        ' This floor keeps the re-expansion formula in RunSimulation from becoming 0/0 at position
        ' 0.
        If EffectiveClearance(stageIndex) < 0.0001 Then EffectiveClearance(stageIndex) = 0.0001

        workValue = Bore * Bore - RodDiameter * RodDiameter

        ' A bore no larger than the rod leaves no area, so a fixed small factor replaces the area
        ' term.
        If workValue <= 0.0001 Then
            workValue = 0.0001
            SuctionValveLoss(stageIndex) = Pressure(stageIndex) * SuctionRf / (SuctionZ(stageIndex) * GasTemperature(stageIndex)) * 0.0001
            DischargeValveLoss(stageIndex) = UpperPressure(stageIndex) * DischargeRf / (DischargeZ(stageIndex) * DischargeTemperature(stageIndex)) * 0.0001
            ' Leaving here means the deactivated-end equalisation of SuctionValveLoss and DischargeValveLoss below is not
            ' applied in this case.
            Exit Sub
        Else
            ' The loss grows with the square of piston area over valve area. Bore 10 and Rod 2
            ' give 96, and HalfValveCount 2 with ValveNoseDiameter 3 give 18, so the ratio is
            ' about 5.33 and its square about 28.4.
            SuctionValveLoss(stageIndex) = Pressure(stageIndex) * SuctionRf / (SuctionZ(stageIndex) * GasTemperature(stageIndex)) * (workValue / (HalfValveCount * ValveNoseDiameter * ValveNoseDiameter)) ^ 2
            DischargeValveLoss(stageIndex) = UpperPressure(stageIndex) * DischargeRf / (DischargeZ(stageIndex) * DischargeTemperature(stageIndex)) * (workValue / (HalfValveCount * ValveNoseDiameter * ValveNoseDiameter)) ^ 2
        End If

        If IsEndDeactivated = True Then
            If DeactivatedEnd = 0 Then
                ' A deactivated end uses one loss for both valves, taken from the suction side
                ' when DeactivatedEnd is 0 and from the discharge side otherwise.
                DischargeValveLoss(stageIndex) = SuctionValveLoss(stageIndex)
            Else
                SuctionValveLoss(stageIndex) = DischargeValveLoss(stageIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses stages 3 and 4 for the first half turn and stages 1 and 2 for the second, so
    ''' UpdatePocketStages must have run. Index 1800 is written by both loops, and the second loop's
    ''' value is kept.
    ''' </summary>
    Sub RunPocketSimulation()
        Dim angleIndex As Long
        Dim pressureValue As Single
        Dim pressureRise As Single

        Dim riseOffset As Single = 0.0
        Dim decayOffset As Single = 0.0

        For angleIndex = 0 To 1800 Step 1
            ' Re-expansion first follows stage 3, which UpdatePocketStages computes with the
            ' pocket clearance added.
            pressureValue = UpperPressure(3) * ((EffectiveClearance(3) / (PositionTable(angleIndex) + EffectiveClearance(3))) ^ Exponent(3))

            ' The switch to stage 4 happens at the first angle whose stage 3 pressure falls to the
            ' absolute balance pressure.
            If pressureValue <= PocketBalancePressure + AtmPressure Or decayOffset <> 0 Then
                pressureValue = UpperPressure(4) * ((EffectiveClearance(4) / (PositionTable(angleIndex) + EffectiveClearance(4))) ^ Exponent(4)) - decayOffset
                ' Once the PocketBalancePressure crossing is seen, decayOffset becomes nonzero and keeps later
                ' angles on the stage 4 curve. It is set so that curve starts exactly at PocketBalancePressure
                ' + AtmPressure.
                If decayOffset = 0 Then decayOffset = pressureValue - (PocketBalancePressure + AtmPressure) : pressureValue = pressureValue - decayOffset

                pressureRise = CoefficientTable(angleIndex) * SuctionValveLoss(4) - HarmonicLeadSum(angleIndex)

                If pressureValue <= Pressure(4) - pressureRise Then
                    pressureValue = Pressure(4) - pressureRise
                End If
                ' Each step keeps 0.999 of the offset, so after 1000 steps about 37 percent
                ' remains and the trace drifts back toward the plain stage 4 curve.
                decayOffset = decayOffset * 0.999 'Pressure decay recovery.
            End If

            ResultTable(angleIndex) = pressureValue - AtmPressure
        Next angleIndex

        For angleIndex = 1800 To 3600 Step 1
            ' Compression first follows stage 1; once it reaches the balance pressure it switches
            ' to stage 2, shifted by riseOffset so the curve is continuous at the switch.
            pressureValue = Pressure(1) * ((1 + EffectiveClearance(1)) / (PositionTable(angleIndex) + EffectiveClearance(1))) ^ Exponent(1)

            If pressureValue >= PocketBalancePressure + AtmPressure Or riseOffset <> 0 Then
                pressureValue = Pressure(2) * ((1 + EffectiveClearance(2)) / (PositionTable(angleIndex) + EffectiveClearance(2))) ^ Exponent(2) - riseOffset

                If riseOffset = 0 Then riseOffset = pressureValue - (PocketBalancePressure + AtmPressure) : pressureValue = pressureValue - riseOffset
                pressureRise = CoefficientTable(angleIndex) * DischargeValveLoss(1) + HarmonicLagSum(angleIndex)
                If pressureValue >= UpperPressure(1) + pressureRise Then pressureValue = UpperPressure(1) + pressureRise
                ' riseOffset grows by 0.1 percent per step, to about 2.7 times its first value
                ' after 1000 steps.
                riseOffset = riseOffset * 1.001 'Pressure rise recovery.
            End If

            ResultTable(angleIndex) = pressureValue - AtmPressure
        Next angleIndex

    End Sub
    ''' <summary>
    ''' Saves the shared inputs, runs UpdateStage for stages 1 to 4 with altered copies, and restores
    ''' every saved value at the end, so callers see the inputs unchanged.
    ''' </summary>
    Sub UpdatePocketStages()
        Dim savedFixedClearance As Single = FixedClearance
        Dim savedSuctionPressure As Single = SuctionPressure
        Dim savedDischargePressure As Single = DischargePressure
        Dim savedSuctionTemperature As Single = SuctionTemperature
        Dim savedSuctionDrop As Single = SuctionDrop
        Dim savedDischargeDrop As Single = DischargeDrop
        Dim stepScale As Single = Math.Abs(savedDischargePressure - PocketBalancePressure) / (savedDischargePressure - savedSuctionPressure)
        stepScale = 1

        FixedClearance = savedFixedClearance
        SuctionPressure = savedSuctionPressure
        SuctionTemperature = savedSuctionTemperature

        UpdateStage(1)
        ' Stages 2 and 3 get the pocket clearance added, no SuctionDrop, and a suction temperature
        ' raised by the discharge-to-suction absolute pressure ratio to the power 1/GasK.
        FixedClearance = savedFixedClearance + PocketClearance * stepScale
        DischargePressure = savedDischargePressure
        SuctionTemperature = ((savedSuctionTemperature + RankineOffset) * ((DischargePressure + AtmPressure) / (SuctionPressure + AtmPressure)) ^ (1 / GasK)) - RankineOffset
        DischargeDrop = savedDischargeDrop
        SuctionDrop = 0
        UpdateStage(2)
        FixedClearance = savedFixedClearance + PocketClearance
        DischargePressure = savedDischargePressure
        SuctionTemperature = ((savedSuctionTemperature + RankineOffset) * ((DischargePressure + AtmPressure) / (SuctionPressure + AtmPressure)) ^ (1 / GasK)) - RankineOffset
        DischargeDrop = savedDischargeDrop
        SuctionDrop = 0
        UpdateStage(3)
        FixedClearance = savedFixedClearance
        SuctionPressure = savedSuctionPressure
        ' Stage 4 discharges to PocketBalancePressure, with no DischargeDrop.
        DischargePressure = PocketBalancePressure
        SuctionTemperature = savedSuctionTemperature
        DischargeDrop = 0
        SuctionDrop = savedSuctionDrop
        UpdateStage(4)
        FixedClearance = savedFixedClearance
        SuctionTemperature = savedSuctionTemperature
        SuctionPressure = savedSuctionPressure
        DischargePressure = savedDischargePressure
        DischargeDrop = savedDischargeDrop
        SuctionDrop = savedSuctionDrop
    End Sub

    ''' <summary>
    ''' Sums the suction harmonics at an angle index, each harmonic h completing 2h cycles per turn;
    ''' harmonic 1 at index 450 sits at 90 degrees plus StartAngle minus 90.
    ''' </summary>
    Function HarmonicLeadSum(ByVal angleIndex As Long) As Single
        Dim harmonicSum As Single = 0
        If UseHarmonics = True Then
            For harmonic As Long = 1 To 30 Step 1
                If SuctionHarmonics(harmonic) <> 0 Then
                    harmonicSum = harmonicSum + SuctionHarmonics(harmonic) * Math.Cos((CSng((2 * harmonic * angleIndex) / 10) + StartAngle - 90) * RadiansPerDegree) * TurbulentStallFactor(harmonic)
                End If
            Next harmonic
        End If
        HarmonicLeadSum = harmonicSum
    End Function
    ''' <summary>
    ''' Works like HarmonicLeadSum on DischargeHarmonics but with +90 instead of -90, a 180 degree
    ''' shift; RunSimulation adds this sum to discharge losses, while the lead sum is subtracted
    ''' from suction losses.
    ''' </summary>
    Function HarmonicLagSum(ByVal angleIndex As Long) As Single
        Dim harmonicSum As Single = 0
        If UseHarmonics = True Then
            For harmonic As Long = 1 To 30 Step 1
                If DischargeHarmonics(harmonic) <> 0 Then
                    harmonicSum = harmonicSum + DischargeHarmonics(harmonic) * Math.Cos((CSng((2 * harmonic * angleIndex) / 10) + StartAngle + 90) * RadiansPerDegree) * TurbulentStallFactor(harmonic)
                End If
            Next harmonic
        End If
        HarmonicLagSum = harmonicSum
    End Function
    '-----------------------------------------------------------------------
    '*  Function Name: TurbulentStallFactor
    '*  Description: This function uses an exponential equation
    '*  to scale each harmonic in order to account for
    '*  turbulent stall and flow separation.
    '*
    Private Function TurbulentStallFactor(ByVal harmonic As Long) As Single

        ' Scaling applies only when Speed is strictly between 900 and 1000, with a peak at
        ' 950 of 2 x (1 + 1/h): 4 for h = 1. At 925 the factor is 2^0.75, about 1.68, times (1 +
        ' 1/h).
        If Speed <= 900 Or Speed >= 1000 Then
            TurbulentStallFactor = 1
        Else
            Dim speedTerm As Single
            speedTerm = (Speed - 950) / 50
            speedTerm = 2 ^ (1 - speedTerm * speedTerm)
            ' Just inside either bound the factor is near 1 + 1/h, about 2 for h = 1, whereas at
            ' the bounds themselves it is 1.
            TurbulentStallFactor = (1 + (1 / CSng(harmonic))) * speedTerm
        End If
    End Function

    ''' <summary>
    ''' For a form with its frame, the region moves up and left by the border and title sizes: Width
    ''' 816 with client width 800 gives a border of 8, and Height 639 with client height 600 then
    ''' gives a title height of 31.
    ''' </summary>
    Public Function CaptureControl(ByVal control As Control, Optional ByVal includeFrame As Boolean = True) As Bitmap
        Dim region As RectangleF
        region.Size = control.Size
        If TypeOf control Is Form And includeFrame Then
            Dim titleHeight As Integer
            Dim borderWidth As Integer = CInt((control.Width - control.ClientSize.Width) / 2)
            titleHeight = control.Height - control.ClientSize.Height - borderWidth
            region.Location = New Point(0 - borderWidth, 0 - titleHeight)
        End If
        Return CaptureRegion(control, region)
    End Function

    ''' <summary>
    ''' Copies region from the control's graphics into a new bitmap the size of the control and
    ''' returns a clone of it; any exception returns Nothing.
    ''' </summary>
    Public Function CaptureRegion(ByVal control As Control, ByVal region As RectangleF) As Bitmap
        Try
            Dim sourceGraphics As Graphics = control.CreateGraphics()
            Dim image As New Bitmap(control.Width, control.Height, sourceGraphics)
            Dim targetGraphics As Graphics = Graphics.FromImage(image)
            Dim sourceDc As IntPtr = sourceGraphics.GetHdc()
            Dim targetDc As IntPtr = targetGraphics.GetHdc()
            ' The copy starts at region's location in the source and lands at 0,0 in the bitmap,
            ' sized by region.
            BitBlt(targetDc, 0, 0, CInt(region.Width), CInt(region.Height), sourceDc, CInt(region.X), CInt(region.Y), 13369376)
            CaptureRegion = CType(image.Clone(), Bitmap)
            ' Each GetHdc is paired with ReleaseHdc before its Graphics is disposed.
            sourceGraphics.ReleaseHdc(sourceDc)
            targetGraphics.ReleaseHdc(targetDc)
            sourceGraphics.Dispose()
            targetGraphics.Dispose()
            image.Dispose()
        Catch ex As Exception
            CaptureRegion = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Groups one set of inputs and pressure limits as Single fields; as a Structure, assigning it
    ''' copies every field.
    ''' </summary>
    Structure SimulationRow
        Public MaxPressure, MinPressure, Bore, Rod, NumValves, VND, ConnRod As Single
        Public Stroke, AtmPress, GasK, SpecGrav, FixClr, PsDrop, PdDrop, RfSuct, RfDisch, Ps, Pd, Ts, Speed, VlvTiming, PktBalPrs, PktClr, Liner, TDCOffSet As Single
    End Structure

End Module
