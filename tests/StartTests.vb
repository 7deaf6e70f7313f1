Imports Microsoft.Win32
Imports App.Tests.ProgramFixture

''' <summary>
''' The fixture's start-up flags are read in these tests, so the program must have been started by
''' the shared fixture before any of them runs.
''' </summary>
<Collection("Program")>
Public Class StartTests

    <Fact>
    Public Sub StartShowsDefaultCardAndResults()
        Run(Sub()
                ' SplashShown was recorded while the licence dialog was open, so the splash was
                ' visible then and has to be hidden now.
                Assert.True(SplashShown)
                Assert.True(Main.Visible)
                Assert.False(App.My.MyProject.Forms.SplashForm.Visible)
                ' The thread culture is German, yet the expected results are written with a period
                ' as the decimal mark.
                Assert.Equal("289.7", Main.lblResults00Val.Text)
                Assert.Equal("10.18", Main.lblResults02Val.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub LicenceAcceptIsStored()
        Assert.True(LicenceShown)
        ' The fixture deleted this key before start-up, so the value "1" can only have come from
        ' clicking Accept.
        Assert.Equal("1", Registry.CurrentUser.OpenSubKey(LicenceKey).GetValue("LicenseAccept"))
    End Sub

    ''' <summary>Starts the main window again, as the next start of the program does.</summary>
    Private Shared Function StartAgain(ByRef licenceShown As Boolean) As MainForm
        Dim shown As Boolean
        ' The watch is kept so it can be disposed once the new window is shown. A licence dialog
        ' that appears is accepted, and the shown flag records it.
        Dim watch As System.Windows.Forms.Timer = AnswerDialog(Function(f) TypeOf f Is LicenseForm,
                                                               Sub(f)
                                                                   shown = True
                                                                   CType(f, LicenseForm).cmdAccept.PerformClick()
                                                               End Sub)
        Dim second As New MainForm
        second.Show()
        watch.Dispose()
        licenceShown = shown
        Return second
    End Function

    <Fact>
    Public Sub NextStartSkipsTheLicence()
        Run(Sub()
                ' shown starts as True, so a False result proves that StartAgain wrote it.
                Dim shown As Boolean = True
                Dim second As MainForm = StartAgain(shown)
                Assert.False(shown)
                Assert.Equal("289.7", second.lblResults00Val.Text)
                second.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub ExitClosesTheProgramAndItsOtherWindows()
        Run(Sub()
                ' A literal is passed to the ByRef parameter, so the licence result is thrown away
                ' here.
                Dim second As MainForm = StartAgain(False)
                second.HelpScreen.PerformClick()
                ' Single also asserts that exactly one help window is open.
                Dim help As Form = Application.OpenForms.OfType(Of InfoForm)().Single()
                second.CloseProgram.PerformClick()
                ' Exit must close the second window and its help window, while the fixture's main
                ' window stays visible.
                Assert.True(second.IsDisposed Or Not second.Visible)
                Assert.False(help.Visible)
                Assert.True(Main.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub ViewSoftwareLicenseIsReadOnlyWithOneOkButton()
        Run(Sub()
                Dim buttons As String = ""
                AnswerDialog(Function(f) TypeOf f Is LicenseForm,
                             Sub(f)
                                 Dim licence As LicenseForm = f
                                 ' Only visible buttons are collected. In view mode the licence
                                 ' must show just Print and Ok, and its text must be read-only.
                                 buttons = String.Join(" ", FindAll(Of Button)(licence).Where(Function(b) b.Visible).Select(Function(b) b.Text))
                                 Assert.True(licence.txtLegal.ReadOnly)
                                 Assert.False(licence.TextBox1.Visible)
                                 licence.cmdAccept.PerformClick()
                             End Sub)
                Main.mnuLicenseAgreement.PerformClick()
                Assert.Equal("Print Ok", buttons)
            End Sub)
    End Sub

    <Fact>
    Public Sub LicencePrintsPageAfterPage()
        Run(Sub()
                Dim pages As Integer
                AnswerDialog(Function(f) TypeOf f Is LicenseForm,
                             Sub(f)
                                 Dim licence As LicenseForm = f
                                 Dim text As String = licence.txtLegal.Text
                                 ' Repeating the text 150 times makes it long enough that the
                                 ' print handler has to run for more than one page.
                                 licence.txtLegal.Text = String.Join(vbCrLf, Enumerable.Repeat(text, 150))
                                 AddHandler licence.PrintDocument1.PrintPage, Sub(sender, e) pages += 1
                                 ' The OK message after printing is answered before Print is
                                 ' clicked, because it is modal.
                                 AnswerWith("OK")
                                 licence.cmdPrint.PerformClick()
                                 ' The original text is put back before accepting, so the shared
                                 ' licence form is left as it was.
                                 licence.txtLegal.Text = text
                                 licence.cmdAccept.PerformClick()
                             End Sub)
                Main.mnuLicenseAgreement.PerformClick()
                Assert.True(pages >= 2, pages & " pages")
            End Sub)
    End Sub

    <Fact>
    Public Sub CheckForUpdatesSaysWhenThereIsNone()
        Run(Sub()
                Dim message As String = ""
                ' No updates folder exists here, so the program reports that no update is
                ' available.
                AnswerWith("OK", Sub(f) message = DialogText(f))
                Main.mnuUpdates.PerformClick()
                Assert.Contains("No update is available", message)
            End Sub)
    End Sub

    <Fact>
    Public Sub NewerVersionAsksBeforeClosingToInstall()
        Dim folder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "updates")
        IO.Directory.CreateDirectory(folder)
        ' The version file is created before the second window starts and deleted in Finally, so
        ' it cannot affect other tests.
        IO.File.WriteAllText(IO.Path.Combine(folder, "version.txt"), "99.0")
        Run(Sub()
                Try
                    Dim second As MainForm = StartAgain(False)
                    Dim question As String = ""
                    ' Answering No must leave the second window open and not closing for install.
                    AnswerWith("No", Sub(f) question = DialogText(f))
                    second.mnuUpdates.PerformClick()
                    Assert.Contains("Install updates now?", question)
                    Assert.True(second.Visible And Not second.AutomaticUpdater1.ClosingForInstall)
                    ' Answering Yes closes only the second window for install, while the fixture's
                    ' Main stays visible.
                    AnswerWith("Yes")
                    second.mnuUpdates.PerformClick()
                    Assert.True(second.AutomaticUpdater1.ClosingForInstall)
                    Assert.True(second.IsDisposed Or Not second.Visible)
                    Assert.True(Main.Visible)
                Finally
                    IO.Directory.Delete(folder, True)
                End Try
            End Sub)
    End Sub

End Class
