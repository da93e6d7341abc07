' Every screen joined to the menu, and the values that stopped at a wrong name.
Public Class MenuTestleri
    ''' <summary>
    ''' Menu tag to the form its tap must open; tag "6" is missing here and is tested through "Bilgi
    ''' Al" below.
    ''' </summary>
    Private Shared ReadOnly Ekranlar As New Dictionary(Of String, Type) From {
        {"2", GetType(Frm_sayim_filtre)}, {"3", GetType(Frm_UrunKabul_filtre)}, {"4", GetType(Frm_ToplamaOturumagoreYeni)},
        {"8", GetType(Frm_Onaylama)}, {"10", GetType(Frm_BorcListe)}, {"12", GetType(Frm_SevkiyattanDonen_Filtre)},
        {"13", GetType(Frm_AracaYuklemeOturumagore)}, {"14", GetType(Frm_AracaYuklemeOturumagoreToplu)},
        {"15", GetType(Frm_AracaYuklemeOturumagoreUrun_KontrolYok)}, {"16", GetType(Frm_LotIslemleri)}, {"17", GetType(Frm_Uretim)},
        {"19", GetType(Frm_Faturalar)}, {"20", GetType(Frm_UretimLotIslemleri)}, {"21", GetType(Frm_AracaYuklemeOturumagoreLotlu)},
        {"22", GetType(Frm_PaletSayimFis)}, {"23", GetType(Frm_UretimLotIslemleriSiparisten)},
        {"24", GetType(Frm_YuklemeKontrolOturumagore)}, {"25", GetType(Frm_Toplama_Filtre)}}

    ' The menu offers each screen, and tapping it opens its form.
    <Fact>
    Public Sub MenuHerEkraniSunarVeAcar()
        Dim menu As Frm_Menu = Kurulum.Menu()
        Calistir(Sub()
                     For Each ekran As KeyValuePair(Of String, Type) In Ekranlar
                         ' SingleOrDefault also fails the test when two items share a tag.
                         Dim oge As ListViewItem = CType(Alan(menu, "listView1"), ListView).Items.Cast(Of ListViewItem)().SingleOrDefault(Function(o) o.Tag.ToString() = ekran.Key)
                         Assert.True(oge IsNot Nothing, "no menu item for tag " & ekran.Key)
                         Assert.NotEqual("", oge.Text)
                         ' Each item's image must lie in the range 0 to 22.
                         Assert.InRange(oge.ImageIndex, 0, 22)
                         ' Forms open before the tap, so the check finds a newly opened form and
                         ' not a leftover of the same type.
                         Dim onceki As Form() = Application.OpenForms.Cast(Of Form)().ToArray()
                         Dokun(menu, ekran.Key)
                         Dim acilan As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType() Is ekran.Value AndAlso f.Visible AndAlso Not onceki.Contains(f))
                         Assert.True(acilan IsNot Nothing, ekran.Value.Name & " did not open for tag " & ekran.Key)
                         ' The menu must be hidden while the opened screen is up.
                         Assert.False(menu.Visible)
                         acilan.Close()
                         ' The next tag is tapped on the Frm_Menu that Baslat returns.
                         menu = CType(Baslat(), Frm_Menu)
                     Next
                     menu.Close()
                 End Sub)
    End Sub

    ' On a fresh database nothing has loaded the shared firm number; the warehouses come
    ' down for the firm "Merkezden Parametreleri Al" has just downloaded.
    <Fact>
    Public Sub ParametrelerYeniVeritabanindaAmbarlarlaIner()
        Calistir(Sub()
                     IlkBaslatma()
                     MerkezAyarla()
                     ' Set to "99", unlike the downloaded "1", so the checks below show the number
                     ' comes from the download.
                     Frm_Menu.FirmaNo = "99"
                     Cevap = DialogResult.Yes
                     Mesajlar.Clear()
                     ' "menuItem5" is pressed on the form Baslat returns; every question on the
                     ' way is answered Yes.
                     Tikla(Baslat(), "menuItem5")
                     Assert.True(MesajGeldi("Paremetre Aktarımları Tamamlandı"))
                     Assert.Equal("1", kutuphanem.SqlceKayitoku("SELECT FIRMNR FROM TBL_KULLANICI", True))
                     Frm_Menu.depo_webservis.OturumAc()
                     Dim merkezde As DataTable = Frm_Menu.depo_webservis.pda_ambar_listesi_getiryenivers("1")
                     Assert.True(merkezde.Rows.Count > 0)
                     ' Head office rows keep the order the service returns, local rows are ordered
                     ' by KOD, so the arrays match only if both lists hold the same code–name
                     ' pairs in KOD order.
                     Assert.Equal(merkezde.Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString() & " " & r(1).ToString()).ToArray(),
                                  Sorgu("SELECT KOD, ADI FROM TBL_AMBAR ORDER BY KOD").Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString() & " " & r(1).ToString()).ToArray())
                     Baslat().Close()
                     ' The shared firm number still reads "1" after the form is closed.
                     Assert.Equal("1", Frm_Menu.FirmaNo)
                 End Sub)
    End Sub

    ' "Bilgi Al" reports, per product group and for the ungrouped ones, the number of
    ' products it inserted.
    <Fact>
    Public Sub BilgiAlAktardigiUrunSayisiniBildirir()
        Dim menu As Frm_Menu = Kurulum.Menu()
        Calistir(Sub()
                     Dokun(menu, "6")
                     Dim bilgi As Frm_Bilgi_Al = Acik(Of Frm_Bilgi_Al)()
                     Mesajlar.Clear()
                     Tikla(bilgi, "btn_bilgial")
                     Assert.True(MesajGeldi("Aktarım Tamamlandı"))
                     ' Only the lines reporting inserted products are kept.
                     Dim satirlar As String() = CType(Alan(bilgi, "listBox1"), ListBox).Items.Cast(Of Object)().Select(Function(o) o.ToString()).Where(Function(s) s.Contains("Veritabanına Aktarıldı")).ToArray()
                     Dim grup As String = kutuphanem.SqlceKayitoku("SELECT KATEGORI FROM TBL_URUN WHERE KODU = 'TM002'", True)
                     Dim grupSayisi As String = kutuphanem.SqlceKayitoku("SELECT COUNT(*) FROM TBL_URUN WHERE KATEGORI = '" & grup & "'", True)
                     ' Each line reads "count Adet group Grubu Malzeme Veritabanına Aktarıldı.";
                     ' the TM002 group's count must equal its local product count.
                     Assert.Contains(grupSayisi & " Adet " & grup & " Grubu Malzeme Veritabanına Aktarıldı.", satirlar)
                     ' The first word of each line is its count; lines "12 Adet …" and "3 Adet …"
                     ' sum to 15, which must equal every local product, so no product is reported
                     ' twice.
                     Dim toplam As Integer = satirlar.Sum(Function(s) CInt(s.Split(" "c)(0)))
                     Assert.Equal(CInt(kutuphanem.SqlceKayitoku("SELECT COUNT(*) FROM TBL_URUN", True)), toplam)
                     bilgi.Close()
                 End Sub)
    End Sub

    ' "Bilgi Al" with head office out of reach for one step: without the group list the local
    ' products stay as they were; a group, or the ungrouped products, that could not be fetched
    ' is left out, and no other group's products are stored twice.
    <Fact>
    Public Sub BilgiAlUlasilamayanAdimdaBaskaGrubunUrunleriniYazmaz()
        Kurulum.Menu()
        Calistir(Sub()
                     Frm_Menu.depo_webservis.OturumAc()
                     ' Head office groups in the order the service returns them; the call numbers
                     ' below are counted in this order.
                     Dim gruplar As String() = Frm_Menu.depo_webservis.pda_kategori_Liste_Getir(Frm_Menu.FirmaNo, Frm_Menu.Logo).Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()).ToArray()
                     Dim tumu As DataTable = Nothing
                     ' The codes of the snapshot minus those in the given group; "-" keeps every
                     ' code whose group is not "-".
                     Dim urunler As Func(Of String, String()) = Function(disarida) tumu.Rows.Cast(Of DataRow)().Where(Function(r) r(1).ToString() <> disarida).Select(Function(r) r(0).ToString()).ToArray()
                     ' Ordered by KODU like the snapshot, so the two arrays compare element by
                     ' element.
                     Dim yerelde As Func(Of String()) = Function() Sorgu("SELECT KODU FROM TBL_URUN ORDER BY KODU").Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()).ToArray()
                     Dim bilgiAl As Action = Sub()
                                                 MenudenAc("6")
                                                 Dim bilgi As Frm_Bilgi_Al = Acik(Of Frm_Bilgi_Al)()
                                                 Tikla(bilgi, "btn_bilgial")
                                                 bilgi.Close()
                                             End Sub
                     Try
                         ' A full run first gives the snapshot each cut run is compared with.
                         bilgiAl()
                         tumu = Sorgu("SELECT KODU,KATEGORI FROM TBL_URUN ORDER BY KODU")
                         ' With the group list unreachable, local products must equal the
                         ' snapshot.
                         Kesikken("pda_kategori_Liste_Getir", 1, bilgiAl)
                         Assert.Equal(urunler("-"), yerelde())
                         ' The second product-list call fails, so the products of gruplar(1) are
                         ' left out and no other group's products are doubled.
                         Kesikken("pda_Urun_Liste_Getir_kategroiye_gore", 2, bilgiAl)
                         Assert.Equal(urunler(gruplar(1)), yerelde())
                         ' Call number Length + 1 comes after one per group, and its loss must
                         ' leave out the "KATEGORI YOK" products.
                         Kesikken("pda_Urun_Liste_Getir_kategroiye_gore", gruplar.Length + 1, bilgiAl)
                         Assert.Equal(urunler("KATEGORI YOK"), yerelde())
                     Finally
                         ' A last full run in Finally puts the products back for later tests.
                         bilgiAl()
                     End Try
                 End Sub)
    End Sub

    ' "Güncelle", answered Yes, starts the updater beside the program.
    <Fact>
    Public Sub GuncelleGuncelleyiciyiBaslatir()
        Dim menu As Frm_Menu = Kurulum.Menu()
        ' The updater's log is looked for beside the database file.
        Dim gunluk As String = Path.Combine(Path.GetDirectoryName(Veritabani), "Guncelle.log")
        Calistir(Sub()
                     ' Deleted first so the wait below is met only by a log the updater writes
                     ' now.
                     File.Delete(gunluk)
                     Cevap = DialogResult.Yes
                     Mesajlar.Clear()
                     Tikla(menu, "menuItem3")
                     Assert.True(MesajGeldi("Yeni Versiyon Kontrolu Yapılacak"))
                     ' Up to 30 seconds, as the updater runs beside the program.
                     Assert.True(Bekle(Function() File.Exists(gunluk), 30))
                 End Sub)
    End Sub

    ' The loading screens list only the lines not yet done (DURUM=0 … ORDER BY ID, the
    ' "Yüklenmemişler Lis" box ticked as they open).
    <Fact>
    Public Sub YuklemeEkranlariYapilmamislariListeler()
        Dim menu As Frm_Menu = Kurulum.Menu()
        Calistir(Sub()
                     menu.Close()
                     Cevap = DialogResult.Yes
                     ' Tags 13, 21 and 24 with the detail form each opens for a document.
                     BelgeyiAc(Of Frm_AracaYuklemeOturumagore, Frm_AracaYukleme_KontYeni)("13")
                     BelgeyiAc(Of Frm_AracaYuklemeOturumagoreLotlu, Frm_AracaYukleme_KontYeniLotlu)("21")
                     BelgeyiAc(Of Frm_YuklemeKontrolOturumagore, Frm_YuklemeKontrol_KontYeni)("24")

                     MenudenAc("19")
                     Dim faturalar As Frm_Faturalar = Acik(Of Frm_Faturalar)()
                     Bas(faturalar, "buttonBul")
                     Dim liste As ListView = CType(Alan(faturalar, "listViewFislistesi"), ListView)
                     ' The first invoice whose number starts with "2"; it is selected without
                     ' Dokun, so no ItemActivate is raised.
                     Dim oge As ListViewItem = liste.Items.Cast(Of ListViewItem)().First(Function(o) o.Text.StartsWith("2"))
                     oge.Selected = True
                     oge.Focused = True
                     ' buttonYukle shows the online detail form modally; Dialogda runs the check
                     ' from a timer inside it and fails if the form stays open.
                     Dialogda(Of Frm_AracaYukleme_KontYeniOnline)(Sub() Bas(faturalar, "buttonYukle"), AddressOf YapilmamislarListelenir)
                     faturalar.Close()
                 End Sub)
    End Sub

    ' Opens the loading screen with this tag, chooses the first loading order of the loading seed
    ' (YE2…) that has a document to do, a vehicle and a driver when the order has none, taps its
    ' first document and "Ekle": the document's lines open in TDetay.
    Private Shared Sub BelgeyiAc(Of TOturum As Form, TDetay As Form)(ByVal etiket As String)
        MenudenAc(etiket)
        Dim oturum As TOturum = Acik(Of TOturum)()
        Dim emirler As ComboBox = CType(Alan(oturum, "comboBoxBolgeveoturumlar"), ComboBox)
        Dim liste As ListView = CType(Alan(oturum, "listv_Yuklenmemisler"), ListView)
        ' Each "YE2" order is selected in turn and the loop stops at the first whose to-do list
        ' has a document; if none has one, the next check fails.
        For i As Integer = 0 To emirler.Items.Count - 1
            If Not emirler.Items(i).ToString().StartsWith("YE2") Then Continue For
            emirler.SelectedIndex = i
            If liste.Items.Count > 0 Then Exit For
        Next
        Assert.True(liste.Items.Count > 0, GetType(TOturum).Name & ": no document to do")
        For Each secim As String In {"comboArac", "comboBoxSofor"}
            Dim kutu As ComboBox = CType(Alan(oturum, secim), ComboBox)
            ' An empty vehicle or driver gets the first item.
            If kutu.Text = "" Then kutu.SelectedIndex = 0
        Next
        ' Selected and focused without activation, so only "buttonEkle" opens the detail form.
        liste.Items(0).Selected = True
        liste.Items(0).Focused = True
        ' TDetay opens modally; the check closes it, as Dialogda requires.
        Dialogda(Of TDetay)(Sub() Bas(oturum, "buttonEkle"), AddressOf YapilmamislarListelenir)
        oturum.Close()
    End Sub

    ' The detail form lists exactly its document's lines with DURUM 0, and all of them once the box
    ' is cleared; then it is closed.
    Private Shared Sub YapilmamislarListelenir(ByVal detay As Form)
        Dim fis As String = Alan(detay, "gelen_fislogref").ToString()
        Dim izgara As DataGrid = CType(Alan(detay, "dataGrid_URUN"), DataGrid)
        ' Undone lines are those with DURUM 0; the whole count is taken for the unticked box.
        Dim yapilmamis As Integer = CInt(kutuphanem.SqlceKayitoku("SELECT COUNT(*) FROM TBL_YUKLEMEDETAY WHERE FISLOGREF = '" & fis & "' AND DURUM = 0", True))
        Dim tumu As Integer = CInt(kutuphanem.SqlceKayitoku("SELECT COUNT(*) FROM TBL_YUKLEMEDETAY WHERE FISLOGREF = '" & fis & "'", True))
        ' At least one undone line is required so the grid check below is not met by an empty
        ' grid.
        Assert.True(yapilmamis > 0, detay.Name & ": no lines to do for " & fis)
        Assert.Equal(yapilmamis, CType(izgara.DataSource, DataTable).Rows.Count)
        ' Unticking the box must reload the grid with every line of the document.
        CType(Alan(detay, "checkBoxToplnmamislar"), CheckBox).Checked = False
        Assert.Equal(tumu, CType(izgara.DataSource, DataTable).Rows.Count)
        ' Closing the form ends the dialog that Dialogda is waiting on.
        detay.Close()
    End Sub
End Class
