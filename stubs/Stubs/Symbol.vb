' Stand-in for the Symbol barcode reader of the handheld (Symbol.Barcode, Symbol.Results): a queued
' read completes with the next scan from Tarama and raises ReadNotify.
Namespace Symbol
    Public Enum Results
        SUCCESS = 0
        FAILURE = 1
    End Enum
End Namespace

Namespace Symbol.Barcode
    Public Enum ReaderDataTypes
        Text = 1
    End Enum

    Public Class ReaderData
        Implements IDisposable
        Public Text As String
        Public Result As Symbol.Results = Symbol.Results.FAILURE

        ''' <summary>
        ''' Both arguments are ignored here, so Text takes a scan of any length, while the Symbol
        ''' library builds the data for the given type and length.
        ''' </summary>
        Public Sub New(ByVal tur As ReaderDataTypes, ByVal uzunluk As Integer)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ReaderActions
        Private ReadOnly okuyucu As Reader
        Private acik As Boolean

        Friend Sub New(ByVal okuyucu As Reader)
            Me.okuyucu = okuyucu
        End Sub

        ''' <summary>
        ''' Enable only sets a flag here, while the Symbol library turns the scanner on.
        ''' </summary>
        Public Sub Enable()
            acik = True
        End Sub

        Public Sub Disable()
            acik = False
            Flush()
        End Sub

        Public Sub Read(ByVal veri As ReaderData)
            If Not acik Then Throw New InvalidOperationException("Reader is not enabled")
            Tarama.Dinle(okuyucu, Sub(metin) okuyucu.Tamamla(veri, metin))
        End Sub

        Public Sub Flush()
            Tarama.Birak(okuyucu)
        End Sub
    End Class

    Public Class Reader
        Implements IDisposable
        Public Event ReadNotify As EventHandler
        Public ReadOnly Actions As ReaderActions
        Private ReadOnly gelenler As New Queue(Of ReaderData)

        Public Sub New()
            Actions = New ReaderActions(Me)
        End Sub

        Friend Sub Tamamla(ByVal veri As ReaderData, ByVal metin As String)
            Tarama.Birak(Me)
            veri.Text = metin
            veri.Result = Symbol.Results.SUCCESS
            gelenler.Enqueue(veri)
            RaiseEvent ReadNotify(Me, EventArgs.Empty)
        End Sub

        Public Function GetNextReaderData() As ReaderData
            If gelenler.Count > 0 Then Return gelenler.Dequeue()
            Return New ReaderData(ReaderDataTypes.Text, 0)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Tarama.Birak(Me)
        End Sub
    End Class
End Namespace
