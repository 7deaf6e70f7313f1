Imports App.Tests.ProgramFixture

<Collection("Program")>
Public Class SliderTests

    ''' <summary>
    ''' The tracks are moved one after another without a reset, so each one is compared with the
    ''' state the previous track left.
    ''' </summary>
    Private Shared Sub EachSliderMovesTheCard(ByVal ParamArray tracks As TrackBar())
        RunAndReset(Sub()
                For Each track As TrackBar In tracks
                    ' Both the four results and the card's PNG are compared, so a change in either
                    ' one counts as the slider having an effect.
                    Dim before As String = Results() & CardSnapshot()
                    ' The step is the larger of SmallChange and a third of the room left. For
                    ' example, value 100 with Maximum 400 moves to 200.
                    Slide(track, track.Value + Math.Max(track.SmallChange, (track.Maximum - track.Value) \ 3))
                    Assert.True(before <> Results() & CardSnapshot(), track.Name & " left the card as it was")
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub CylinderEndItemsMoveTheCard()
        EachSliderMovesTheCard(Main.TrackBore, Main.TrackRod, Main.TrackNumValves, Main.TrackVND, Main.TrackLiner,
                               Main.TrackFixClr, Main.TrackPsDrop, Main.TrackPdDrop, Main.TrackRfSuct, Main.TrackRfDisch)
    End Sub

    <Fact>
    Public Sub FrameAndGasItemsMoveTheCard()
        EachSliderMovesTheCard(Main.TrackStroke, Main.TrackConnRod, Main.TrackAtmPress, Main.TrackGasK, Main.TrackSpecGrav)
    End Sub

    <Fact>
    Public Sub OperatingItemsMoveTheCard()
        EachSliderMovesTheCard(Main.TrackPs, Main.TrackPd, Main.TrackTs, Main.TrackSpeed, Main.TrackVlvTiming,
                               Main.TrackPktClr, Main.TrackPktBalPrs)
    End Sub

    <Fact>
    Public Sub OperatingItemsShowTheirValues()
        RunAndReset(Sub()
                Slide(Main.TrackPs, 7600)
                Slide(Main.TrackPd, 12300)
                Slide(Main.TrackTs, 804)
                Slide(Main.TrackSpeed, 12030)
                Slide(Main.TrackPktClr, 53)
                ' The labels do not show the raw slider values. These expected texts fix how each
                ' slider's value is scaled and rounded for display.
                Assert.Equal({"760", "1230", "80", "1205", "5.5"},
                             {Main.lblPsVal.Text, Main.lblPdVal.Text, Main.lblTsVal.Text, Main.lblSpeedVal.Text, Main.lblPktClrVal.Text})
                ' The label shows 5.5 while the model holds 0.055, which puts the label in percent
                ' of the model's fraction.
                Assert.Equal(0.055F, CombustionModel.PocketClearance, 4)
            End Sub)
    End Sub

    <Fact>
    Public Sub PocketBalanceStaysBetweenPsAndPd()
        RunAndReset(Sub()
                Slide(Main.TrackPktClr, 100)
                ' At either end of its slider, the balance pressure must read the same as the
                ' suction or discharge label.
                Slide(Main.TrackPktBalPrs, Main.TrackPktBalPrs.Minimum)
                Assert.Equal(Main.lblPsVal.Text, Main.lblPktBalPrsVal.Text)
                Slide(Main.TrackPktBalPrs, Main.TrackPktBalPrs.Maximum)
                Assert.Equal(Main.lblPdVal.Text, Main.lblPktBalPrsVal.Text)
                Slide(Main.TrackPktBalPrs, 10000)
                Assert.Equal("1000", Main.lblPktBalPrsVal.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub StrokeIsKeptAtMostHalfTheConnectingRod()
        RunAndReset(Sub()
                Slide(Main.TrackConnRod, Main.TrackConnRod.Minimum)
                ' Val reads the leading number of a label with a period as the decimal mark,
                ' whatever the thread culture.
                Assert.True(Val(Main.lblConnRodVal.Text) >= 2 * Val(Main.lblStrokeVal.Text))
                ' The limit is tested from both sides: first the rod is shortened, then the stroke
                ' is lengthened.
                Slide(Main.TrackStroke, Main.TrackStroke.Maximum)
                Assert.True(Val(Main.lblStrokeVal.Text) <= Val(Main.lblConnRodVal.Text) / 2)
            End Sub)
    End Sub

    <Fact>
    Public Sub FixedClearanceBoxIsClampedOnLeaving()
        RunAndReset(Sub()
                ' 250 is above the range and is clamped to 200, which the model holds as 2.0, a
                ' hundredth of the shown value.
                Main.txtFixClr.Text = "250"
                Raise(Main.txtFixClr, "OnLeave")
                Assert.Equal("200", Main.lblFixClrVal.Text)
                Assert.Equal(2.0F, CombustionModel.FixedClearance)
                ' Both 0.5 and an empty box come back as 1, so 1 is the lower limit and also the
                ' value an empty box takes.
                Main.txtFixClr.Text = "0.5"
                Raise(Main.txtFixClr, "OnLeave")
                Assert.Equal("1", Main.txtFixClr.Text)
                Assert.Equal(0.01F, CombustionModel.FixedClearance)
                Main.txtFixClr.Text = ""
                Raise(Main.txtFixClr, "OnLeave")
                Assert.Equal("1", Main.txtFixClr.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ResetPutsEverySliderBack()
        ' Plain Run is used here because clicking Reset is itself what is tested.
        Run(Sub()
                Dim tracks As TrackBar() = {Main.TrackBore, Main.TrackRod, Main.TrackStroke, Main.TrackGasK, Main.TrackPs,
                                            Main.TrackPd, Main.TrackTs, Main.TrackSpeed, Main.TrackPktClr, Main.TrackFixClr}
                Dim starting As String = Results()
                For Each track As TrackBar In tracks
                    ' Each track moves a quarter of its remaining room, so a track already at
                    ' Maximum stays put.
                    Slide(track, track.Value + (track.Maximum - track.Value) \ 4)
                Next
                Assert.NotEqual(starting, Results())
                Main.cmdReset.PerformClick()
                For Each track As TrackBar In tracks
                    ' Each TrackBar's Tag holds the value Reset must restore.
                    Assert.Equal(CInt(track.Tag), track.Value)
                Next
                Assert.Equal(starting, Results())
            End Sub)
    End Sub

End Class
