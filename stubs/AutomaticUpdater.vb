' Stand-in for the wyDay.Controls AutomaticUpdater library and its update service. A click on its
' menu item reads the newest version from updates/version.txt in the program's folder, which
' stands in for the update server.
Imports System.ComponentModel
Imports System.IO

Namespace wyDay.Controls

    Public Enum UpdateType
        DoNothing
        Automatic
    End Enum

    Public Class BeforeArgs
        Inherits EventArgs
    End Class

    Public Class AutomaticUpdater
        Inherits Control
        Implements ISupportInitialize

        Private WithEvents _menuItem As ToolStripItem
        Private _cancelled As Boolean

        Public Event BeforeInstalling(ByVal sender As Object, ByVal e As BeforeArgs)

        Public Property ContainerForm As Form
        ''' <summary>
        ''' DaysBetweenChecks, WaitBeforeCheckSecs and UpdateType are only stored in this stub, so
        ''' no check ever starts by itself; the library's updater uses them to check in the
        ''' background.
        ''' </summary>
        Public Property DaysBetweenChecks As Integer
        Public Property GUID As String
        Public Property UpdateType As UpdateType
        Public Property WaitBeforeCheckSecs As Integer
        Public Property wyUpdateCommandline As String
        Public ReadOnly Property ClosingForInstall As Boolean

        Public Property ToolStripItem As ToolStripItem
            Get
                Return _menuItem
            End Get
            Set(ByVal value As ToolStripItem)
                _menuItem = value
            End Set
        End Property

        Public Sub Cancel()
            _cancelled = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private Sub CheckForUpdates(ByVal sender As Object, ByVal e As EventArgs) Handles _menuItem.Click
            Dim versionFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "updates", "version.txt")
            Dim newest As Version = Nothing
            If Not File.Exists(versionFile) OrElse Not Version.TryParse(File.ReadAllText(versionFile).Trim(), newest) _
                OrElse newest <= ContainerForm.GetType().Assembly.GetName().Version Then
                MessageBox.Show("No update is available. You have the latest version.", "Check for updates")
                Exit Sub
            End If
            _cancelled = False
            RaiseEvent BeforeInstalling(Me, New BeforeArgs())
            If Not _cancelled Then
                _ClosingForInstall = True
                ContainerForm.Close()
            End If
        End Sub

    End Class

End Namespace
