' Shelf count and period-end count from the menu: a scan with "Barkod Okuyunca Oto
' Seç" opens the one product found, and a save refused for a wrong value keeps the stored count.
Public Class SayimTestleri

    <Fact>
    Public Sub OkutulanUrunSayimSekmesindeAcilirVeSayilir()
        Dim menu As Frm_Menu = Kurulum.Menu()
        Calistir(Sub()
                     Dim sayim As Frm_sayim = RafSayimi(menu)
                     Ogesi(Of CheckBox)(sayim, "checkBoxSecimotobarkod").Checked = True
                     Tara("8690000000031")
                     Assert.True(Bekle(Function() Kutu(sayim, "textBox_urunkod").Text = "GD002"), Kutu(sayim, "textBox_urunkod").Text)
                     Assert.Equal(1, Ogesi(Of TabControl)(sayim, "tabControl1").SelectedIndex)
                     Kutu(sayim, "text_s_koli1").Text = "24"
                     Kutu(sayim, "text_s_adet1").Text = "3"
                     Tikla(sayim, "btn_guncelle")
                     Assert.Equal({"243"}, Sayilan("TBL_SAYIM", "DEPO = '1'"))
                     sayim.Close()
                 End Sub)
    End Sub

    <Fact>
    Public Sub HataliDegerleKaydetmeSayilaniSilmez()
        Dim menu As Frm_Menu = Kurulum.Menu()
        Calistir(Sub()
                     Dim sayim As Frm_sayim = RafSayimi(menu)
                     Dim izgara As DataGrid = Ogesi(Of DataGrid)(sayim, "dataGrid_URUN")
                     Dim sira As Integer = CType(izgara.DataSource, DataTable).Rows.Cast(Of DataRow)().ToList().FindIndex(Function(r) r("KODU").ToString() = "GD002")
                     izgara.CurrentCell = New DataGridCell(sira, 1)
                     Assert.Equal("GD002", Kutu(sayim, "textBox_urunkod").Text)
                     Reddedilir(sayim, "TBL_SAYIM", "DEPO = '1'")
                     sayim.Close()

                     ' Period-end count 1: GD002 scanned, counted, then refused the same way.
                     Dim donem As Frm_Donemsayim = DonemSayiminiAc("1")
                     Tara("8690000000031")
                     Assert.True(Bekle(Function() Kutu(donem, "textBox_urunkod").Text = "GD002"))
                     Reddedilir(donem, "TBL_DSONUSAYIM", "SAYIMNO = 1")
                     donem.Close()
                 End Sub)
    End Sub

    ' In the period-end count, a count typed before any product is shown changes nothing, and
    ' tapping another row before saving is refused: the save then shows on the counted product's
    ' row.
    <Fact>
    Public Sub UrunsuzYazilanSayimDegismezKayitSayilanSatiraYazilir()
        Kurulum.Menu()
        Calistir(Sub()
                     Dim donem As Frm_Donemsayim = DonemSayiminiAc("1")
                     Assert.Equal("", Kutu(donem, "textBox_urunkod").Text)
                     Kutu(donem, "text_s_koli1").Text = "2"
                     Dim izgara As DataGrid = Ogesi(Of DataGrid)(donem, "dataGrid_URUN")
                     Dim kodlar As List(Of String) = Enumerable.Range(0, CType(izgara.DataSource, DataTable).Rows.Count).Select(Function(i) izgara(i, 0).ToString()).ToList()
                     Dim sayilan As Integer = kodlar.IndexOf("GD002")
                     Dim diger As Integer = kodlar.IndexOf("GD001")
                     Dim onceki As String = izgara(diger, 3).ToString()
                     izgara.CurrentCell = New DataGridCell(sayilan, 1)
                     Assert.Equal("GD002", Kutu(donem, "textBox_urunkod").Text)
                     For i As Integer = 1 To 5
                         Kutu(donem, "text_s_koli" & i).Text = ""
                         Kutu(donem, "text_s_adet" & i).Text = ""
                     Next
                     Kutu(donem, "text_s_koli1").Text = "2"
                     Mesajlar.Clear()
                     izgara.CurrentCell = New DataGridCell(diger, 1)
                     Assert.True(MesajGeldi("Sayım Kaydedilmemiş Kaydediniz!"))
                     Bas(donem, "btn_guncelle")
                     Assert.Equal({"20", onceki}, {CDec(izgara(sayilan, 3)).ToString("0"), izgara(diger, 3).ToString()})
                     donem.Close()
                 End Sub)
    End Sub

    ' ----- helpers -----

    ' "Sayım İçin Seçim Yapınız" with the first warehouse and the group GIDA, then "Sayıma Başla".
    Private Shared Function RafSayimi(ByVal menu As Frm_Menu) As Frm_sayim
        Dokun(menu, "2")
        Tikla(SayimFiltresi("GIDA"), "button1")
        Return Acik(Of Frm_sayim)()
    End Function

    ' On the product shown in the count tab: 24 koli 3 adet saved, then "x" in Koli 2 and Kaydet
    ' is refused, and the stored count stays.
    Private Shared Sub Reddedilir(ByVal form As Form, ByVal tablo As String, ByVal kosul As String)
        Kutu(form, "text_s_koli1").Text = "24"
        Kutu(form, "text_s_adet1").Text = "3"
        Bas(form, "btn_guncelle")
        Assert.Equal({"243"}, Sayilan(tablo, kosul))
        Kutu(form, "text_s_koli2").Text = "x"
        Mesajlar.Clear()
        Bas(form, "btn_guncelle")
        Assert.True(MesajGeldi("Sayım Kl 2 Değeri Hatalı Kayıt Edilemez!"))
        Assert.Equal({"243"}, Sayilan(tablo, kosul))
    End Sub

    ' The stored totals of GD002 in this count table.
    Private Shared Function Sayilan(ByVal tablo As String, ByVal kosul As String) As String()
        Dim logref As String = kutuphanem.SqlceKayitoku("SELECT LOGICALREF FROM TBL_URUN WHERE KODU = 'GD002'", True)
        Return Sorgu("SELECT SAYIM_ANABRM_TOP FROM " & tablo & " WHERE URUN_LOGREF = '" & logref & "' AND " & kosul).Rows.Cast(Of DataRow)().
            Select(Function(r) CDec(r(0)).ToString("0")).ToArray()
    End Function
End Class
