' Stand-in for the UnitConversion library's UnitConvert control: a number box with its unit on the
' right. It converts nothing; in every use the display and return units are the same.
Namespace UnitConversion

    Public Enum UnitTypeEnum
        TypePercent
    End Enum

    Public Class UnitConvert
        Inherits UserControl

        Private WithEvents _valueBox As New TextBox
        Private ReadOnly _unitLabel As New Label With {.TextAlign = ContentAlignment.MiddleLeft}
        Private _hideRightSide As Boolean
        Private _textBoxWidth As Integer

        Public Event EnterKeyPressed(ByVal CtrlWithFocus As Object)

        Public Property AtmPressure As Single
        Public Property AutoAdjustMinMax As Boolean
        Public Property BasePressurePSIA As Single
        Public Property BaseTemperatureR As Single
        Public Property BaseZ As Single
        Public Property Density_g_cm3 As Single
        Public Property DisplayUnitType As UnitTypeEnum
        Public Property FormatNumber As String = "0.0"
        Public Property HideSlider As Boolean
        Public Property HideTooltipOnTextbox As Boolean
        Public Property LockedUnitBackColor As Color
        Public Property LockText As Boolean
        Public Property LockUnits As Boolean
        Public Property Max As Single = Single.MaxValue
        Public Property Min As Single = Single.MinValue
        Public Property MoleWeight As Single
        Public Property Redraw As Boolean
        Public Property ReturnUnit As String
        Public Property ScrollBarLargeChange As Integer
        Public Property ScrollBarMax As Integer
        Public Property ScrollBarMin As Integer
        Public Property ScrollBarSmallChange As Integer
        Public Property ShowOnlyUnits As Boolean
        Public Property SpecificGravity As Single
        Public Property SuppressMsgs As Boolean
        Public Property TurnsPerInch As Single

        Public Sub New()
            Controls.Add(_valueBox)
            Controls.Add(_unitLabel)
        End Sub

        ''' <summary>The number in the box, kept within Min..Max and written back formatted.</summary>
        Public Property ReturnValue As Single
            Get
                Dim value As Single = Math.Min(Math.Max(CSng(Val(_valueBox.Text)), Min), Max)
                _valueBox.Text = Format(value, FormatNumber)
                Return value
            End Get
            Set(ByVal value As Single)
                _valueBox.Text = Format(value, FormatNumber)
            End Set
        End Property

        Public Property DisplayValue As Single
            Get
                Return ReturnValue
            End Get
            Set(ByVal value As Single)
                ReturnValue = value
            End Set
        End Property

        Public Property ActualText As String
            Get
                Return _valueBox.Text
            End Get
            Set(ByVal value As String)
                _valueBox.Text = value
            End Set
        End Property

        Public Property DisplayUnit As String
            Get
                Return _unitLabel.Text
            End Get
            Set(ByVal value As String)
                _unitLabel.Text = value
            End Set
        End Property

        Public Property ControlFont As Font
            Get
                Return _valueBox.Font
            End Get
            Set(ByVal value As Font)
                _valueBox.Font = value
                _unitLabel.Font = value
            End Set
        End Property

        Public Property TextBackColor As Color
            Get
                Return _valueBox.BackColor
            End Get
            Set(ByVal value As Color)
                _valueBox.BackColor = value
            End Set
        End Property

        Public Property TextForeColor As Color
            Get
                Return _valueBox.ForeColor
            End Get
            Set(ByVal value As Color)
                _valueBox.ForeColor = value
            End Set
        End Property

        Public Property TextBoxBorderStyle As BorderStyle
            Get
                Return _valueBox.BorderStyle
            End Get
            Set(ByVal value As BorderStyle)
                _valueBox.BorderStyle = value
            End Set
        End Property

        Public Property UnitsBackColor As Color
            Get
                Return _unitLabel.BackColor
            End Get
            Set(ByVal value As Color)
                _unitLabel.BackColor = value
            End Set
        End Property

        Public Property UnitsForeColor As Color
            Get
                Return _unitLabel.ForeColor
            End Get
            Set(ByVal value As Color)
                _unitLabel.ForeColor = value
            End Set
        End Property

        Public Property HideRightSide As Boolean
            Get
                Return _hideRightSide
            End Get
            Set(ByVal value As Boolean)
                _hideRightSide = value
                PerformLayout()
            End Set
        End Property

        Public Property TextBoxWidth As Integer
            Get
                Return _textBoxWidth
            End Get
            Set(ByVal value As Integer)
                _textBoxWidth = value
                PerformLayout()
            End Set
        End Property

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            _unitLabel.Visible = Not _hideRightSide
            _valueBox.Width = If(_hideRightSide OrElse _textBoxWidth = 0, Width, _textBoxWidth)
            _unitLabel.SetBounds(_valueBox.Width, 0, Math.Max(Width - _valueBox.Width, 0), Height)
        End Sub

        Private Sub ValueBoxKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _valueBox.KeyDown
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                RaiseEvent EnterKeyPressed(Me)
            End If
        End Sub

    End Class

End Namespace
