''' <summary>
''' The help screen: what each slider, check box and menu item does, from their tooltips and menu
''' texts.
''' </summary>
Public Class InfoForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The sections are separated by a doubled vbCrLf, which leaves a blank line between them. A
    ''' multiline TextBox needs the full CR-LF pair to start a new line.
    ''' </summary>
    Private Const HelpText As String =
        "NORLETEC's P-V Card Modeler" & vbCrLf &
        "The area inside the P-V trace represents the work per revolution for the cylinder end (power is the rate of work)." & vbCrLf & vbCrLf &
        "CYLINDER END ITEMS" & vbCrLf &
        "Bore: cylinder's bore diameter (in)." & vbCrLf &
        "Rod: rod diameter (in)." & vbCrLf &
        "#Valves: total number of head end valves." & vbCrLf &
        "VND: valve nose diameter (in)." & vbCrLf &
        "Liner: thickness of the liner (in)." & vbCrLf &
        "Fix Clr%: head end's fixed clearance (%); type it in the box (1 to 200) or use the slider." & vbCrLf &
        "PsDrop%: pressure drop into the cylinder (%)." & vbCrLf &
        "PdDrop%: pressure drop out of the cylinder (%)." & vbCrLf &
        "Rf-Suct / Rf-Disch: suction and discharge valves' R-f value." & vbCrLf &
        "Deactivate End: deactivates the end at suction pressure (Suct.) or at discharge pressure (Disch.)." & vbCrLf & vbCrLf &
        "FRAME AND GAS ITEMS" & vbCrLf &
        "Stroke: unit's stroke (in). Conn. Rod: length of the unit's connecting rod (in)." & vbCrLf &
        "Atm. Press.: atmospheric pressure (psi). Gas-K: Gas-K value of the gas. Spec. Grav.: specific gravity of the gas." & vbCrLf & vbCrLf &
        "OPERATING ITEMS" & vbCrLf &
        "Ps / Pd: suction and discharge pressure (psig). Ts: suction gas temperature (°F). Speed: unit RPM." & vbCrLf &
        "Vlv. Timing: suction valve closing time as a function of crank angle." & vbCrLf &
        "Pkt Bal Prs: pocket's balance pressure, between Ps and Pd (psig). Pkt's Clr%: pocket's added clearance (% of swept volume)." & vbCrLf & vbCrLf &
        "BUTTONS AND CHECK BOXES" & vbCrLf &
        "Reset: resets the P-V card to default. Full/Short: toggles the large text results." & vbCrLf &
        "Show Base: displays the current P-V card as the base P-V card. VLHP: highlights the areas of valve losses. AHP: highlights the area with adiabatic HP." & vbCrLf &
        "Double-click the top label to toggle the main P-V plot on or off." & vbCrLf & vbCrLf &
        "MENU" & vbCrLf &
        "Show Help Screen: this screen. Compressor Resources. Check for updates. Software Manual. View Software License." & vbCrLf &
        "Hide Window Borders. Capture Window: copies the window image to the clipboard. Zoom Enabled: a 2x zoom box that follows the pointer; drag it, double-click it to close." & vbCrLf &
        "Save / Load: P-V Card Modeler files (*.apvm; old *.txt files load too)." & vbCrLf &
        "Show Pressure/VE Popup: pressure and volume under the pointer. Show Variable Stroke: stroke from 0% to 100%." & vbCrLf &
        "Show Real Card: normal or high pulsations; press P for new pulsations. Show Unit Recycle: recycle (bypass) valve position and recycled gas temperature." & vbCrLf &
        "Emulate Slippage: leak analysis against the base card. Pressure Scale: 10...50 to 500...2500 psig. Exit."

    ''' <summary>
    ''' The form is built entirely in code, with one control that fills it, so there is no layout to
    ''' keep in step with the text.
    ''' </summary>
    Public Sub New()
        Text = "P-V Card Modeler Help"
        ' ClientSize sets only the inner area, so the whole window, including its border and title
        ' bar, comes out larger than 560 by 420.
        ClientSize = New Size(560, 420)
        ' Multiline must be True, or the line breaks and the docked height are ignored. WordWrap
        ' stays at its default of on, so the long lines wrap and only a vertical scroll bar is
        ' needed. ReadOnly still lets the user select and copy the text. Dock Fill makes the box
        ' resize with the form.
        Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical,
            .Dock = DockStyle.Fill, .Text = HelpText})
    End Sub

End Class
