' Handles the main form's menus: two pressure-scale choices that rescale the sliders, axis labels
' and chart; help items for the info form, licence view and manual; quit; the compressor resources
' window; a draggable zoom view; and a prompt before installing downloaded updates. Both scale
' handlers follow the same order: clear the other scale items and chkBase, suspend the combustion
' model, re-range and centre the three pressure sliders, resume the model, then set the drawing
' scale, regenerate pulsations if needed, redraw and refresh results. The zoom toggle and the
' mouse handlers share the _zoomDisabled flag, and the drag handlers share the grab point recorded
' on mouse move.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Quarter and three-quarter marks of the current pressure scale, and its step size; each scale
    ''' handler sets all three, with step 1 for the 50 scale and 25 for the 2500 scale.
    ''' </summary>
    Private _pressureQuarter, _pressureThreeQuarters, _pressureStep As Single

#Region "Scale Menu"

    ''' <summary>
    ''' Switches to the 50-to-10 scale. With Low 50 and High 10, interval is (50-10)\4 = 10, so the
    ''' quarter mark is 20 and the three-quarter mark 40, and lblPressure0 to lblPressure4 read 50,
    ''' 40, 30, 20, 10.
    ''' </summary>
    Private Sub ApplyScale50(sender As Object, e As EventArgs) Handles Scale5.Click

        'Metric R22

        If Scale5.Checked = True Then
            Scale2.Checked = False
            Scale3.Checked = False
            Scale4.Checked = False
            Scale1.Checked = False
            Scale6.Checked = False

            ' CheckState converts to True for Checked or Indeterminate; chkBase is cleared for the
            ' rescale and put back at the end so the user's setting survives.
            Dim StartCheckBase As Boolean = chkBase.CheckState
            chkBase.Checked = False

            Dim Low As Long = 50
            Dim High As Long = 10
            _pressureStep = 1
            Dim interval = (Low - High) \ 4

            _pressureQuarter = High + 1 * interval
            _pressureThreeQuarters = High + 3 * interval

            ' Model updates are held while the three sliders are re-ranged and recentred, and
            ' released before drawing.
            CombustionModel.UpdatesSuspended = True

            ' Slider units are pressure times 10, spanning 5 either side of the mark, so suction
            ' runs 150 to 250 here. Each Update call after re-ranging picks up any value the new
            ' range has clamped.
            TrackPs.Minimum = (_pressureQuarter - 5) * 10
            TrackPs.Maximum = (_pressureQuarter + 5) * 10
            UpdateSuctionPressure()

            TrackPd.Minimum = (_pressureThreeQuarters - 5) * 10
            TrackPd.Maximum = (_pressureThreeQuarters + 5) * 10
            UpdateDischPressure()

            ' The balance slider spans from the bottom of the suction range to the top of the
            ' discharge range, 150 to 450 here.
            TrackPktBalPrs.Minimum = (_pressureQuarter - 5) * 10
            TrackPktBalPrs.Maximum = (_pressureThreeQuarters + 5) * 10
            UpdatePktBalPressure()

            lblPressure0.Text = SpaceOutDigits(Low)
            lblPressure1.Text = SpaceOutDigits(_pressureThreeQuarters)
            lblPressure2.Text = SpaceOutDigits(High + 2 * interval)
            lblPressure3.Text = SpaceOutDigits(_pressureQuarter)
            lblPressure4.Text = SpaceOutDigits(High)

            ' Centres each slider: suction (250+150)\2 = 200, discharge 400, and balance pressure
            ' starts equal to suction at 200.
            TrackPs.Value = (TrackPs.Maximum + TrackPs.Minimum) \ 2
            UpdateSuctionPressure()

            TrackPd.Value = (TrackPd.Maximum + TrackPd.Minimum) \ 2
            UpdateDischPressure()

            TrackPktBalPrs.Value = TrackPs.Value
            UpdatePktBalPressure()

            CombustionModel.UpdatesSuspended = False

            ' The chart's pressure axis is set from Low and High only after the sliders settle;
            ' pulsations are regenerated when the real card is shown so DrawChart uses them.
            _maxPressure = Low
            _minPressure = High
            ApplyDrawingScale(CardPictureBox.Width, CardPictureBox.Height, 0, 1, _maxPressure, _minPressure)

            If ShowRealCard.Checked Then GeneratePulsations()

            DrawChart()
            UpdateResults()

            chkBase.Checked = StartCheckBase

        End If
    End Sub

    ''' <summary>
    ''' Same steps as the 50 scale with a 100-unit slider margin. interval = (2500-500)\4 = 500, so
    ''' the marks are 1000 and 2000; suction runs 9000 to 11000 and centres at 10000, discharge runs
    ''' 19000 to 21000 centred at 20000, and balance runs 9000 to 21000 starting at 10000.
    ''' </summary>
    Private Sub ApplyScale2500(sender As Object, e As EventArgs) Handles Scale6.Click

        'Metric R410

        If Scale6.Checked = True Then
            Scale2.Checked = False
            Scale3.Checked = False
            Scale4.Checked = False
            Scale5.Checked = False
            Scale1.Checked = False

            Dim StartCheckBase As Boolean = chkBase.CheckState
            chkBase.Checked = False

            Dim Low As Long = 2500
            Dim High As Long = 500
            _pressureStep = 25
            Dim interval = (Low - High) \ 4

            _pressureQuarter = High + 1 * interval
            _pressureThreeQuarters = High + 3 * interval

            CombustionModel.UpdatesSuspended = True

            TrackPs.Minimum = (_pressureQuarter - 100) * 10
            TrackPs.Maximum = (_pressureQuarter + 100) * 10
            UpdateSuctionPressure()

            TrackPd.Minimum = (_pressureThreeQuarters - 100) * 10
            TrackPd.Maximum = (_pressureThreeQuarters + 100) * 10
            UpdateDischPressure()

            TrackPktBalPrs.Minimum = (_pressureQuarter - 100) * 10
            TrackPktBalPrs.Maximum = (_pressureThreeQuarters + 100) * 10
            UpdatePktBalPressure()

            lblPressure0.Text = SpaceOutDigits(Low)
            lblPressure1.Text = SpaceOutDigits(_pressureThreeQuarters)
            lblPressure2.Text = SpaceOutDigits(High + 2 * interval)
            lblPressure3.Text = SpaceOutDigits(_pressureQuarter)
            lblPressure4.Text = SpaceOutDigits(High)

            TrackPs.Value = (TrackPs.Maximum + TrackPs.Minimum) \ 2
            UpdateSuctionPressure()

            TrackPd.Value = (TrackPd.Maximum + TrackPd.Minimum) \ 2
            UpdateDischPressure()

            TrackPktBalPrs.Value = TrackPs.Value
            UpdatePktBalPressure()

            CombustionModel.UpdatesSuspended = False

            _maxPressure = Low
            _minPressure = High
            ApplyDrawingScale(CardPictureBox.Width, CardPictureBox.Height, 0, 1, _maxPressure, _minPressure)


            If ShowRealCard.Checked Then GeneratePulsations()

            DrawChart()
            UpdateResults()

            chkBase.Checked = StartCheckBase

        End If

    End Sub

