Imports App.Tests.ProgramFixture

''' <summary>
''' Every test class in the "Program" collection shares one ProgramFixture, and xUnit runs a
''' collection's tests one at a time. Each test therefore has to undo what it changes on the shared
''' MainForm and CombustionModel.
''' </summary>
<Collection("Program")>
Public Class ModelTests

    ''' <summary>The cubic SolveCubic solves, z^3 - z^2 + (A - B - B^2) z - A B, at z.</summary>
    Private Shared Function CubicAt(ByVal z As Double, ByVal pressure As Double, ByVal temperature As Double) As Double
        ' a is built from b, so both are zero when pressure is zero. The cubic then reduces to z^2
        ' (z - 1), whose largest root is 1.
        Dim b As Double = 0.045209654 * pressure / temperature
        Dim a As Double = b * 38.12581 ^ 2 / 0.045209654 / temperature ^ 1.5
        ' The residual is evaluated in Double, so the six-place check below tests the returned
        ' root itself and not rounding in this helper.
        Return z ^ 3 - z ^ 2 + (a - b - b * b) * z - a * b
    End Function

    <Fact>
    Public Sub SolveCubicFindsTheGasRoot()
        ' One real root (the suction state of the default card), three real roots (no pressure:
        ' the ideal gas), and a dense state that the one-root branch floors at 0.254.
        Dim z As Single = CombustionModel.SolveCubic(764.7F, 524.67F)
        Assert.InRange(z, 0.85F, 0.95F)
        ' A value merely in range is not enough: put back into the cubic, the root must give zero
        ' to six decimals.
        Assert.Equal(0, CubicAt(z, 764.7, 524.67), 6)
        ' At zero pressure the roots are 0, 0 and 1, and the gas root expected is the largest, 1.
        Assert.Equal(1.0F, CombustionModel.SolveCubic(0, 520), 5)
        ' Only the lower bound is asserted for the dense state, so any root at or above 0.254
        ' passes.
        Assert.True(CombustionModel.SolveCubic(20000, 300) >= 0.254F)
    End Sub

    <Fact>
    Public Sub UpdateStageKeepsItsBounds()
        ' Run is used instead of RunAndReset because the deactivation flags must be cleared before
        ' Reset is clicked.
        Run(Sub()
                Try
                    ' Suction is set above discharge, so the stage must still place UpperPressure
                    ' one tenth above Pressure.
                    CombustionModel.SuctionPressure = 800
                    CombustionModel.DischargePressure = 700
                    CombustionModel.UpdateStage(1)
                    Assert.Equal(CombustionModel.Pressure(1) + 0.1F, CombustionModel.UpperPressure(1))
                    Assert.InRange(CombustionModel.EffectiveClearance(1), 0.0001F, 1000.0F)
                    Assert.False(Single.IsNaN(CombustionModel.Exponent(1)) Or Single.IsInfinity(CombustionModel.DischargeTemperature(1)))

                    ' With the end deactivated, the pair is expected to be ordered the other way
                    ' round, with efficiency 1 and equal valve losses on both sides.
                    CombustionModel.DischargePressure = 1250
                    CombustionModel.IsEndDeactivated = True
                    CombustionModel.DeactivatedEnd = 1
                    CombustionModel.UpdateStage(1)
                    Assert.Equal(CombustionModel.UpperPressure(1) - 0.1F, CombustionModel.Pressure(1))
                    Assert.Equal(1.0F, CombustionModel.VolumetricEfficiency(1))
                    Assert.Equal(CombustionModel.DischargeValveLoss(1), CombustionModel.SuctionValveLoss(1))
                Finally
                    ' These flags are restored before Reset, so later tests in the shared program
                    ' do not start with an end deactivated.
                    CombustionModel.IsEndDeactivated = False
                    CombustionModel.DeactivatedEnd = 0
                    Main.cmdReset.PerformClick()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub UpdatePocketStagesRestoresItsInputs()
        RunAndReset(Sub()
                CombustionModel.PocketClearance = 0.05F
                CombustionModel.PocketBalancePressure = 1000
                CombustionModel.DischargeDrop = 0.02F
                CombustionModel.SuctionDrop = 0.03F
                ' The inputs are joined into one string under the same culture before and after
                ' the call, so any change to any of the six shows up as unequal text.
                Dim inputs = Function() String.Join(" ", CombustionModel.FixedClearance, CombustionModel.SuctionPressure, CombustionModel.DischargePressure,
                                                    CombustionModel.SuctionTemperature, CombustionModel.DischargeDrop, CombustionModel.SuctionDrop)
                Dim before As String = inputs()
                CombustionModel.UpdatePocketStages()
                Assert.Equal(before, inputs())
                ' The expected ordering of upper pressures and clearances tells the four stages
                ' apart.
                Assert.True(CombustionModel.UpperPressure(4) < CombustionModel.UpperPressure(1))
                Assert.True(CombustionModel.EffectiveClearance(3) > CombustionModel.EffectiveClearance(4))
                ' Stages 2 and 3 take in gas heated by the pressure ratio to the power 1/k.
                Dim ratio As Single = (CombustionModel.DischargePressure + CombustionModel.AtmPressure) / (CombustionModel.SuctionPressure + CombustionModel.AtmPressure)
                ' The precision of 1 lets the model's Single arithmetic differ from this
                ' recomputation by up to 0.05 degrees.
                Assert.Equal((CombustionModel.SuctionTemperature + CombustionModel.RankineOffset) * ratio ^ (1 / CombustionModel.GasK),
                             CombustionModel.GasTemperature(2), 1)
            End Sub)
    End Sub

    <Fact>
    Public Sub RegressorFitsALineAndItsRSquared()
        Dim fit As New PolynomialRegressor With {.Degree = 1}
        ' The points lie exactly on y = 2x + 3, so Evaluate(10) is 23, the x coefficient fit(1) is
        ' 2, and R squared is 1.
        For x As Integer = 1 To 5
            fit.AddPoint(x, 2 * x + 3)
        Next
        Assert.Equal(23, fit.Evaluate(10), 6)
        Assert.Equal(2, fit(1), 6)
        Assert.Equal(1, fit.GetRSquared(), 6)

        ' 0.5 and 0.25 are the slope and R squared of the three new points alone. Their means are
        ' 2 and 2, Sxy = 1 and Sxx = 2, the residuals are -0.5, 1 and -0.5, and 1 - 1.5/2 = 0.25.
        ' Setting Degree, even to its current value, must therefore drop the five earlier points.
        fit.Degree = 1
        For Each point In {Tuple.Create(1, 1), Tuple.Create(2, 3), Tuple.Create(3, 2)}
            fit.AddPoint(point.Item1, point.Item2)
        Next
        fit.Evaluate(0)
        Assert.Equal(0.25, fit.GetRSquared(), 6)
        Assert.Equal(0.5, fit(1), 6)
    End Sub

    <Fact>
    Public Sub RegressorFallsBackToALowerDegreeWithFewPoints()
        ' Two points cannot fix a quadratic, so the expected fit is the line through (1,4) and
        ' (3,8): slope 2, intercept 2, and a zero x^2 coefficient.
        Dim fit As New PolynomialRegressor With {.Degree = 2}
        fit.AddPoint(1, 4)
        fit.AddPoint(3, 8)
        Assert.Equal(0, fit(2))
        Assert.Equal(2, fit(1), 6)
        Assert.Equal(8, fit.Evaluate(3), 6)
        Assert.Equal("2.0000000 + 2.0000000x", fit.FormatEquation())
    End Sub

End Class
