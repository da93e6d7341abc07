' The goods-receipt list (Frm_UrunKabul_filtre) and the debt slip (Frm_BorclanmaFis),
' through the menu, the lists and the forms they open.
Public Class KabulBorcTestleri

    ''' <summary>
    ''' A receipt started from the list is saved with one scanned line, sent with "Bitir Ve Aktar",
    ''' shown as sent in a new list and reopened from there; head office's waiting quantity for the
    ''' product drops by exactly the units received.
    ''' </summary>
    <Fact>
    Public Sub ListedenBaslayanKabulGonderilirVeListedeGonderildiGorunur()
        Kurulum.Menu()
        ' Six hex characters of a new GUID make the note unique, so the sent receipt's row can be
        ' picked out by its note even when the store holds rows from earlier runs.
        Dim aciklama As String = "Anadolu irsaliye " & Guid.NewGuid().ToString("N").Substring(0, 6)
        ' Calistir runs the whole body on the UI thread and rethrows what it throws, so a failed
        ' assertion inside fails the test.
        Calistir(Sub()
                     ' Cleared so that MesajGeldi below sees only the boxes this test brings up.
                     Mesajlar.Clear()
                     Frm_Menu.depo_webservis.OturumAc()
                     ' Taken before the receipt exists; it is compared at the end, where it must
                     ' be exactly 10 lower.
                     Dim bekleyen As Double = Frm_Menu.depo_webservis.pda_alim_bekleyen_siparis_anabrmmiktar_getir("1", "1", 30, "GD002", False)
                     Dim enBuyuk As DataTable = Sorgu("SELECT MAX(FISNO) FROM TBL_URUNKABUL")
                     ' The expected receipt number is the local MAX(FISNO) plus one; on an empty
                     ' table MAX returns DBNull, which counts as 0, so the first receipt is "1".
                     ' With a largest number of 41 the form must show "42".
                     Dim no As String = (If(IsDBNull(enBuyuk.Rows(0)(0)), 0, Convert.ToInt32(enBuyuk.Rows(0)(0))) + 1).ToString()

                     MenudenAc("3")
                     Dim filtre As Frm_UrunKabul_filtre = Acik(Of Frm_UrunKabul_filtre)()
                     ' Index 0 of the type and warehouse combos must come back on the receipt form
                     ' as "1-Mal Alım" and "Merkez Depo".
                     Ogesi(Of ComboBox)(filtre, "comboBoxTur").SelectedIndex = 0
                     Ogesi(Of ComboBox)(filtre, "comboBoxAmbar").SelectedIndex = 0
                     ' Yesterday rather than today, so the TARIH check below shows the chosen date
                     ' is stored and not the current one.
                     Ogesi(Of DateTimePicker)(filtre, "dateTimePickerTarih").Value = Date.Today.AddDays(-1)
                     Ogesi(Of TextBox)(filtre, "textBoxAciklama").Text = aciklama
                     Tikla(filtre, "buttonYeni")
                     Dim kabul As Frm_UrunKabul = Acik(Of Frm_UrunKabul)()
                     Assert.Equal({no, "1-Mal Alım", "Merkez Depo", aciklama},
                                  {Ogesi(Of TextBox)(kabul, "text_bilgino").Text, Ogesi(Of TextBox)(kabul, "textBox_bilgitur").Text,
                                   Ogesi(Of TextBox)(kabul, "textBox_bilgiambar").Text, Ogesi(Of TextBox)(kabul, "textBox_bilgiaciklama").Text})

                     ' A scan lists the product with what its orders still wait for; 1 koli of 10 is saved.
                     Tara("8690000000031")
                     ' Tara only appends the barcode to the scanner file; Bekle pumps the UI
                     ' thread until the program has read it and listed the product.
                     Assert.True(Bekle(Function() Ogesi(Of ListView)(kabul, "listView_Urunler_alim").Items.Count = 1))
                     Assert.Equal("GD002", Ogesi(Of ListView)(kabul, "listView_Urunler_alim").Items(0).Text)
                     ' One koli must be stored as 10 base units (ANABRM 10 below).
                     Ogesi(Of TextBox)(kabul, "textBox_koli_alim").Text = "1"
                     Tikla(kabul, "button2")
                     ' The number is joined into the SQL as it stands; only the first row of the
                     ' receipt is checked.
                     Dim satir As DataRow = Sorgu("SELECT URUNKODU,ANABRM,TUR,AMBAR,NOT_,TARIH FROM TBL_URUNKABUL WHERE FISNO=" & no).Rows(0)
                     Assert.Equal({"GD002", "1", "1", aciklama}, {satir(0).ToString(), satir(2).ToString(), satir(3).ToString(), satir(4).ToString()})
                     Assert.Equal(10D, Convert.ToDecimal(satir(1)))
                     Assert.Equal(Date.Today.AddDays(-1), Convert.ToDateTime(satir(5)).Date)

                     ' "Bitir Ve Aktar", as a delivery note: back to the list, which shows it sent.
                     Tikla(kabul, "menuItem4")
                     ' MesajGeldi waits up to 15 seconds; any question shown on the way is
                     ' answered Yes, the default of Cevap.
                     Assert.True(MesajGeldi("Alım İrsaliye Kayıt Edildi."))
                     Dim liste As Frm_UrunKabul_filtre = Acik(Of Frm_UrunKabul_filtre)()
                     ' After sending, the list on screen is a new form, not the one that opened
                     ' the receipt.
                     Assert.NotSame(filtre, liste)
                     Dim oge As ListViewItem = Ogesi(Of ListView)(liste, "listViewFisler").Items.Cast(Of ListViewItem).Single(Function(o) o.Text = no)
                     ' Skip(1) drops sub-item 0, which is the row's own text, the receipt number;
                     ' the date is compared in the current culture's short format.
                     Assert.Equal({"1-Mal Alım", Date.Today.AddDays(-1).ToShortDateString(), "Merkez Depo", aciklama, "Gönderildi"},
                                  oge.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Select(Function(s) s.Text).ToArray())
                     Assert.Equal(bekleyen - 10, Frm_Menu.depo_webservis.pda_alim_bekleyen_siparis_anabrmmiktar_getir("1", "1", 30, "GD002", False))

                     ' Chosen in the list, it opens again with its own values and its line.
                     Dokun(Ogesi(Of ListView)(liste, "listViewFisler"), oge)
                     Tikla(liste, "buttonAc")
                     Dim acilan As Frm_UrunKabul = Acik(Of Frm_UrunKabul)()
                     Assert.NotSame(kabul, acilan)
                     Assert.Equal({no, "1-Mal Alım", aciklama}, {Ogesi(Of TextBox)(acilan, "text_bilgino").Text, Ogesi(Of TextBox)(acilan, "textBox_bilgitur").Text, Ogesi(Of TextBox)(acilan, "textBox_bilgiaciklama").Text})
                     ' Single fails unless the reopened receipt holds exactly the one saved line.
                     Dim satirlar As DataTable = CType(Ogesi(Of DataGrid)(acilan, "dataGrid_URUN").DataSource, DataTable)
                     Assert.Equal("Pirinç 1 kg", satirlar.Rows.Cast(Of DataRow).Single()("URUNAD").ToString())
                 End Sub)
    End Sub

    ''' <summary>
    ''' A debt slip is created and saved as open, settled by a return invoice, and a second
    ''' settlement by delivery is refused without changing the row.
    ''' </summary>
    <Fact>
    Public Sub BorcFisiOlusturulurVeIadeFaturasiylaSonuclanir()
        Kurulum.Menu()
        Dim aciklama As String = "Hasarlı koli " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Calistir(Sub()
                     Mesajlar.Clear()
                     ' Tag "10" opens the debt-slip list (Frm_BorcListe), whose "buttonEkle" opens
                     ' an empty slip.
                     MenudenAc("10")
                     Tikla(Acik(Of Frm_BorcListe)(), "buttonEkle")
                     Dim fis As Frm_BorclanmaFis = Acik(Of Frm_BorclanmaFis)()
                     ' The search text "Deniz" must select the customer checked later as
                     ' "120.01.003 - Deniz Süpermarket A.Ş.".
                     Ogesi(Of TextBox)(fis, "textBoxCariAra").Text = "Deniz"
                     Tikla(fis, "buttonCariBul")
                     Ogesi(Of TextBox)(fis, "textBoxUrun").Text = "IC002"
                     Ogesi(Of TextBox)(fis, "textBoxMiktar").Text = "6"
                     Tikla(fis, "buttonEkle")
                     Ogesi(Of TextBox)(fis, "textBoxAciklama").Text = aciklama
                     Tikla(fis, "buttonKaydet")
                     ' Borc reads the list open after saving; Single fails unless exactly one row
                     ' carries this note.
                     Dim oge As ListViewItem = Borc(aciklama)
                     Assert.Equal("Açık", oge.SubItems(2).Text)
                     ' Column 0 holds the tracking number, column 2 the state; the number is kept
                     ' to check the settled row and the settle form's label.
                     Dim takip As String = oge.Text

                     ' Chosen in the list and settled by a return invoice.
                     Dim sonuc As Frm_BorclanmaFis = Sonucla(aciklama)
                     Assert.Equal("Takip No : " & takip, Ogesi(Of Label)(sonuc, "labelTakip").Text)
                     Assert.Equal("120.01.003 - Deniz Süpermarket A.Ş.", Ogesi(Of ComboBox)(sonuc, "comboBoxCari").Text)
                     Dim satir As ListViewItem = Ogesi(Of ListView)(sonuc, "listViewSatir").Items.Cast(Of ListViewItem).Single()
                     Assert.Equal({"IC002", "Meyve Suyu 1 lt", "ADET"}, {satir.Text, satir.SubItems(1).Text, satir.SubItems(3).Text})
                     ' Quantity is parsed as a decimal, so "6", "6,00" and "6.00" all pass as the
                     ' quantity given when the line was added.
                     Assert.Equal(6D, Convert.ToDecimal(satir.SubItems(2).Text))
                     Ogesi(Of TextBox)(sonuc, "textBoxAciklama").Text = "İade faturası kesildi"
                     Tikla(sonuc, "buttonIadeFatura")
                     oge = Borc(aciklama)
                     ' Columns of a settled row: 0 tracking number, 2 state, 6 settlement note, 8
                     ' the user who settled it.
                     Assert.Equal({takip, "İade Faturası İle Kapandı", "İade faturası kesildi", "depo1"},
                                  {oge.Text, oge.SubItems(2).Text, oge.SubItems(6).Text, oge.SubItems(8).Text})
                     ' The settlement date in column 7 is parsed with the current culture and must
                     ' be today.
                     Assert.Equal(Date.Today, CDate(oge.SubItems(7).Text).Date)

                     ' A settled slip cannot be settled again, by delivery either: the form says so and stays.
                     Mesajlar.Clear()
                     sonuc = Sonucla(aciklama)
                     Ogesi(Of TextBox)(sonuc, "textBoxAciklama").Text = "Teslim edildi"
                     Tikla(sonuc, "buttonTeslim")
                     Assert.True(MesajGeldi("Borç Fişi Sonuçlandırılamadı!"))
                     ' Acik(Of Form) returns the last open form, so the settle form must still be
                     ' the latest one after the refusal.
                     Assert.Same(sonuc, Acik(Of Form)())
                     Tikla(sonuc, "menuItem1")
                     ' State and note still hold the return-invoice values: the refused delivery
                     ' wrote neither.
                     Assert.Equal({"İade Faturası İle Kapandı", "İade faturası kesildi"}, {Borc(aciklama).SubItems(2).Text, Borc(aciklama).SubItems(6).Text})
                 End Sub)
    End Sub

    ' A product saved twice on one receipt stays one line: its units and its missing, surplus and
    ' damaged counts add up.
    <Fact>
    Public Sub AyniUrunIkinciKezKaydedilinceSayilarToplanir()
        Kurulum.Menu()
        Calistir(Sub()
                     Mesajlar.Clear()
                     MenudenAc("3")
                     Dim filtre As Frm_UrunKabul_filtre = Acik(Of Frm_UrunKabul_filtre)()
                     Ogesi(Of ComboBox)(filtre, "comboBoxTur").SelectedIndex = 0
                     Ogesi(Of ComboBox)(filtre, "comboBoxAmbar").SelectedIndex = 0
                     Ogesi(Of TextBox)(filtre, "textBoxAciklama").Text = "İki kez okutulan pirinç"
                     Tikla(filtre, "buttonYeni")
                     Dim kabul As Frm_UrunKabul = Acik(Of Frm_UrunKabul)()
                     Dim urunler As ListView = Ogesi(Of ListView)(kabul, "listView_Urunler_alim")
                     ' Two saves with missing 1 then 2, surplus 3 and damaged 1 each must sum to
                     ' ANABRM 10+10=20, EKSIK 1+2=3, FAZLA 3+3=6 and HASARLI 1+1=2, the values
                     ' asserted below.
                     For Each eksik As String In {"1", "2"}
                         ' Emptied before each scan so the wait for one item sees the new scan's
                         ' row and not the one left by the first pass.
                         urunler.Items.Clear()
                         Tara("8690000000031")
                         Assert.True(Bekle(Function() urunler.Items.Count = 1))
                         Ogesi(Of TextBox)(kabul, "textBox_koli_alim").Text = "1"
                         Ogesi(Of TextBox)(kabul, "textBoxEksikAdet").Text = eksik
                         Ogesi(Of TextBox)(kabul, "textBoxFazlaAdet").Text = "3"
                         Ogesi(Of TextBox)(kabul, "textBoxHasarliAdet").Text = "1"
                         Tikla(kabul, "button2")
                     Next
                     ' gelen_no is read from the shared member of Frm_UrunKabul; Single fails if
                     ' the second save made a second row.
                     Dim satir As DataRow = Sorgu("SELECT ANABRM,EKSIK,FAZLA,HASARLI FROM TBL_URUNKABUL WHERE FISNO=" & Frm_UrunKabul.gelen_no).Rows.Cast(Of DataRow)().Single()
                     Assert.Equal({20D, 3D, 6D, 2D}, satir.ItemArray.Select(Function(o) Convert.ToDecimal(o)).ToArray())
                     ' Closed without "Bitir Ve Aktar", so this receipt is left unsent.
                     kabul.Close()
                 End Sub)
    End Sub

    ''' <summary>
    ''' Each missing or wrong entry on the receipt list and the debt slip brings exactly one
    ''' refusal, and neither a receipt nor a slip is stored.
    ''' </summary>
    <Fact>
    Public Sub EksikBilgiyleFisAcilmazVeBorcKaydedilmez()
        Kurulum.Menu()
        Calistir(Sub()
                     ' Receipt list: no warehouse, then no note.
                     Dim fisler As Integer = Sorgu("SELECT DISTINCT FISNO FROM TBL_URUNKABUL").Rows.Count
                     MenudenAc("3")
                     Dim filtre As Frm_UrunKabul_filtre = Acik(Of Frm_UrunKabul_filtre)()
                     Ogesi(Of TextBox)(filtre, "textBoxAciklama").Text = "Ambarsız"
                     Reddedilir("Dikkat Ambar Seçiniz!", Sub() Tikla(filtre, "buttonYeni"))
                     Ogesi(Of ComboBox)(filtre, "comboBoxAmbar").SelectedIndex = 0
                     ' A note of spaces alone is refused like an empty one.
                     Ogesi(Of TextBox)(filtre, "textBoxAciklama").Text = "  "
                     Reddedilir("Dikkat Açıklama Giriniz!", Sub() Tikla(filtre, "buttonYeni"))
                     Assert.Same(filtre, Acik(Of Form)())
                     Assert.Equal(fisler, Sorgu("SELECT DISTINCT FISNO FROM TBL_URUNKABUL").Rows.Count)

                     ' Debt slip: no customer, no line, a product not held, no note.
                     Frm_Menu.depo_webservis.OturumAc()
                     ' Slip count kept at head office before the attempts, compared at the end.
                     Dim borclar As Integer = Frm_Menu.depo_webservis.pda_BorcfislisteGetir().Rows.Count
                     MenudenAc("10")
                     Tikla(Acik(Of Frm_BorcListe)(), "buttonEkle")
                     Dim fis As Frm_BorclanmaFis = Acik(Of Frm_BorclanmaFis)()
                     Reddedilir("Dikkat Cari Hesap Seçiniz!", Sub() Tikla(fis, "buttonKaydet"))
                     Ogesi(Of TextBox)(fis, "textBoxCariAra").Text = "Yıldız"
                     Tikla(fis, "buttonCariBul")
                     Reddedilir("Dikkat Ürün Ekleyiniz!", Sub() Tikla(fis, "buttonKaydet"))
                     Ogesi(Of TextBox)(fis, "textBoxUrun").Text = "GD099"
                     Ogesi(Of TextBox)(fis, "textBoxMiktar").Text = "2"
                     ' "GD099" is expected to be a product the program does not find.
                     Reddedilir("Ürün Bulunamadı!", Sub() Tikla(fis, "buttonEkle"))
                     Ogesi(Of TextBox)(fis, "textBoxUrun").Text = "GD001"
                     Ogesi(Of TextBox)(fis, "textBoxMiktar").Text = "iki"
                     Reddedilir("Girilen Miktar Bir Sayı Olmalıdır!", Sub() Tikla(fis, "buttonEkle"))
                     ' Neither refused entry may have added a line.
                     Assert.Equal(0, Ogesi(Of ListView)(fis, "listViewSatir").Items.Count)
                     Ogesi(Of TextBox)(fis, "textBoxMiktar").Text = "2"
                     ' A valid line goes in, so the last refusal is for the missing note alone.
                     Tikla(fis, "buttonEkle")
                     Reddedilir("Dikkat Açıklama Giriniz!", Sub() Tikla(fis, "buttonKaydet"))
                     Assert.Same(fis, Acik(Of Form)())
                     Assert.Equal(borclar, Frm_Menu.depo_webservis.pda_BorcfislisteGetir().Rows.Count)
                 End Sub)
    End Sub

    ' Runs the step and checks that it shows exactly this refusal.
    Private Sub Reddedilir(ByVal mesaj As String, ByVal adim As Action)
        ' Reddedilir clears the messages, runs the step and waits for the refusal; the exact match
        ' on the whole list then fails if any other box, such as a confirmation, came up too.
        Mesajlar.Clear()
        adim()
        Assert.True(MesajGeldi(mesaj), mesaj)
        Assert.Equal({mesaj}, Mesajlar.ToArray())
    End Sub

    ' The debt-slip list row with this note, in the list that is open.
    Private Function Borc(ByVal aciklama As String) As ListViewItem
        ' Column 4 of the list holds the note; Single throws when no row or several rows carry it.
        Return Ogesi(Of ListView)(Acik(Of Frm_BorcListe)(), "listv_liste").Items.Cast(Of ListViewItem).Single(Function(o) o.SubItems(4).Text = aciklama)
    End Function

    ' Chooses the slip in the open list and presses "Sonuçlandır".
    Private Function Sonucla(ByVal aciklama As String) As Frm_BorclanmaFis
        Dim liste As Frm_BorcListe = Acik(Of Frm_BorcListe)()
        ' The row is tapped through Dokun so the list's own activation runs before
        ' "buttonSonucla".
        Dokun(Ogesi(Of ListView)(liste, "listv_liste"), Borc(aciklama))
        Tikla(liste, "buttonSonucla")
        ' The settle form is the last Frm_BorclanmaFis open after the press.
        Return Acik(Of Frm_BorclanmaFis)()
    End Function
End Class
