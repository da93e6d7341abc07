' Stand-in for MCSSLibNet, the scanner library of the M3 handheld: after ScanInit every scan from
' Tarama raises ScannerDataEvent, until ScanClose.
Namespace MCSSLibNet
    Public Class ScannerDataArgs
        Inherits EventArgs
        Public ScanData As String
    End Class

    Public Class MCModuleOption
        Public ReadOnly Ayarlar As Integer()
        Public Sub New(ByVal ParamArray ayarlar As Integer())
            Me.Ayarlar = ayarlar
        End Sub
    End Class

    Public Class ScannerControl
        Public Event ScannerDataEvent As EventHandler(Of ScannerDataArgs)
        Private ReadOnly tuslar As New List(Of Integer)

        Public Function ScanInit() As Integer
            ScanRead()
            Return 0
        End Function

        Public Sub UseDefaultSound(ByVal kullan As Boolean, ByVal ses As String)
        End Sub

        Public Sub SetModuleOption(ByVal secenek As MCModuleOption)
        End Sub

        Public Sub RegisterRecieveForm()
        End Sub

        Public Function RegHotKey(ByVal kimlik As Integer, ByVal tus As UInteger, ByVal kayit As Boolean) As Boolean
            If tuslar.Contains(kimlik) Then Return True
            tuslar.Add(kimlik)
            Return True
        End Function

        Public Function UnRegHotKey(ByVal kimlik As Integer) As Boolean
            Return tuslar.Remove(kimlik)
        End Function

        Public Sub ScanRead()
            Tarama.Dinle(Me, Sub(veri) RaiseEvent ScannerDataEvent(Me, New ScannerDataArgs With {.ScanData = veri}))
        End Sub

        Public Sub ScanClose()
            Tarama.Birak(Me)
        End Sub
    End Class
End Namespace
