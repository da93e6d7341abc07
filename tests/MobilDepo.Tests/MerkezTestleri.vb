' The central service stand-in through the program's own forms and proxy: parameters and
' warehouses, products, counts and product corrections, goods receipts, orders, debt slips and
' delivery notes.
Imports System.Net
Imports Mono.Data.Sqlite

''' <summary>
''' Each test calls Kurulum.Menu() first and runs its steps inside Calistir; tests that change
''' head-office or schema data put the change back in a Finally block, so later tests see the same
''' starting data.
''' </summary>
Public Class MerkezTestleri

    <Fact>
    Public Sub ParametrelerVeAmbarlarIndirilirVeMenuyeYuklenir()
        Kurulum.Menu()
        Calistir(Sub()
                     ' After start-up the local user table must hold exactly one row, checked
                     ' below as name, host name as terminal, password, firm number and period
                     ' number, each compared as text.
                     Dim kullanici As DataTable = Sorgu("SELECT ADI,TERMINAL,PAROLA,FIRMNR,DONEMNO FROM TBL_KULLANICI")
                     Assert.Equal(1, kullanici.Rows.Count)
                     Assert.Equal({"depo1", Dns.GetHostName(), "1234", "1", "1"}, kullanici.Rows(0).ItemArray.Select(Function(o) o.ToString()).ToArray())
                     ' Every test opens a session with OturumAc before it asks the service for
                     ' reference data, so the local rows are checked against what head office
                     ' returns now rather than against fixed values.
                     Frm_Menu.depo_webservis.OturumAc()
                     Dim merkez As DataTable = Frm_Menu.depo_webservis.pda_ambar_listesi_getiryenivers("1")
                     Dim ambarlar As DataTable = Sorgu("SELECT KOD,ADI FROM TBL_AMBAR ORDER BY KOD")
                     Assert.Equal(5, ambarlar.Rows.Count)
                     ' Both sides become "code-name" strings and are compared as ordered
                     ' sequences; the local side is sorted by KOD, so the service list must come
                     ' back in the same order.
                     Assert.Equal(merkez.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString() & "-" & r(1).ToString()),
                                  ambarlar.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString() & "-" & r(1).ToString()))
                     ' The start hands them to the menu and every screen after it.
                     Assert.Equal("depo1", Frm_Menu.KullaniciAdi)
                     Assert.Equal("1", Frm_Menu.FirmaNo)
                     Assert.Equal("1", Frm_Menu.DonemNo)
                     ' ambar1 is "1", the warehouse whose KOD is 1.
                     Assert.Equal("1", Frm_Menu.ambar1)
                 End Sub)
    End Sub

    <Fact>
    Public Sub UrunlerBarkodVeKoliIciyleIndirilir()
        Kurulum.Menu()
        Calistir(Sub()
                     Mesajlar.Clear()
                     ' Plants a local product (LOGICALREF 999, code ESKI) that head office does
                     ' not hold, so the download is shown to remove rows it does not send, not
                     ' only add new ones.
                     kutuphanem.SqlceKomutCalistir("INSERT INTO TBL_URUN (LOGICALREF,KODU,ADI,KOLIICI) VALUES ('999','ESKI','Eski Ürün',1)", False)
                     ' Menu item "6" opens Frm_Bilgi_Al, whose btn_bilgial runs the download.
                     MenudenAc("6")
                     Tikla(Acik(Of Frm_Bilgi_Al)(), "btn_bilgial")
                     Assert.True(MesajGeldi("Aktarım Tamamlandı"))

                     Frm_Menu.depo_webservis.OturumAc()
                     ' The service product list for firm "1" is the expected set; the assertion
                     ' below takes its column 0 as the product code.
                     Dim merkez As DataTable = Frm_Menu.depo_webservis.pda_GenelUrunleriGetir("1", False, "", "1", "")
                     Dim yerel As DataTable = Sorgu("SELECT KODU,ADI,KOLIICI,BARKODU,BARKODU2,BARKODU3,KATEGORI,STOK1 FROM TBL_URUN ORDER BY KODU")
                     ' The active products exactly, inactive GD099 and the old local row gone.
                     Assert.Equal(merkez.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()), yerel.Rows.Cast(Of DataRow).Select(Function(r) r("KODU").ToString()))
                     For Each r As DataRow In merkez.Rows
                         ' Each service row is matched to its local row by code; indexing (0)
                         ' fails the test if the product was not downloaded.
                         Dim y As DataRow = yerel.Select("KODU = '" & r(0).ToString() & "'")(0)
                         ' Service column 4 is compared with the local first barcode, and column 3
                         ' with the case quantity.
                         Assert.Equal(r(4).ToString(), y("BARKODU").ToString())
                         ' Both sides are converted to Decimal, so a text "12" and a numeric 12
                         ' count as equal.
                         Assert.Equal(Convert.ToDecimal(r(3)), Convert.ToDecimal(y("KOLIICI")))
                     Next
                     ' GD003 is the product with second and third barcodes and a category, so
                     ' those columns are checked on it alone.
                     Dim yag As DataRow = yerel.Select("KODU = 'GD003'")(0)
                     Assert.Equal("8690000000062", yag("BARKODU2").ToString())
                     Assert.Equal("8690000000079", yag("BARKODU3").ToString())
                     Assert.Equal("GIDA", yag("KATEGORI").ToString())
                     ' A product with no category is stored with the text "KATEGORI YOK", not an
                     ' empty value.
                     Assert.Equal("KATEGORI YOK", yerel.Select("KODU = 'PK001'")(0)("KATEGORI").ToString())
                     ' STOK1: invoiced plus delivery-note stock of warehouse 1.
                     Dim stok As DataRow = Frm_Menu.depo_webservis.pda_Urun_StokBilgisi_Getir("1", "1", "GD001", "1", False).Rows(0)
                     ' Columns 3 and 4 of the stock info for GD001 in warehouse 1 are added; for
                     ' example 40 and 8 must give a local STOK1 of 48.
                     Assert.Equal(Convert.ToDecimal(stok(3)) + Convert.ToDecimal(stok(4)), Convert.ToDecimal(yerel.Select("KODU = 'GD001'")(0)("STOK1")))
                 End Sub)
    End Sub

    <Fact>
    Public Sub SayimlarVeUrunDuzeltmesiGonderilir()
        Kurulum.Menu()
        ' The new name is written to head office by the test, so the Finally block below puts the
        ' original name back.
        Dim yeniAd As String = "Karton Koli 40x60 Çift Oluklu"
        Try
            Calistir(Sub()
                         Mesajlar.Clear()
                         ' Shelf count: warehouse 1 (first in the list), group İÇECEK, IC002 2 koli 3 adet.
                         MenudenAc("2")
                         ' SayimFiltresi chooses the group İÇECEK; button1 then starts the count
                         ' screen.
                         Dim filtre As Frm_sayim_filtre = SayimFiltresi("İÇECEK")
                         Tikla(filtre, "button1")
                         Dim sayim As Frm_sayim = Acik(Of Frm_sayim)()
                         Ogesi(Of TextBox)(sayim, "textBox_aranan").Text = "IC002"
                         Tikla(sayim, "button1")
                         Dim grid As DataGrid = Ogesi(Of DataGrid)(sayim, "dataGrid_URUN")
                         ' Selecting a row of the search result (row 0, column 1) is what fills
                         ' textBox_urunkod, so the next assertion proves the selection reached the
                         ' form.
                         grid.CurrentCell = New DataGridCell(0, 1)
                         Assert.Equal("IC002", Ogesi(Of TextBox)(sayim, "textBox_urunkod").Text)
                         Tikla(sayim, "buttonSayim")
                         Ogesi(Of TextBox)(sayim, "text_s_koli1").Text = "2"
                         Ogesi(Of TextBox)(sayim, "text_s_adet1").Text = "3"
                         Tikla(sayim, "btn_guncelle")
                         Dim sayilan As DataRow = Sorgu("SELECT SAYIM_ANABRM_TOP,AKTARIM FROM TBL_SAYIM WHERE URUN_LOGREF='5' AND DEPO='1'").Rows(0)
                         ' The stored base-unit total is cases times the multiplier plus units: 2
                         ' × 12 + 3 = 27, with 12 being the CARPAN head office later records for
                         ' IC002.
                         Assert.Equal(27D, Convert.ToDecimal(sayilan(0)))
                         ' AKTARIM "0" marks the count as not yet sent; the send step below must
                         ' turn it to "1".
                         Assert.Equal("0", sayilan(1).ToString())

                         ' Period-end count: session 2 (warehouse 2), IC002 scanned, 1 koli 5 adet.
                         Dim donem As Frm_Donemsayim = DonemSayiminiAc("2")
                         ' Scanning the IC002 barcode is what selects the product in the
                         ' period-end count; the test then waits until the code box shows it.
                         Tara("8691111000038")
                         Assert.True(Bekle(Function() Ogesi(Of TextBox)(donem, "textBox_urunkod").Text = "IC002"))
                         Ogesi(Of TextBox)(donem, "text_s_koli1").Text = "1"
                         Ogesi(Of TextBox)(donem, "text_s_adet1").Text = "5"
                         Tikla(donem, "btn_guncelle")
                         Dim donemde As DataRow = Sorgu("SELECT SAYIM_ANABRM_TOP,DEPO FROM TBL_DSONUSAYIM WHERE SAYIMNO=2 AND URUN_LOGREF='5'").Rows(0)
                         ' 1 × 12 + 5 = 17, stored under session 2 and warehouse 2.
                         Assert.Equal(17D, Convert.ToDecimal(donemde(0)))
                         Assert.Equal("2", donemde(1).ToString())

                         ' Product correction in Frm_Urun's "Bilgi Güncelleme" tab: PK001 scanned, new name.
                         MenudenAc("1")
                         Dim urun As Frm_Urun = Acik(Of Frm_Urun)()
                         Tara("8693333000018")
                         Assert.True(Bekle(Function() Ogesi(Of TextBox)(urun, "textBox_urunkod").Text = "PK001"))
                         ' Tab index 1 holds the product correction fields.
                         Ogesi(Of TabControl)(urun, "tabControl1").SelectedIndex = 1
                         Ogesi(Of TextBox)(urun, "textBox_yeniad").Text = yeniAd
                         Tikla(urun, "btn_guncelle")
                         Assert.True(MesajGeldi("Kayıt Edildi."))
                         ' Satirlar joins the two columns with a comma, so the expected text is
                         ' the new name followed by ",0".
                         Assert.Equal(yeniAd & ",0", Satirlar("SELECT YENIAD,AKTARIM FROM TBL_URUNGUNCELBILGI WHERE URUN_LOGREF='8'"))

                         ' "Bilgi Gönderme": all three go to head office and are marked sent or removed.
                         MenudenAc("7")
                         Tikla(Acik(Of Frm_Bilgi_Gonder)(), "btn_bilgial")
                         Assert.True(MesajGeldi("Aktarım Tamamlandı."))
                         ' After sending, the shelf count stays locally with AKTARIM 1, the
                         ' period-end rows of session 2 are deleted, and the correction is marked
                         ' 1.
                         Assert.Equal("1", Satirlar("SELECT AKTARIM FROM TBL_SAYIM WHERE URUN_LOGREF='5' AND DEPO='1'"))
                         Assert.Equal(0, Sorgu("SELECT * FROM TBL_DSONUSAYIM WHERE SAYIMNO=2").Rows.Count)
                         Assert.Equal("1", Satirlar("SELECT AKTARIM FROM TBL_URUNGUNCELBILGI WHERE URUN_LOGREF='8'"))

                         Frm_Menu.depo_webservis.OturumAc()
                         ' Column 1 of the stock info is the product name, so this proves head
                         ' office now holds the corrected name.
                         Assert.Equal(yeniAd, Frm_Menu.depo_webservis.pda_Urun_StokBilgisi_Getir("1", "1", "PK001", "", False).Rows(0)(1).ToString())
                     End Sub)
            ' The counts as head office holds them: the shelf count under warehouse KOD 1.
            Assert.Equal(1, DepoOku("SELECT * FROM SAYIM WHERE TERMINAL = @P1 AND URUN_LOGREF = 5 AND DEPO = '1' AND ANABRM_TOP = 27 AND KL1 = 2 AND AD1 = 3", Dns.GetHostName()).Rows.Count)
            Assert.Equal(1, DepoOku("SELECT * FROM DONEMSAYIM_SATIR WHERE SAYIMNO = 2 AND URUN_LOGREF = 5 AND URUNKOD = 'IC002' AND DEPO = '2' AND ANABRM_TOP = 17 AND CARPAN = 12").Rows.Count)
        Finally
            ' Runs even when an assertion fails, so PK001 keeps its original name for the other
            ' tests.
            DepoYaz("UPDATE URUN SET ADI = 'Karton Koli 40x60' WHERE KODU = 'PK001'")
        End Try
    End Sub

    <Fact>
    Public Sub IadeKabulIadeIrsaliyesiOlarakGonderilir()
        Kurulum.Menu()
        Calistir(Sub()
                     Mesajlar.Clear()
                     Frm_Menu.depo_webservis.OturumAc()
                     ' Column 4 of the stock info and the count of type "3" slips are taken before
                     ' the receipt, so the checks below use differences rather than absolute
                     ' numbers.
                     Dim onceStok As Decimal = Convert.ToDecimal(Frm_Menu.depo_webservis.pda_Urun_StokBilgisi_Getir("1", "1", "IC002", "1", False).Rows(0)(4))
                     Dim onceFis As Integer = Frm_Menu.depo_webservis.pda_MalzemeFisListesi_Getir("1", "1", "3", True).Rows.Count

                     ' A random six-character suffix makes the description unique; type index 1
                     ' starts a return receipt.
                     Dim kabul As Frm_UrunKabul = YeniKabul(1, "Müşteri iadesi " & Guid.NewGuid().ToString("N").Substring(0, 6))
                     ' On the return tab a scan saves at once with the quantity already typed.
                     Ogesi(Of TextBox)(kabul, "textBox_koli_iade").Text = "1"
                     Ogesi(Of TextBox)(kabul, "textBox_adet_iade").Text = "2"
                     Tara("8691111000038")
                     ' gelen_no is a shared field on Frm_UrunKabul; it is read after the scan as
                     ' the number of the current receipt.
                     Dim no As String = Frm_UrunKabul.gelen_no
                     ' Bekle polls until the saved line exists, so the row read next is the one
                     ' the scan wrote.
                     Assert.True(Bekle(Function() Sorgu("SELECT ID FROM TBL_URUNKABUL WHERE FISNO=" & no).Rows.Count = 1))
                     Dim satir As DataRow = Sorgu("SELECT URUN_LOGREF,TUR,AMBAR,ANABRM,AKTARIM FROM TBL_URUNKABUL WHERE FISNO=" & no).Rows(0)
                     ' The line carries product reference 5 (IC002), type 2 and warehouse 1.
                     Assert.Equal({"5", "2", "1"}, {satir(0).ToString(), satir(1).ToString(), satir(2).ToString()})
                     ' 1 case × 12 + 2 units = 14 base units.
                     Assert.Equal(14D, Convert.ToDecimal(satir(3)))

                     ' menuItem4 sends the receipt as a delivery note; success sets the line's
                     ' AKTARIM to 1.
                     Tikla(kabul, "menuItem4")
                     Assert.True(MesajGeldi("İrsaliye Kayıt Edildi."))
                     Assert.Equal("1", Sorgu("SELECT AKTARIM FROM TBL_URUNKABUL WHERE FISNO=" & no).Rows(0)(0).ToString())
                     ' Head office: a new wholesale-sales return note and 14 more units of IC002 in warehouse 1.
                     Assert.Equal(onceFis + 1, Frm_Menu.depo_webservis.pda_MalzemeFisListesi_Getir("1", "1", "3", True).Rows.Count)
                     Assert.Equal(onceStok + 14, Convert.ToDecimal(Frm_Menu.depo_webservis.pda_Urun_StokBilgisi_Getir("1", "1", "IC002", "1", False).Rows(0)(4)))
                 End Sub)
    End Sub

    ' Receiving more than the order still waits for: the surplus goes to accounting for approval
    ' and shows in "Onaylama".
    <Fact>
    Public Sub SiparistenFazlaAlimOnayaGider()
        Kurulum.Menu()
        Calistir(Sub()
                     Mesajlar.Clear()
                     Frm_Menu.depo_webservis.OturumAc()
                     ' The quantity still pending on purchase orders for GD003, in base units, is
                     ' read first so the over-receipt is built from it.
                     Dim bekleyen As Double = Frm_Menu.depo_webservis.pda_alim_bekleyen_siparis_anabrmmiktar_getir("1", "1", 30, "GD003", False)
                     Dim kabul As Frm_UrunKabul = YeniKabul(0, "Fazla gelen yağ")
                     Ogesi(Of TextBox)(kabul, "textBox_barkodu_alim").Text = "GD003"
                     Tikla(kabul, "button3")
                     ' Integer division gives the whole cases the form must show; for example 30
                     ' pending is 2 cases.
                     Assert.Equal((bekleyen \ 12).ToString(), Ogesi(Of TextBox)(kabul, "textBox_bekleyen_koli").Text)
                     ' 12 units over what is pending.
                     Ogesi(Of TextBox)(kabul, "textBox_koli_alim").Text = ((bekleyen \ 12) + 1).ToString()
                     Ogesi(Of TextBox)(kabul, "textBox_adet_alim").Text = (bekleyen Mod 12).ToString()
                     Tikla(kabul, "button2")
                     Assert.True(MesajGeldi("Muhasebeye Bildirildi"))
                     ' The stored base-unit quantity is the full amount received, surplus
                     ' included, not capped at the pending amount.
                     Assert.Equal(bekleyen + 12, Convert.ToDouble(Sorgu("SELECT ANABRM FROM TBL_URUNKABUL WHERE FISNO=" & Frm_UrunKabul.gelen_no).Rows(0)(0)))

                     MenudenAc("8")
                     Dim onay As Frm_Onaylama = Acik(Of Frm_Onaylama)()
                     Dim istekler As ListView = Ogesi(Of ListView)(onay, "listv_liste")
                     ' The approval request must show as "Onay Bekliyor", with a text that starts
                     ' with the product name and the surplus of 12, raised by user depo1.
                     Assert.Contains(istekler.Items.Cast(Of ListViewItem), Function(o) o.Text = "Onay Bekliyor" AndAlso o.SubItems(2).Text.StartsWith("Ayçiçek Yağı 1 lt Adlı Ürün 12 ") AndAlso o.SubItems(3).Text = "depo1")
                 End Sub)
    End Sub

    <Fact>
    Public Sub VerilenSiparislerKategoriyeGoreListelenir()
        Kurulum.Menu()
        Calistir(Sub()
                     MenudenAc("9")
                     Dim siparis As Frm_VerilenSiparis = Acik(Of Frm_VerilenSiparis)()
                     ' Choosing the category reloads the grid, which is then read through its
                     ' DataSource table.
                     SecKutu(Ogesi(Of ComboBox)(siparis, "combo_kategori"), "TEMİZLİK")
                     Dim liste As DataTable = CType(Ogesi(Of DataGrid)(siparis, "dataGrid_URUN").DataSource, DataTable)
                     ' SAS-0002: TM001 96 ordered, 32 received (16 a case); TM002 60 (12 a case).
                     Assert.Equal({"TM001|U-BD750|64|4", "TM002|U-CS1000|60|5"},
                                  liste.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r(0), r(2), Convert.ToDouble(r(3)), Convert.ToDouble(r(4)))).ToArray())
                 End Sub)
    End Sub

    <Fact>
    Public Sub BorcFisiKaydedilirVeListelenir()
        Kurulum.Menu()
        ' The unique description is how the saved slip is found in the list later.
        Dim aciklama As String = "Eksik teslim " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Calistir(Sub()
                     Mesajlar.Clear()
                     MenudenAc("10")
                     Tikla(Acik(Of Frm_BorcListe)(), "buttonEkle")
                     Dim fis As Frm_BorclanmaFis = Acik(Of Frm_BorclanmaFis)()
                     ' The customer is searched by part of its name; the combo box must then show
                     ' "code - name".
                     Ogesi(Of TextBox)(fis, "textBoxCariAra").Text = "Güneş"
                     Tikla(fis, "buttonCariBul")
                     Assert.Equal("120.01.002 - Güneş Bakkaliye", Ogesi(Of ComboBox)(fis, "comboBoxCari").Text)
                     ' One line by barcode, one by product code.
                     For Each satir As String() In {New String() {"8690000000017", "5"}, New String() {"TM002", "3"}}
                         Ogesi(Of TextBox)(fis, "textBoxUrun").Text = satir(0)
                         Ogesi(Of TextBox)(fis, "textBoxMiktar").Text = satir(1)
                         Tikla(fis, "buttonEkle")
                     Next
                     Ogesi(Of TextBox)(fis, "textBoxAciklama").Text = aciklama
                     Tikla(fis, "buttonKaydet")

                     Dim liste As Frm_BorcListe = Acik(Of Frm_BorcListe)()
                     Assert.NotNull(liste)
                     ' Single fails unless exactly one listed slip has this description in column
                     ' 4.
                     Dim oge As ListViewItem = Ogesi(Of ListView)(liste, "listv_liste").Items.Cast(Of ListViewItem).Single(Function(o) o.SubItems(4).Text = aciklama)
                     ' The slip number is "B" followed by six digits.
                     Assert.Matches("^B\d{6}$", oge.Text)
                     Assert.Equal(Date.Today, CDate(oge.SubItems(1).Text).Date)
                     ' Columns 2, 3, 5, 6 and 9 hold status, customer name, user, an empty field
                     ' and the customer code.
                     Assert.Equal({"Açık", "Güneş Bakkaliye", "depo1", "", "120.01.002"}, {oge.SubItems(2).Text, oge.SubItems(3).Text, oge.SubItems(5).Text, oge.SubItems(6).Text, oge.SubItems(9).Text})
                     Frm_Menu.depo_webservis.OturumAc()
                     ' The slip's lines are read back from the service by its number, each with
                     ' code, name, quantity and unit.
                     Dim detay As DataTable = Frm_Menu.depo_webservis.pda_BorcfisdetayGetir(oge.Text)
                     Assert.Equal({"GD001|Makarna 500 gr|5|ADET", "TM002|Çamaşır Suyu 1 lt|3|ADET"},
                                  detay.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r(0), r(1), Convert.ToDouble(r(2)), r(3))).ToArray())
                 End Sub)
    End Sub

    <Fact>
    Public Sub AlimIrsaliyesiKaydedilirVeListelenir()
        Kurulum.Menu()
        Calistir(Sub()
                     Mesajlar.Clear()
                     Frm_Menu.depo_webservis.OturumAc()
                     Dim onceStok As Decimal = Convert.ToDecimal(Frm_Menu.depo_webservis.pda_Urun_StokBilgisi_Getir("1", "1", "IC001", "1", False).Rows(0)(4))
                     ' Menu item "18" opens Frm_Irsaliyeler, the delivery-note list.
                     MenudenAc("18")
                     Dim liste As Frm_Irsaliyeler = Acik(Of Frm_Irsaliyeler)()
                     ' "Yeni" opens the note as a dialog; it is filled in while it is shown.
                     Dialogda(Of FormAlimIrsaliyeYeni)(Sub() Tikla(liste, "buttonYeni"),
                         Sub(yeni)
                             Ogesi(Of TextBox)(yeni, "textBox_barkodu").Text = "8691111000014"
                             Tikla(yeni, "buttonbul")
                             Assert.Equal("IC001", Ogesi(Of ListView)(yeni, "listViewUrun").Items(0).Text)
                             Ogesi(Of TextBox)(yeni, "textBoxMiktar").Text = "48"
                             Tikla(yeni, "buttonEkle")
                             Ogesi(Of TextBox)(yeni, "textBoxfisno").Text = "TD-2024-117"
                             Tikla(yeni, "menuItem1")
                         End Sub)
                     ' The save message has the form "<number> Nolu Fiş Kayıt Edildi.", and Single
                     ' requires exactly one such message.
                     Dim kayit As String = Mesajlar.Single(Function(m) m.EndsWith(" Nolu Fiş Kayıt Edildi."))
                     ' The slip number is the text before the first space.
                     Dim no As String = kayit.Substring(0, kayit.IndexOf(" "))
                     ' The list opened after saving shows the new purchase note.
                     Dim yeniListe As Frm_Irsaliyeler = Acik(Of Frm_Irsaliyeler)()
                     ' After saving, a new list form is opened, so the new slip is looked for in
                     ' that instance.
                     Assert.NotSame(liste, yeniListe)
                     Dim oge As ListViewItem = Ogesi(Of ListView)(yeniListe, "listViewFislistesi").Items.Cast(Of ListViewItem).Single(Function(o) o.SubItems(2).Text = no)
                     Assert.Equal({"Alım İrsaliyesi", "MOBİL KAYIT depo1"}, {oge.SubItems(3).Text, oge.SubItems(5).Text})
                     ' 48 units were received, so warehouse 1 stock of IC001 must have grown by
                     ' exactly 48.
                     Assert.Equal(onceStok + 48, Convert.ToDecimal(Frm_Menu.depo_webservis.pda_Urun_StokBilgisi_Getir("1", "1", "IC001", "1", False).Rows(0)(4)))
                 End Sub)
    End Sub

    <Fact>
    Public Sub TanimsizTerminaleParametreVerilmez()
        Dim menu As Frm_Menu = Kurulum.Menu()
        Dim host As String = Dns.GetHostName()
        ' Renames this host's terminal row at head office so the terminal is no longer found; the
        ' Finally block swaps the parameters to rename it back.
        DepoYaz("UPDATE TERMINAL SET TERMINAL = @P1 WHERE TERMINAL = @P2", host & "-BASKA", host)
        Try
            Calistir(Sub()
                         Mesajlar.Clear()
                         ' The local user and warehouse rows are taken as one text so the refused
                         ' transfer can be shown to leave them unchanged.
                         Dim onceki As String = Satirlar("SELECT ADI,TERMINAL,PAROLA,FIRMNR,DONEMNO FROM TBL_KULLANICI") & Satirlar("SELECT KOD,ADI FROM TBL_AMBAR ORDER BY KOD")
                         ' menuItem5 runs the parameter transfer.
                         Tikla(menu, "menuItem5")
                         Assert.True(MesajGeldi("Terminaliniz Merkeze Tanımlanmamış!"))
                         Assert.DoesNotContain(Mesajlar, Function(m) m.Contains("Aktarımları Tamamlandı"))
                         Assert.Equal(onceki, Satirlar("SELECT ADI,TERMINAL,PAROLA,FIRMNR,DONEMNO FROM TBL_KULLANICI") & Satirlar("SELECT KOD,ADI FROM TBL_AMBAR ORDER BY KOD"))
                     End Sub)
        Finally
            DepoYaz("UPDATE TERMINAL SET TERMINAL = @P2 WHERE TERMINAL = @P1", host & "-BASKA", host)
        End Try
    End Sub

    ' When the user row can't be written after the user table is emptied, the transfer is not
    ' reported as done; once it can, the next transfer writes it.
    <Fact>
    Public Sub KullaniciYazilamazsaParametreAktarimiTamamlanmaz()
        Dim menu As Frm_Menu = Kurulum.Menu()
        Calistir(Sub()
                     ' The trigger aborts every insert into TBL_KULLANICI with the message
                     ' "Veritabanı dolu", so the transfer fails after the table has been emptied.
                     kutuphanem.SqlceKomutCalistir("CREATE TRIGGER KULLANICI_DOLU BEFORE INSERT ON TBL_KULLANICI BEGIN SELECT RAISE(ABORT, 'Veritabanı dolu'); END", False)
                     Try
                         Mesajlar.Clear()
                         Tikla(menu, "menuItem5")
                         Assert.True(MesajGeldi("Veritabanı dolu"))
                         Assert.DoesNotContain(Mesajlar, Function(m) m.Contains("Aktarımları Tamamlandı"))
                     Finally
                         ' Dropped in Finally so the second transfer, and later tests, can insert
                         ' user rows again.
                         kutuphanem.SqlceKomutCalistir("DROP TRIGGER KULLANICI_DOLU", False)
                     End Try
                     Mesajlar.Clear()
                     ' The second transfer is started from the menu Baslat() returns.
                     Tikla(Baslat(), "menuItem5")
                     Assert.True(MesajGeldi("Paremetre Aktarımları Tamamlandı"))
                     ' Once inserts work again, the transfer leaves exactly one user row.
                     Assert.Equal(1, Sorgu("SELECT ADI FROM TBL_KULLANICI").Rows.Count)
                 End Sub)
    End Sub

    ' The local rows of a query as one text, to compare before and after.
    Private Function Satirlar(ByVal sql As String) As String
        ' Columns are joined with "," and rows with "|"; for example rows (a,1) and (b,2) give
        ' "a,1|b,2", and an empty result gives an empty string.
        Return String.Join("|", Sorgu(sql).Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray)))
    End Function

    ' A new receipt begun from "Mal Kabul Fişleri": type index (0 Alım, 1 İade), warehouse 1, note.
    Private Function YeniKabul(ByVal tur As Integer, ByVal aciklama As String) As Frm_UrunKabul
        ' Menu item "3" opens the receipt filter, where type, warehouse and note are set before
        ' "Yeni".
        MenudenAc("3")
        Dim filtre As Frm_UrunKabul_filtre = Acik(Of Frm_UrunKabul_filtre)()
        Ogesi(Of ComboBox)(filtre, "comboBoxTur").SelectedIndex = tur
        ' Index 0 is the first warehouse in the combo box, which the return test checks as
        ' warehouse 1.
        Ogesi(Of ComboBox)(filtre, "comboBoxAmbar").SelectedIndex = 0
        Ogesi(Of TextBox)(filtre, "textBoxAciklama").Text = aciklama
        Tikla(filtre, "buttonYeni")
        Return Acik(Of Frm_UrunKabul)()
    End Function

    Private Function DepoOku(ByVal sql As String, ByVal ParamArray degerler() As Object) As DataTable
        ' The reader, command and connection are disposed in reverse order when the block ends;
        ' Load reads every row first, so the returned table holds its data after disposal.
        Using bag As SqliteConnection = DepoBaglantisi(), k As SqliteCommand = DepoKomutu(bag, sql, degerler), okuyucu As SqliteDataReader = k.ExecuteReader()
            Dim t As New DataTable
            t.Load(okuyucu)
            Return t
        End Using
    End Function
End Class
