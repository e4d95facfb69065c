' Stand-in for TLSi_AssertionLibrary2.ChatUtil (TLSi_AssertionLibrary2.dll, which can't be had here): the
' chat between the practice's workstations. No chat server runs here, so no message arrives: the talk
' window is an empty window and no server instance exists.
Namespace TLSi_AssertionLibrary2.ChatUtil

    Public Class TalkForm
        Inherits Form

        Public Sub New()
            Text = "Messagerie"
            ShowInTaskbar = False
            FormBorderStyle = FormBorderStyle.SizableToolWindow
            Size = New Size(300, 400)
        End Sub
    End Class

    Public Class ServerChat
        Implements IDisposable

        ''' <summary>The running chat server: Nothing, as none is started here.</summary>
        Public Shared ServerChatInstance As ServerChat = Nothing

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
