Imports System.Reflection
Imports System.Threading
Imports Microsoft.Win32

''' <summary>
''' Starts the program once for all tests on its own UI thread, as a user does: the licence
''' acceptance is cleared, the splash opens the main window, and the licence dialog is accepted
''' with its own Accept button. Test bodies then run on that thread through Run. The thread
''' starts with a comma as its decimal separator, as a German system has it.
''' </summary>
Public Class ProgramFixture
    Implements IDisposable

    Public Const LicenceKey As String = "Software\NORLETEC's P-V Card Modeler\"
    Public Shared Main As MainForm
    Public Shared LicenceShown As Boolean
    Public Shared SplashShown As Boolean
    Private ReadOnly _uiThread As Thread

    Public Sub New()
        Registry.CurrentUser.DeleteSubKeyTree(LicenceKey, False)
        Dim started As New ManualResetEvent(False)
        _uiThread = New Thread(
            Sub()
                Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
                AnswerDialog(Function(f) TypeOf f Is LicenseForm,
                             Sub(f)
                                 LicenceShown = True
                                 SplashShown = App.My.MyProject.Forms.SplashForm.Visible
                                 CType(f, LicenseForm).cmdAccept.PerformClick()
                             End Sub)
                App.My.MyProject.Forms.SplashForm.Show()
                Main = App.My.MyProject.Forms.MainForm
                started.Set()
                Application.Run()
            End Sub)
        _uiThread.SetApartmentState(ApartmentState.STA)
        _uiThread.Start()
        started.WaitOne()
    End Sub

    ''' <summary>Runs body on the UI thread and hands back its exceptions.</summary>
    Public Shared Sub Run(ByVal body As Action)
        Main.Invoke(body)
    End Sub

    ''' <summary>
    ''' Waits on the UI thread, while a modal dialog runs, for an open form that isDialog picks,
    ''' and answers it.
    ''' </summary>
    Public Shared Function AnswerDialog(ByVal isDialog As Func(Of Form, Boolean), ByVal answer As Action(Of Form)) As System.Windows.Forms.Timer
        Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms
                    If f.Visible AndAlso isDialog(f) Then
                        t.Dispose()
                        answer(f)
                        Exit For
                    End If
                Next
            End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>Runs body on the UI thread, then Reset puts the sliders back as they started.</summary>
    Public Shared Sub RunAndReset(ByVal body As Action)
        Run(Sub()
                Try
                    body()
                Finally
                    Main.cmdReset.PerformClick()
                End Try
            End Sub)
    End Sub

    ''' <summary>Answers the next dialog that has a button reading text by clicking it.</summary>
    Public Shared Sub AnswerWith(ByVal text As String, Optional ByVal seen As Action(Of Form) = Nothing)
        Call AnswerDialog(Function(f) FindButton(f, text) IsNot Nothing,
                     Sub(f)
                         If seen IsNot Nothing Then seen(f)
                         FindButton(f, text).PerformClick()
                     End Sub)
    End Sub

    Public Shared Function FindButton(ByVal parent As Control, ByVal text As String) As Button
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso c.Visible AndAlso c.Text.Replace("&", "") = text Then Return c
            Dim inner As Button = FindButton(c, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ''' <summary>Raises a control's event the way a user's action does, through its On... method.</summary>
    Public Shared Sub Raise(ByVal target As Object, ByVal onMethod As String, Optional ByVal e As EventArgs = Nothing)
        target.GetType().GetMethod(onMethod, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).
            Invoke(target, New Object() {If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>Moves a slider as a user drags it: the value changes, then Scroll is raised.</summary>
    Public Shared Sub Slide(ByVal track As TrackBar, ByVal value As Integer)
        track.Value = value
        Raise(track, "OnScroll")
    End Sub

    ''' <summary>The four large results, as the user reads them.</summary>
    Public Shared Function Results() As String
        Return String.Join(" ", Main.lblResults00Val.Text, Main.lblResults01Val.Text, Main.lblResults02Val.Text, Main.lblResults03Val.Text)
    End Function

    ''' <summary>The card's bitmap as text, to tell whether it was drawn differently.</summary>
    Public Shared Function CardSnapshot() As String
        Using stream As New IO.MemoryStream()
            Main.CardPictureBox.Image.Save(stream, Imaging.ImageFormat.Png)
            Return Convert.ToBase64String(stream.ToArray())
        End Using
    End Function

    ''' <summary>Counts every other pixel of a colour in image, the card's by default.</summary>
    Public Shared Function CountPixels(ByVal color As Color, Optional ByVal image As Image = Nothing) As Integer
        Dim bmp As Bitmap = If(image, Main.CardPictureBox.Image)
        Dim count As Integer
        For x As Integer = 0 To bmp.Width - 1 Step 2
            For y As Integer = 0 To bmp.Height - 1 Step 2
                If bmp.GetPixel(x, y).ToArgb() = color.ToArgb() Then count += 1
            Next
        Next
        Return count
    End Function

    ''' <summary>Answers the next file dialog by typing path into its file name box.</summary>
    Public Shared Sub AnswerFileDialog(ByVal path As String)
        Call AnswerDialog(Function(f) FindButton(f, "Open") IsNot Nothing OrElse FindButton(f, "Save") IsNot Nothing,
                     Sub(f)
                         FindAll(Of ComboBox)(f).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                         Call If(FindButton(f, "Open"), FindButton(f, "Save")).PerformClick()
                     End Sub)
    End Sub

    ''' <summary>A message box's title and text (Mono's draws its text itself, with no label).</summary>
    Public Shared Function DialogText(ByVal dialog As Form) As String
        Return dialog.Text & " " & String.Join(" ", dialog.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).
            Where(Function(field) field.FieldType Is GetType(String)).Select(Function(field) CStr(field.GetValue(dialog))))
    End Function

    Public Shared Function FindAll(Of T As Control)(ByVal parent As Control) As List(Of T)
        Dim found As New List(Of T)
        For Each c As Control In parent.Controls
            If TypeOf c Is T Then found.Add(c)
            found.AddRange(FindAll(Of T)(c))
        Next
        Return found
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Run(Sub()
                Main.Close()
                Application.ExitThread()
            End Sub)
        _uiThread.Join(10000)
    End Sub

End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class
