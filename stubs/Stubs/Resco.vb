' Stand-in for the Resco SmartGrid control: a plain grid over a ListView with the members the
' program uses.
Imports System.Drawing

Namespace Resco.Controls.SmartGrid
    Public Class Column
        Inherits ColumnHeader
    End Class

    Public Class Row
        Public StringData As String()
    End Class

    Public Class SmartGrid
        Inherits ListView
        Public Property TooltipBackColor As Color
        Public Property TooltipForeColor As Color
        Public Property GridLineColor As Color
        Public ReadOnly Rows As New SatirListesi(Me)

        Public Sub New()
            View = View.Details
        End Sub

        Public Class SatirListesi
            Inherits List(Of Row)
            Private ReadOnly grid As SmartGrid
            Friend Sub New(ByVal grid As SmartGrid)
                Me.grid = grid
            End Sub
            ''' <summary>
            ''' Only Add reaches the shown items; Clear or Remove on Rows leave them on screen,
            ''' unlike SmartGrid.
            ''' </summary>
            Public Shadows Sub Add(ByVal satir As Row)
                MyBase.Add(satir)
                grid.Items.Add(New ListViewItem(satir.StringData))
            End Sub
        End Class
    End Class
End Namespace
