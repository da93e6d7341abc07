' Truck loading and its check against the central service stand-in: the loading order number
' reaching the server, the bulk upload, a part-loaded lot line staying open. Loading seed: orders
' YE2001-YE2004, documents 2001-2011.
Public Class YuklemeTestleri

    ' The list screen gives a loading order with none its vehicle and driver; head office then
    ' returns them for the order. Without a driver nothing is saved.
    <Fact>
    Public Sub YuklemeEmrineAracVeSoforVerilir()
        Dim menu As Frm_Menu = Kurulum.Menu()
        Calistir(Sub()
                     menu.Close()
                     Mesajlar.Clear()
                     Dim oturum As Frm_AracaYuklemeOturumagore = EmirEkrani(Of Frm_AracaYuklemeOturumagore)("13", "YE2002")
                     Frm_Menu.depo_webservis.OturumAc()
                     Bas(oturum, "btnAracaYukle")
                     Assert.True(MesajGeldi("Dikkat Şöför Seçilmemiş."))
                     Assert.Equal("", Frm_Menu.depo_webservis.pda_YuklemeEmirSoforugetir("YE2002"))

                     SecKutu(Ogesi(Of ComboBox)(oturum, "comboArac"), "34DEF002")
                     SecKutu(Ogesi(Of ComboBox)(oturum, "comboBoxSofor"), "Kemal Şahin")
                     Bas(oturum, "btnAracaYukle")
                     Assert.Equal(1, Ogesi(Of TabControl)(oturum, "tabControl1").SelectedIndex)
                     oturum.Close()
                     Assert.Equal("34DEF002", Frm_Menu.depo_webservis.pda_YuklemeEmirAracigetir("YE2002"))
                     Assert.Equal("S03", Frm_Menu.depo_webservis.pda_YuklemeEmirSoforugetir("YE2002"))

                     ' A new list screen shows them as soon as the order is chosen.
                     oturum = EmirEkrani(Of Frm_AracaYuklemeOturumagore)("13", "YE2002")
                     Assert.Equal("34DEF002", Ogesi(Of ComboBox)(oturum, "comboArac").Text)
                     Assert.Equal("Kemal Şahin", Ogesi(Of ComboBox)(oturum, "comboBoxSofor").Text)
                     Assert.Equal("S03", Ogesi(Of TextBox)(oturum, "textBoxSoforKod").Text)
                     oturum.Close()
                 End Sub)
    End Sub

    ' Document 2001 of YE2001 loaded line by line by barcode and uploaded: head office lists it as
    ' loaded on the order's vehicle and driver with the loaded quantities.
    <Fact>
    Public Sub BelgeBarkodlaYuklenipMerkezeAktarilir()
        Dim menu As Frm_Menu = Kurulum.Menu()
        Calistir(Sub()
                     menu.Close()
                     Mesajlar.Clear()
                     Dim oturum As Frm_AracaYuklemeOturumagore = EmirEkrani(Of Frm_AracaYuklemeOturumagore)("13", "YE2001")
                     Assert.Equal("34ABC001", Ogesi(Of ComboBox)(oturum, "comboArac").Text)
                     Assert.Equal("Hasan Yıldırım", Ogesi(Of ComboBox)(oturum, "comboBoxSofor").Text)
                     BelgeyiYukle(Of Frm_AracaYukleme_KontYeni)(oturum, "YF-2001",
                         Sub(yukleme)
                             Assert.Equal(3, Sorgu("SELECT ID FROM TBL_YUKLEMEDETAY WHERE FISLOGREF = '2001' AND DURUM = 0").Rows.Count)
                             ' The whole line is proposed in cases and units: 40 = 2 cases of 20.
                             Okut(yukleme, "8690000000017", "GD001")
                             Assert.Equal({"2", "0"}, {Ogesi(Of TextBox)(yukleme, "textBox_koli").Text, Ogesi(Of TextBox)(yukleme, "textBox_adet").Text})
                             Bas(yukleme, "buttonKaydet")
                             Okut(yukleme, "8691111000014", "IC001")
                             Bas(yukleme, "buttonKaydet")
                             Okut(yukleme, "8692222000011", "TM001")
                             Bas(yukleme, "buttonKaydet")
                             Assert.Equal("20001:40:1,20002:48:1,20003:16:1", Yerelde("2001"))
                             Bas(yukleme, "menuItem4")
                         End Sub)
                     ' The list screen moves it to the loaded list.
                     Assert.Contains("YF-2001", Ogesi(Of ListView)(oturum, "listViewYuklenmisler").Items.Cast(Of ListViewItem)().Select(Function(o) o.Text))
                     Assert.DoesNotContain("YF-2001", Ogesi(Of ListView)(oturum, "listv_Yuklenmemisler").Items.Cast(Of ListViewItem)().Select(Function(o) o.SubItems(1).Text))
                     oturum.Close()
                     Assert.Equal(0, Sorgu("SELECT ID FROM TBL_YUKLEMEDETAY WHERE FISLOGREF = '2001'").Rows.Count)
                     Assert.Contains("2001", Yuklenenler("YE2001"))
                     Assert.Equal({"20001:40:1", "20002:48:1", "20003:16:1"}, Merkezde("SELECT LINE_LOGREF || ':' || CAST(YUKLENEN AS INTEGER) || ':' || YUKLEMEDURUM FROM BELGE_SATIR WHERE FISLOGREF = 2001 ORDER BY LINE_LOGREF"))
                     Assert.Equal({"34ABC001:S01:depo1"}, Merkezde("SELECT PLAKA || ':' || SOFOR || ':' || KULLANICI FROM BELGE WHERE FISLOGREF = 2001"))
                 End Sub)
    End Sub

    ' The loading order chosen on the list screen goes with the upload. Head office
    ' has taken document 2002 off its order meanwhile, so only the number the device sends puts it
    ' back on YE2001.
    <Fact>
    Public Sub YuklemeEmriNumarasiMerkezeUlasir()
        Dim menu As Frm_Menu = Kurulum.Menu()
        Calistir(Sub()
                     menu.Close()
                     Mesajlar.Clear()
                     Dim oturum As Frm_AracaYuklemeOturumagore = EmirEkrani(Of Frm_AracaYuklemeOturumagore)("13", "YE2001")
                     BelgeyiYukle(Of Frm_AracaYukleme_KontYeni)(oturum, "YI-2002",
                         Sub(yukleme)
                             DepoYaz("UPDATE BELGE SET YUKLEMEEMRI_NO = NULL WHERE FISLOGREF = 2002")
                             Okut(yukleme, "8690000000031", "GD002")
                             Bas(yukleme, "buttonKaydet")
                             ' GD003 was never picked: the form warns and the user goes on.
                             Bas(yukleme, "menuItem4")
                         End Sub)
                     oturum.Close()
                     Assert.True(MesajGeldi("1 Kalem Yüklenmeyen Ürünler Var"))
                     Assert.Contains("2002", Yuklenenler("YE2001"))
                     Assert.Equal({"YE2001:1"}, Merkezde("SELECT YUKLEMEEMRI_NO || ':' || YUKLEMEDURUM FROM BELGE WHERE FISLOGREF = 2002"))
                 End Sub)
    End Sub

    ' Rules of the line-by-line loading on document 2005: a product not on the document and a line
    ' already loaded are not found; leaving with "İptal" drops the local lines and sends nothing.
    <Fact>
    Public Sub YuklemedeListedeOlmayanVeYuklenmisUrunBulunmazIptalGondermez()
        Dim menu As Frm_Menu = Kurulum.Menu()
        Calistir(Sub()
                     menu.Close()
                     Mesajlar.Clear()
                     Dim oturum As Frm_AracaYuklemeOturumagore = EmirEkrani(Of Frm_AracaYuklemeOturumagore)("13", "YE2002")
                     Bas(oturum, "buttonEkle")
                     Assert.True(MesajGeldi("Dikkat Yüklenecek Kaydı Listeden Seçiniz!.."))
                     For Each secim As String In {"comboArac", "comboBoxSofor"}
                         If Ogesi(Of ComboBox)(oturum, secim).Text = "" Then Ogesi(Of ComboBox)(oturum, secim).SelectedIndex = 1
                     Next
                     BelgeyiYukle(Of Frm_AracaYukleme_KontYeni)(oturum, "YF-2005",
                         Sub(yukleme)
                             Dim ad As TextBox = Ogesi(Of TextBox)(yukleme, "textBox_adi")
                             Tara("8692222000011")
                             Assert.True(Bekle(Function() ad.Text = "Bu Ürün Sevk Edilecek Listesinde Yok!!!"))
                             Assert.False(Ogesi(Of Button)(yukleme, "buttonKaydet").Enabled)
                             Okut(yukleme, "8690000000031", "GD002")
                             Bas(yukleme, "buttonKaydet")
                             Tara("8690000000031")
                             Assert.True(Bekle(Function() ad.Text = "Bu Ürün Sevk Edilecek Listesinde Yok!!!"))
                             Assert.Equal("20009:10:1,20010::0", Yerelde("2005"))
                             Bas(yukleme, "menuItem1")
                         End Sub)
                     oturum.Close()
                     Assert.Equal(0, Sorgu("SELECT ID FROM TBL_YUKLEMEDETAY WHERE FISLOGREF = '2005'").Rows.Count)
                     Assert.Equal({"0:0"}, Merkezde("SELECT b.YUKLEMEDURUM || ':' || COUNT(s.YUKLENEN) FROM BELGE b JOIN BELGE_SATIR s ON s.FISLOGREF = b.FISLOGREF WHERE b.FISLOGREF = 2005"))
                 End Sub)
    End Sub

    ' Bulk loading of YE2003: 2007 and 2008 marked (2009 marked and taken off
    ' again), their lines loaded together, "Bitir Ve Yükle" uploads them as loaded.
    <Fact>
    Public Sub TopluYuklemeMerkezeAktarilir()
        Dim menu As Frm_Menu = Kurulum.Menu()
        Calistir(Sub()
                     menu.Close()
                     Mesajlar.Clear()
                     Dim toplu As Frm_AracaYuklemeOturumagoreToplu = EmirEkrani(Of Frm_AracaYuklemeOturumagoreToplu)("14", "YE2003")
                     Dim yuklenmemis As ListView = Ogesi(Of ListView)(toplu, "listv_Yuklenmemisler")
                     Dim secilen As ListView = Ogesi(Of ListView)(toplu, "listViewYuklenmisler")
                     For Each no As String In {"YF-2007", "YF-2008", "YI-2009"}
                         BelgeSec(yuklenmemis, 0, no)
                         Bas(toplu, "buttonEkle")
                     Next
                     BelgeSec(secilen, 0, "YI-2009")
                     Bas(toplu, "buttonCikar")
                     Assert.Equal({"YF-2007", "YF-2008"}, secilen.Items.Cast(Of ListViewItem)().Select(Function(o) o.Text).ToArray())
                     Assert.Equal({"YI-2009"}, yuklenmemis.Items.Cast(Of ListViewItem)().Select(Function(o) o.Text).ToArray())

                     Dialogda(Of Frm_AracaYukleme_Kont_Toplu)(Sub() Bas(toplu, "menuItem2"),
                         Sub(kontrol)
                             Assert.Equal(4, Sorgu("SELECT ID FROM TBL_YUKLEMEDETAY WHERE FISLOGREF = 'TYE2003' AND DURUM = 0").Rows.Count)
                             For Each urun As String() In {({"8690000000017", "GD001"}), ({"8690000000031", "GD002"}), ({"8691111000038", "IC002"}), ({"8692222000035", "TM002"})}
                                 Okut(kontrol, urun(0), urun(1))
                                 Bas(kontrol, "buttonKaydet")
                             Next
                             Bas(kontrol, "menuItem4")
                         End Sub, DialogResult.No)
                     toplu.Close()
                     Assert.Equal(0, Sorgu("SELECT ID FROM TBL_YUKLEMEDETAY WHERE FISLOGREF = 'TYE2003'").Rows.Count)
                     Assert.Equal({"2007", "2008"}, Yuklenenler("YE2003"))
                     Assert.Equal({"20012:20:1", "20013:10:1", "20014:12:1", "20015:24:1"}, Merkezde("SELECT LINE_LOGREF || ':' || CAST(YUKLENEN AS INTEGER) || ':' || YUKLEMEDURUM FROM BELGE_SATIR WHERE FISLOGREF IN (2007, 2008) ORDER BY LINE_LOGREF"))
                     Assert.Equal({"2007:34DEF002:S02", "2008:34DEF002:S02", "2009::"}, Merkezde("SELECT FISLOGREF || ':' || COALESCE(PLAKA, '') || ':' || COALESCE(SOFOR, '') FROM BELGE WHERE FISLOGREF BETWEEN 2007 AND 2009 ORDER BY FISLOGREF"))
                 End Sub)
    End Sub

    ' The loading check of document 2011 (loaded, not checked): its lines are checked by barcode and
    ' uploaded; head office then lists it as checked.
    <Fact>
    Public Sub YuklenenBelgeKontrolEdilipMerkezeAktarilir()
        Dim menu As Frm_Menu = Kurulum.Menu()
        Calistir(Sub()
                     menu.Close()
                     Mesajlar.Clear()
                     Dim oturum As Frm_YuklemeKontrolOturumagore = EmirEkrani(Of Frm_YuklemeKontrolOturumagore)("24", "YE2001")
                     BelgeyiYukle(Of Frm_YuklemeKontrol_KontYeni)(oturum, "YF-2011",
                         Sub(kontrol)
                             Okut(kontrol, "8691111000014", "IC001")
                             Bas(kontrol, "buttonKaydet")
                             Okut(kontrol, "8690000000031", "GD002")
                             Bas(kontrol, "buttonKaydet")
                             Assert.Equal("20019:24:1,20020:10:1", Yerelde("2011"))
                             Bas(kontrol, "menuItem4")
                         End Sub)
                     Assert.Contains("YF-2011", Ogesi(Of ListView)(oturum, "listViewYuklenmisler").Items.Cast(Of ListViewItem)().Select(Function(o) o.Text))
                     oturum.Close()
                     Frm_Menu.depo_webservis.OturumAc()
                     Dim kontrolEdilen As DataTable = Frm_Menu.depo_webservis.pda_AracYuklemeKontrolFisListeGetirYeni(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, True, "", "", "", "YE2001", Frm_Menu.KullaniciAdi)
                     Assert.Contains("2011", kontrolEdilen.Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()))
                     Assert.Equal({"20019:24:1", "20020:10:1"}, Merkezde("SELECT LINE_LOGREF || ':' || CAST(KONTROLEDILEN AS INTEGER) || ':' || KONTROLDURUM FROM BELGE_SATIR WHERE FISLOGREF = 2011 ORDER BY LINE_LOGREF"))
                 End Sub)
    End Sub

    ' In the lot loading, one 20-unit case of lot LT000101 on the 40-unit GD001 line
    ' of document 2010 leaves the line open (DURUM 2); the second case completes it (DURUM 1).
    <Fact>
    Public Sub KismenYuklenenLotluSatirAcikKalir()
        Dim menu As Frm_Menu = Kurulum.Menu()
        Calistir(Sub()
                     menu.Close()
                     LotluBelge2010(Sub(lotlu)
                                        Tara("LT000101")
                                        Assert.True(Bekle(Function() Yerelde("2010").StartsWith("20017:20:")), Yerelde("2010"))
                                        Assert.Equal("20017:20:2,20018:0:0", Yerelde("2010"))
                                        Tara("LT000101")
                                        Assert.True(Bekle(Function() Yerelde("2010").StartsWith("20017:40:")), Yerelde("2010"))
                                        Assert.Equal("20017:40:1,20018:0:0", Yerelde("2010"))
                                        Bas(lotlu, "menuItem1")
                                    End Sub)
                     Assert.Equal(0, Sorgu("SELECT ID FROM TBL_YUKLEMEDETAY WHERE FISLOGREF = '2010'").Rows.Count)
                 End Sub)
    End Sub

    ' In the lot loading of document 2010, lot LT000101 holding 30 gives one 20-unit case and then
    ' only the 10 it has left; TM001 scanned with the lot box unticked takes no lot. When the upload
    ' fails after the lot was deducted, the next "Bitir" does not deduct it again and completes.
    <Fact>
    Public Sub LotluYuklemeLotStogunuAsmazDusulenLotTekrarDusulmez()
        Dim menu As Frm_Menu = Kurulum.Menu()
        DepoYaz("UPDATE LOTYERI SET MIKTAR = 30 WHERE ID = 7001")
        Try
            Calistir(Sub()
                         menu.Close()
                         LotluBelge2010(Sub(lotlu)
                                            Tara("LT000101")
                                            Assert.True(Bekle(Function() Yerelde("2010").StartsWith("20017:20:")), Yerelde("2010"))
                                            Tara("LT000101")
                                            Assert.True(Bekle(Function() Yerelde("2010").StartsWith("20017:30:")), Yerelde("2010"))
                                            Ogesi(Of CheckBox)(lotlu, "checkBoxLot").Checked = False
                                            Okut(lotlu, "8692222000011", "TM001")
                                            Bas(lotlu, "buttonKaydet")
                                            Assert.Equal("20017:30:2,20018:16:1", Yerelde("2010"))
                                            Dim lot As ListViewItem = Ogesi(Of ListView)(lotlu, "listViewLotlar").Items.Cast(Of ListViewItem)().Single()
                                            Assert.Equal({"LT000101", "30"}, {lot.Text, Convert.ToDecimal(lot.SubItems(1).Text).ToString("0")})
                                            Mesajlar.Clear()
                                            Kesikken("pda_yukleme_bilgi_al", 1, Sub() Bas(lotlu, "menuItem4"))
                                            Assert.True(MesajGeldi("Merkez İle Bağlantı Kurulamadı!"))
                                            Bas(lotlu, "menuItem4")
                                        End Sub)
                     End Sub)
            Assert.Equal({"0"}, Merkezde("SELECT CAST(MIKTAR AS INTEGER) FROM LOTYERI WHERE ID = 7001"))
            Assert.Equal({"20017:30:2", "20018:16:1"}, Merkezde("SELECT LINE_LOGREF || ':' || CAST(YUKLENEN AS INTEGER) || ':' || YUKLEMEDURUM FROM BELGE_SATIR WHERE FISLOGREF = 2010 ORDER BY LINE_LOGREF"))
        Finally
            DepoYaz("UPDATE LOTYERI SET MIKTAR = 200 WHERE ID = 7001")
            DepoYaz("UPDATE BELGE SET YUKLEMEDURUM = 0, PLAKA = NULL, SOFOR = NULL, TERMINAL = NULL, KULLANICI = NULL, ISLEMTARIH = NULL WHERE FISLOGREF = 2010")
            DepoYaz("UPDATE BELGE_SATIR SET YUKLENEN = NULL, YUKLEMEDURUM = '0' WHERE FISLOGREF = 2010")
        End Try
    End Sub

    ' Loading without product check (tag 15) in order mode lists the chosen order's
    ' documents still to load; one loaded there leaves the list and head office has it loaded on the
    ' order's vehicle and driver. Documents 2001 and 2002 are set back to not loaded around it.
    <Fact>
    Public Sub KontrolsuzYuklemedeEmrinBelgeleriListelenipYuklenir()
        Dim menu As Frm_Menu = Kurulum.Menu()
        Try
            YuklenmemisYap()
            Calistir(Sub()
                         menu.Close()
                         Mesajlar.Clear()
                         MenudenAc("15")
                         Dim oturum As Frm_AracaYuklemeOturumagoreUrun_KontrolYok = Acik(Of Frm_AracaYuklemeOturumagoreUrun_KontrolYok)()
                         EmriSec(oturum, "YE2001", "comboBoxoturumNo")
                         Dim yuklenmemis As ListView = Ogesi(Of ListView)(oturum, "listv_Yuklenmemisler")
                         Assert.Equal({"YF-2001", "YI-2002"}, yuklenmemis.Items.Cast(Of ListViewItem)().Select(Function(o) o.Text).ToArray())
                         Ogesi(Of ComboBox)(oturum, "comboBoxBolgeler").SelectedIndex = 0
                         Bas(oturum, "btnAracaYukle")
                         Assert.Equal(1, Ogesi(Of TabControl)(oturum, "tabControl1").SelectedIndex)
                         BelgeSec(yuklenmemis, 0, "YF-2001")
                         Dialogda(Of Frm_AracaYukleme_KontYeni)(Sub() Bas(oturum, "buttonEkle"),
                             Sub(yukleme)
                                 For Each urun As String() In {({"8690000000017", "GD001"}), ({"8691111000014", "IC001"}), ({"8692222000011", "TM001"})}
                                     Okut(yukleme, urun(0), urun(1))
                                     Bas(yukleme, "buttonKaydet")
                                 Next
                                 Bas(yukleme, "menuItem4")
                             End Sub, DialogResult.No)
                         Assert.Equal({"YI-2002"}, yuklenmemis.Items.Cast(Of ListViewItem)().Select(Function(o) o.Text).ToArray())
                         Assert.DoesNotContain(Mesajlar, Function(m) m.Contains("Bağlantı"))
                         oturum.Close()
                     End Sub)
            Assert.Equal({"1:34ABC001:S01:YE2001"}, Merkezde("SELECT YUKLEMEDURUM || ':' || PLAKA || ':' || SOFOR || ':' || YUKLEMEEMRI_NO FROM BELGE WHERE FISLOGREF = 2001"))
        Finally
            YuklenmemisYap()
        End Try
    End Sub

    ' "Güncelle" before an order is chosen lists nothing on each screen that lists by order; the
    ' search on the loading screen keeps every document whose number matches.
    <Fact>
    Public Sub EmirSecilmedenGuncellenirAramaEslesenleriTutar()
        Dim menu As Frm_Menu = Kurulum.Menu()
        YuklenmemisYap()
        Calistir(Sub()
                     menu.Close()
                     For Each etiket As String In {"4", "13", "14", "21", "24"}
                         MenudenAc(etiket)
                         Dim ekran As Form = Application.OpenForms.Cast(Of Form)().Last()
                         Bas(ekran, "buttonGuncelle")
                         Assert.Equal(0, Ogesi(Of ListView)(ekran, "listv_Yuklenmemisler").Items.Count)
                         ekran.Close()
                     Next
                     Dim oturum As Frm_AracaYuklemeOturumagore = EmirEkrani(Of Frm_AracaYuklemeOturumagore)("13", "YE2001")
                     Kutu(oturum, "textBoxArananno").Text = "200"
                     Bas(oturum, "buttonBul")
                     Assert.Equal({"YF-2001", "YI-2002"}, Ogesi(Of ListView)(oturum, "listv_Yuklenmemisler").Items.Cast(Of ListViewItem)().Select(Function(o) o.SubItems(1).Text).ToArray())
                     oturum.Close()
                 End Sub)
    End Sub

    ' ----- helpers -----

    ' Opens the session screen with this menu tag and chooses the loading order.
    Private Shared Function EmirEkrani(Of T As Form)(ByVal etiket As String, ByVal emir As String) As T
        MenudenAc(etiket)
        Dim ekran As T = Acik(Of T)()
        EmriSec(ekran, emir)
        Return ekran
    End Function

    ' Document 2010 of YE2004 (lot loading, tag 21) opened; the steps run on its loading form.
    Private Shared Sub LotluBelge2010(ByVal adimlar As Action(Of Frm_AracaYukleme_KontYeniLotlu))
        Mesajlar.Clear()
        Dim oturum As Frm_AracaYuklemeOturumagoreLotlu = EmirEkrani(Of Frm_AracaYuklemeOturumagoreLotlu)("21", "YE2004")
        BelgeyiYukle(oturum, "YF-2010", adimlar)
        oturum.Close()
    End Sub

    ' Taps the document on the session screen and "Ekle"; the steps run on its loading form T. A local
    ' copy left by an earlier opening is discarded ("No" to continuing it).
    Private Shared Sub BelgeyiYukle(Of T As Form)(ByVal oturum As Form, ByVal no As String, ByVal adimlar As Action(Of T))
        BelgeSec(Ogesi(Of ListView)(oturum, "listv_Yuklenmemisler"), 1, no)
        Dialogda(Of T)(Sub() Bas(oturum, "buttonEkle"), adimlar, DialogResult.No)
    End Sub

    ' Taps the document whose number is in this column of the list.
    Private Shared Sub BelgeSec(ByVal liste As ListView, ByVal sutun As Integer, ByVal no As String)
        Dim oge As ListViewItem = liste.Items.Cast(Of ListViewItem)().First(Function(o) o.SubItems(sutun).Text = no)
        oge.Selected = True
        oge.Focused = True
    End Sub

    ' Documents 2001 and 2002 of YE2001 as the seed has them: not loaded.
    Private Shared Sub YuklenmemisYap()
        DepoYaz("UPDATE BELGE SET YUKLEMEDURUM = 0, YUKLEMEEMRI_NO = 'YE2001', PLAKA = NULL, SOFOR = NULL, TERMINAL = NULL, KULLANICI = NULL, ISLEMTARIH = NULL WHERE FISLOGREF IN (2001, 2002)")
        DepoYaz("UPDATE BELGE_SATIR SET YUKLENEN = NULL, YUKLEMEDURUM = '0' WHERE FISLOGREF IN (2001, 2002)")
    End Sub

    ' The local lines of a document: LINE_LOGREF:YUKLENENMIKTAR:DURUM in line order.
    Private Shared Function Yerelde(ByVal fislogref As String) As String
        Return String.Join(",", Sorgu("SELECT LINE_LOGREF,YUKLENENMIKTAR,DURUM FROM TBL_YUKLEMEDETAY WHERE FISLOGREF = '" & fislogref & "' ORDER BY LINE_LOGREF").Rows.Cast(Of DataRow)().
                           Select(Function(r) r(0).ToString() & ":" & If(IsDBNull(r(1)), "", CDec(r(1)).ToString("0")) & ":" & r(2).ToString()))
    End Function

    ' The documents head office lists as loaded on the order (FISLOGREF).
    Private Shared Function Yuklenenler(ByVal emir As String) As String()
        Frm_Menu.depo_webservis.OturumAc()
        Return Frm_Menu.depo_webservis.pda_AracYuklemeFisListeGetirYeni(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, True, "", "", "", emir, Frm_Menu.KullaniciAdi).
            Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()).ToArray()
    End Function
End Class