#End Region

#Region "Help Menu"

    Private Sub ShowInfoForm(sender As Object, e As EventArgs) Handles HelpScreen.Click

        'When "Help Screen" item is selected, the help screen is displayed
        My.Forms.InfoForm.Show()

    End Sub

    Private Sub ShowLicenseAgreement(sender As Object, e As EventArgs) Handles mnuLicenseAgreement.Click

        ' Reuses the licence dialog as a read-only licence view, with no reject button or
        ' text box and an accept button reading "Ok".
        My.Forms.LicenseForm.cmdReject.Visible = False
        My.Forms.LicenseForm.TextBox1.Visible = False
        My.Forms.LicenseForm.cmdAccept.Text = "Ok"

        My.Forms.LicenseForm.ShowDialog()

    End Sub

    Private Sub OpenManual(sender As Object, e As EventArgs) Handles mnuManual.Click

        Try
            ' Opens the PDF from the program's folder with whatever program the system associates
            ' with it; any exception, such as a missing file or no PDF viewer, shows the message
            ' below instead.
            Process.Start(My.Application.Info.DirectoryPath & "\eRCM P-V Card Modeler Manual.pdf")
        Catch ex As Exception
            Dim ManualError As New NORLETEC_Message_Box.NORLETECMsgBox
            Dim Message As String = "Unable to open the software manual. Verify that you have Adobe Reader installed and that the manual is located in the installation directory of this program."
            ManualError.Display(Message, MsgBoxStyle.OkOnly, "eRCM NIST Software", "", "Ok", "", Nothing, Nothing)
        End Try

    End Sub

#End Region

#Region "File Menu"

    Private Sub CloseForm(sender As Object, e As EventArgs) Handles CloseProgram.Click

        'When "Quit" item is selected by user, program is closed
        Me.Close()

    End Sub

#End Region

#Region "Compressor Resources Menu"

    ''' <summary>
    ''' Keeps a single resources window: a visible one is brought forward, otherwise a new one is
    ''' created offset from this form.
    ''' </summary>
    Private Sub ShowResourcesForm(sender As Object, e As EventArgs) Handles CompRes.Click

        'Make form show up a little to the right of form
        Dim x As Integer = Me.Width / 4
        Dim y As Integer = Me.Height / 4
        Dim formLoc_x As Integer = Me.Location.X
        Dim formLoc_y As Integer = Me.Location.Y

        If _compressorMain.Visible = True Then
            ' Setting TopMost on then off raises the window to the front without leaving it pinned
            ' above other windows.
            _compressorMain.TopMost = True
            _compressorMain.TopMost = False
            Exit Sub
        End If

        'Create new version of form if doesn't exist
        _compressorMain = New Compressor_Resources.frmCompressorResourcesMain
        _compressorMain.Location = New Point(formLoc_x + x, formLoc_y + y)
        _compressorMain.Show()

    End Sub

