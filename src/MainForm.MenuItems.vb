Partial Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

    ''' <summary>
    ''' Every control here is declared WithEvents, so any method whose Handles clause names one is
    ''' bound to whatever object the field currently holds; assigning a new object moves those
    ''' handlers to it, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents tooltipOnGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowRealCard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowUnitRecycle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PressureScale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Scale1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Scale2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Scale3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Scale4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Scale5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Scale6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblCapturedWindow As System.Windows.Forms.Label
    ''' <summary>
    ''' Timer1 and RepaintTimer are Windows Forms timers, which raise Tick on the UI thread through
    ''' the message loop, so their handlers may touch controls directly but hold up user input while
    ''' they run.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents CloseProgram As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompRes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pbZoomedImg As System.Windows.Forms.PictureBox
    Friend WithEvents RepaintTimer As System.Windows.Forms.Timer
    Friend WithEvents mnuUpdates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutomaticUpdater1 As wyDay.Controls.AutomaticUpdater
    Friend WithEvents mnuLicenseAgreement As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuManual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNormalPulsations As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHighPulsations As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtFixClr As System.Windows.Forms.TextBox
    Friend WithEvents chkHighlightAHP As System.Windows.Forms.CheckBox
    Friend WithEvents lblCylEndItems As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuNORLETECMode As System.Windows.Forms.ToolStripMenuItem
#End Region

    ''' <summary>
    ''' The help button opens the whole context menu at the mouse pointer instead of anchoring it to
    ''' the button.
    ''' </summary>
    Private Sub ShowContextMenu(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        ' Cursor.Position and this Show overload both work in screen coordinates, so the pointer
        ' position is passed straight through with no PointToScreen conversion.
        ContextMenuStrip1.Show(System.Windows.Forms.Cursor.Position)
    End Sub

    ''' <summary>
    ''' Runs while the main form is closing, before it goes away; this handler never sets e.Cancel,
    ''' so the main form's own close goes ahead even if some of the other forms refuse to close.
    ''' </summary>
    Private Sub CloseOpenForms(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Step backwards, because closing a form removes it from OpenForms and shifts the later
        ' indexes down. The loop stops at 1, so the form at index 0, the earliest one opened, is
        ' not closed here. With only one form open, the loop body never runs.
        For i As Integer = System.Windows.Forms.Application.OpenForms.Count - 1 To 1 Step -1
            ' Each Close raises that form's own FormClosing; if a handler there cancels, the form
            ' stays in OpenForms, and because the loop moves downward the indexes it has yet to
            ' visit are unaffected.
            System.Windows.Forms.Application.OpenForms(i).Close()
        Next
    End Sub
End Class
