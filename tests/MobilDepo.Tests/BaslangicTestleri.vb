' The start and the SQL Server Compact stand-in under it.
Public Class BaslangicTestleri
    ''' <summary>
    ''' IlkBaslatma deletes the database file so the first start builds it, and MerkezAyarla saves
    ''' the settings. The next Baslat must then open Frm_Menu with the service address built from
    ''' those settings. Only warehouse 1 is enabled, because MerkezAyarla ticks checkBoxAmbar1
    ''' alone.
    ''' </summary>
    <Fact>
    Public Sub IlkBaslatmaVeritabaniniKurarIkincisiMenuyuAyarlarlaAcar()
        ' Each test body runs inside Calistir. Helpers such as Kurulum.Menu call Calistir
        ' themselves, so they are called outside it.
        Calistir(Sub()
                     IlkBaslatma()
                     MerkezAyarla()
                     ' SELECT COUNT(*) gives exactly one row whether the table is empty or not, so
                     ' this checks that every table in Tablolar exists, not what it holds.
                     For Each tablo As String In Tablolar
                         Assert.Equal(1, Sorgu("SELECT COUNT(*) FROM " & tablo).Rows.Count)
                     Next
                     Assert.Equal("0.0.0.0", kutuphanem.SqlceKayitoku("SELECT VERSIYON FROM TBL_VERSIYON", False))
                     ' Baslat returns whatever form Program.IlkFormuAc opens. Now that the
                     ' database exists this is Frm_Menu, where IlkBaslatma expected
                     ' Frm_sql_yapilandir.
                     Assert.IsType(Of Frm_Menu)(Baslat())
                     Assert.Equal("http://127.0.0.1:" & Port & "/deposerviceerp.asmx", Frm_Menu.depo_webservis.Url)
                     ' The two warehouse flags follow the checkboxes saved by MerkezAyarla: only
                     ' checkBoxAmbar1 was ticked.
                     Assert.True(Frm_Menu.ambar1kul)
                     Assert.False(Frm_Menu.ambar2kul)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ResimliFormlarKurulur()
        Calistir(Sub()
                     ' Each form is constructed and disposed without being shown. A non-null Icon
                     ' means its constructor set one.
                     For Each f As Form In New Form() {New Frm_Menu, New Frm_BorcListe, New Frm_Onaylama, New Frm_AracaYuklemeOturumagore, New Frm_AracaYuklemeOturumagoreToplu, New Frm_AracaYuklemeOturumagoreUrun_KontrolYok, New Frm_sayim_filtre, New Frm_SevkiyattanDonen_Filtre, New Frm_ToplamaOturumagoreYeni, New Frm_Toplama_Filtre, New Frm_YuklemeKontrolOturumagore}
                         Assert.NotNull(f.Icon)
                         f.Dispose()
                     Next
                 End Sub)
    End Sub

    <Fact>
    Public Sub TaramaFormunIsleyicisineVeOkuyuculareUlasir()
        Dim gelen As New List(Of String)
        Calistir(Sub()
                     Dim m3 As New M3
                     ' The prefix records which reader raised the event, so one list can tell the
                     ' two readers apart.
                     AddHandler m3.Ev_Event, Sub(b) gelen.Add("m3:" & b)
                     Tara("111")
                     ' The scanned text may reach the handler later than Tara returns, so the
                     ' assertion goes through Bekle rather than checking gelen at once.
                     Assert.True(Bekle(Function() gelen.Contains("m3:111")))
                     ' m3 is closed with kapat before the SymbolReader is made, so the next scans
                     ' are expected on the new reader.
                     m3.kapat = True
                     Dim symbol As New SymbolReader
                     AddHandler symbol.Ev_Event, Sub(b) gelen.Add("symbol:" & b)
                     Tara("222")
                     Tara("333")
                     Assert.True(Bekle(Function() gelen.Contains("symbol:333")))
                     ' 222 is checked only after 333 has arrived, so both scans reached the
                     ' SymbolReader handler.
                     Assert.Contains("symbol:222", gelen)
                     symbol.kapat = True
                 End Sub)
    End Sub

    ' Scanning a product's barcode on the first tab of "Ürünler" shows that product.
    <Fact>
    Public Sub UrunEkranindaOkutulanBarkodunUrunuGosterilir()
        ' Kurulum.Menu runs its one-time setup (database, settings, parameters, products) only
        ' while hazir is False, and it calls Calistir itself. For that reason it stays outside
        ' this Calistir.
        Dim menu As Frm_Menu = Kurulum.Menu()
        Calistir(Sub()
                     Dokun(menu, "1")
                     Dim urun As Frm_Urun = Acik(Of Frm_Urun)()
                     Tara("8692222000035")
                     ' Bekle waits until the product code box shows TM002. The name and second
                     ' barcode are then read from the same product.
                     Assert.True(Bekle(Function() Kutu(urun, "textBox_urunkod").Text = "TM002"))
                     Assert.Equal("Çamaşır Suyu 1 lt", Kutu(urun, "text_urunad").Text)
                     Assert.Equal("8692222000042", Kutu(urun, "text_barkod2").Text)
                     ' The sub-groups of the first group are listed once.
                     Dim altgruplar As List(Of Object) = Ogesi(Of ComboBox)(urun, "comboBox_altkategori").Items.Cast(Of Object)().ToList()
                     ' If any sub-group were added more than once, Distinct would shrink the count
                     ' and the two numbers would differ.
                     Assert.Equal(altgruplar.Distinct().Count(), altgruplar.Count)
                     urun.Close()
                 End Sub)
    End Sub

    ' A shelf count through the forms that keep it: Frm_sayim inserts the counted line and
    ' replaces it when counted again, "Bilgi Gönderme" marks it sent (UPDATE), Frm_sayim_filtre
    ' counts the group's lines with LIKE @kategori and deletes the sent ones.
    <Fact>
    Public Sub RafSayimiEklenirGuncellenirListelenirSilinir()
        Dim menu As Frm_Menu = Kurulum.Menu()
        Calistir(Sub()
                     Dim logref As String = kutuphanem.SqlceKayitoku("SELECT LOGICALREF FROM TBL_URUN WHERE KODU = 'TM002'", True)
                     ' satir selects the product's count line in warehouse 1. The LOGICALREF read
                     ' above is put into the text as a quoted literal.
                     Dim satir As String = "SELECT SAYIM_ANABRM_TOP, SAYIM_KL1, SAYIM_AD1, AKTARIM, KATEGORI FROM TBL_SAYIM WHERE DEPO = '1' AND URUN_LOGREF = '" & logref & "'"
                     ' Cevap is set to Yes before the steps that may ask the user a question.
                     Cevap = DialogResult.Yes
                     Dokun(menu, "2")
                     Dim filtre As Frm_sayim_filtre = SayimFiltresi("TEMİZLİK")
                     Tikla(filtre, "menuItem5")
                     ' menuItem5 refreshes the filter's count, which starts at 0 for TEMİZLİK.
                     Assert.Equal("0 Kalem Ürün Sayımı Girilmiş.", Kutu(filtre, "textBox1").Text)
                     Tikla(filtre, "button1")
                     Dim sayim As Frm_sayim = Acik(Of Frm_sayim)()
                     ' 2 cases and 3 units are stored as 27 in the main unit, which means 12 units
                     ' per case: 2 × 12 + 3 = 27.
                     Say(sayim, "TM002", "2", "3")
                     Dim kayit As DataTable = Sorgu(satir)
                     Assert.Equal(1, kayit.Rows.Count)
                     ' The literals are Decimal because each cell is compared as a boxed Object,
                     ' and a boxed Integer would not equal a boxed Decimal.
                     Assert.Equal(27D, kayit.Rows(0)("SAYIM_ANABRM_TOP"))
                     Assert.Equal(2D, kayit.Rows(0)("SAYIM_KL1"))
                     Assert.Equal(3D, kayit.Rows(0)("SAYIM_AD1"))
                     ' AKTARIM 0 marks a line not yet sent. "Bilgi Gönderme" sets it to 1 further
                     ' down.
                     Assert.Equal("0", kayit.Rows(0)("AKTARIM").ToString())
                     Assert.Equal("TEMİZLİK", kayit.Rows(0)("KATEGORI"))
                     ' Counting again with 1 case and no units leaves one row holding 12 (1 × 12).
                     ' The old 27 is replaced, not added to, which would give 39.
                     Say(sayim, "TM002", "1", "")
                     kayit = Sorgu(satir)
                     Assert.Equal(1, kayit.Rows.Count)
                     Assert.Equal(12D, kayit.Rows(0)(0))
                     Tikla(sayim, "menuItem3")

                     MenudenAc("7")
                     Dim gonder As Frm_Bilgi_Gonder = Acik(Of Frm_Bilgi_Gonder)()
                     ' Clearing Mesajlar makes MesajGeldi look only at messages raised by this
                     ' send.
                     Mesajlar.Clear()
                     Tikla(gonder, "btn_bilgial")
                     Assert.True(MesajGeldi("Aktarım Tamamlandı."))
                     ' The same line is now marked as sent.
                     Assert.Equal("1", Sorgu(satir).Rows(0)("AKTARIM").ToString())
                     gonder.Close()

                     MenudenAc("2")
                     filtre = SayimFiltresi("TEMİZLİK")
                     ' The sent line still carries the TEMİZLİK category, so the reopened filter
                     ' counts it.
                     Assert.Equal("1 Kalem Ürün Sayımı Girilmiş.", Kutu(filtre, "textBox1").Text)
                     ' Cevap is set to Yes again for the confirmation that menuItem3 asks before
                     ' deleting the sent lines.
                     Cevap = DialogResult.Yes
                     Tikla(filtre, "menuItem3")
                     ' The sent line is gone, and the filter's count is back to 0 at 111.
                     Assert.Equal(0, Sorgu(satir).Rows.Count)
                     Assert.Equal("0 Kalem Ürün Sayımı Girilmiş.", Kutu(filtre, "textBox1").Text)
                     filtre.Close()
                 End Sub)
    End Sub

    ' "Veritabanı Bakım Onarım" upgrades an older database made by Frm_sql_yapilandir: what it
    ' lacks is added, and on the upgraded one the statements fail quietly.
    <Fact>
    Public Sub BakimOnarimEskiVeritabaniniGunceller()
        ' The key is a table and the value lists the columns an older database lacks. The value is
        ' used unchanged as a SELECT column list and, split on commas, as the columns to drop.
        Dim eklenenler As New Dictionary(Of String, String) From {
            {"TBL_URUNGUNCELBILGI", "EN,BOY,YUKSEKLIK,KOLIAGIRLIK"}, {"TBL_YUKLEMEDETAY", "KOLICARPAN,BARKOD3"},
            {"TBL_TOPLAMADETAY", "KOLICARPAN"}, {"TBL_YUKLEME", "SUBE,SEVKADRES"}, {"TBL_URUN", "BARKODU3"}}
        ' These tables are dropped whole to mimic an older database that lacked them.
        Dim yeniTablolar As String() = {"TBL_DSONUSAYIMDETAY", "TBL_PALETSAYIMDETAY", "TBL_PALETSAYIMFIS"}
        Calistir(Sub()
                     IlkBaslatma()
                     Dim menu As Form = Baslat()
                     For Each t As KeyValuePair(Of String, String) In eklenenler
                         For Each sutun As String In t.Value.Split(","c)
                             ' Each ALTER TABLE drops one column, so the list is split and dropped
                             ' one name at a time.
                             kutuphanem.SqlceKomutCalistir("ALTER TABLE " & t.Key & " DROP COLUMN " & sutun, True)
                         Next
                         ' Zero columns returned for the dropped names shows they are gone before
                         ' the repair runs.
                         Assert.Equal(0, Sorgu("SELECT " & t.Value & " FROM " & t.Key).Columns.Count)
                     Next
                     For Each t As String In yeniTablolar
                         kutuphanem.SqlceKomutCalistir("DROP TABLE " & t, True)
                     Next
                     ' The repair runs twice. The first pass adds what is lacking; the second pass
                     ' runs on the already upgraded database. Each pass must raise exactly one
                     ' message, the success text, with no other box among them.
                     For i As Integer = 1 To 2
                         Mesajlar.Clear()
                         Tikla(menu, "menuItem6")
                         Assert.Equal(New String() {"Veri Tabanı Güncellendi."}, Mesajlar.ToArray())
                         For Each t As KeyValuePair(Of String, String) In eklenenler
                             ' After each pass every listed column is back, so the SELECT returns
                             ' as many columns as the list has names.
                             Assert.Equal(t.Value.Split(","c).Length, Sorgu("SELECT " & t.Value & " FROM " & t.Key).Columns.Count)
                         Next
                         For Each t As String In yeniTablolar
                             Assert.Equal(1, Sorgu("SELECT COUNT(*) FROM " & t).Rows.Count)
                         Next
                     Next
                     kutuphanem.SqlceKomutCalistir("INSERT INTO TBL_PALETSAYIMFIS (PALETNO, ACIKLAMA) VALUES (7, 'a')", True)
                     kutuphanem.SqlceKomutCalistir("INSERT INTO TBL_PALETSAYIMFIS (PALETNO, ACIKLAMA) VALUES (8, 'b')", True)
                     ' The recreated table numbers new rows from 1 upward by 1: PALETNO 7 gets ID
                     ' 1 and PALETNO 8 gets ID 2.
                     Assert.Equal("1,2", String.Join(",", Sorgu("SELECT ID FROM TBL_PALETSAYIMFIS ORDER BY PALETNO").Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString())))
                     menu.Close()
                 End Sub)
    End Sub

    ' The user types the product name in any case: the search finds it as SQL Server Compact's
    ' case-insensitive collation does, Turkish letters included.
    <Fact>
    Public Sub UrunAramasiHarfBuyuklugunuGozetmez()
        Dim menu As Frm_Menu = Kurulum.Menu()
        Calistir(Sub()
                     Dokun(menu, "1")
                     Dim urun As Frm_Urun = Acik(Of Frm_Urun)()
                     ' Both a lower-case full name and an upper-case prefix, each with Turkish
                     ' letters, must find only TM002.
                     For Each aranan As String In {"çamaşır suyu", "ÇAMAŞ"}
                         Kutu(urun, "textBox_aranan").Text = aranan
                         Tikla(urun, "button1")
                         Dim liste As DataTable = CType(CType(Alan(urun, "dataGrid_URUN"), DataGrid).DataSource, DataTable)
                         Assert.Equal({"TM002"}, liste.Rows.Cast(Of DataRow)().Select(Function(r) r("KODU").ToString()).ToArray())
                     Next
                     urun.Close()
                 End Sub)
    End Sub

    <Fact>
    Public Sub TutarlarYaziyaCevrilir()
        Calistir(Sub()
                     ' 1234.5 is written as lira and kuruş in capitals: 1234 becomes
                     ' BİNİKİYÜZOTUZDÖRT and ,50 becomes ELLİ. Zero gives an empty string. A whole
                     ' million keeps "TL " but has no kuruş part. 0.05 gives only the kuruş part.
                     Assert.Equal("BİNİKİYÜZOTUZDÖRT TL ELLİ Kr.", kutuphanem.YaziyaCevirYeni(1234.5D))
                     Assert.Equal("", kutuphanem.YaziyaCevirYeni(0D))
                     Assert.Equal("BİRMİLYON TL ", kutuphanem.YaziyaCevirYeni(1000000D))
                     Assert.Equal("BEŞ Kr.", kutuphanem.YaziyaCevirYeni(0.05D))
                     ' The lower-case writer drops "bir" before "bin" only when it stands alone:
                     ' 1000 is "bin", but 101000 keeps "yüzbirbin".
                     Assert.Equal("ikibinüçyüzkırkbeş", kutuphanem.sayıyı_yazıya_dondur("2345"))
                     Assert.Equal("yüzon", kutuphanem.sayıyı_yazıya_dondur("110"))
                     Assert.Equal("bin", kutuphanem.sayıyı_yazıya_dondur("1000"))
                     Assert.Equal("yüzbirbin", kutuphanem.sayıyı_yazıya_dondur("101000"))
                     ' The money variant takes a comma decimal separator and reads the fraction as
                     ' kuruş, so ",5" is fifty. The given currency words are appended as passed,
                     ' and "K" gives lower case where "B" gives upper case.
                     Assert.Equal("onikitl,ellikr", kutuphanem.sayıyı_yazıya_dondur_para("12,5", "K", "tl", "kr"))
                     Dim hata As String = Assert.ThrowsAny(Of FormatException)(Function() Convert.ToDouble("on iki")).Message
                     Assert.Equal(hata, kutuphanem.sayıyı_yazıya_dondur("on iki"))
                     ' ",30" is read as thirty kuruş and, at 187, ",40" as forty.
                     Assert.Equal("OTUZBEŞTL,OTUZKR", kutuphanem.sayıyı_yazıya_dondur_para("35,30", "B", "TL", "KR"))
                     Assert.Equal("otuzbeştl,kırkkr", kutuphanem.sayıyı_yazıya_dondur_para("35,40", "K", "tl", "kr"))
                     ' birsorunu shortens "birbin" only when a space follows it. Without the space
                     ' the text comes back unchanged.
                     Assert.Equal("bin ", kutuphanem.birsorunu("birbin "))
                     Assert.Equal("birbin", kutuphanem.birsorunu("birbin"))
                 End Sub)
    End Sub

    <Fact>
    Public Sub SayiVeTarihMetinleriCevrilir()
        Calistir(Sub()
                     ' The first two functions swap the roles of dot and comma between the two
                     ' number styles.
                     Assert.Equal("1.234,56", kutuphanem.noktalıdoublevirguldonustur("1,234.56"))
                     Assert.Equal("1,234.56", kutuphanem.virgulludoublenoktalıdonus("1.234,56"))
                     ' For SQL the thousands dot is dropped and the decimal comma becomes a point:
                     ' "1.234,56" gives "1234.56".
                     Assert.Equal("1234.56", kutuphanem.double_to_sqldecimal("1.234,56"))
                     ' Dates come out as year-month-day with zero padding.
                     Assert.Equal("2024-03-07", kutuphanem.tarihdonsqltarih(New Date(2024, 3, 7)))
                     ' The time is hours and minutes with zero padding, joined by the separator
                     ' passed in: 9:05 gives "09:05".
                     Assert.Equal("09:05", kutuphanem.saat_to_sqlsaat1(New Date(2024, 3, 7, 9, 5, 0), ":"))
                 End Sub)
    End Sub

    <Fact>
    Public Sub MetinlerBolunupBirlestirilir()
        Calistir(Sub()
                     ' karekterekadar returns the text before the separator without trimming,
                     ' hence the Trim on "3 ". With no separator it returns the whole text, and
                     ' empty input gives an empty string.
                     Assert.Equal("3", kutuphanem.karekterekadar("3 - Sevkiyat Deposu", "-"c).Trim())
                     Assert.Equal("ABC", kutuphanem.karekterekadar("ABC", "-"c))
                     Assert.Equal("", kutuphanem.karekterekadar("", "-"c))
                     ' karakterdensonrası returns the text after the separator. With no separator
                     ' it returns the whole text.
                     Assert.Equal("123", kutuphanem.karakterdensonrası("ABC-123", "-"c))
                     Assert.Equal("ABC", kutuphanem.karakterdensonrası("ABC", "-"c))
                     ' The split ignores letter case: both "X" and "x" separate "aXbxc". Empty
                     ' input gives Nothing rather than an empty array.
                     Assert.Equal({"a", "b", "c"}, kutuphanem.yazıyı_araya_dondur("aXbxc", "x"))
                     Assert.Null(kutuphanem.yazıyı_araya_dondur("", "x"))
                     Assert.Equal("a;b;c", kutuphanem.arayi_stringe_dondur({"a", "b", "c"}, ";"))
                     ' With an empty separator the parts are joined end to end.
                     Assert.Equal("abc", kutuphanem.arayi_stringe_dondur({"a", "b", "c"}, ""))
                     Assert.Equal("DE", kutuphanem.Sagdan("ABCDE", 2))
                     Assert.Equal("AB", kutuphanem.Soldan("ABCDE", 2))
                     ' This is a one-row, three-column array whose bounds start at 1. The middle
                     ' cell is left unset and comes back as an empty string.
                     Dim satir As Array = Array.CreateInstance(GetType(Object), {1, 3}, {1, 1})
                     satir.SetValue("a", 1, 1)
                     satir.SetValue("c", 1, 3)
                     Assert.Equal({"a", "", "c"}, kutuphanem.ConvertToStringArray(satir))
                 End Sub)
    End Sub

    ' Taps the product's row, opens the count tab, types cases and units in the first pair and saves.
    Private Shared Sub Say(ByVal sayim As Frm_sayim, ByVal kod As String, ByVal koli As String, ByVal adet As String)
        ' Say finds the product's index in the grid's DataTable by KODU and makes that row
        ' current. The form must then show the product's code before counting goes on.
        Dim izgara As DataGrid = CType(Alan(sayim, "dataGrid_URUN"), DataGrid)
        Dim liste As DataTable = CType(izgara.DataSource, DataTable)
        Dim sira As Integer = liste.Rows.IndexOf(liste.Rows.Cast(Of DataRow)().First(Function(r) r("KODU").ToString() = kod))
        ' Setting CurrentCell stands in for the user's tap on the row. The code box being filled
        ' at 231 shows the form reacted to it.
        izgara.CurrentCell = New DataGridCell(sira, 1)
        Assert.Equal(kod, Kutu(sayim, "textBox_urunkod").Text)
        Tikla(sayim, "buttonSayim")
        ' Only the first case and unit pair is typed. An empty unit box is passed as "" by the
        ' caller when only cases are counted.
        Kutu(sayim, "text_s_koli1").Text = koli
        Kutu(sayim, "text_s_adet1").Text = adet
        Tikla(sayim, "btn_guncelle")
    End Sub
End Class
