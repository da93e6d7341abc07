' Test helper: runs the program's forms on one UI thread, answers its message boxes as a user
' would, and scans through the scanner stand-in's file.
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Arayuz
    Public ReadOnly Mesajlar As New List(Of String)
    ' The button pressed in the next message boxes (Yes or OK when no other is set).
    Public Cevap As DialogResult = DialogResult.Yes
    Public ReadOnly TaramaDosyasi As String = Path.Combine(Path.GetTempPath(), "mobildepo-tarama-" & Process.GetCurrentProcess().Id & ".txt")
    Private ReadOnly isler As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private arayuzIpligi As Thread

    Public Sub Calistir(ByVal ne As Action)
        If arayuzIpligi Is Nothing Then Baslat()
        Dim hata As Exception = Nothing
        Using bitti As New ManualResetEventSlim(False)
            isler.Add(Sub()
                          Try
                              ne()
                          Catch ex As Exception
                              hata = ex
                          Finally
                              bitti.Set()
                          End Try
                      End Sub)
            bitti.Wait()
        End Using
        If hata IsNot Nothing Then Throw New Exception(hata.Message, hata)
    End Sub

    Private Sub Baslat()
        File.WriteAllText(TaramaDosyasi, "")
        Environment.SetEnvironmentVariable("MOBILDEPO_TARAMA", TaramaDosyasi)
        Environment.SetEnvironmentVariable("MONO_IOMAP", "all")
        arayuzIpligi = New Thread(AddressOf Dongu)
        arayuzIpligi.IsBackground = True
        arayuzIpligi.SetApartmentState(ApartmentState.STA)
        arayuzIpligi.Start()
    End Sub

    Private Sub Dongu()
        Dim zamanlayici As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler zamanlayici.Tick, AddressOf KutulariYanitla
        zamanlayici.Start()
        Do
            Dim ne As Action = Nothing
            If isler.TryTake(ne, 20) Then ne()
            Application.DoEvents()
        Loop
    End Sub

    Private Sub KutulariYanitla(ByVal sender As Object, ByVal e As EventArgs)
        For Each kutu As Form In Application.OpenForms.OfType(Of Form)().ToList()
            If Not kutu.GetType().FullName.Contains("MessageBoxForm") OrElse Not kutu.Visible Then Continue For
            Dim alan As FieldInfo = kutu.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Mesajlar.Add(If(alan Is Nothing, kutu.Text, CStr(alan.GetValue(kutu))))
            Dim dugmeler As List(Of Button) = kutu.Controls.OfType(Of Button)().ToList()
            ' Mono's box buttons carry no DialogResult: they are told apart by their text.
            Dim dugme As Button = If(dugmeler.FirstOrDefault(Function(b) b.DialogResult = Cevap OrElse b.Text.Replace("&", "") = Cevap.ToString()), dugmeler.First())
            dugme.PerformClick()
        Next
    End Sub

    ' Pumps the UI thread until the condition holds; False when the time runs out.
    Public Function Bekle(ByVal kosul As Func(Of Boolean), Optional ByVal saniye As Integer = 15) As Boolean
        Dim son As Date = Date.Now.AddSeconds(saniye)
        Do Until kosul()
            If Date.Now > son Then Return False
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return True
    End Function

    Public Function MesajGeldi(ByVal parca As String) As Boolean
        Return Bekle(Function() Mesajlar.Any(Function(m) m IsNot Nothing AndAlso m.Contains(parca)))
    End Function

    Public Sub Tara(ByVal barkod As String)
        File.AppendAllText(TaramaDosyasi, barkod & vbLf)
    End Sub

    Public Function Acik(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().LastOrDefault()
    End Function

    Public Function Alan(ByVal nesne As Object, ByVal ad As String) As Object
        Dim tur As Type = nesne.GetType()
        Do While tur IsNot Nothing
            Dim f As FieldInfo = tur.GetField(ad, BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return f.GetValue(nesne)
            ' WithEvents fields are stored with a leading underscore.
            f = tur.GetField("_" & ad, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return f.GetValue(nesne)
            tur = tur.BaseType
        Loop
        Throw New MissingFieldException(nesne.GetType().Name, ad)
    End Function

    Public Sub Tikla(ByVal form As Object, ByVal ad As String)
        Dim o As Object = Alan(form, ad)
        If TypeOf o Is MenuItem Then CType(o, MenuItem).PerformClick() Else CType(o, Button).PerformClick()
    End Sub

    ' Chooses a list item as a tap does: it gets the focus and the list raises ItemActivate.
    Public Sub Sec(ByVal liste As ListView, ByVal oge As ListViewItem)
        liste.Focus()
        oge.Selected = True
        oge.Focused = True
        Bekle(Function() liste.FocusedItem Is oge, 2)
        liste.GetType().GetMethod("OnItemActivate", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(liste, New Object() {EventArgs.Empty})
    End Sub

    Public Sub Cagir(ByVal nesne As Object, ByVal ad As String, ParamArray argumanlar() As Object)
        nesne.GetType().GetMethod(ad, BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase).Invoke(nesne, argumanlar)
    End Sub
End Module