#End Region

#Region "Zoom Events"

    ''' <summary>
    ''' The repaint timer and _zoomDisabled follow the menu check: both enabled for zoom on, the
    ''' timer stopped and the flag set for zoom off.
    ''' </summary>
    Private Sub ToggleZoomView(sender As Object, e As EventArgs) Handles mnuZoom.CheckedChanged
        If mnuZoom.Checked = True Then
            pbZoomedImg.Visible = True
            RepaintTimer.Enabled = True
            _zoomDisabled = False
        Else
            pbZoomedImg.Visible = False
            RepaintTimer.Enabled = False
            _zoomDisabled = True
        End If
    End Sub

    Private Sub UncheckZoomMenu(sender As Object, e As EventArgs) Handles pbZoomedImg.DoubleClick
        ' Unchecking raises CheckedChanged, so ToggleZoomView hides the picture and stops the
        ' timer.
        mnuZoom.Checked = False
    End Sub
#Region "Moving PictureBox"
    ' When the mouse is over the zoomed picture, sets a flag so moving of 
    ' the zoomed image with the mouse doesn't move the cursor.
    Private Sub PauseZoomRepaint(ByVal sender As Object, ByVal e As EventArgs) Handles pbZoomedImg.MouseEnter
        _zoomDisabled = True
    End Sub

    ' When the mouse leaves the zoomed picture, sets a flag so moving of
    ' the zoomed picture is allowed.
    Private Sub ResumeZoomRepaint(ByVal sender As Object, ByVal e As EventArgs) Handles pbZoomedImg.MouseLeave
        _zoomDisabled = False
    End Sub

    ' Makes zoomed image follow the mouse.
    Dim _dragStartX As Single
    ''' <summary>
    ''' With no button down, records where the cursor sits inside the picture; while a button is
    ''' held, moves the picture by the cursor's distance from that point, so the same spot stays
    ''' under the cursor. Example: grabbed at X 40, cursor reported at 55, picture moves 15 right.
    ''' </summary>
    Private Sub PanZoomedImage(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pbZoomedImg.MouseMove
        ' Turns off the form's autosizing so moving the picture past an edge does not grow the
        ' form.
        Me.AutoSize = False
        If e.Button = Windows.Forms.MouseButtons.None Then  'tracking mouse movement
            _dragStartX = e.X
            _dragStartY = e.Y
        Else                                                'dragging the image
            pbZoomedImg.Left = pbZoomedImg.Left + (e.X - _dragStartX)
            pbZoomedImg.Top = pbZoomedImg.Top + (e.Y - _dragStartY)
        End If
    End Sub

    ''' <summary>
    ''' After a drag, pulls the picture back inside the form's outer width and height. Example: form
    ''' 800 wide, picture 300 wide at X 600 ends at 900, so X becomes 500. The right check runs
    ''' before the left, so a picture wider than the form ends at X 0.
    ''' </summary>
    Private Sub ClampZoomedImage(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pbZoomedImg.MouseUp
        'Has Point exceeded left or right(+) border of form?
        If pbZoomedImg.Location.X + pbZoomedImg.Width > Me.Width Then
            pbZoomedImg.Location = New Point(Me.Width - pbZoomedImg.Width, pbZoomedImg.Location.Y)
        End If
        'Has Point exceeded left or right(-) border of form?
        If pbZoomedImg.Location.X < 0 Then
            pbZoomedImg.Location = New Point(0, pbZoomedImg.Location.Y)
        End If
        'Has Point exceeded top or bottom(+) border of form?
        If pbZoomedImg.Location.Y + pbZoomedImg.Height > Me.Height Then
            pbZoomedImg.Location = New Point(pbZoomedImg.Location.X, Me.Height - pbZoomedImg.Height)
        End If
        'Has Point exceeded top or bottom(-) border of form?
        If pbZoomedImg.Location.Y < 0 Then
            pbZoomedImg.Location = New Point(pbZoomedImg.Location.X, 0)
        End If

    End Sub
#End Region
#End Region

#Region "Automatic Updates"
    'Lets user determine if they want to install updates after they download them. That way they
    'can leave the program open if they want until they are ready to close the program for updates.
    Private Sub ConfirmUpdateInstall(sender As Object, e As wyDay.Controls.BeforeArgs) Handles AutomaticUpdater1.BeforeInstalling
        Dim AskForUpdate As New NORLETEC_Message_Box.NORLETECMsgBox
        Dim AnswerYesOrNo As DialogResult = AskForUpdate.Display("Installing updates will restart the application. Be sure to save your work. Install updates now?", MsgBoxStyle.YesNo, "PV Card Modeling", "Yes", "No", "", Nothing, Nothing)

        ' Only a No answer cancels; any other result lets the installer proceed and restart the
        ' program.
        If AnswerYesOrNo = DialogResult.No Then
            AutomaticUpdater1.Cancel()
        End If
    End Sub
#End Region

End Class
