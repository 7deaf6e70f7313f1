Partial Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


    Friend WithEvents lblOpen As System.Windows.Forms.Label
    ''' <summary>
    ''' UpdateOpenClosed first lets ShowSliderValue write the rounded slider value here, then
    ''' rewrites the text with a percent sign appended.
    ''' </summary>
    Friend WithEvents lblRecycleVal1 As System.Windows.Forms.Label
    Friend WithEvents lblClosed As System.Windows.Forms.Label
    Friend WithEvents lblOpenRecycle As System.Windows.Forms.Label
    ''' <summary>
    ''' These dialogs are components rather than controls, so they never appear on the form;
    ''' ShowDialog blocks until the user closes them.
    ''' </summary>
    Friend WithEvents loadFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents saveFD As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' A TrackBar Value is always an integer between Minimum and Maximum, so any fractional setting
    ''' must be scaled from its position.
    ''' </summary>
    Friend WithEvents TrackLiner As System.Windows.Forms.TrackBar
    Friend WithEvents TrackPktClr As System.Windows.Forms.TrackBar
    ''' <summary>
    ''' ApplyOperatingChange pulls this slider's Value back between TrackPs and TrackPd after either
    ''' pressure moves; ResetSliders puts it at Minimum.
    ''' </summary>
    Friend WithEvents TrackPktBalPrs As System.Windows.Forms.TrackBar
    ''' <summary>
    ''' The label shows Value divided by 10 and rounded, and UpdateValveTiming multiplies that back
    ''' by 10, e.g. Value 127 shows 13 and stores 130.
    ''' </summary>
    Friend WithEvents TrackVlvTiming As System.Windows.Forms.TrackBar
    Friend WithEvents TrackSpeed As System.Windows.Forms.TrackBar
    Friend WithEvents TrackTs As System.Windows.Forms.TrackBar
    ''' <summary>
    ''' When suction exceeds discharge, ApplyOperatingChange sets this to TrackPs.Value plus 10, one
    ''' psig higher, so TrackPs near Maximum can push this past its range.
    ''' </summary>
    Friend WithEvents TrackPd As System.Windows.Forms.TrackBar
    Friend WithEvents TrackPs As System.Windows.Forms.TrackBar
    Friend WithEvents TrackRfDisch As System.Windows.Forms.TrackBar
    Friend WithEvents TrackRfSuct As System.Windows.Forms.TrackBar
    Friend WithEvents TrackPdDrop As System.Windows.Forms.TrackBar
    Friend WithEvents TrackPsDrop As System.Windows.Forms.TrackBar
    Friend WithEvents TrackFixClr As System.Windows.Forms.TrackBar
    Friend WithEvents TrackVND As System.Windows.Forms.TrackBar
    Friend WithEvents TrackNumValves As System.Windows.Forms.TrackBar
    Friend WithEvents TrackRod As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBore As System.Windows.Forms.TrackBar
    Friend WithEvents TrackSpecGrav As System.Windows.Forms.TrackBar
    Friend WithEvents TrackGasK As System.Windows.Forms.TrackBar
    Friend WithEvents TrackAtmPress As System.Windows.Forms.TrackBar
    Friend WithEvents TrackStroke As System.Windows.Forms.TrackBar
    Friend WithEvents TrackConnRod As System.Windows.Forms.TrackBar
    ''' <summary>
    ''' UpdateVarStroke reads Value as a percentage of the Stroke label, e.g. 80 with a label of 10
    ''' sets Stroke to 8.
    ''' </summary>
    Friend WithEvents TrackVarStroke As System.Windows.Forms.TrackBar
    Friend WithEvents TrackGasTemp As System.Windows.Forms.TrackBar
    Friend WithEvents TrackOpenClosed As System.Windows.Forms.TrackBar
    ''' <summary>
    ''' DrawChart clears the drawing surface to this box's BackColor and calls Refresh once the card
    ''' is drawn.
    ''' </summary>
    Friend WithEvents CardPictureBox As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' UpdateTdcOffset scales this the same way as TrackVlvTiming and turns the rounded label value
    ''' back into tenths for StartAngle.
    ''' </summary>
    Friend WithEvents TrackTDCOffSet As System.Windows.Forms.TrackBar
    Friend WithEvents lblTDCOffSetVal As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents varStroke As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents windowCapture As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bordersOn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
#End Region

End Class
