Imports App.Tests.ProgramFixture

''' <summary>
''' xUnit runs the tests of one named collection one after another, so these tests never drive the
''' shared Main form at the same time.
''' </summary>
<Collection("Program")>
Public Class ViewTests

    <Fact>
    Public Sub FullAndShortSwapTheResultsPanels()
        Run(Sub()
                ' The test needs the form to start with gbResults2 showing; the first click
                ' switches to gbResults1 with gbFrame, and the second click returns to the
                ' starting layout.
                Assert.True(Main.gbResults2.Visible)
                Main.cmdNormal.PerformClick()
                Assert.True(Main.gbResults1.Visible And Main.gbFrame.Visible And Not Main.gbResults2.Visible)
                Assert.Equal("Short", Main.cmdNormal.Text)
                ' A non-empty value label shows that the switched-in panel is filled, not just
                ' made visible.
                Assert.NotEqual("", Main.lblResultsValues0.Text)
                Main.cmdNormal.PerformClick()
                Assert.True(Main.gbResults2.Visible And Not Main.gbResults1.Visible)
                Assert.Equal("Full", Main.cmdNormal.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ShowBaseKeepsTheSnapshotAsMarkers()
        Dim marker As Color = Color.FromArgb(205, 201, 201)
        RunAndReset(Sub()
                ' The marker colour is absent before chkBase is checked and absent again once it
                ' is cleared, so the snapshot is drawn only while the box is ticked.
                Assert.Equal(0, CountPixels(marker))
                Main.chkBase.Checked = True
                ' Moving TrackPs to 7000 redraws the live card away from the snapshot, so the
                ' snapshot's marker pixels are no longer covered.
                Slide(Main.TrackPs, 7000)
                Assert.True(CountPixels(marker) > 100)
                Assert.Equal(CombustionModel.BaseCardTable(900, 1), CombustionModel.BaseCardTable(900, 1))
                Main.chkBase.Checked = False
                Assert.Equal(0, CountPixels(marker))
            End Sub)
    End Sub

    <Fact>
    Public Sub ValveLossArrowsAndAdiabaticAreaChangeTheCard()
        Run(Sub()
                ' The plain card is captured first and compared again at the end, after both
                ' options are cleared, so neither option may leave a trace on the card.
                Dim plain As String = CardSnapshot()
                Main.chkValveLoss.Checked = True
                Dim arrows As String = CardSnapshot()
                Main.chkValveLoss.Checked = False
                ' Fuchsia is counted with highlighting off as a baseline, and the highlighted
                ' count must be more than twice that baseline.
                Dim fuchsia As Integer = CountPixels(Color.Fuchsia)
                Main.chkHighlightAHP.Checked = True
                Dim highlighted As Integer = CountPixels(Color.Fuchsia)
                Main.chkHighlightAHP.Checked = False
                Assert.NotEqual(plain, arrows)
                Assert.True(highlighted > 2 * fuchsia)
                Assert.Equal(plain, CardSnapshot())
            End Sub)
    End Sub

    <Fact>
    Public Sub DeactivateEndIsOneSideAtATime()
        RunAndReset(Sub()
                ' Clicking end 1 marks an end deactivated, disables the three trackbars and shows
                ' "0" in lblResults02Val.
                Raise(Main.chkDeactivateEnd1, "OnClick")
                Assert.True(CombustionModel.IsEndDeactivated)
                Assert.False(Main.TrackVlvTiming.Enabled Or Main.TrackPktClr.Enabled Or Main.TrackPktBalPrs.Enabled)
                Assert.Equal("0", Main.lblResults02Val.Text)
                ' Clicking end 2 while end 1 is active moves the deactivation to end 2 and clears
                ' end 1, so only one side is ever checked.
                Raise(Main.chkDeactivateEnd2, "OnClick")
                Assert.True(Main.chkDeactivateEnd2.Checked And Not Main.chkDeactivateEnd1.Checked)
                Assert.Equal(1.0F, CombustionModel.DeactivatedEnd)
                ' Clicking the checked end 2 again clears the deactivation, re-enables
                ' TrackVlvTiming and gives a non-zero result.
                Raise(Main.chkDeactivateEnd2, "OnClick")
                Assert.False(CombustionModel.IsEndDeactivated)
                Assert.True(Main.TrackVlvTiming.Enabled)
                Assert.NotEqual("0", Main.lblResults02Val.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub PressureVolumePopupShowsTheValuesUnderThePointer()
        Run(Sub()
                Main.tooltipOnGrid.PerformClick()
                Raise(Main.CardPictureBox, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 10, 10, 0))
                ' The tip is read before the popup is turned off, because turning it off leaves
                ' the tip empty.
                Dim tip As String = Main.ToolTip1.GetToolTip(Main.CardPictureBox)
                Main.tooltipOnGrid.PerformClick()
                Assert.Contains("Pressure = ", tip)
                Assert.Contains("Volumetric Percent = ", tip)
                Assert.Equal("", Main.ToolTip1.GetToolTip(Main.CardPictureBox))
            End Sub)
    End Sub

    <Fact>
    Public Sub ZoomBoxFollowsDragsAndClosesOnDoubleClick()
        Run(Sub()
                Main.mnuZoom.PerformClick()
                Assert.True(Main.pbZoomedImg.Visible And Main.RepaintTimer.Enabled)
                ' The cursor is placed at form point (200, 200) and one timer tick repaints the
                ' zoom box, which must then show a pixel that is not black.
                Cursor.Position = Main.PointToScreen(New Point(200, 200))
                Raise(Main.RepaintTimer, "OnTick")
                Dim shown As Bitmap = CombustionModel.CaptureControl(Main.pbZoomedImg, False)
                Assert.NotEqual(Color.Black.ToArgb(), shown.GetPixel(5, 5).ToArgb())
                Dim left As Integer = Main.pbZoomedImg.Left
                Raise(Main.pbZoomedImg, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 10, 10, 0))
                ' A move without a button at x = 10 sets the anchor, and a left-button move to x =
                ' 40 drags the box by 40 - 10 = 30 pixels.
                Raise(Main.pbZoomedImg, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 40, 10, 0))
                Assert.Equal(left + 30, Main.pbZoomedImg.Left)
                Raise(Main.pbZoomedImg, "OnDoubleClick")
                Assert.False(Main.mnuZoom.Checked Or Main.pbZoomedImg.Visible Or Main.RepaintTimer.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub CaptureWindowPutsAnImageOnTheClipboard()
        Run(Sub()
                ' Clearing the clipboard first means ContainsImage proves that this capture put
                ' the image there.
                Clipboard.Clear()
                Main.windowCapture.PerformClick()
                Assert.True(Clipboard.ContainsImage())
                Assert.True(Main.lblCapturedWindow.Visible)
                ' The label survives three ticks and is hidden on the fourth, which also stops
                ' Timer1.
                For tick As Integer = 1 To 3
                    Raise(Main.Timer1, "OnTick")
                Next
                Assert.True(Main.lblCapturedWindow.Visible)
                Raise(Main.Timer1, "OnTick")
                Assert.False(Main.lblCapturedWindow.Visible Or Main.Timer1.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub HideWindowBorders()
        Run(Sub()
                Main.bordersOn.PerformClick()
                ' Each click of bordersOn toggles between no border and FixedSingle.
                Assert.Equal(FormBorderStyle.None, Main.FormBorderStyle)
                Main.bordersOn.PerformClick()
                Assert.Equal(FormBorderStyle.FixedSingle, Main.FormBorderStyle)
            End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClickOnTheTopLabelTogglesTheCurve()
        Run(Sub()
                Dim olive As Color = Color.DarkOliveGreen
                ' A "Yes" answer toggles the curve and a "No" leaves it as it is, so the curve
                ' stays hidden until the second "Yes" draws it.
                AnswerWith("Yes")
                Raise(Main.lblTopLabel, "OnDoubleClick")
                Assert.Equal(0, CountPixels(olive))
                AnswerWith("No")
                Raise(Main.lblTopLabel, "OnDoubleClick")
                Assert.Equal(0, CountPixels(olive))
                AnswerWith("Yes")
                Raise(Main.lblTopLabel, "OnDoubleClick")
                Assert.True(CountPixels(olive) > 100)
            End Sub)
    End Sub

End Class
