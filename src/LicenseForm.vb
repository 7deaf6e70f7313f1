' Shows the license text and records acceptance as the LicenseAccept value under the current
' user's registry key before closing, while rejecting ends the program. Printing copies the text
' into stringToPrint, which the PrintPage handler trims page by page.
Imports Microsoft.Win32

Public Class LicenseForm

    ''' <summary>
    ''' Holds the text still to be printed. It is reloaded on each print and shortened after every
    ''' page.
    ''' </summary>
    Private stringToPrint As String


    ''' <summary>
    ''' End stops the whole application, not just this form.
    ''' </summary>
    Private Sub cmdReject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReject.Click

        End

    End Sub

    Private Sub cmdAccept_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAccept.Click

        Dim regkey As RegistryKey

        regkey = Registry.CurrentUser.OpenSubKey("Software\NORLETEC's P-V Card Modeler\", True)
        regkey.SetValue("LicenseAccept", "1")
        regkey.Close()

        Me.Close()

    End Sub

    Private Sub LicenseForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Places the caret at the first character of the license text.
        txtLegal.SelectionStart = 0

    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click

        stringToPrint = txtLegal.Text

        If PrintDialog1.ShowDialog = DialogResult.OK Then
            PrintDocument1.Print()
        End If

    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim charsFitted As Integer = 0
        Dim linesFilled As Integer = 0

        ' charsFitted receives how many characters fit inside the page margins.
        e.Graphics.MeasureString(stringToPrint, Font, e.MarginBounds.Size, StringFormat.GenericTypographic, charsFitted, linesFilled)

        e.Graphics.DrawString(stringToPrint, Font, Brushes.Black, e.MarginBounds, StringFormat.GenericTypographic)

        ' With 1200 characters and 900 fitting, the 300 left go to the next page.
        stringToPrint = stringToPrint.Substring(charsFitted)

        ' True makes PrintPage run again for the remaining text.
        e.HasMorePages = stringToPrint.Length > 0

    End Sub

End Class
