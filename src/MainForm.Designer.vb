Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents lblPressure0 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblPressure1 As System.Windows.Forms.Label
    Friend WithEvents lblPressure2 As System.Windows.Forms.Label
    Friend WithEvents lblPressure3 As System.Windows.Forms.Label
    Friend WithEvents lblPressure4 As System.Windows.Forms.Label
    Friend WithEvents lblTopLabel As System.Windows.Forms.Label
    Friend WithEvents gbVariableStroke As System.Windows.Forms.GroupBox
    Friend WithEvents pbNORLETEC As System.Windows.Forms.PictureBox
    Friend WithEvents lblVE0 As System.Windows.Forms.Label
    Friend WithEvents lblVE1 As System.Windows.Forms.Label
    Friend WithEvents lblVE2 As System.Windows.Forms.Label
    Friend WithEvents lblVE3 As System.Windows.Forms.Label
    Friend WithEvents lblVE4 As System.Windows.Forms.Label
    Friend WithEvents chkBase As System.Windows.Forms.CheckBox
    Friend WithEvents chkValveLoss As System.Windows.Forms.CheckBox
    Friend WithEvents cmdReset As System.Windows.Forms.Button
    Friend WithEvents cmdNormal As System.Windows.Forms.Button
    Friend WithEvents gbOperatingItems As System.Windows.Forms.GroupBox
    Friend WithEvents lblSpeed As System.Windows.Forms.Label
    Friend WithEvents lblTs As System.Windows.Forms.Label
    Friend WithEvents lblPd As System.Windows.Forms.Label
    Friend WithEvents lblPs As System.Windows.Forms.Label
    Friend WithEvents lblVlvTiming As System.Windows.Forms.Label
    Friend WithEvents lblPktBalPrs As System.Windows.Forms.Label
    Friend WithEvents lblPktClr As System.Windows.Forms.Label
    Friend WithEvents lblPktClrVal As System.Windows.Forms.Label
    Friend WithEvents lblPktBalPrsVal As System.Windows.Forms.Label
    Friend WithEvents lblVlvTimingVal As System.Windows.Forms.Label
    Friend WithEvents lblSpeedVal As System.Windows.Forms.Label
    Friend WithEvents lblTsVal As System.Windows.Forms.Label
    Friend WithEvents lblPdVal As System.Windows.Forms.Label
    Friend WithEvents lblPsVal As System.Windows.Forms.Label
    Friend WithEvents gbCylinder As System.Windows.Forms.GroupBox
    Friend WithEvents gbGasItems As System.Windows.Forms.GroupBox
    Friend WithEvents gbFrame As System.Windows.Forms.GroupBox
    Friend WithEvents gbResults1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblResults7 As System.Windows.Forms.Label
    Friend WithEvents lblResults6 As System.Windows.Forms.Label
End Class
