''' <summary>
''' Empty class; its constructor does nothing and holds no state.
''' </summary>
Friend Class BarkodModul

    Public Sub New()

    End Sub

End Class
