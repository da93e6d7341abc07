' Stand-in for the Intermec.DataCollection barcode reader of the handheld: scans come from Tarama.
Namespace Intermec.DataCollection
    Public Delegate Sub BarcodeReadEventHandler(ByVal sender As Object, ByVal bre As BarcodeReadEventArgs)

    Public Class BarcodeReadEventArgs
        Inherits EventArgs
        Public strDataBuffer As String
    End Class

    Public Class BarcodeReader
        Implements IDisposable
        Public Event BarcodeRead As BarcodeReadEventHandler

        Public Sub ThreadedRead(ByVal okusun As Boolean)
            If okusun Then
                Tarama.Dinle(Me, Sub(veri) RaiseEvent BarcodeRead(Me, New BarcodeReadEventArgs With {.strDataBuffer = veri}))
            Else
                Tarama.Birak(Me)
            End If
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Tarama.Birak(Me)
        End Sub
    End Class
End Namespace
