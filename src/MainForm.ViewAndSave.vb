' Window-level behaviour of the P-V card form: a magnifier, border and panel toggles, a window
' capture to the clipboard, a grid tooltip, pulsation and mode menus, and saving the model
' settings. The mouse-move handler turns a cursor position into a volume fraction and a pressure,
' using the pressure range in _minPressure and _maxPressure. SaveCardFile writes that same range,
' followed by every slider value, to a binary file. CopyWindowToClipboard shows a notice, and
' Timer1 hides it again by counting ticks in _hideTicks.
Imports System.Drawing.Drawing2D

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Declarations"

    ''' <summary>
    ''' Set only from the tooltipOnGrid menu item. While False, mouse movement over the chart leaves
    ''' the tooltip alone.
    ''' </summary>
    Private _tooltipsEnabled As Boolean
    ''' <summary>
    ''' Top of the chart's pressure axis. It is also written first in a saved card file.
    ''' </summary>
    Private _maxPressure As Single
    ''' <summary>
    ''' Bottom of the chart's pressure axis. The point mapping uses it only when it is one of the
    ''' listed preset values.
    ''' </summary>
    Private _minPressure As Single
    Private _zoomDisabled As Boolean
    Private _isMouseDown As Boolean
    ''' <summary>
    ''' Counts Timer1 ticks since the capture notice was shown, and goes back to 0 once the notice
    ''' is hidden.
    ''' </summary>
    Private _hideTicks As Single
    Private _defaultFileName As String
    ''' <summary>
    ''' True only while CaptureZoomView is drawing a frame.
    ''' </summary>
    Private _zoomRendering As Boolean
    ''' <summary>
    ''' Set the first time NORLETEC mode is switched on and never cleared here.
    ''' </summary>
    Private _norletecModeInitialized As Boolean
    ''' <summary>
    ''' Screen position at the last tooltip check. A value of (0,0) is treated as having no earlier
    ''' position.
    ''' </summary>
    Private _lastMouseX As Long
    Private _lastMouseY As Long

#End Region

#Region "Zoom subroutine"

    ''' <summary>
    ''' Draws a 2x magnified view of the form around the cursor into pbZoomedImg. It does nothing
    ''' while the cursor is outside the form's screen bounds.
    ''' </summary>
    Private Sub CaptureZoomView()
        If _zoomDisabled Then
            pbZoomedImg.Image = Nothing
            Exit Sub
        End If

        Dim rectSource As Rectangle
        Dim bmpZoom As Bitmap
        Dim gZoom As Graphics
        Dim bmpWindow As Bitmap

        ' Me.Left, Me.Right, Me.Top and Me.Bottom are the form's screen coordinates, the same
        ' space as Cursor.Position.
        If System.Windows.Forms.Cursor.Position.X <= Me.Right AndAlso System.Windows.Forms.Cursor.Position.X >= Me.Left Then
            If System.Windows.Forms.Cursor.Position.Y <= Me.Bottom AndAlso System.Windows.Forms.Cursor.Position.Y >= Me.Top Then
                _zoomRendering = True
                ' The source is half the size of pbZoomedImg and centred on the cursor. With a
                ' 200x100 box and the cursor at (400,300), it is 100x50 at (350,275), because the
                ' offset is a quarter of the box size.
                rectSource = New Rectangle(CInt(System.Windows.Forms.Cursor.Position.X - CLng(pbZoomedImg.Width * 0.5) \ 2), CInt(System.Windows.Forms.Cursor.Position.Y - CLng(pbZoomedImg.Height * 0.5) \ 2), CInt(pbZoomedImg.Width * 0.5), CInt(pbZoomedImg.Height * 0.5))
                bmpZoom = New Bitmap(CInt(pbZoomedImg.Width * 0.5), CInt(pbZoomedImg.Height * 0.5))
                gZoom = Graphics.FromImage(bmpZoom)
                Dim gScreen As Graphics = pbZoomedImg.CreateGraphics()

                gZoom.SmoothingMode = SmoothingMode.HighSpeed
                gZoom.CompositingQuality = CompositingQuality.HighSpeed
                gZoom.PixelOffsetMode = PixelOffsetMode.HighSpeed
                gZoom.InterpolationMode = InterpolationMode.Low
                gScreen.SmoothingMode = SmoothingMode.HighSpeed
                gScreen.CompositingQuality = CompositingQuality.HighSpeed
                gScreen.PixelOffsetMode = PixelOffsetMode.HighSpeed
                gScreen.InterpolationMode = InterpolationMode.Low

                ' Slides the source rectangle back inside the form so the zoom never samples
                ' outside it. A horizontal overflow is corrected first, then any vertical
                ' overflow.
                If rectSource.Right > Me.Right Then
                    rectSource.Location = New Point(Me.Right - rectSource.Width, rectSource.Y)
                    If rectSource.Bottom > Me.Bottom Then
                        rectSource.Location = New Point(rectSource.X, Me.Bottom - rectSource.Height)
                    End If
                    If rectSource.Top < Me.Top Then
                        rectSource.Location = New Point(rectSource.X, Me.Top)
                    End If
                ElseIf rectSource.Left < Me.Left Then
                    rectSource.Location = New Point(Me.Left, rectSource.Y)
                    If rectSource.Bottom > Me.Bottom Then
                        rectSource.Location = New Point(rectSource.X, Me.Bottom - rectSource.Height)
                    End If
                    If rectSource.Top < Me.Top Then
                        rectSource.Location = New Point(rectSource.X, Me.Top)
                    End If
                ElseIf rectSource.Top < Me.Top Then
                    rectSource.Location = New Point(rectSource.X, Me.Top)
                ElseIf rectSource.Bottom > Me.Bottom Then
                    rectSource.Location = New Point(rectSource.X, Me.Bottom - rectSource.Height)
                End If

                bmpWindow = CombustionModel.CaptureControl(Me, False)
                ' The clamped rectangle is in screen coordinates and is converted to form client
                ' coordinates before sampling the captured bitmap.
                rectSource.Location = Me.PointToClient(rectSource.Location)
                gZoom.DrawImage(bmpWindow, New Rectangle(0, 0, bmpZoom.Width, bmpZoom.Height), rectSource, GraphicsUnit.Pixel)
                ' The half-size bitmap is drawn at 2x scale, so it fills pbZoomedImg and gives the
                ' magnification.
                gScreen.ScaleTransform(2.0F, 2.0F)
                gScreen.DrawImage(bmpZoom, 0, 0)
                ' Everything created for this frame is disposed here, because this may run once
                ' per frame.
                gZoom.Dispose()
                gScreen.Dispose()
                bmpZoom.Dispose()
                bmpWindow.Dispose()
                _zoomRendering = False
            End If
        End If
    End Sub

    Private Sub ToggleBorders(ByVal sender As Object, ByVal e As EventArgs) Handles bordersOn.Click
        ' Checked means the form is shown without a border.
        If bordersOn.Checked = True Then
            FormBorderStyle = FormBorderStyle.None
        End If
        If bordersOn.Checked = False Then
            FormBorderStyle = FormBorderStyle.FixedSingle
        End If
    End Sub

    Private Sub ToggleVariableStrokePanel(ByVal sender As Object, ByVal e As EventArgs) Handles varStroke.Click
        gbVariableStroke.Visible = Not gbVariableStroke.Visible
        ' Hiding the variable stroke panel also presses Reset, so its settings do not stay in
        ' effect while they cannot be seen.
        If gbVariableStroke.Visible = False Then
            cmdReset.PerformClick()
        End If

    End Sub

    Private Sub CopyWindowToClipboard(ByVal sender As Object, ByVal e As System.EventArgs) Handles windowCapture.Click
        ' Pending messages are processed and the form repainted first, so the capture shows the
        ' current state rather than a half-drawn frame.
        System.Windows.Forms.Application.DoEvents()
        Me.Refresh()

        Dim bm As Bitmap = CombustionModel.CaptureControl(Me, True)
        My.Computer.Clipboard.SetImage(bm)

        Me.lblCapturedWindow.Show()
        ' Timer1 hides the notice again after a few ticks (see HideCaptureNotice).
        Me.Timer1.Enabled = True


    End Sub

#End Region

#Region "Timers and sub-routines attached solely to Timers"

    Private Sub HideCaptureNotice(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        _hideTicks += 1
        ' The notice hides on the fourth tick. Resetting the count lets the next capture start
        ' from zero.
        If _hideTicks > 3 Then
            Me.lblCapturedWindow.Hide()
            Me.Timer1.Enabled = False
            _hideTicks = 0
        End If
    End Sub

#End Region

#Region "Other Events"

    Private Sub PictureMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp, lblPressure4.MouseUp, lblPressure3.MouseUp, lblPressure2.MouseUp, lblPressure1.MouseUp, lblPressure0.MouseUp, lblVE4.MouseUp, lblVE3.MouseUp, lblVE2.MouseUp, lblVE1.MouseUp, lblVE0.MouseUp
        ' Registered on the form and every pressure and VE label, so releasing the button over any
        ' of them ends a drag.
        _isMouseDown = False
    End Sub

    Private Sub PictureMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CardPictureBox.MouseMove
        Dim fVE, fPressure As Single

        If _tooltipsEnabled = True Then
            ' The tooltip is recalculated on the first move, or once the pointer has moved more
            ' than 3 pixels horizontally, or it has moved vertically. This avoids reformatting it
            ' on every tiny move.
            If _lastMouseX = 0 And _lastMouseY = 0 Then
                MapPointToPressureVolume(Me.CardPictureBox.PointToClient(System.Windows.Forms.Control.MousePosition), fVE, fPressure)
                ' The "%" format multiplies by 100, so fVE = 0.25 shows "25.0%/75.0%", the volume
                ' share and its complement.
                Me.ToolTip1.SetToolTip(Me.CardPictureBox, " Pressure = " & (Format(fPressure, "###0.0")) & " Volumetric Percent = " & (Format(fVE, "###0.0%")) & "/" & (Format(1 - fVE, "###0.0%")))
            ElseIf Math.Abs(System.Windows.Forms.Control.MousePosition.X - _lastMouseX) > 3 Or Math.Abs(System.Windows.Forms.Control.MousePosition.Y - _lastMouseY) _
             Then
                MapPointToPressureVolume(Me.CardPictureBox.PointToClient(System.Windows.Forms.Control.MousePosition), fVE, fPressure)
                Me.ToolTip1.SetToolTip(Me.CardPictureBox, " Pressure = " & (Format(fPressure, "###0.0")) & " Volumetric Percent = " & (Format(fVE, "###0.0%")) & "/" & (Format(1 - fVE, "###0.0%")))
            End If
            _lastMouseX = System.Windows.Forms.Control.MousePosition.X
            _lastMouseY = System.Windows.Forms.Control.MousePosition.Y
        End If
    End Sub

    ''' <summary>
    ''' Inverts the chart's world-to-client mapping to turn a pixel in CardPictureBox into a volume
    ''' fraction (0..1 across) and a pressure (_maxPressure at the top down to the bottom value).
    ''' </summary>
    Private Sub MapPointToPressureVolume(ByVal ptMouse As Point, ByRef fVolume As Single, ByRef fPressure As Single)
        Dim fLeft As Single = 0
        Dim fBottom As Single
        Dim fRight As Single = 1
        Dim fTop As Single
        Dim rectWorld As RectangleF
        Dim ptsClient As PointF()
        Dim mtxTransform As Matrix
        Dim ptsMouse As PointF()

        ' fBottom takes _minPressure only for the listed preset values. Any other value leaves it
        ' at 0, so the axis then runs down to zero pressure.
        Select Case _minPressure
            Case 500
                If _maxPressure = 2500 Then
                    fBottom = _minPressure
                Else
                    fBottom = _minPressure
                End If
            Case 300
                fBottom = _minPressure
            Case 200
                fBottom = _minPressure
            Case 100
                fBottom = _minPressure
            Case 50
                fBottom = _minPressure
            Case 10
                fBottom = _minPressure
        End Select

        fTop = _maxPressure
        ' The world rectangle starts at the top pressure, and its height is negative, so pressure
        ' falls as y grows.
        rectWorld = New RectangleF(fLeft, fTop, fRight - fLeft, fBottom - fTop)
        ' These three points give the client top-left, top-right and bottom-left that the world
        ' corners map onto, as the Matrix(RectangleF, PointF()) constructor requires.
        ptsClient = New PointF() {New PointF(CardPictureBox.ClientRectangle.Left, CardPictureBox.ClientRectangle.Top), New PointF(CardPictureBox.ClientRectangle.Right, CardPictureBox.ClientRectangle.Top), New PointF(CardPictureBox.ClientRectangle.Left, CardPictureBox.ClientRectangle.Bottom)}
        mtxTransform = New Matrix(rectWorld, ptsClient)
        mtxTransform.Invert()
        ptsMouse = New PointF() {ptMouse}
        ' For a 400x200 box with a range of 1000 to 200, the pixel (100,50) gives a volume of 0.25
        ' and a pressure of 1000 - 0.25*800 = 800.
        mtxTransform.TransformPoints(ptsMouse)
        fVolume = ptsMouse(0).X
        fPressure = ptsMouse(0).Y
    End Sub

    Private Sub SelectNormalPulsations(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNormalPulsations.Click
        ' The two pulsation items exclude each other. The chart is regenerated whether this item
        ' has just been checked or unchecked.
        If mnuNormalPulsations.Checked = True Then
            mnuHighPulsations.Checked = False
        End If
        GeneratePulsations()

    End Sub

    Private Sub SelectHighPulsations(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHighPulsations.Click
        If mnuHighPulsations.Checked = True Then
            mnuNormalPulsations.Checked = False
        End If
        GeneratePulsations()
    End Sub

    Private Sub ValidateFixClr(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFixClr.Leave
        ' Text that is not a number is put back to the clearance in use. Values are clamped to
        ' 1..200 before the label and the recalculation use them.
        If Not IsNumeric(Me.txtFixClr.Text) Then Me.txtFixClr.Text = Me.lblFixClrVal.Text
        If CSng(Me.txtFixClr.Text) < 1 Then
            Me.txtFixClr.Text = 1
        End If

        If CSng(Me.txtFixClr.Text) > 200 Then
            Me.txtFixClr.Text = 200
        End If
        ' The label holds the last accepted value, which the non-numeric branch restores on the
        ' next Leave.
        Me.lblFixClrVal.Text = txtFixClr.Text
        RecalculateFixClr()

    End Sub

    Private Sub HandlePulsationKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.P Then
            ' Pressing P regenerates pulsations only while one of the two pulsation modes is on.
            If (mnuNormalPulsations.Checked = True Or mnuHighPulsations.Checked = True) Then
                GeneratePulsations()
            End If
        End If
    End Sub

    Private Sub ToggleNorletecMode(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNORLETECMode.Click
        ' If the input window is already showing, it is only brought to the front.
        If CombustionModel.Window.Visible = True Then
            'Show the form above other windows without forcing focus
            CombustionModel.Window.TopMost = True
            CombustionModel.Window.TopMost = False
        Else

            If mnuNORLETECMode.Checked = False Then
                If _norletecModeInitialized = False Then
                    _norletecModeInitialized = True
                End If
                ' Pocket clearance and valve timing are set to zero and applied before the mode
                ' starts.
                TrackPktClr.Value = 0
                UpdatePktClearance()
                TrackVlvTiming.Value = 0
                UpdateValveTiming()
                ' Switching chkBase off and then on raises its change handling even if it was
                ' already checked.
                chkBase.Checked = False
                chkBase.Checked = True
                mnuNORLETECMode.Checked = True
                CombustionModel.Window = New frmNORLETECModeInputs
                ' ShowDialog is modal, so this handler waits here until the input window closes.
                CombustionModel.Window.ShowDialog()
            Else
                ' Checked but not visible means the mode is on while its window is hidden, so the
                ' mode is turned off and the window closed.
                mnuNORLETECMode.Checked = False
                CombustionModel.Window.Close()
            End If
        End If
    End Sub

    Private Sub RedrawForHighlight(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHighlightAHP.CheckedChanged
        ' The chart is redrawn before the results are refreshed, whenever the highlight option
        ' changes.
        DrawChart()
        UpdateResults()
    End Sub

    Private Sub TooltipOnGridChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tooltipOnGrid.Click
        If tooltipOnGrid.Checked = True Then
            _tooltipsEnabled = True
        End If

        If tooltipOnGrid.Checked = False Then
            _tooltipsEnabled = False
            ' Turning tooltips off also clears any tooltip already attached to the chart.
            Me.ToolTip1.SetToolTip(Me.CardPictureBox, "")
        End If
    End Sub

    Private Sub OpenWebsite(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbNORLETEC.Click
        System.Diagnostics.Process.Start("http://www.cardmodeler.example")
    End Sub

    Private Sub SaveCardFile(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveFile.Click
        Dim sPVSaveFile As System.IO.Stream
        Dim myPVSaveFile As CombustionModel.SimulationRow

        saveFD.Filter = "NORLETEC P-V Card Modeler file (*.apvm)|*.apvm"
        saveFD.FilterIndex = 1
        saveFD.RestoreDirectory = True
        saveFD.FileName = _defaultFileName
        If saveFD.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' SaveFileDialog.OpenFile creates the chosen file, replacing one that already exists.
            sPVSaveFile = saveFD.OpenFile()
            If (sPVSaveFile IsNot Nothing) Then
                myPVSaveFile.MaxPressure = _maxPressure
                myPVSaveFile.MinPressure = _minPressure
                myPVSaveFile.Bore = Me.TrackBore.Value
                myPVSaveFile.Rod = Me.TrackRod.Value
                myPVSaveFile.NumValves = Me.TrackNumValves.Value
                myPVSaveFile.VND = Me.TrackVND.Value
                myPVSaveFile.ConnRod = Me.TrackConnRod.Value
                myPVSaveFile.Stroke = Me.TrackStroke.Value
                myPVSaveFile.AtmPress = Me.TrackAtmPress.Value
                myPVSaveFile.GasK = Me.TrackGasK.Value
                myPVSaveFile.SpecGrav = Me.TrackSpecGrav.Value
                myPVSaveFile.FixClr = Me.TrackFixClr.Value
                myPVSaveFile.PsDrop = Me.TrackPsDrop.Value
                myPVSaveFile.PdDrop = Me.TrackPdDrop.Value
                myPVSaveFile.RfSuct = Me.TrackRfSuct.Value
                myPVSaveFile.RfDisch = Me.TrackRfDisch.Value
                myPVSaveFile.Ps = Me.TrackPs.Value
                myPVSaveFile.Pd = Me.TrackPd.Value
                myPVSaveFile.Ts = Me.TrackTs.Value
                myPVSaveFile.Speed = Me.TrackSpeed.Value
                myPVSaveFile.VlvTiming = Me.TrackVlvTiming.Value
                myPVSaveFile.PktBalPrs = Me.TrackPktBalPrs.Value
                myPVSaveFile.PktClr = Me.TrackPktClr.Value
                myPVSaveFile.Liner = Me.TrackLiner.Value
                myPVSaveFile.TDCOffSet = Me.TrackTDCOffSet.Value

                ' Values are written in a fixed order with no header. Each value's width follows
                ' its SimulationRow field type, so a reader must take them in exactly this order.
                Using PVSave As New System.IO.BinaryWriter(sPVSaveFile)
                    PVSave.Write(myPVSaveFile.MaxPressure)
                    PVSave.Write(myPVSaveFile.MinPressure)
                    PVSave.Write(myPVSaveFile.Bore)
                    PVSave.Write(myPVSaveFile.Rod)
                    PVSave.Write(myPVSaveFile.NumValves)
                    PVSave.Write(myPVSaveFile.VND)
                    PVSave.Write(myPVSaveFile.ConnRod)
                    PVSave.Write(myPVSaveFile.Stroke)
                    PVSave.Write(myPVSaveFile.AtmPress)
                    PVSave.Write(myPVSaveFile.GasK)
                    PVSave.Write(myPVSaveFile.SpecGrav)
                    PVSave.Write(myPVSaveFile.FixClr)
                    PVSave.Write(myPVSaveFile.PsDrop)
                    PVSave.Write(myPVSaveFile.PdDrop)
                    PVSave.Write(myPVSaveFile.RfSuct)
                    PVSave.Write(myPVSaveFile.RfDisch)
                    PVSave.Write(myPVSaveFile.Ps)
                    PVSave.Write(myPVSaveFile.Pd)
                    PVSave.Write(myPVSaveFile.Ts)
                    PVSave.Write(myPVSaveFile.Speed)
                    PVSave.Write(myPVSaveFile.VlvTiming)
                    PVSave.Write(myPVSaveFile.PktBalPrs)
                    PVSave.Write(myPVSaveFile.PktClr)
                    PVSave.Write(myPVSaveFile.Liner)
                    PVSave.Write(myPVSaveFile.TDCOffSet)
                End Using
                ' Disposing the writer has already closed the stream, and this call then closes it
                ' once more.
                sPVSaveFile.Close()
            End If
        End If
    End Sub

#End Region

End Class
