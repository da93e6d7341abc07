' Picking, returned invoices and online loading against the central service, picking
' from the document list and the part-picked lot line.
Public Class ToplamaTestleri

    ' Menu "4": the documents of loading order YE1001; SF-1001 is picked by barcode and finished,
    ' so the server lists it as picked; "Çıkar" puts it back.
    <Fact>
    Public Sub OturumdaBelgeBarkodlaToplanirVeMerkezdeToplandiGorunur()
        Dim menu As Frm_Menu = Kurulum.Menu()
        Calistir(Sub()
                     EkranAc(menu, "4")
                     Dim oturum As Frm_ToplamaOturumagoreYeni = Acik(Of Frm_ToplamaOturumagoreYeni)()
                     EmriSec(oturum, "YE1001")
                     Dim bekleyen As ListView = Ogesi(Of ListView)(oturum, "listv_Yuklenmemisler")
                     Dim belge As ListViewItem = Satir(bekleyen, 1, "SF-1001")
                     ' Columns 3, 4, 6 and 8 hold the document type, customer, area and reference.
                     ' The reference 1001 is the key that Durumlar and the server calls below use
                     ' for this document.
                     Assert.Equal({"Fatura", "Yıldız Market Ltd.", "Çankaya / Ankara", "1001"},
                                  {belge.SubItems(3).Text, belge.SubItems(4).Text, belge.SubItems(6).Text, belge.SubItems(8).Text})
                     Dokun(bekleyen, belge)
                     ' The first lambda presses Ekle to open the lot picking form, and the second
                     ' lambda works on that form as topla.
                     Dialogda(Of Frm_Toplama_KontYeniLotlu)(Sub() Bas(oturum, "buttonEkle"),
                         Sub(topla)
                             Assert.Equal("SF-1001", Ogesi(Of TextBox)(topla, "text_bilgino").Text)
                             ' Before any scan, the device holds three picking lines for document
                             ' 1001, and each has DURUM 0.
                             Assert.Equal("0,0,0", Durumlar("1001"))
                             ' The lot box is cleared so that plain product barcodes can be
                             ' scanned. The lot test below scans product barcodes only after it
                             ' clears this box.
                             Ogesi(Of CheckBox)(topla, "checkBoxLotlu").Checked = False
                             ' Okut checks that the form proposes the whole line, here 2 cases and
                             ' 0 units, and saves that proposal unchanged because no override is
                             ' given.
                             Okut(topla, "8690000000017", "GD001", "2", "0")
                             Okut(topla, "8691111000014", "IC001", "2", "0")
                             Okut(topla, "8692222000011", "TM001", "1", "0")
                             ' Each fully picked line now has DURUM 1, one value per line in ID
                             ' order.
                             Assert.Equal("1,1,1", Durumlar("1001"))
                             Bas(topla, "menuItem4")
                         End Sub)
                     ' After finishing, Durumlar finds no rows, and String.Join of nothing gives
                     ' "". So the device no longer holds lines for 1001.
                     Assert.Equal("", Durumlar("1001"))
                     ' Column 1 of the pending list holds the document number. Finishing must move
                     ' SF-1001 out of that list.
                     Assert.DoesNotContain(bekleyen.Items.Cast(Of ListViewItem), Function(o) o.SubItems(1).Text = "SF-1001")
                     ' In the picked list the number is in column 0. The item is kept because
                     ' "Çıkar" needs it later.
                     Dim toplanan As ListViewItem = Satir(Ogesi(Of ListView)(oturum, "listViewYuklenmisler"), 0, "SF-1001")
                     ' A session is opened on the shared service object before the direct server
                     ' checks below.
                     Frm_Menu.depo_webservis.OturumAc()
                     ' With True and order YE1001, the server's picking list must now contain
                     ' reference 1001.
                     Assert.Contains("1001", Fisler(Frm_Menu.depo_webservis.pda_ToplamaFisListeGetirYeni(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, True, "", "YE1001", Frm_Menu.KullaniciAdi)))
                     ' A picked document must drop out of the server's loading list.
                     Assert.DoesNotContain("1001", Fisler(Frm_Menu.depo_webservis.pda_YuklemeFis_Liste_Getir(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, Frm_Menu.KullaniciAdi)))
                     ' The server reports no not-picked lines for document 1001.
                     Assert.Equal(0, Frm_Menu.depo_webservis.pda_AracaYuklemeFisDetayiGetirToplanmayanlar("1", "1001", Frm_Menu.FirmaNo).Rows.Count)

                     ' "Çıkar": back to not picked, on the screen and on the server.
                     Dokun(Ogesi(Of ListView)(oturum, "listViewYuklenmisler"), toplanan)
                     Bas(oturum, "buttonCikar")
                     ' Satir fails the test if SF-1001 is not back in the pending list.
                     Satir(bekleyen, 1, "SF-1001")
                     ' On the server, 1001 is in the loading list again.
                     Assert.Contains("1001", Fisler(Frm_Menu.depo_webservis.pda_YuklemeFis_Liste_Getir(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, Frm_Menu.KullaniciAdi)))
                     oturum.Close()
                 End Sub)
    End Sub

    ' Menu "12": SF-1006 came back; half of its pasta and all its water are received, the rice
    ' is not. The invoice leaves the list and the server keeps each line's received quantity.
    <Fact>
    Public Sub SevkiyattanDonenFaturaTeslimAlinirVeMerkezeKaydedilir()
        Dim menu As Frm_Menu = Kurulum.Menu()
        Calistir(Sub()
                     EkranAc(menu, "12")
                     ' Only the returned invoice with reference 1006 is listed, so row 0 of the
                     ' search result is expected to be SF-1006.
                     Dim filtre As Frm_SevkiyattanDonen_Filtre = DonenBul("1006")
                     Dim liste As ListView = Ogesi(Of ListView)(filtre, "listv_liste")
                     Dim fatura As ListViewItem = Satir(liste, 0, "SF-1006")
                     Assert.Equal({"Yıldız Market Ltd.", "1006"}, {fatura.SubItems(3).Text, fatura.SubItems(5).Text})
                     Ogesi(Of ComboBox)(filtre, "comboBox1").SelectedItem = "Müşteri Bulunamadı."
                     Dokun(liste, fatura)
                     Bas(filtre, "btnYukle")
                     Dim kabul As Frm_SevkDonen_Kont = Acik(Of Frm_SevkDonen_Kont)()
                     Assert.Equal({"SF-1006", "Müşteri Bulunamadı."}, {Ogesi(Of TextBox)(kabul, "text_bilgino").Text, Ogesi(Of TextBox)(kabul, "textBoxNeden").Text})
                     ' GD001 is proposed as 2 cases, and 1 case is typed instead. The server later
                     ' shows 40 and 20, so here 1 case is 20 units.
                     Okut(kabul, "8690000000017", "GD001", "2", "0", "1")
                     ' IC001 is proposed as 1 case and accepted. GD002 is never scanned, which is
                     ' the "1 Kalem" in the next message.
                     Okut(kabul, "8691111000014", "IC001", "1", "0")
                     Bas(kabul, "menuItem4")
                     ' EkranAc set the answer to Yes, so this question lets the partly received
                     ' invoice be sent.
                     Assert.True(MesajGeldi("1 Kalem Teslim Alınmayan Ürünler Var.Aktarılsınmı?"))
                     ' Bekle polls until the receiving form is gone or hidden. Either state is
                     ' accepted.
                     Assert.True(Bekle(Function() kabul.IsDisposed OrElse Not kabul.Visible))
                     Dim yeni As Frm_SevkiyattanDonen_Filtre = DonenBul("1006")
                     ' NotSame proves that a fresh list form was opened, not the old one reused.
                     Assert.NotSame(filtre, yeni)
                     Assert.Equal(0, Ogesi(Of ListView)(yeni, "listv_liste").Items.Count)
                     Frm_Menu.depo_webservis.OturumAc()
                     Assert.Equal(0, Frm_Menu.depo_webservis.pda_SatisFatura_Liste_Getir_sevkdonenicin(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, "1006").Rows.Count)
                     ' Each expected entry is line ref, product, quantity, received quantity and
                     ' reason. GD002 keeps the reason with 0 received: 40 → 20, 10 → 0, 24 → 24.
                     Assert.Equal({"10012|GD001|40|20|Müşteri Bulunamadı.", "10013|GD002|10|0|Müşteri Bulunamadı.", "10014|IC001|24|24|Müşteri Bulunamadı."},
                                  Merkezde("SELECT LINE_LOGREF, URUNKOD, MIKTAR, ALINANMIKTAR, ACIKLAMA FROM SEVKDONEN WHERE FISLOGREF = 1006 ORDER BY LINE_LOGREF"))
                     ' The document lines on the server carry the same received quantities, 20, 0
                     ' and 24, in line order.
                     Assert.Equal({"20", "0", "24"}, Merkezde("SELECT ALINAN FROM BELGE_SATIR WHERE FISLOGREF = 1006 ORDER BY LINE_LOGREF"))
                     yeni.Close()
                 End Sub)
    End Sub

    ' Menu "19": invoice SF-1008 is loaded online (all its oil, half its water); it leaves the
    ' invoice list and the server keeps the loaded quantities.
    <Fact>
    Public Sub FaturaOnlineAracaYuklenirVeListedenCikar()
        Dim menu As Frm_Menu = Kurulum.Menu()
        Calistir(Sub()
                     EkranAc(menu, "19")
                     Dim faturalar As Frm_Faturalar = Acik(Of Frm_Faturalar)()
                     Ogesi(Of TextBox)(faturalar, "textBoxFisno").Text = "SF-1008"
                     Bas(faturalar, "buttonBul")
                     Dim liste As ListView = Ogesi(Of ListView)(faturalar, "listViewFislistesi")
                     ' Single fails unless the search returns exactly one invoice.
                     Dim fatura As ListViewItem = liste.Items.Cast(Of ListViewItem).Single()
                     ' The item text holds the reference 1008, column 2 holds the document number
                     ' and column 6 holds the customer.
                     Assert.Equal({"1008", "SF-1008", "Yıldız Market Ltd."}, {fatura.Text, fatura.SubItems(2).Text, fatura.SubItems(6).Text})
                     Dokun(liste, fatura)
                     Dialogda(Of Frm_AracaYukleme_KontYeniOnline)(Sub() Bas(faturalar, "buttonYukle"),
                         Sub(yukle)
                             Assert.Equal("SF-1008", Ogesi(Of TextBox)(yukle, "text_bilgino").Text)
                             ' GD003 is proposed as 1 case and accepted. The server shows 12, so
                             ' here 1 case is 12 units.
                             Okut(yukle, "8690000000055", "GD003", "1", "0")
                             ' IC001 is proposed as 2 cases, and 1 is typed. The server shows 24,
                             ' which is half of 48.
                             Okut(yukle, "8691111000014", "IC001", "2", "0", "1")
                             Bas(yukle, "menuItem4")
                         End Sub)
                     ' Loading online leaves no detail rows for 1008 in the device table.
                     Assert.Equal(0, Sorgu("SELECT ID FROM TBL_YUKLEMEDETAY WHERE FISLOGREF = '1008'").Rows.Count)
                     ' The search is run again on the same list control so that its now-empty
                     ' result can be checked.
                     Bas(faturalar, "buttonBul")
                     Assert.Equal(0, liste.Items.Count)
                     Frm_Menu.depo_webservis.OturumAc()
                     Assert.Equal(0, Frm_Menu.depo_webservis.pda_FaturaListesi_Getir(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, "8", True, "SF-1008").Rows.Count)
                     Dim yuklenen As DataTable = Frm_Menu.depo_webservis.pda_AracaYuklemeKontrolFisDetayiGetir("8", "1008", Frm_Menu.FirmaNo)
                     ' MIKTAR goes through Double before ToString, so whole quantities print as
                     ' "12" and "24".
                     Assert.Equal({"GD003 12", "IC001 24"}, yuklenen.Rows.Cast(Of DataRow).Select(Function(r) r("URUNKOD").ToString() & " " & Convert.ToDouble(r("MIKTAR")).ToString()).ToArray())
                     faturalar.Close()
                 End Sub)
    End Sub

    ' Menu "25": the downloaded document list opens Frm_Toplama_KontYeni; a
    ' cancelled pick (SS-1002) and a finished one (SI-1003) both return to the refreshed list.
    <Fact>
    Public Sub FiltredenAcilanToplamaIptalVeBitirSonrasiListeyeDoner()
        Dim menu As Frm_Menu = Kurulum.Menu()
        Calistir(Sub()
                     EkranAc(menu, "25")
                     Dim filtre As Frm_Toplama_Filtre = Acik(Of Frm_Toplama_Filtre)()
                     ' The document list is refreshed before any region filter is applied.
                     Bas(filtre, "buttonGuncelle")
                     Dim liste As ListView = Ogesi(Of ListView)(filtre, "listv_liste")

                     ' İptal: the server keeps it not picked, the device forgets the lines.
                     Ogesi(Of ComboBox)(filtre, "comboBolge").SelectedItem = "Keçiören"
                     Dim siparis As ListViewItem = Satir(liste, 0, "SS-1002")
                     ' Columns 2, 3 and 7 hold the type, customer and reference.
                     Assert.Equal({"Sipariş", "Güneş Bakkaliye", "1002"}, {siparis.SubItems(2).Text, siparis.SubItems(3).Text, siparis.SubItems(7).Text})
                     Dokun(liste, siparis)
                     Dialogda(Of Frm_Toplama_KontYeni)(Sub() Bas(filtre, "btnYukle"),
                         Sub(topla)
                             Okut(topla, "8690000000031", "GD002", "2", "0")
                             ' Of the two lines of 1002, only the scanned GD002 line is marked
                             ' picked.
                             Assert.Equal("1,0", Durumlar("1002"))
                             ' menuItem1 cancels the pick.
                             Bas(topla, "menuItem1")
                         End Sub)
                     Assert.Equal("", Durumlar("1002"))
                     ' Satir must find SS-1002 again, and NotSame shows that the list was rebuilt
                     ' with new items after the cancel.
                     Assert.NotSame(siparis, Satir(liste, 0, "SS-1002"))
                     Frm_Menu.depo_webservis.OturumAc()
                     ' A cancelled document is still in the server's loading list, so it is not
                     ' counted as picked.
                     Assert.Contains("1002", Fisler(Frm_Menu.depo_webservis.pda_YuklemeFis_Liste_Getir(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, Frm_Menu.KullaniciAdi)))

                     ' Bitir Ve Kaydet: picked on the server and gone from the list.
                     Ogesi(Of ComboBox)(filtre, "comboBolge").SelectedItem = "Etimesgut"
                     ' SI-1003 appears under the Etimesgut region.
                     Dokun(liste, Satir(liste, 0, "SI-1003"))
                     Dialogda(Of Frm_Toplama_KontYeni)(Sub() Bas(filtre, "btnYukle"),
                         Sub(topla)
                             Okut(topla, "8691111000038", "IC002", "2", "0")
                             Okut(topla, "8692222000035", "TM002", "1", "0")
                             ' menuItem4 finishes and saves the pick.
                             Bas(topla, "menuItem4")
                         End Sub)
                     Assert.Equal("", Durumlar("1003"))
                     ' In this list the document number is the item text.
                     Assert.DoesNotContain(liste.Items.Cast(Of ListViewItem), Function(o) o.Text = "SI-1003")
                     ' SI-1003 is checked in the picked list of order YE1001.
                     Assert.Contains("1003", Fisler(Frm_Menu.depo_webservis.pda_ToplamaFisListeGetirYeni(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, True, "", "YE1001", Frm_Menu.KullaniciAdi)))
                     Assert.Equal(0, Frm_Menu.depo_webservis.pda_AracaYuklemeFisDetayiGetirToplanmayanlar("4", "1003", Frm_Menu.FirmaNo).Rows.Count)
                     filtre.Close()
                 End Sub)
    End Sub

    ' In the lot picking form a line saved for less than its quantity stays open
    ' (DURUM 2) and the next scan offers the rest; cancelling the line's check drops its lot; the
    ' pick is then cancelled.
    <Fact>
    Public Sub LotluToplamadaEksikToplananSatirAcikKalir()
        Dim menu As Frm_Menu = Kurulum.Menu()
        Calistir(Sub()
                     EkranAc(menu, "4")
                     Dim oturum As Frm_ToplamaOturumagoreYeni = Acik(Of Frm_ToplamaOturumagoreYeni)()
                     EmriSec(oturum, "YE1002")
                     Dim bekleyen As ListView = Ogesi(Of ListView)(oturum, "listv_Yuklenmemisler")
                     Dokun(bekleyen, Satir(bekleyen, 1, "SF-1004"))
                     Dialogda(Of Frm_Toplama_KontYeniLotlu)(Sub() Bas(oturum, "buttonEkle"),
                         Sub(topla)
                             Ogesi(Of CheckBox)(topla, "checkBox1").Checked = False
                             ' The lot scan proposes 1 case and 0 units, and only 5 units are
                             ' typed. Saving less than the line's quantity gives DURUM 2.
                             Okut(topla, "LT000101", "GD001", "1", "0", "0", "5")
                             Assert.Equal("2,0", Durumlar("1004"))
                             Dim lot As ListViewItem = Ogesi(Of ListView)(topla, "listViewLotlar").Items.Cast(Of ListViewItem).Single()
                             Assert.Equal({"LT000101", "GD001"}, {lot.Text, lot.SubItems(3).Text})
                             ' Column 1 of the lot list holds the quantity, 5, and column 3 holds
                             ' the product.
                             Assert.Equal(5.0, Convert.ToDouble(lot.SubItems(1).Text))
                             ' Cancelling the line's check also drops its lot, which is then not deducted.
                             Dim izgara As DataGrid = Ogesi(Of DataGrid)(topla, "dataGrid_URUN")
                             ' ID order matches the order Durumlar uses, so row 0 is the first
                             ' line of 1004, the GD001 line.
                             Dim id As String = Sorgu("SELECT ID FROM TBL_TOPLAMADETAY WHERE FISLOGREF = '1004' ORDER BY ID").Rows(0)(0).ToString()
                             ' Grid column 6 holds the line ID, so the row whose ID matches is
                             ' made current before the check is cancelled.
                             izgara.CurrentCell = New DataGridCell(Enumerable.Range(0, CType(izgara.DataSource, DataTable).Rows.Count).First(Function(r) izgara(r, 6).ToString() = id), 0)
                             ' Cancelling the check returns the line to DURUM 0 and removes its
                             ' lot, which the next two asserts show.
                             Bas(topla, "buttonKontrolIptali")
                             Assert.Equal("0,0", Durumlar("1004"))
                             Assert.Empty(Ogesi(Of ListView)(topla, "listViewLotlar").Items)
                             ' After the cancel, the same lot proposes the full 1 case again, and
                             ' 5 units are saved.
                             Okut(topla, "LT000101", "GD001", "1", "0", "0", "5")
                             Ogesi(Of CheckBox)(topla, "checkBoxLotlu").Checked = False
                             ' The product barcode proposes only the rest: 20 - 5 = 15 units,
                             ' shown as 0 cases.
                             Okut(topla, "8690000000017", "GD001", "0", "15")
                             Assert.Equal("1,0", Durumlar("1004"))
                             ' The stored quantity is 5 + 15 = 20, which fills the line and gives
                             ' DURUM 1.
                             Assert.Equal(20D, Convert.ToDecimal(Sorgu("SELECT YUKLENENMIKTAR FROM TBL_TOPLAMADETAY WHERE FISLOGREF = '1004' ORDER BY ID").Rows(0)(0)))
                             Bas(topla, "menuItem1")
                         End Sub)
                     Assert.Equal("", Durumlar("1004"))
                     ' After the cancel, SF-1004 is pending again.
                     Satir(bekleyen, 1, "SF-1004")
                     oturum.Close()
                 End Sub)
    End Sub

    ' What the picking refuses or warns about (SS-1010 from the document list): no document
    ' chosen, a product not on the document, finishing with a line not picked (reported to the
    ' server as not picked).
    <Fact>
    Public Sub ToplamaSecimsizAcilmazListedeOlmayaniKaydetmezEksigiBildirir()
        Dim menu As Frm_Menu = Kurulum.Menu()
        Calistir(Sub()
                     EkranAc(menu, "25")
                     Dim filtre As Frm_Toplama_Filtre = Acik(Of Frm_Toplama_Filtre)()
                     Bas(filtre, "buttonGuncelle")
                     ' Messages are cleared so that MesajGeldi sees only what this press raises.
                     Mesajlar.Clear()
                     Bas(filtre, "btnYukle")
                     ' Pressing Yükle with no row selected only warns.
                     Assert.True(MesajGeldi("Dikkat Yüklenecek Kaydı Listeden Seçiniz!.."))
                     ' Acik returns Nothing here, which proves that no picking form opened.
                     Assert.Null(Acik(Of Frm_Toplama_KontYeni)())

                     Ogesi(Of ComboBox)(filtre, "comboBolge").SelectedItem = "Çankaya"
                     Dim liste As ListView = Ogesi(Of ListView)(filtre, "listv_liste")
                     Dokun(liste, Satir(liste, 0, "SS-1010"))
                     Dialogda(Of Frm_Toplama_KontYeni)(Sub() Bas(filtre, "btnYukle"),
                         Sub(topla)
                             ' The IC001 barcode is not on SS-1010, so the form names the product
                             ' as missing. Bekle waits for that text.
                             Tara("8691111000014")
                             Assert.True(Bekle(Function() Ogesi(Of TextBox)(topla, "textBox_adi").Text = "Bu Ürün Sevk Edilecek Listesinde Yok!!!"))
                             ' With an unknown product, Kaydet stays disabled.
                             Assert.False(Ogesi(Of Button)(topla, "buttonKaydet").Enabled)
                             Okut(topla, "8690000000031", "GD002", "1", "0")
                             Mesajlar.Clear()
                             Bas(topla, "menuItem4")
                             ' TM002 was never scanned, and the Yes answer lets the pick finish
                             ' anyway.
                             Assert.True(MesajGeldi("1 Kalem Toplanmayan Ürünler Var.Tamamlansınmı?"))
                         End Sub)
                     Assert.DoesNotContain(liste.Items.Cast(Of ListViewItem), Function(o) o.Text = "SS-1010")
                     Frm_Menu.depo_webservis.OturumAc()
                     Assert.DoesNotContain("1010", Fisler(Frm_Menu.depo_webservis.pda_YuklemeFis_Liste_Getir(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, Frm_Menu.KullaniciAdi)))
                     ' Single requires exactly one not-picked line on the server.
                     Dim eksik As DataRow = Frm_Menu.depo_webservis.pda_AracaYuklemeFisDetayiGetirToplanmayanlar("2", "1010", Frm_Menu.FirmaNo).Rows.Cast(Of DataRow).Single()
                     ' The not-picked TM002 line comes back with status "Toplanmadı" and 12 units.
                     Assert.Equal({"Toplanmadı", "TM002", "12"}, {eksik("DURUM").ToString(), eksik("URUNKOD").ToString(), Convert.ToDouble(eksik("MIKTAR")).ToString()})
                     filtre.Close()
                 End Sub)
    End Sub

    ' A returned invoice: a barcode not on it is refused, and "İptal" leaves it to receive later.
    <Fact>
    Public Sub DonenFaturadaOlmayanUrunKaydedilmezIptalFaturayiListedeBirakir()
        Dim menu As Frm_Menu = Kurulum.Menu()
        Calistir(Sub()
                     EkranAc(menu, "12")
                     Dim filtre As Frm_SevkiyattanDonen_Filtre = DonenBul("1007")
                     Mesajlar.Clear()
                     Bas(filtre, "btnYukle")
                     ' Without a selected row, Yükle only warns and opens nothing.
                     Assert.True(MesajGeldi("Dikkat Yüklenecek Kaydı Listeden Seçiniz!.."))
                     Dim liste As ListView = Ogesi(Of ListView)(filtre, "listv_liste")
                     Dokun(liste, Satir(liste, 0, "SF-1007"))
                     Bas(filtre, "btnYukle")
                     Dim kabul As Frm_SevkDonen_Kont = Acik(Of Frm_SevkDonen_Kont)()
                     Tara("8690000000017")
                     ' GD001 is not on SF-1007, so the form shows the refusal text and Kaydet
                     ' stays off.
                     Assert.True(Bekle(Function() Ogesi(Of TextBox)(kabul, "textBox_adi").Text = "Bu Ürün Donen Faturada Yok!!!"))
                     Assert.False(Ogesi(Of Button)(kabul, "buttonKaydet").Enabled)
                     ' menuItem3 cancels the receiving form.
                     Bas(kabul, "menuItem3")
                     Assert.True(Bekle(Function() kabul.IsDisposed OrElse Not kabul.Visible))
                     Dim yeni As Frm_SevkiyattanDonen_Filtre = DonenBul("1007")
                     ' Satir fails the test unless SF-1007 is listed again.
                     Satir(Ogesi(Of ListView)(yeni, "listv_liste"), 0, "SF-1007")
                     ' After the cancel, the server holds no rows for 1007.
                     Assert.Empty(Merkezde("SELECT ID FROM SEVKDONEN WHERE FISLOGREF = 1007"))
                     yeni.Close()
                 End Sub)
    End Sub

    ' Questions answered Yes and no messages yet; the item with this tag tapped on the menu.
    Private Shared Sub EkranAc(ByVal menu As Frm_Menu, ByVal etiket As String)
        ' Every Yes/No question the forms ask during the test, such as "Aktarılsınmı?" or
        ' "Tamamlansınmı?", takes the Yes branch.
        Cevap = DialogResult.Yes
        ' Clearing messages here means MesajGeldi sees only messages raised after this screen
        ' opens.
        Mesajlar.Clear()
        Dokun(menu, etiket)
    End Sub

    ' The row of the list whose column (0 = text) shows this value; fails when there is none.
    Private Shared Function Satir(ByVal liste As ListView, ByVal sutun As Integer, ByVal deger As String) As ListViewItem
        ' SubItems(0) is the item's own text, so column 0 compares against the item text.
        ' FirstOrDefault gives Nothing when no row matches.
        Dim oge As ListViewItem = liste.Items.Cast(Of ListViewItem).FirstOrDefault(Function(o) o.SubItems(sutun).Text = deger)
        ' On failure, the message names the missing value.
        Assert.True(oge IsNot Nothing, deger & " is not listed")
        Return oge
    End Function

    ' The returned-invoice search for this number, on the open list form.
    Private Shared Function DonenBul(ByVal no As String) As Frm_SevkiyattanDonen_Filtre
        ' The returned invoice form is taken as it is open now. After a form is closed and
        ' reopened, a later call returns the new instance.
        Dim filtre As Frm_SevkiyattanDonen_Filtre = Acik(Of Frm_SevkiyattanDonen_Filtre)()
        Ogesi(Of TextBox)(filtre, "textBoxNo").Text = no
        Bas(filtre, "buttonBul")
        Return filtre
    End Function

    ' Scans a product (or lot) on the open checking form, which proposes what is left of its line
    ' in cases and units; the given cases and units (if any) are typed over it and saved.
    Private Shared Sub Okut(ByVal form As Form, ByVal barkod As String, ByVal kod As String, ByVal koli As String, ByVal adet As String,
                            Optional ByVal yeniKoli As String = Nothing, Optional ByVal yeniAdet As String = Nothing)
        ' The scan helper is given the product code expected on the form after the scan.
        Arayuz.Okut(form, barkod, kod)
        ' The proposal is checked before any override, so the test verifies what remains on the
        ' line.
        Assert.Equal({koli, adet}, {Ogesi(Of TextBox)(form, "textBox_koli").Text, Ogesi(Of TextBox)(form, "textBox_adet").Text})
        ' Nothing keeps the proposed value, while an empty string would clear the box.
        If yeniKoli IsNot Nothing Then Ogesi(Of TextBox)(form, "textBox_koli").Text = yeniKoli
        If yeniAdet IsNot Nothing Then Ogesi(Of TextBox)(form, "textBox_adet").Text = yeniAdet
        Bas(form, "buttonKaydet")
    End Sub

    ' The DURUM of a document's picking lines on the device, in line order ("" when none).
    Private Shared Function Durumlar(ByVal fislogref As String) As String
        ' Rows come in ID order, so picking lines with statuses 1, 1 and 0 give "1,1,0", and no
        ' rows give "".
        Return String.Join(",", Sorgu("SELECT DURUM FROM TBL_TOPLAMADETAY WHERE FISLOGREF = '" & fislogref & "' ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
    End Function

    ' The document references (column 0) of a server list.
    Private Shared Function Fisler(ByVal tablo As DataTable) As String()
        ' Column 0 holds the document reference that the server asserts look for, such as "1001".
        Return tablo.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()).ToArray()
    End Function
End Class
