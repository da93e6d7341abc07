' Lots, production lots and the lot-tracked period-end count, through the program's forms
' against the central service stand-in.
Public Class LotTestleri
    Private Const KartonKoliBarkodu As String = "8693333000018" ' PK001, 50 per PAKET; no seed lots

    ' Frm_LotIslemleri (menu 16): a new lot is opened, placed on B-02-R2-K2, added to, taken from,
    ' taken off its address and cancelled; after each step the lot list shows the result.
    <Fact>
    Public Sub LotAcilirYerlestirilirEklenirCikarilirIptalEdilir()
        ' Menu is called only for its one-time setup. The form it returns is not needed here.
        Kurulum.Menu()
        Calistir(Sub()
                     Mesajlar.Clear()
                     MenudenAc("16")
                     Dim f As Frm_LotIslemleri = Acik(Of Frm_LotIslemleri)()
                     ' These are the lot numbers PK001 already has on the service, found by the
                     ' detailed product search. The new lot is picked out by difference further
                     ' down, because other tests may open PK001 lots in the same run.
                     Dim onceki As List(Of String) = LotNolari(SunucuLotlari("PK001", True))

                     ' Lot Oluşturma: scan the product, 100 units (2 packs), expiry a year ahead.
                     Sekme(f, 2)
                     Tara(KartonKoliBarkodu)
                     Dim urunler As ListView = Liste(f, "listViewUrun")
                     ' Scanning the case barcode puts exactly one product, PK001, in listViewUrun.
                     Assert.True(Bekle(Function() urunler.Items.Count = 1))
                     Assert.Equal("PK001", urunler.Items(0).Text)
                     Sec(urunler, urunler.Items(0))
                     Kutu(f, "textBox_adet").Text = "100"
                     ' The form works out the packs from the units: 100 units at 50 per pack gives
                     ' 2.
                     Assert.Equal(2, Sayi(Kutu(f, "textBox_koli").Text))
                     Tarih(f, "dateTimePicker1").Value = Date.Today.AddDays(365)
                     Tikla(f, "button_Kaydet")
                     Gelmeli("1 Adet Lot Eklendi.")

                     ' The correction tab's detailed search by product shows the new, unplaced lot.
                     Sekme(f, 1)
                     Isaretle(f, "checkBoxDetaylilotara", True)
                     Kutu(f, "textBoxLotBarkod").Text = "PK001"
                     Tikla(f, "button1")
                     ' Single fails if the save opened no lot or more than one lot not seen
                     ' before.
                     Dim yeni As ListViewItem = Liste(f, "listViewLotListesi").Items.Cast(Of ListViewItem)().Single(Function(o) Not onceki.Contains(o.Text))
                     Dim lotNo As String = yeni.Text
                     ' New lot numbers are "LT" followed by six digits.
                     Assert.Matches("^LT\d{6}$", lotNo)
                     Assert.Equal(100, Sayi(yeni.SubItems(2).Text))
                     ' "---" in the address column marks a lot not placed on any address.
                     Assert.Equal("---", yeni.SubItems(3).Text)
                     ' Detailed search is turned off, so the later LotBul calls search by lot
                     ' number.
                     Isaretle(f, "checkBoxDetaylilotara", False)

                     ' Lot Yerleştirme: scan the lot, narrow the cells to B-02-R2-K2, save.
                     Sekme(f, 0)
                     ' On the placement tab, scanning the lot number lists that lot for placement.
                     Tara(lotNo)
                     Dim yerlesecek As ListView = Liste(f, "listViewLotlistesiLotyerlestirme")
                     Assert.True(Bekle(Function() yerlesecek.Items.Count = 1 AndAlso yerlesecek.Items(0).Text = lotNo))
                     Sec(yerlesecek, yerlesecek.Items(0))
                     ' Choosing section, block, shelf and level in turn narrows the cell list to
                     ' the single cell 108.
                     Secim(f, "comboBoxBolum").SelectedItem = "B"
                     Secim(f, "comboBoxblok").SelectedItem = "02"
                     Secim(f, "comboBoxRaf").SelectedItem = "R2"
                     Secim(f, "comboBoxKat").SelectedItem = "K2"
                     Dim hucreler As ListView = Liste(f, "listViewAdresler")
                     Assert.Equal({"108"}, hucreler.Items.Cast(Of ListViewItem)().Select(Function(o) o.Text).ToArray())
                     Sec(hucreler, hucreler.Items(0))
                     Tikla(f, "buttonkaydetLotyerlestir")
                     Gelmeli("Ürün Adrese Yerleştirildi.")

                     ' The address search lists it there.
                     Sekme(f, 1)
                     ' Searching by the address text lists the lots placed there.
                     Kutu(f, "textBoxLotBarkod").Text = "B-02-R2-K2"
                     Tikla(f, "button1")
                     Assert.Contains(lotNo, Liste(f, "listViewLotListesi").Items.Cast(Of ListViewItem)().Select(Function(o) o.Text))
                     Assert.Equal("B-02-R2-K2", LotBul(f, lotNo).SubItems(3).Text)

                     ' Miktar Değiştir: 20 more, then 30 less.
                     Kutu(f, "textBoxLotFazlaMiktar").Text = "20"
                     ' Clearing the messages makes sure the decrease message comes from this click
                     ' and not an earlier one.
                     Mesajlar.Clear()
                     Tikla(f, "buttonLotCikar")
                     Gelmeli("Miktar Değiştirildi. Arttırma.")
                     Assert.Equal(120, Sayi(LotBul(f, lotNo).SubItems(2).Text))
                     Kutu(f, "textBoxLotEksikMiktar").Text = "30"
                     Mesajlar.Clear()
                     Tikla(f, "buttonLotCikar")
                     Gelmeli("Miktar Değiştirildi. Eksiltme.")
                     Dim alinmis As ListViewItem = LotBul(f, lotNo)
                     Assert.Equal(90, Sayi(alinmis.SubItems(2).Text))
                     Assert.Equal("B-02-R2-K2", alinmis.SubItems(3).Text)

                     ' Yerleşmemişe Al: off its address.
                     Isaretle(f, "radioButtonYerCikar", True)
                     Tikla(f, "buttonLotCikar")
                     Gelmeli("Yerleştirmemişe Alındı.")
                     Assert.Equal("---", LotBul(f, lotNo).SubItems(3).Text)

                     ' İptal Et: the lot leaves the lists.
                     Isaretle(f, "radioButtonLotİptal", True)
                     Tikla(f, "buttonLotCikar")
                     Gelmeli("İptal Edildi.")
                     ' The cancelled lot no longer appears in the form's list, and at 426 the
                     ' service returns no row for its number.
                     Assert.Null(LotBul(f, lotNo))
                     Assert.Empty(SunucuLotlari(lotNo, False).Rows)
                     f.Close()
                 End Sub)
    End Sub

    ' Frm_UretimLotIslemleriSiparisten (menu 23): order line 7103 (IC002, 600 to produce) chosen,
    ' staff, machine, shift and 120 units → a lot of the line's product; 480 remain.
    <Fact>
    Public Sub UretimEmrindenLotAcilirVeKalanMiktarDuser()
        Kurulum.Menu()
        Calistir(Sub()
                     Mesajlar.Clear()
                     MenudenAc("23")
                     Dim f As Frm_UretimLotIslemleriSiparisten = Acik(Of Frm_UretimLotIslemleriSiparisten)()
                     Dim emirler As ListView = Liste(f, "listViewUrun")
                     Kutu(f, "textBoxaranan").Text = "UE-000072"
                     Tikla(f, "buttonBul")
                     Dim satir As ListViewItem = EmirSatiri(emirler, "7103")
                     ' SubItems(3) of an order line is the quantity still to produce, 600 before
                     ' this lot.
                     Dim kalan As Double = Sayi(satir.SubItems(3).Text)
                     Assert.Equal(600, kalan)
                     Sec(emirler, satir)
                     ' buttonUretimLotla moves to the second tab and shows the product of the
                     ' chosen line.
                     Tikla(f, "buttonUretimLotla")
                     Assert.Equal(1, CType(Alan(f, "tabControl1"), TabControl).SelectedIndex)
                     Assert.Equal("Meyve Suyu 1 lt", CType(Alan(f, "label1LotlanacakUrun"), Label).Text)

                     Secim(f, "comboBoxPersonel").SelectedItem = "Ayşe Demir"
                     Secim(f, "comboBoxMakina").SelectedItem = "Dolum Makinesi"
                     Secim(f, "comboBoxVardiya").SelectedItem = "3.(Gece)"
                     Kutu(f, "textBox_adet").Text = "120"
                     Kutu(f, "textBoxPartiNo").Text = "T5-SIPARIS"
                     Tarih(f, "dateTimePickerSkt").Value = Date.Today.AddDays(700)
                     Tikla(f, "button_Kaydet")
                     Gelmeli("1 Adet Lot Eklendi.")

                     ' The order list is reloaded: the line now has 480 to produce.
                     Assert.Equal(480, Sayi(EmirSatiri(emirler, "7103").SubItems(3).Text))
                     ' The detailed search finds the lot by its batch number. Column 2 holds the
                     ' product, column 4 the quantity, and columns 8 to 11 the address parts.
                     Dim lot As DataTable = SunucuLotlari("T5-SIPARIS", True)
                     Assert.Equal(1, lot.Rows.Count)
                     Assert.Equal("IC002", lot.Rows(0)(2).ToString())
                     Assert.Equal(120, Convert.ToDouble(lot.Rows(0)(4)))
                     ' Four empty address parts joined with "-" give "---", which means the lot is
                     ' not placed.
                     Assert.Equal("---", String.Join("-", lot.Rows(0)(8), lot.Rows(0)(9), lot.Rows(0)(10), lot.Rows(0)(11)))
                     f.Close()
                 End Sub)
    End Sub

    ' Frm_UretimLotIslemleri (menu 20): its lot creation also records the production date and
    ' the batch number; the lot list finds the lot by that batch number.
    <Fact>
    Public Sub UretimLotuUretimTarihiVePartiNoIleAcilir()
        Kurulum.Menu()
        Calistir(Sub()
                     Mesajlar.Clear()
                     MenudenAc("20")
                     Dim f As Frm_UretimLotIslemleri = Acik(Of Frm_UretimLotIslemleri)()
                     Tara(KartonKoliBarkodu)
                     Dim urunler As ListView = Liste(f, "listViewUrun")
                     Assert.True(Bekle(Function() urunler.Items.Count = 1))
                     Sec(urunler, urunler.Items(0))
                     Kutu(f, "textBox_adet").Text = "150"
                     Tarih(f, "dateTimePickerSkt").Value = Date.Today.AddDays(400)
                     ' The production date is set two days back so it can be told apart from today
                     ' at 501.
                     Tarih(f, "dateTimePickerUretimTarihi").Value = Date.Today.AddDays(-2)
                     Kutu(f, "textBoxPartiNo").Text = "T5-PARTI-20"
                     Tikla(f, "button_Kaydet")
                     Gelmeli("1 Adet Lot Eklendi.")

                     Sekme(f, 1)
                     Isaretle(f, "checkBoxDetaylilotara", True)
                     Kutu(f, "textBoxLotBarkod").Text = "T5-PARTI-20"
                     Tikla(f, "button1")
                     Dim lotlar As ListView = Liste(f, "listViewLotListesi")
                     ' The batch number matches exactly one lot, whose product code is in
                     ' SubItems(7).
                     Assert.Equal(1, lotlar.Items.Count)
                     Assert.Equal("PK001", lotlar.Items(0).SubItems(7).Text)
                     Assert.Equal(150, Sayi(lotlar.Items(0).SubItems(2).Text))
                     ' The plain search by lot number returns the service row. Columns 14, 15 and
                     ' 16 hold the expiry date, the production date and the batch number, and only
                     ' the date part is compared.
                     Dim lot As DataRow = SunucuLotlari(lotlar.Items(0).Text, False).Rows(0)
                     Assert.Equal(Date.Today.AddDays(400), Convert.ToDateTime(lot(14)).Date)
                     Assert.Equal(Date.Today.AddDays(-2), Convert.ToDateTime(lot(15)).Date)
                     Assert.Equal("T5-PARTI-20", lot(16).ToString())
                     f.Close()
                 End Sub)
    End Sub

    ' Frm_DonemSayimFis (menu 11) with "Lotlu Sayım" opens Frm_DonemsayimLotlu; scanning lot
    ' LT000101 picks its product and address and fills the lot's boxes; Kaydet counts it; Sil
    ' removes the entry.
    <Fact>
    Public Sub LotluDonemSayimindaLotBarkoduOkutulupSayilir()
        Kurulum.Menu()
        Calistir(Sub()
                     Mesajlar.Clear()
                     ' True ticks "Lot miktarı gelsin", so scanning fills the case box from the
                     ' lot's quantity.
                     Dim f As Frm_DonemsayimLotlu = LotluSayimAc(True)
                     Sekme(f, 1)
                     Tara("LT000101")
                     Assert.True(Bekle(Function() Kutu(f, "textBox_urunkod").Text = "GD001" AndAlso Kutu(f, "text_s_koli1").Text <> ""))
                     Dim eldeki As Decimal = Convert.ToDecimal(SunucuLotlari("LT000101", False).Rows(0)(4))
                     ' The form shows the held units as whole cases at 20 per case, formatted N0:
                     ' 200 units would show "10".
                     Assert.Equal((eldeki / 20D).ToString("N0"), Kutu(f, "text_s_koli1").Text)

                     Kutu(f, "text_s_koli1").Text = "9"
                     Kutu(f, "text_s_adet1").Text = "7"
                     ' 9 cases and 7 units are saved as 9 × 20 + 7 = 187 in the main unit, for the
                     ' lot's address A-01-R1-K1 and warehouse 1.
                     Tikla(f, "btn_guncelle")
                     Dim kayit As DataTable = Sorgu("SELECT URUNKOD, ADRES, SAYIM_KOLI, SAYIM_ADET, SAYIM_ANABRM_TOP, DEPO FROM TBL_DSONUSAYIMDETAY WHERE LOTNO = 'LT000101' AND SAYIMNO = 1")
                     Assert.Equal(1, kayit.Rows.Count)
                     Assert.Equal("GD001", kayit.Rows(0)(0).ToString())
                     Assert.Equal("A-01-R1-K1", kayit.Rows(0)(1).ToString())
                     Assert.Equal(9, Convert.ToDouble(kayit.Rows(0)(2)))
                     Assert.Equal(7, Convert.ToDouble(kayit.Rows(0)(3)))
                     Assert.Equal(187, Convert.ToDouble(kayit.Rows(0)(4)))
                     Assert.Equal("1", kayit.Rows(0)(5).ToString())
                     Dim sayimlar As ListView = Liste(f, "listViewLotlistesiSayimlar")
                     Dim satir As ListViewItem = sayimlar.Items.Cast(Of ListViewItem)().Single(Function(o) o.SubItems(1).Text = "LT000101")
                     Assert.Equal("A-01-R1-K1", satir.SubItems(4).Text)
                     ' After saving, the lot number box is emptied for the next scan.
                     Assert.Equal("", Kutu(f, "textBoxLotno").Text)

                     ' Sil deletes the chosen entry both from TBL_DSONUSAYIMDETAY and from the
                     ' list.
                     Sec(sayimlar, satir)
                     Tikla(f, "buttonSil")
                     Assert.Empty(Sorgu("SELECT ID FROM TBL_DSONUSAYIMDETAY WHERE LOTNO = 'LT000101' AND SAYIMNO = 1").Rows)
                     Assert.DoesNotContain("LT000101", sayimlar.Items.Cast(Of ListViewItem)().Select(Function(o) o.SubItems(1).Text))
                     f.Close()
                 End Sub)
    End Sub

    ' Rules of Frm_LotIslemleri: saving with nothing chosen is refused with a message; taking
    ' more than a lot holds leaves it as it was; a lot without a quantity is not opened.
    <Fact>
    Public Sub LotIslemleriEksikSecimiFazlaCikarmayiVeMiktarsizLotuReddeder()
        Kurulum.Menu()
        Calistir(Sub()
                     Mesajlar.Clear()
                     MenudenAc("16")
                     Dim f As Frm_LotIslemleri = Acik(Of Frm_LotIslemleri)()
                     ' Each button is pressed with nothing chosen, and each must raise its own
                     ' refusal message.
                     Tikla(f, "buttonkaydetLotyerlestir")
                     Gelmeli("Lot Kaydedilecek Hücreyi Listeden Seçiniz!")
                     Sekme(f, 2)
                     Tikla(f, "button_Kaydet")
                     Gelmeli("Lütfen Yerleştirilecek Ürün Okutunuz Veya Listeden Bulunuz!")
                     Tikla(f, "buttonbul")
                     Gelmeli("Aranacak Bilgi Girilmemiş!")
                     Sekme(f, 1)
                     Tikla(f, "buttonLotCikar")
                     Gelmeli("Lütfen Lotu Okutunuz Veya Listeden Bulunuz!")

                     ' LT000104 holds 48: taking 100 is refused.
                     Assert.Equal(48, Sayi(LotBul(f, "LT000104").SubItems(2).Text))
                     Kutu(f, "textBoxLotEksikMiktar").Text = "100"
                     Tikla(f, "buttonLotCikar")
                     Assert.Equal(48, Sayi(LotBul(f, "LT000104").SubItems(2).Text))
                     Assert.Equal(48, Convert.ToDouble(SunucuLotlari("LT000104", False).Rows(0)(4)))

                     ' No quantity: the service opens no lot (the form still counts one).
                     Dim onceki As Integer = SunucuLotlari("PK001", True).Rows.Count
                     Sekme(f, 2)
                     Kutu(f, "textBox_barkodu").Text = "PK001"
                     Tikla(f, "buttonbul")
                     Dim urunler As ListView = Liste(f, "listViewUrun")
                     Sec(urunler, urunler.Items(0))
                     Kutu(f, "textBox_adet").Text = ""
                     Tarih(f, "dateTimePicker1").Value = Date.Today.AddDays(365)
                     Tikla(f, "button_Kaydet")
                     Gelmeli("1 Adet Lot Eklendi.")
                     Assert.Equal(onceki, SunucuLotlari("PK001", True).Rows.Count)
                     f.Close()
                 End Sub)
    End Sub

    ' Rules of Frm_UretimLotIslemleriSiparisten: no order line, staff, machine or shift chosen →
    ' refused with its message; no lot is opened and the line keeps its quantity.
    <Fact>
    Public Sub UretimLotuEmirPersonelMakineVardiyaSecilmedenAcilmaz()
        Kurulum.Menu()
        Calistir(Sub()
                     Mesajlar.Clear()
                     MenudenAc("23")
                     Dim f As Frm_UretimLotIslemleriSiparisten = Acik(Of Frm_UretimLotIslemleriSiparisten)()
                     Dim emirler As ListView = Liste(f, "listViewUrun")
                     Dim kalan As Double = Sayi(EmirSatiri(emirler, "7101").SubItems(3).Text)
                     Tikla(f, "buttonUretimLotla")
                     Gelmeli("Üretim Yapılacak Emir Listeden Seçiniz!")
                     ' The save on the second tab checks for an order line too.
                     Sekme(f, 1)
                     Mesajlar.Clear()
                     Tikla(f, "button_Kaydet")
                     Gelmeli("Üretim Yapılacak Emir Listeden Seçiniz!")
                     Sekme(f, 0)
                     ' With the line chosen, the checks come in order: staff, then machine, then
                     ' shift. Each refusal is cleared by choosing the combo's first item before
                     ' the next save.
                     Sec(emirler, EmirSatiri(emirler, "7101"))
                     Tikla(f, "buttonUretimLotla")
                     Kutu(f, "textBox_adet").Text = "40"
                     Tarih(f, "dateTimePickerSkt").Value = Date.Today.AddDays(300)
                     Tikla(f, "button_Kaydet")
                     Gelmeli("Personel Seçilmemiş!")
                     Secim(f, "comboBoxPersonel").SelectedIndex = 0
                     Tikla(f, "button_Kaydet")
                     Gelmeli("Makine Seçilmemiş!")
                     Secim(f, "comboBoxMakina").SelectedIndex = 0
                     Tikla(f, "button_Kaydet")
                     Gelmeli("Vardiya Seçilmemiş!")
                     ' None of the refused saves may have raised a lot-added message.
                     Assert.DoesNotContain(Mesajlar, Function(m) m IsNot Nothing AndAlso m.Contains("Lot Eklendi"))
                     Kutu(f, "textBoxaranan").Text = ""
                     Tikla(f, "buttonBul")
                     Assert.Equal(kalan, Sayi(EmirSatiri(emirler, "7101").SubItems(3).Text))
                     f.Close()
                 End Sub)
    End Sub

    ' Rules of the lot-tracked count: a lot number that matches several lots is not taken, and a
    ' lot already counted in this session is refused the second time.
    <Fact>
    Public Sub LotluSayimBelirsizLotuVeAyniLotuIkinciKezAlmaz()
        Kurulum.Menu()
        Calistir(Sub()
                     Mesajlar.Clear()
                     Dim f As Frm_DonemsayimLotlu = LotluSayimAc(False)
                     Sekme(f, 1)
                     ' "LT00010" is shared by several seeded lots, such as LT000101 and LT000103.
                     ' The form refuses to pick one and leaves its LotNo field empty.
                     Kutu(f, "textBoxLotno").Text = "LT00010"
                     Tikla(f, "buttonLotBul")
                     Gelmeli("Aynı Numaralı Birden Fazla Kayıt Var!")
                     Assert.Equal("", CStr(Alan(f, "LotNo")))

                     Tara("LT000103")
                     ' Scanning the full number sets LotNo and picks the lot's product, GD002.
                     Assert.True(Bekle(Function() CStr(Alan(f, "LotNo")) = "LT000103" AndAlso Kutu(f, "textBox_urunkod").Text = "GD002"))
                     Kutu(f, "text_s_koli1").Text = "1"
                     Tikla(f, "btn_guncelle")
                     ' The same lot is scanned again in the same session, and saving it is refused
                     ' with "Sayılmış". The row keeps its first count of 1 case.
                     Tara("LT000103")
                     Assert.True(Bekle(Function() CStr(Alan(f, "LotNo")) = "LT000103"))
                     Kutu(f, "text_s_koli1").Text = "2"
                     Tikla(f, "btn_guncelle")
                     Gelmeli("Sayılmış")
                     Dim kayit As DataTable = Sorgu("SELECT SAYIM_KOLI FROM TBL_DSONUSAYIMDETAY WHERE LOTNO = 'LT000103' AND SAYIMNO = 1")
                     Assert.Equal(1, kayit.Rows.Count)
                     Assert.Equal(1, Convert.ToDouble(kayit.Rows(0)(0)))

                     Dim sayimlar As ListView = Liste(f, "listViewLotlistesiSayimlar")
                     ' Sil deletes the counted line, so the lot's row for session 1 is gone at
                     ' 657.
                     Sec(sayimlar, sayimlar.Items.Cast(Of ListViewItem)().Single(Function(o) o.SubItems(1).Text = "LT000103"))
                     Tikla(f, "buttonSil")
                     Assert.Empty(Sorgu("SELECT ID FROM TBL_DSONUSAYIMDETAY WHERE LOTNO = 'LT000103' AND SAYIMNO = 1").Rows)
                     f.Close()
                 End Sub)
    End Sub

    ' ===== Helpers =====

    ' "Sayım (Dönem Sonu Stoksuz)" → session 1 tapped → "Lotlu Sayım Yapılacak" → Sayıma Başla.
    Private Shared Function LotluSayimAc(ByVal miktarGelsin As Boolean) As Frm_DonemsayimLotlu
        ' LotluSayimAc opens period-end count session "1", which must be in warehouse 1. It ticks
        ' lot counting and sets the quantity option, then starts the count.
        MenudenAc("11")
        Dim fis As Frm_DonemSayimFis = Acik(Of Frm_DonemSayimFis)()
        Dim oturumlar As ListView = Liste(fis, "listv_liste")
        Dim oturum As ListViewItem = oturumlar.Items.Cast(Of ListViewItem)().First(Function(o) o.Text = "1")
        ' The session row is both focused and selected before the form's session and warehouse
        ' boxes are checked.
        oturum.Focused = True
        Sec(oturumlar, oturum)
        Assert.Equal("1", Kutu(fis, "textBoxSayimno").Text)
        Assert.Equal("1", Kutu(fis, "textBoxAmbar").Text)
        Isaretle(fis, "checkBoxSAyimLotlu", True)
        ' miktarGelsin is True in the counting test, so the lot's quantity is filled in, and False
        ' in the rules test.
        Isaretle(fis, "checkBoxLotsayimMiktar", miktarGelsin)
        Tikla(fis, "buttonSayimaBasla")
        Return Acik(Of Frm_DonemsayimLotlu)()
    End Function

    ' The lot searched by its number on the correction tab (detailed search off), chosen; Nothing
    ' when the list does not have it.
    Private Shared Function LotBul(ByVal f As Form, ByVal lotNo As String) As ListViewItem
        ' LotBul searches with whatever detailed-search state the caller left, expected off, and
        ' matches the lot number exactly. Selecting the found row makes it the lot that
        ' buttonLotCikar acts on in the tests above.
        Kutu(f, "textBoxLotBarkod").Text = lotNo
        Tikla(f, "button1")
        Dim lotlar As ListView = Liste(f, "listViewLotListesi")
        Dim oge As ListViewItem = lotlar.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(o) o.Text = lotNo)
        If oge IsNot Nothing Then Sec(lotlar, oge)
        Return oge
    End Function

    Private Shared Function EmirSatiri(ByVal emirler As ListView, ByVal satirId As String) As ListViewItem
        ' Single fails when the line id is absent or appears more than once.
        Return emirler.Items.Cast(Of ListViewItem)().Single(Function(o) o.Text = satirId)
    End Function

    ' pda_LotListesiGetir as the forms call it.
    Private Shared Function SunucuLotlari(ByVal aranan As String, ByVal detayli As Boolean) As DataTable
        ' OturumAc is called before every lot query, as the forms do. detayli True searches by
        ' product code or batch number, and False by lot number.
        Frm_Menu.depo_webservis.OturumAc()
        Return Frm_Menu.depo_webservis.pda_LotListesiGetir(Frm_Menu.FirmaNo, Frm_Menu.Logo, aranan, detayli)
    End Function

    Private Shared Function LotNolari(ByVal t As DataTable) As List(Of String)
        ' Column 1 of a lot row holds the lot number.
        Return t.Rows.Cast(Of DataRow)().Select(Function(r) r(1).ToString()).ToList()
    End Function

    Private Shared Sub Sekme(ByVal f As Object, ByVal sira As Integer)
        Ogesi(Of TabControl)(f, "tabControl1").SelectedIndex = sira
    End Sub

    Private Shared Sub Isaretle(ByVal f As Object, ByVal ad As String, ByVal deger As Boolean)
        Dim o As Object = Alan(f, ad)
        ' Only CheckBox and RadioButton are handled. Any other control makes the CType fail.
        If TypeOf o Is CheckBox Then CType(o, CheckBox).Checked = deger Else CType(o, RadioButton).Checked = deger
    End Sub

    Private Shared Function Liste(ByVal f As Object, ByVal ad As String) As ListView
        Return Ogesi(Of ListView)(f, ad)
    End Function

    Private Shared Function Secim(ByVal f As Object, ByVal ad As String) As ComboBox
        Return Ogesi(Of ComboBox)(f, ad)
    End Function

    Private Shared Function Tarih(ByVal f As Object, ByVal ad As String) As DateTimePicker
        Return Ogesi(Of DateTimePicker)(f, ad)
    End Function

    ' Waits for a message box with this text; the failure lists the messages that came.
    Private Shared Sub Gelmeli(ByVal parca As String)
        ' On failure the assertion message lists every message that did come, joined with " | ".
        Assert.True(MesajGeldi(parca), "Beklenen: " & parca & " / Gelenler: " & String.Join(" | ", Mesajlar))
    End Sub

    Private Shared Function Sayi(ByVal metin As String) As Double
        ' The text is converted with the current culture's number format.
        Return Convert.ToDouble(metin)
    End Function
End Class
