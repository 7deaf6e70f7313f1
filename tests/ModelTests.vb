Imports App.Tests.ProgramFixture

<Collection("Program")>
Public Class ModelTests

    ''' <summary>The cubic SolveCubic solves, z^3 - z^2 + (A - B - B^2) z - A B, at z.</summary>
    Private Shared Function CubicAt(ByVal z As Double, ByVal pressure As Double, ByVal temperature As Double) As Double
        Dim b As Double = 0.045209654 * pressure / temperature
        Dim a As Double = b * 38.12581 ^ 2 / 0.045209654 / temperature ^ 1.5
        Return z ^ 3 - z ^ 2 + (a - b - b * b) * z - a * b
    End Function

    <Fact>
    Public Sub SolveCubicFindsTheGasRoot()
        ' One real root (the suction state of the default card), three real roots (no pressure:
        ' the ideal gas), and a dense state that the one-root branch floors at 0.254.
        Dim z As Single = CombustionModel.SolveCubic(764.7F, 524.67F)
        Assert.InRange(z, 0.85F, 0.95F)
        Assert.Equal(0, CubicAt(z, 764.7, 524.67), 6)
        Assert.Equal(1.0F, CombustionModel.SolveCubic(0, 520), 5)
        Assert.True(CombustionModel.SolveCubic(20000, 300) >= 0.254F)
    End Sub

    <Fact>
    Public Sub UpdateStepKeepsItsBounds()
        Run(Sub()
                Try
                    CombustionModel.InletTemperature = 800
                    CombustionModel.OutletTemperature = 700
                    CombustionModel.UpdateStep(1)
                    Assert.Equal(CombustionModel.Pressure(1) + 0.1F, CombustionModel.UpperPressure(1))
                    Assert.InRange(CombustionModel.LeakCoefficient(1), 0.0001F, 1000.0F)
                    Assert.False(Single.IsNaN(CombustionModel.Exponent(1)) Or Single.IsInfinity(CombustionModel.TempRatio(1)))

                    CombustionModel.OutletTemperature = 1250
                    CombustionModel.IsOverridden = True
                    CombustionModel.Mode = 1
                    CombustionModel.UpdateStep(1)
                    Assert.Equal(CombustionModel.UpperPressure(1) - 0.1F, CombustionModel.Pressure(1))
                    Assert.Equal(1.0F, CombustionModel.Effectiveness(1))
                    Assert.Equal(CombustionModel.MassFlux(1), CombustionModel.HeatFlux(1))
                Finally
                    CombustionModel.IsOverridden = False
                    CombustionModel.Mode = 0
                    Main.cmdReset.PerformClick()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub AdvanceTimestepRestoresItsInputs()
        RunAndReset(Sub()
                CombustionModel.StepSize = 0.05F
                CombustionModel.Threshold = 1000
                CombustionModel.PressureGain = 0.02F
                CombustionModel.ExtraCoefficient = 0.03F
                Dim inputs = Function() String.Join(" ", CombustionModel.BaseValue, CombustionModel.InletTemperature, CombustionModel.OutletTemperature,
                                                    CombustionModel.AmbientTemperature, CombustionModel.PressureGain, CombustionModel.ExtraCoefficient)
                Dim before As String = inputs()
                CombustionModel.AdvanceTimestep()
                Assert.Equal(before, inputs())
                Assert.True(CombustionModel.UpperPressure(4) < CombustionModel.UpperPressure(1))
                Assert.True(CombustionModel.LeakCoefficient(3) > CombustionModel.LeakCoefficient(4))
                ' Stages 2 and 3 take in gas heated by the pressure ratio to the power 1/k.
                Dim ratio As Single = (CombustionModel.OutletTemperature + CombustionModel.Offset) / (CombustionModel.InletTemperature + CombustionModel.Offset)
                Assert.Equal((CombustionModel.AmbientTemperature + CombustionModel.RankineOffset) * ratio ^ (1 / CombustionModel.GasConstant),
                             CombustionModel.GasTemperature(2), 1)
            End Sub)
    End Sub

    <Fact>
    Public Sub RegressorFitsALineAndItsRSquared()
        Dim fit As New PolynomialRegressor With {.Degree = 1}
        For x As Integer = 1 To 5
            fit.AddPoint(x, 2 * x + 3)
        Next
        Assert.Equal(23, fit.Evaluate(10), 6)
        Assert.Equal(2, fit(1), 6)
        Assert.Equal(1, fit.GetRSquared(), 6)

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
        Dim fit As New PolynomialRegressor With {.Degree = 2}
        fit.AddPoint(1, 4)
        fit.AddPoint(3, 8)
        Assert.Equal(0, fit(2))
        Assert.Equal(2, fit(1), 6)
        Assert.Equal(8, fit.Evaluate(3), 6)
        Assert.Equal("2.0000000 + 2.0000000x", fit.FormatEquation())
    End Sub

End Class
