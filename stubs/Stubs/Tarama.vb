' Stand-in for the handheld's scan engine, shared by the Intermec, Symbol and MCSSLibNet stand-ins.
' Each line appended to the file named by the environment variable MOBILDEPO_TARAMA becomes one scan.
' The scan goes to the reader that started listening last and is raised on the thread that started
' it (the form's UI thread), as the device raises it.
Imports System.IO
Imports System.Threading

Friend NotInheritable Class Tarama
    Private Class Dinleyici
        Public Sahip As Object
        Public Baglam As SynchronizationContext
        Public Teslim As Action(Of String)
    End Class

    Private Shared ReadOnly dinleyiciler As New List(Of Dinleyici)
    Private Shared izleyici As Thread
    Private Shared dosya As String
    Private Shared konum As Long

    Public Shared Sub Dinle(ByVal sahip As Object, ByVal teslim As Action(Of String))
        SyncLock dinleyiciler
            Birak(sahip)
            dinleyiciler.Add(New Dinleyici With {.Sahip = sahip, .Baglam = SynchronizationContext.Current, .Teslim = teslim})
            If izleyici Is Nothing Then
                dosya = Environment.GetEnvironmentVariable("MOBILDEPO_TARAMA")
                If String.IsNullOrEmpty(dosya) Then Return
                konum = If(File.Exists(dosya), New FileInfo(dosya).Length, 0)
                izleyici = New Thread(AddressOf Izle)
                izleyici.IsBackground = True
                izleyici.Start()
            End If
        End SyncLock
    End Sub

    Public Shared Sub Birak(ByVal sahip As Object)
        SyncLock dinleyiciler
            dinleyiciler.RemoveAll(Function(d) d.Sahip Is sahip)
        End SyncLock
    End Sub

    Private Shared Sub Ilet(ByVal veri As String)
        Dim d As Dinleyici = Nothing
        SyncLock dinleyiciler
            If dinleyiciler.Count > 0 Then d = dinleyiciler(dinleyiciler.Count - 1)
        End SyncLock
        If d Is Nothing Then Return
        If d.Baglam Is Nothing Then
            d.Teslim(veri)
        Else
            d.Baglam.Post(Sub(x) d.Teslim(veri), Nothing)
        End If
    End Sub

    Private Shared Sub Izle()
        Dim kalan As String = ""
        Do
            Thread.Sleep(100)
            If Not File.Exists(dosya) Then Continue Do
            Using akis As New FileStream(dosya, FileMode.Open, FileAccess.Read, FileShare.ReadWrite Or FileShare.Delete)
                If akis.Length < konum Then konum = 0
                akis.Seek(konum, SeekOrigin.Begin)
                kalan &= New StreamReader(akis).ReadToEnd()
                konum = akis.Length
            End Using
            Dim son As Integer = kalan.LastIndexOf(ControlChars.Lf)
            If son < 0 Then Continue Do
            For Each satir As String In kalan.Substring(0, son).Split(ControlChars.Lf)
                If satir.Trim(ControlChars.Cr).Length > 0 Then Ilet(satir.Trim(ControlChars.Cr))
            Next
            kalan = kalan.Substring(son + 1)
        Loop
    End Sub
End Class
