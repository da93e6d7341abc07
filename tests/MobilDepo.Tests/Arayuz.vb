' Test helper: runs the program's forms on one UI thread, answers its message boxes as a user
' would, scans through the scanner stand-in's file, and reads and writes the service stand-in's store.
Imports System.Globalization
Imports System.Reflection
Imports System.Threading
Imports Mono.Data.Sqlite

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

    ' A control or menu item of a form, as T.
    Public Function Ogesi(Of T)(ByVal form As Object, ByVal ad As String) As T
        Return CType(Alan(form, ad), T)
    End Function

    ' A text box of a form.
    Public Function Kutu(ByVal form As Object, ByVal ad As String) As TextBox
        Return CType(Alan(form, ad), TextBox)
    End Function

    ' Clicks a menu item, or a button after bringing up the tab page it is on, as the user does.
    Public Sub Bas(ByVal form As Object, ByVal ad As String)
        Dim o As Object = Alan(form, ad)
        If TypeOf o Is MenuItem Then
            CType(o, MenuItem).PerformClick()
            Return
        End If
        Dim dugme As Button = CType(o, Button)
        Dim sayfa As Control = dugme.Parent
        Do Until sayfa Is Nothing OrElse TypeOf sayfa Is TabPage
            sayfa = sayfa.Parent
        Loop
        If sayfa IsNot Nothing Then CType(sayfa.Parent, TabControl).SelectedTab = CType(sayfa, TabPage)
        dugme.PerformClick()
    End Sub

    ' Taps the item with this tag on the menu that is shown.
    Public Sub Dokun(ByVal menu As Frm_Menu, ByVal etiket As String)
        Dim liste As ListView = CType(Alan(menu, "listView1"), ListView)
        Sec(liste, liste.Items.Cast(Of ListViewItem)().First(Function(o) o.Tag.ToString() = etiket))
    End Sub

    ' A tap on a list row: it takes the focus and the selection.
    Public Sub Dokun(ByVal liste As ListView, ByVal oge As ListViewItem)
        oge.Focused = True
        oge.Selected = True
        Sec(liste, oge)
    End Sub

    ' Chooses the item with this text in the combo box.
    Public Sub SecKutu(ByVal kutu As ComboBox, ByVal metin As String)
        kutu.SelectedIndex = kutu.Items.IndexOf(metin)
    End Sub

    ' Chooses the loading order in the session screen's order combo ("NO-label"; by default the first one).
    Public Sub EmriSec(ByVal oturum As Form, ByVal no As String, Optional ByVal kutu As String = "comboBoxBolgeveoturumlar")
        Dim emirler As ComboBox = Ogesi(Of ComboBox)(oturum, kutu)
        emirler.SelectedIndex = emirler.Items.Cast(Of Object)().ToList().FindIndex(Function(o) o.ToString().StartsWith(no & "-"))
        Assert.Equal(no & "-", emirler.Text.Substring(0, no.Length + 1))
    End Sub

    ' Scans a barcode into the open checking form and waits until it shows the product.
    Public Sub Okut(ByVal form As Form, ByVal barkod As String, ByVal kod As String)
        Dim kodu As TextBox = Kutu(form, "textBox_Kodu")
        kodu.Text = ""
        Tara(barkod)
        Assert.True(Bekle(Function() kodu.Text = kod), barkod & " → " & kodu.Text)
    End Sub

    ' ShowDialog holds the caller until the dialog closes: the steps on the dialog run from a timer
    ' inside its loop, once its Load is over. Questions asked while it opens get acilirkenCevap,
    ' later ones Yes. The steps must end by closing the dialog; otherwise the test closes it and fails.
    Public Sub Dialogda(Of T As Form)(ByVal ac As Action, ByVal adimlar As Action(Of T), Optional ByVal acilirkenCevap As DialogResult = DialogResult.Yes)
        Dim acildi As Boolean = False
        Dim kapandi As Boolean = False
        Dim hata As Exception = Nothing
        Dim zamanlayici As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler zamanlayici.Tick, Sub()
                                         Dim f As T = Acik(Of T)()
                                         ' Not while its Load is still running (a message box it shows runs this loop too).
                                         If f Is Nothing OrElse Not f.Visible OrElse New StackTrace().GetFrames().Any(Function(k) k.GetMethod() IsNot Nothing AndAlso k.GetMethod().Name = "OnLoad") Then Return
                                         zamanlayici.Stop()
                                         acildi = True
                                         Cevap = DialogResult.Yes
                                         AddHandler f.FormClosed, Sub() kapandi = True
                                         Try
                                             adimlar(f)
                                         Catch ex As Exception
                                             hata = ex
                                         End Try
                                         If Not kapandi Then
                                             f.Close()
                                             kapandi = False
                                         End If
                                     End Sub
        Cevap = acilirkenCevap
        zamanlayici.Start()
        Try
            ac()
        Finally
            zamanlayici.Dispose()
            Cevap = DialogResult.Yes
        End Try
        If hata IsNot Nothing Then Throw New Exception(hata.ToString(), hata)
        Assert.True(acildi, GetType(T).Name & " did not open: " & String.Join(" | ", Mesajlar))
        Assert.True(kapandi, GetType(T).Name & " stayed open: " & String.Join(" | ", Mesajlar))
    End Sub

    ' A connection to the service stand-in's store, as a head-office administrator has it.
    Public Function DepoBaglantisi() As SqliteConnection
        Dim bag As New SqliteConnection("Data Source=" & Environment.GetEnvironmentVariable("MOBILDEPO_STORE"))
        bag.Open()
        Using k As SqliteCommand = bag.CreateCommand()
            k.CommandText = "PRAGMA busy_timeout = 5000"
            k.ExecuteNonQuery()
        End Using
        Return bag
    End Function

    ' A command on the store with the values as @P1, @P2, ...
    Public Function DepoKomutu(ByVal bag As SqliteConnection, ByVal sql As String, ByVal degerler() As Object) As SqliteCommand
        Dim k As SqliteCommand = bag.CreateCommand()
        k.CommandText = sql
        For i As Integer = 0 To degerler.Length - 1
            k.Parameters.AddWithValue("@P" & (i + 1), degerler(i))
        Next
        Return k
    End Function

    ' Runs a statement on the store; the number of rows it changed.
    Public Function DepoYaz(ByVal sql As String, ByVal ParamArray degerler() As Object) As Integer
        Using bag As SqliteConnection = DepoBaglantisi(), k As SqliteCommand = DepoKomutu(bag, sql, degerler)
            Return k.ExecuteNonQuery()
        End Using
    End Function

    ' Rows of the store, each as its columns joined with "|".
    Public Function Merkezde(ByVal sql As String) As String()
        Dim sonuc As New List(Of String)
        Using bag As SqliteConnection = DepoBaglantisi(), k As SqliteCommand = bag.CreateCommand()
            k.CommandText = sql
            Using okuyucu As SqliteDataReader = k.ExecuteReader()
                Do While okuyucu.Read()
                    sonuc.Add(String.Join("|", Enumerable.Range(0, okuyucu.FieldCount).Select(Function(i) Convert.ToString(okuyucu.GetValue(i), CultureInfo.InvariantCulture))))
                Loop
            End Using
        End Using
        Return sonuc.ToArray()
    End Function

    Public Sub Cagir(ByVal nesne As Object, ByVal ad As String, ParamArray argumanlar() As Object)
        nesne.GetType().GetMethod(ad, BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase).Invoke(nesne, argumanlar)
    End Sub

    ' Runs the steps while head office can't be reached for the sira-th call of one operation, then
    ' gives the program its own proxy back.
    Public Sub Kesikken(ByVal islem As String, ByVal sira As Integer, ByVal adimlar As Action)
        Dim asil As depowebservice.Service1 = Frm_Menu.depo_webservis
        Frm_Menu.depo_webservis = New KesikMerkez(islem, sira, asil.Url)
        Try
            adimlar()
        Finally
            Frm_Menu.depo_webservis = asil
        End Try
    End Sub

    ' The program's proxy, with one call of one operation failing as an unreachable server does.
    Private Class KesikMerkez
        Inherits depowebservice.Service1
        Private ReadOnly islem As String
        Private ReadOnly sira As Integer
        Private sayac As Integer

        Public Sub New(ByVal islem As String, ByVal sira As Integer, ByVal adres As String)
            Me.islem = islem
            Me.sira = sira
            Url = adres
        End Sub

        Protected Overrides Function GetWebResponse(ByVal istek As Net.WebRequest) As Net.WebResponse
            If istek.Headers("SOAPAction").Trim(""""c).EndsWith("/" & islem) Then
                sayac += 1
                If sayac = sira Then Throw New Net.WebException("Merkeze ulaşılamıyor.")
            End If
            Return MyBase.GetWebResponse(istek)
        End Function
    End Class
End Module
