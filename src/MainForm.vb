Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer


    Private _bluePen As Pen = New Pen(Color.Blue)
    Private _greenPen As Pen = New Pen(Color.Green)
    Private _redPen As Pen = New Pen(Color.Red)
    Private _grayPen As Pen = New Pen(Brushes.Gray)
    Private _darkRedPen As Pen = New Pen(Color.DarkRed)
    Private _darkOliveGreenPen As Pen = New Pen(Color.DarkOliveGreen)
    Private _fuchsiaPen As Pen = New Pen(Color.Fuchsia)
    Private _lemonChiffonPen As Pen = New Pen(Color.LemonChiffon)
    Private _lightGrayPen As Pen = New Pen(Brushes.LightGray, -1)

    ''' <summary>
    ''' Created together with each MainForm instance, before InitializeComponent runs.
    ''' </summary>
    Dim _compressorMain As New Compressor_Resources.frmCompressorResourcesMain

    Public Sub New()
        ' The labels are formatted and read back with Val, which takes only a period as the
        ' decimal separator, so numbers use the invariant culture on every system.
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose, not from the finalizer
            ' path where disposing is False.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
            If disposing Then
                For Each pen As Pen In {_bluePen, _greenPen, _redPen, _grayPen, _darkRedPen, _darkOliveGreenPen, _fuchsiaPen, _lemonChiffonPen, _lightGrayPen}
                    pen.Dispose()
                Next
            End If
        Finally
            ' Runs in Finally so the base form's cleanup still happens if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
