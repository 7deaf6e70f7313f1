' Stand-in for the Compressor_Resources library's main window, which is not part of this program.
Namespace Compressor_Resources

    Public Class frmCompressorResourcesMain
        Inherits Form

        Public Sub New()
            Text = "Compressor Resources"
            ClientSize = New Size(360, 80)
            Controls.Add(New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter,
                .Text = "The Compressor Resources library is not part of this program."})
        End Sub

    End Class

End Namespace
