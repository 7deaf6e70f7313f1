Imports App.Tests.ProgramFixture

''' <summary>
''' xUnit runs the tests of one collection one after another, so these tests, which all drive the
''' shared Main form and CombustionModel state, never overlap.
''' </summary>
<Collection("Program")>
Public Class MenuTests

    ''' <summary>
    ''' Each tuple's second item lists six numbers in order: TrackPs minimum and maximum, TrackPd
    ''' minimum and maximum, then TrackPktBalPrs minimum and maximum. For Scale5 that is Ps
    ''' 150..250, Pd 350..450 and pocket balance 150..450, and the suction slider must then sit at
    ''' (150 + 250) \ 2 = 200. The third item is the exact text of lblPressure0, trailing space
    ''' included.
    ''' </summary>
    <Fact>
    Public Sub PressureScalesSetSliderRangesAndAxisLabels()
        ' Item, Ps range, Pd range, pocket-balance range and top label, in tenths of psig.
        Dim scales = {Tuple.Create(Main.Scale2, "3500 4500 7500 8500 3500 8500", "1 0 0 0 "),
                      Tuple.Create(Main.Scale3, "1500 2500 3500 4500 1500 4500", "5 0 0 "),
                      Tuple.Create(Main.Scale4, "750 1250 1750 2250 750 2250", "2 5 0 "),
                      Tuple.Create(Main.Scale5, "150 250 350 450 150 450", "5 0 "),
                      Tuple.Create(Main.Scale6, "9000 11000 19000 21000 9000 21000", "2 5 0 0 "),
                      Tuple.Create(Main.Scale1, "7000 8000 12000 13000 7000 13000", "1 5 0 0 ")}
        Run(Sub()
                For Each scale In scales
                    scale.Item1.PerformClick()
                    ' If the first click left the item unchecked, a second click checks it, so
                    ' every scale is tested while selected whatever its state was before.
                    If Not scale.Item1.Checked Then scale.Item1.PerformClick()
                    Assert.Equal(scale.Item2, String.Join(" ", Main.TrackPs.Minimum, Main.TrackPs.Maximum, Main.TrackPd.Minimum,
                                                          Main.TrackPd.Maximum, Main.TrackPktBalPrs.Minimum, Main.TrackPktBalPrs.Maximum))
                    Assert.Equal(scale.Item3, Main.lblPressure0.Text)
                    Assert.Equal((Main.TrackPs.Minimum + Main.TrackPs.Maximum) \ 2, Main.TrackPs.Value)
                    ' Exactly one of the six scale items may be checked after each choice.
                    Assert.Equal(1, {Main.Scale1, Main.Scale2, Main.Scale3, Main.Scale4, Main.Scale5, Main.Scale6}.Count(Function(m) m.Checked))
                Next
                ' Scale1 is chosen last, so this fixed figure checks the result the loop leaves
                ' behind.
                Assert.Equal("289.7", Main.lblResults00Val.Text)
            End Sub)
    End Sub

    ''' <summary>Loads file and checks that the load says it failed and clears the ready flag.</summary>
    Private Shared Sub LoadSaysItFailed(ByVal file As String)
        Dim message As String = ""
        ' The dialog answers are arranged before the click, because the load only returns once its
        ' dialogs have closed.
        AnswerFileDialog(file)
        AnswerWith("OK", Sub(f) message = DialogText(f))
        Main.LoadFile.PerformClick()
        Assert.Contains("error has occured loading in the file", message)
        ' A failed load must not leave CombustionModel.UpdatesSuspended set.
        Assert.False(CombustionModel.UpdatesSuspended)
    End Sub

    <Fact>
    Public Sub SaveAndLoadRoundTrip()
        ' The GUID in "N" form gives a unique name of 32 hex digits, so runs never share a file;
        ' the Finally block deletes it.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".apvm")
        Run(Sub()
                Try
                    Slide(Main.TrackBore, 1500)
                    Slide(Main.TrackPs, 7300)
                    ' Both sliders are moved away from their starting values before the results
                    ' are captured, so the later comparison shows that the load put them back.
                    Dim saved As String = Results()
                    AnswerFileDialog(file)
                    Main.SaveFile.PerformClick()
                    ' SaveCardFile writes 25 values through a BinaryWriter, so a length of 100
                    ' bytes means each value takes 4 bytes.
                    Assert.Equal(25 * 4, New IO.FileInfo(file).Length)
                    Main.cmdReset.PerformClick()
                    ' The reset must change the results, otherwise the comparison after loading
                    ' would pass even if the load did nothing.
                    Assert.NotEqual(saved, Results())
                    AnswerFileDialog(file)
                    Main.LoadFile.PerformClick()
                    Assert.Equal(1500, Main.TrackBore.Value)
                    Assert.Equal(7300, Main.TrackPs.Value)
                    Assert.Equal(saved, Results())

                    ' Keeping only the first 40 bytes leaves 10 of the 25 values, and the load of
                    ' that file must fail.
                    IO.File.WriteAllBytes(file, IO.File.ReadAllBytes(file).Take(40).ToArray())
                    LoadSaysItFailed(file)
                Finally
                    ' The reset runs even when an assertion fails, so the tests that follow start
                    ' from the reset state.
                    Main.cmdReset.PerformClick()
                    IO.File.Delete(file)
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub OldTextFilesLoadWithASavePromptOrSayWhyNot()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".txt")
        Run(Sub()
                Try
                    ' There are 23 values, one per line, in SaveCardFile's order without the two
                    ' pressure limits. Index 14 is suction pressure and index 19 is pocket balance
                    ' pressure, and both are given 7200.
                    Dim values As Integer() = {Main.TrackBore.Value, Main.TrackRod.Value, Main.TrackNumValves.Value, Main.TrackVND.Value,
                        Main.TrackConnRod.Value, Main.TrackStroke.Value, Main.TrackAtmPress.Value, Main.TrackGasK.Value,
                        Main.TrackSpecGrav.Value, Main.TrackFixClr.Value, Main.TrackPsDrop.Value, Main.TrackPdDrop.Value,
                        Main.TrackRfSuct.Value, Main.TrackRfDisch.Value, 7200, Main.TrackPd.Value, Main.TrackTs.Value,
                        Main.TrackSpeed.Value, Main.TrackVlvTiming.Value, 7200, Main.TrackPktClr.Value, Main.TrackLiner.Value,
                        Main.TrackTDCOffSet.Value}
                    IO.File.WriteAllLines(file, values.Select(Function(v) v.ToString()))
                    Dim prompt As String = ""
                    AnswerFileDialog(file)
                    ' The old-format prompt is answered "No", and the values must still be
                    ' applied: 7200 in the file shows as "720".
                    AnswerWith("No", Sub(f) prompt = DialogText(f))
                    Main.LoadFile.PerformClick()
                    Assert.Equal("720", Main.lblPsVal.Text)
                    Assert.Contains("old file format", prompt)

                    ' Changing only the suction value to 3000 must turn the same file into a
                    ' failed load.
                    values(14) = 3000
                    IO.File.WriteAllLines(file, values.Select(Function(v) v.ToString()))
                    LoadSaysItFailed(file)
                Finally
                    Main.cmdReset.PerformClick()
                    IO.File.Delete(file)
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub RealCardPulsationsRegenerateOnP()
        RunAndReset(Sub()
                Dim plain As String = CardSnapshot()
                Main.mnuNormalPulsations.PerformClick()
                Assert.True(CombustionModel.UseHarmonics)
                Dim normal As String = CardSnapshot()
                Assert.NotEqual(plain, normal)
                ' Raising OnKeyDown reaches HandlePulsationKey, and with a pulsation mode checked
                ' each P press must give a different card.
                Raise(Main, "OnKeyDown", New KeyEventArgs(Keys.P))
                Assert.NotEqual(normal, CardSnapshot())
                Main.mnuHighPulsations.PerformClick()
                ' Choosing high pulsations clears the normal item, as SelectHighPulsations does.
                Assert.False(Main.mnuNormalPulsations.Checked)
                ' The bound is 45 * 29 / 30 / 2 = 21.75.
                Assert.True(CombustionModel.SuctionHarmonics.Max() <= 45 * 29 / 30 / 2)
                Main.mnuHighPulsations.PerformClick()
                Assert.False(CombustionModel.UseHarmonics)
                ' A second click unchecks high pulsations, leaving neither mode checked. The
                ' regenerated card must then match the first snapshot exactly.
                Assert.Equal(plain, CardSnapshot())
            End Sub)
    End Sub

    <Fact>
    Public Sub UnitRecycleTakesOffFlowAndMixesTheGasTemperature()
        Run(Sub()
                Main.ShowUnitRecycle.PerformClick()
                Assert.True(Main.gbRecycle.Visible)
                Dim flow As Single = Val(Main.lblResults02Val.Text)
                Slide(Main.TrackOpenClosed, 50)
                Assert.Equal("50%", Main.lblRecycleVal1.Text)
                ' At 50% open, the flow must fall below 60% of the flow shown with the valve
                ' closed.
                Assert.True(Val(Main.lblResults02Val.Text) < flow * 0.6)
                Dim mixed As String = Main.lblCombinedGasTemp.Text
                Assert.StartsWith("Combined Gas Temperature = ", mixed)
                Slide(Main.TrackGasTemp, 180)
                Assert.Equal("180 °F", Main.lblRecycleVal2.Text)
                Assert.NotEqual(mixed, Main.lblCombinedGasTemp.Text)
                Main.ShowUnitRecycle.PerformClick()
                Assert.False(Main.gbRecycle.Visible)
                ' Hiding the panel must put the valve back to 0, restore the Joule-Thompson label
                ' and give the original flow exactly.
                Assert.Equal(0, Main.TrackOpenClosed.Value)
                Assert.Equal("Basic Joule-Thompson Effect will be Applied", Main.lblCombinedGasTemp.Text)
                Assert.Equal(flow, CSng(Val(Main.lblResults02Val.Text)))
                Slide(Main.TrackGasTemp, 120)
            End Sub)
    End Sub

    <Fact>
    Public Sub VariableStrokeScalesTheStrokeAndResetsWhenHidden()
        Run(Sub()
                Dim power As Single = Val(Main.lblResults00Val.Text)
                Main.varStroke.PerformClick()
                Assert.True(Main.gbVariableStroke.Visible)
                Slide(Main.TrackVarStroke, 50)
                ' The stroke must equal half the shown stroke, compared to 3 decimal places.
                Assert.Equal(Val(Main.lblStrokeVal.Text) / 2, CombustionModel.Stroke, 3)
                Assert.True(Val(Main.lblResults00Val.Text) < power * 0.7)
                Slide(Main.TrackVarStroke, 0)
                Slide(Main.TrackVarStroke, 100)
                ' Hiding the panel clicks cmdReset, so the power must return exactly to the value
                ' read before the panel was opened.
                Main.varStroke.PerformClick()
                Assert.False(Main.gbVariableStroke.Visible)
                Assert.Equal(power, CSng(Val(Main.lblResults00Val.Text)))
            End Sub)
    End Sub

    <Fact>
    Public Sub HelpScreenAndCompressorResourcesOpen()
        Run(Sub()
                Main.HelpScreen.PerformClick()
                ' Single fails unless exactly one InfoForm is open, so a second copy of the help
                ' window would also fail the test.
                Dim help As Form = Application.OpenForms.OfType(Of InfoForm)().Single()
                Assert.Contains("Pkt Bal Prs", FindAll(Of TextBox)(help).Single().Text)
                help.Close()
                Main.CompRes.PerformClick()
                Dim resources As Form = Application.OpenForms.OfType(Of Compressor_Resources.frmCompressorResourcesMain)().Single()
                Assert.Equal("Compressor Resources", resources.Text)
                resources.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub ManualSaysWhenItCannotOpen()
        Run(Sub()
                Dim message As String = ""
                AnswerWith("OK", Sub(f) message = DialogText(f))
                Main.mnuManual.PerformClick()
                ' With the manual unavailable, the click must report this in a message box and not
                ' throw.
                Assert.Contains("Unable to open the software manual", message)
            End Sub)
    End Sub

End Class
