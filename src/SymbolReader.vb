' Wraps a Symbol barcode reader and passes each successfully read scan text to listeners through
' Ev_Event. The constructor enables the reader and starts one read. When a read completes, the
' notify handler fetches the result, raises the event and starts the next read, so scanning
' continues on its own. Setting kapat tears the reader down.
Imports System.Data.SqlServerCe


Public Class SymbolReader

    Public Event Ev_Event(ByVal BarKod As String)
    
    Private barkod As String

    Dim bAc As Boolean = False
    Dim bKapat As Boolean = False
    Dim MyEventHandler As EventHandler = Nothing
    Dim MyReader As Symbol.Barcode.Reader = Nothing
    Dim MyReaderData As Symbol.Barcode.ReaderData = Nothing

    Public Sub New()
        Try
            If (InitReader() = True) Then StartRead()
        Catch ex As Exception
            MsgBox("Can't Open Scanner. Error:" & ex.Message)
        End Try
    End Sub

#Region "Reader Control CODE"
    Private Sub HandleData(ByVal TheReaderData As Symbol.Barcode.ReaderData)
        barkod = TheReaderData.Text
        RaiseEvent Ev_Event(barkod)
    End Sub

    Private Function InitReader() As Boolean
        ' Returns False when the reader already exists, so the constructor starts no second read.
        If (Not (MyReader Is Nothing)) Then Return False
        MyReader = New Symbol.Barcode.Reader
        MyReaderData = New Symbol.Barcode.ReaderData(Symbol.Barcode.ReaderDataTypes.Text, 13)
        ' The handler is only created here; StartRead attaches it.
        MyEventHandler = New EventHandler(AddressOf MyReader_ReadNotify)
        MyReader.Actions.Enable()
        Return True
    End Function

    Private Sub MyReader_ReadNotify(ByVal o As System.Object, ByVal e As System.EventArgs)
        Dim TheReaderData As Symbol.Barcode.ReaderData = MyReader.GetNextReaderData
        ' A failed result starts no new read, so scanning pauses until Ac is set to True.
        If TheReaderData.Result = Symbol.Results.SUCCESS Then
            HandleData(TheReaderData)
            StartRead()
        End If
    End Sub

    Private Sub StartRead()
        ' Returns only when both objects are Nothing, as after TermReader.
        If ((MyReader Is Nothing) And (MyReaderData Is Nothing)) Then Return
        ' Removing before adding keeps a single subscription, so repeated StartRead calls never
        ' raise Ev_Event twice per scan.
        RemoveHandler MyReader.ReadNotify, MyEventHandler
        AddHandler MyReader.ReadNotify, MyEventHandler
        MyReader.Actions.Read(MyReaderData)
    End Sub

    Private Sub StopRead()
        If (Not (MyReader Is Nothing)) Then
            RemoveHandler MyReader.ReadNotify, MyEventHandler
            MyReader.Actions.Flush()
        End If
    End Sub

    Private Sub TermReader()
        If (Not (MyReader Is Nothing)) Then
            MyReader.Actions.Disable()
            MyReader.Dispose()
            MyReader = Nothing
        End If
        If (MyReaderData Is Nothing) Then Return
        MyReaderData.Dispose()
        MyReaderData = Nothing
    End Sub
#End Region

    Public Property Ac() As Boolean
        Get
            Return bAc
        End Get
        Set(ByVal value As Boolean)
            bAc = value
            ' Setting False only stores the flag and leaves any pending read running.
            If value Then StartRead()
        End Set
    End Property

    Public Property kapat() As Boolean
        Get
            Return bKapat
        End Get
        Set(ByVal value As Boolean)
            bKapat = value
            ' Runs for any assigned value, even False; the handler is detached and flushed before
            ' the reader is disposed.
            StopRead()
            TermReader()
        End Set
    End Property

End Class
