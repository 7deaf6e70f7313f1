Imports App.Tests.ProgramFixture

<Collection("Program")>
Public Class SlippageTests

    ''' <summary>Opens Emulate Slippage from the menu and runs steps in the window while it is open.</summary>
    Private Shared Sub InSlippageWindow(ByVal steps As Action(Of frmNORLETECModeInputs))
        ' The window is modal, so the menu click below does not return until it closes. The steps
        ' run from the AnswerDialog timer inside that modal loop.
        Run(Sub()
                Dim failure As Exception = Nothing
                AnswerDialog(Function(f) TypeOf f Is frmNORLETECModeInputs,
                             Sub(f)
                                 ' The window is closed in Finally even when a step fails, because
                                 ' otherwise the menu click would never return and the test would
                                 ' hang.
                                 Try
                                     steps(f)
                                 Catch ex As Exception
                                     failure = ex
                                 Finally
                                     f.Close()
                                 End Try
                             End Sub)
                Main.mnuNORLETECMode.PerformClick()
                ' After the window closes the menu item must be unchecked. Reset then returns the
                ' sliders the steps moved.
                Assert.False(Main.mnuNORLETECMode.Checked)
                Main.cmdReset.PerformClick()
                ' The failure is rethrown only after the window is closed, with the original kept
                ' as the inner exception.
                If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
            End Sub)
    End Sub

    <Fact>
    Public Sub LeaksChangeTheCardAndTheDiagnosis()
        InSlippageWindow(
            Sub(w)
                ' The base card has to be shown for the slippage comparison to work, so this is
                ' checked as a starting condition.
                Assert.True(Main.chkBase.Checked)
                w.optPdLeak.Checked = True
                ' With the scroll bar still at its start the diagnosis is Healthy. The leak
                ' appears once the scroll bar is moved.
                Assert.Equal("Healthy", w.lblLeakType.Text)
                Dim card As String = CardSnapshot()
                w.HScrollBar1.Value = 40
                Assert.NotEqual(card, CardSnapshot())
                Assert.Equal("Disch. Leak", w.lblLeakType.Text)
                Assert.Equal("-0.133", w.lblSlope.Text)
                w.optPsLeak.Checked = True
                Assert.Equal("Suct. Leak", w.lblLeakType.Text)
                w.optRingLeak.Checked = True
                Assert.Equal("Ring Leak", w.lblLeakType.Text)
                ' Switching to full data must keep the same diagnosis for the same leak.
                w.optFullData.Checked = True
                w.optPdLeak.Checked = True
                Assert.Equal("Disch. Leak", w.lblLeakType.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub DiagnosisFollowsTheLimitsTypedInTheUnitBoxes()
        InSlippageWindow(
            Sub(w)
                w.optRingLeak.Checked = True
                w.HScrollBar1.Value = 20
                ' Raising Leave is what makes the unit box commit typed text, so the label is read
                ' only after it.
                Dim diagnosis = Function(box As UnitConversion.UnitConvert, typed As String) As String
                                    box.ActualText = typed
                                    Raise(box, "OnLeave")
                                    Return w.lblLeakType.Text
                                End Function
                Assert.Equal("Ring Leak", w.lblLeakType.Text)
                ' Raising the minimum R squared turns the ring leak to Healthy. The flat slope
                ' limit then moves it to suction, 0.6 makes it Unknown, and a slope of 5 brings
                ' back the ring leak.
                Assert.Equal("Healthy", diagnosis(w.ucRSqrMin, "0.5"))
                Assert.Equal("Suct. Leak", diagnosis(w.ucFlatSlopeVal, "0.05"))
                Assert.Equal("Unknown", diagnosis(w.ucRSqrMin, "0.6"))
                Assert.Equal("Ring Leak", diagnosis(w.ucFlatSlopeVal, "5"))
                ' The typed 5 is clamped to 1.000 in the box itself.
                Assert.Equal("1.000", w.ucFlatSlopeVal.ActualText)
                ' At 1.5 % the last level falls a rounding error below the lower pressure.
                w.lblLeakType.Text = ""
                Assert.Equal("Ring Leak", diagnosis(w.ucPercDownFromPdToe, "1.5"))
            End Sub)
    End Sub

    <Fact>
    Public Sub ProfileAxisTakesInRatiosFarFromTheBase()
        InSlippageWindow(
            Sub(w)
                ' Maximum fixed clearance with a 40 % rise from the suction toe gives ratios far
                ' from the base. The axis must then start at 0% and the magenta profile must still
                ' be drawn.
                Slide(Main.TrackFixClr, Main.TrackFixClr.Maximum)
                w.optPsLeak.Checked = True
                w.ucPercUpFromPsToe.ActualText = "40"
                w.HScrollBar1.Value = 55
                Assert.Equal("0%", w.lblYMin.Text)
                Assert.True(CountPixels(Color.Magenta, w.pb.Image) > 0)
            End Sub)
    End Sub

    <Fact>
    Public Sub CaptureDataPutsTheTableOnTheClipboard()
        InSlippageWindow(
            Sub(w)
                w.optPsLeak.Checked = True
                w.HScrollBar1.Value = 10
                Dim message As String = ""
                ' The message box is modal, so its answer has to be set up before the click.
                AnswerWith("OK", Sub(f) message = DialogText(f))
                w.cmdCaptureData.PerformClick()
                Assert.Contains("Data placed", message)
                Dim rows As String() = Clipboard.GetText().Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                Assert.Equal("NORLETEC P-V Cards", rows(0))
                Assert.Equal("Suction Pressure:" & vbTab & Main.lblPsVal.Text & vbTab & "psiG", rows(1))
                ' The copy has six header rows and 360 data rows. Full data below gives 3600 rows.
                Assert.Equal(6 + 360, rows.Length)
                Dim first As String() = rows(6).Split(vbTab)
                ' With a rod the first data row is taken from table index 1800, otherwise from
                ' index 0.
                Dim start As Integer = If(Val(Main.lblRodVal.Text) > 0, 1800, 0)
                Assert.Equal({"0.0000", CombustionModel.BaseCardTable(start, 1).ToString("0.000"), CombustionModel.ResultTable(start).ToString("0.000")}, first)

                ' With a rod the rows start half a turn on, then go on from the turn's start.
                Slide(Main.TrackRod, 200)
                w.optFullData.Checked = True
                AnswerWith("OK")
                w.cmdCaptureData.PerformClick()
                rows = Clipboard.GetText().Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                Assert.Equal(6 + 3600, rows.Length)
                ' Data row 2700 with a start of 1800 wraps past the turn's end of 3600 to table
                ' index 900.
                Assert.Equal(CombustionModel.BaseCardTable(900, 1).ToString("0.000"), rows(6 + 2700).Split(vbTab)(1))

                Main.chkBase.Checked = False
                w.HScrollBar1.Value = 11
                ' With the base card hidden, capture is refused with a message instead of copying.
                Assert.True(w.lblShowBase.Visible)
                AnswerWith("OK", Sub(f) message = DialogText(f))
                w.cmdCaptureData.PerformClick()
                Assert.Contains("'Show Base' must be checked", message)
            End Sub)
    End Sub

End Class
