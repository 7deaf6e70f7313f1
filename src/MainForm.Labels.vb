Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every control here is declared WithEvents, so any MainForm method can attach to its events
    ''' with a Handles clause, as the txtFixClr key handlers do.
    ''' </summary>
    Friend WithEvents lblResults5 As System.Windows.Forms.Label
    Friend WithEvents lblResults4 As System.Windows.Forms.Label
    Friend WithEvents lblResults3 As System.Windows.Forms.Label
    Friend WithEvents lblResults2 As System.Windows.Forms.Label
    Friend WithEvents lblResults1 As System.Windows.Forms.Label
    Friend WithEvents lblResults0 As System.Windows.Forms.Label
    Friend WithEvents lblResultsValues1 As System.Windows.Forms.Label
    Friend WithEvents lblResultsValues0 As System.Windows.Forms.Label
    Friend WithEvents lblResultsValues7 As System.Windows.Forms.Label
    Friend WithEvents lblResultsValues6 As System.Windows.Forms.Label
    Friend WithEvents lblResultsValues5 As System.Windows.Forms.Label
    Friend WithEvents lblResultsValues4 As System.Windows.Forms.Label
    Friend WithEvents lblResultsValues3 As System.Windows.Forms.Label
    Friend WithEvents lblResultsValues2 As System.Windows.Forms.Label
    Friend WithEvents lblSpecGrav As System.Windows.Forms.Label
    Friend WithEvents GasKLabel As System.Windows.Forms.Label
    Friend WithEvents lblAtmPress As System.Windows.Forms.Label
    Friend WithEvents lblStroke As System.Windows.Forms.Label
    Friend WithEvents lblConnRod As System.Windows.Forms.Label
    ''' <summary>
    ''' The specific gravity handler writes the rounded, five-character value here and then parses
    ''' the model's SpecificGravity back from this text, so the model gets exactly what is shown.
    ''' </summary>
    Friend WithEvents lblSpecGravVal As System.Windows.Forms.Label
    ''' <summary>
    ''' The gas K handler sets the model's GasK from this label's text with Val, so whatever is
    ''' written here must stay readable as a number.
    ''' </summary>
    Friend WithEvents lblGasKVal As System.Windows.Forms.Label
    Friend WithEvents lblAtmPressVal As System.Windows.Forms.Label
    Friend WithEvents lblStrokeVal As System.Windows.Forms.Label
    Friend WithEvents lblConnRodVal As System.Windows.Forms.Label
    Friend WithEvents lblSuctionPressure As System.Windows.Forms.Label
    Friend WithEvents lblFixClr As System.Windows.Forms.Label
    Friend WithEvents VndLabel As System.Windows.Forms.Label
    Friend WithEvents lblNumValves As System.Windows.Forms.Label
    Friend WithEvents RodLabel As System.Windows.Forms.Label
    Friend WithEvents lblLiner As System.Windows.Forms.Label
    ''' <summary>
    ''' OnLinerChanged treats this text as the bore without a liner and subtracts twice the liner
    ''' size to get the model's Bore, so 10.00 with a 0.25 liner gives 9.5.
    ''' </summary>
    Friend WithEvents lblBoreVal As System.Windows.Forms.Label
    Friend WithEvents lblBore As System.Windows.Forms.Label
    Friend WithEvents lblPsDrop As System.Windows.Forms.Label
    Friend WithEvents lblRfSuct As System.Windows.Forms.Label
    Friend WithEvents lblRfDisch As System.Windows.Forms.Label
    Friend WithEvents lblPdDrop As System.Windows.Forms.Label
    ''' <summary>
    ''' Each cylinder end has its own deactivation checkbox: this one for end 1, and
    ''' chkDeactivateEnd2 for end 2.
    ''' </summary>
    Friend WithEvents chkDeactivateEnd1 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Both Rf labels show whole numbers only, because their handlers format with "####0", so a
    ''' factor of 2.6 reaches the model as 3.
    ''' </summary>
    Friend WithEvents lblRfDischVal As System.Windows.Forms.Label
    Friend WithEvents lblRfSuctVal As System.Windows.Forms.Label
    ''' <summary>
    ''' Both drop labels show percent with one decimal, and their handlers divide the parsed text by
    ''' 100, so 2.5 here stores 0.025 in the model.
    ''' </summary>
    Friend WithEvents lblPdDropVal As System.Windows.Forms.Label
    Friend WithEvents lblPsDropVal As System.Windows.Forms.Label
    ''' <summary>
    ''' Clearance is held here in percent with one decimal; RecalculateFixClr and OnLinerChanged
    ''' both parse it, so it must already hold the new value before either runs.
    ''' </summary>
    Friend WithEvents lblFixClrVal As System.Windows.Forms.Label
    Friend WithEvents lblVNDVal As System.Windows.Forms.Label
    Friend WithEvents lblNumValvesVal As System.Windows.Forms.Label
    Friend WithEvents lblRodVal As System.Windows.Forms.Label
    ''' <summary>
    ''' OnLinerChanged parses the liner size from this label and compares it with the size saved on
    ''' its previous call to find the change in clearance volume.
    ''' </summary>
    Friend WithEvents lblLinerVal As System.Windows.Forms.Label
    Friend WithEvents chkDeactivateEnd2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblDischargePressure As System.Windows.Forms.Label
    Friend WithEvents gbResults2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblResults00 As System.Windows.Forms.Label
    Friend WithEvents lblResults00Val As System.Windows.Forms.Label
    Friend WithEvents lblResults01 As System.Windows.Forms.Label
    Friend WithEvents lblResults01Val As System.Windows.Forms.Label
    Friend WithEvents lblResults03Val As System.Windows.Forms.Label
    Friend WithEvents lblResults03 As System.Windows.Forms.Label
    Friend WithEvents lblResults02Val As System.Windows.Forms.Label
    Friend WithEvents lblResults02 As System.Windows.Forms.Label
    Friend WithEvents gbRecycle As System.Windows.Forms.GroupBox
    Friend WithEvents lblCombinedGasTemp As System.Windows.Forms.Label
    Friend WithEvents lblRecycleVal2 As System.Windows.Forms.Label
    Friend WithEvents Temperature200FLabel As System.Windows.Forms.Label
    Friend WithEvents Temperature60FLabel As System.Windows.Forms.Label
    Friend WithEvents lblGasTemp As System.Windows.Forms.Label

End Class
