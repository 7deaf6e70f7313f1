' Stand-in for the NORLETEC_Message_Box library: Display hands the prompt on to the framework's
' message box, which shows the standard button texts.
Namespace NORLETEC_Message_Box

    Public Class NORLETECMsgBox
        Inherits Form

        Public Function Display(ByVal prompt As String, Optional ByVal style As MsgBoxStyle = MsgBoxStyle.OkOnly,
                                Optional ByVal title As String = Nothing, Optional ByVal button1Text As String = "",
                                Optional ByVal button2Text As String = "", Optional ByVal button3Text As String = "",
                                Optional ByVal icon As Object = Nothing, Optional ByVal owner As Object = Nothing) As MsgBoxResult
            Return MsgBox(prompt, style, title)
        End Function

    End Class

End Namespace
