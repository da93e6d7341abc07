''' <summary>
''' Full screen for one form: the window loses its title bar and fills the screen until
''' StopFullScreen.
''' </summary>
Public Class FullScreen
    Public Shared Sub StartFullScreen(ByVal frm As Form, ByVal basligiGizle As Boolean)
        If basligiGizle Then frm.FormBorderStyle = FormBorderStyle.None
        frm.WindowState = FormWindowState.Maximized
    End Sub

    Public Shared Sub StopFullScreen(ByVal frm As Form)
        frm.WindowState = FormWindowState.Normal
        frm.FormBorderStyle = FormBorderStyle.Sizable
    End Sub
End Class
