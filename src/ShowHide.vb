''' <summary>
''' Shows or hides the title bar on top of the program's open windows.
''' </summary>
Public Class ShowHide
    Public Shared Sub ShowTopStatusbar(ByVal goster As Boolean)
        For Each frm As Form In New List(Of Form)(Application.OpenForms.OfType(Of Form)())
            frm.FormBorderStyle = If(goster, FormBorderStyle.Sizable, FormBorderStyle.None)
        Next
    End Sub
End Class
