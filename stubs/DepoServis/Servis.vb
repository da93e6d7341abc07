' Stand-in for the head-office SOAP web service (deposerviceerp.asmx): the operations of master
' data, counts, receiving, orders, debt slips and delivery/material slips. The other
' Servis_*.vb files are further parts of this class.
<WebService(Namespace:="http://tempuri.org/")>
<WebServiceBinding(Name:="Service1Soap", [Namespace]:="http://tempuri.org/")>
Partial Public Class Servis
    Inherits WebService

    ' ===== Session, terminal, warehouses =====

    ' Every form calls it first; the answer is not read. Returns the server time.
    <WebMethod()>
    Public Function OturumAc() As String
        Return Metin(Deger("SELECT datetime('now')"))
    End Function

    ' ADI, TERMINAL, PAROLA, FIRMNR, DONEMNO of the user registered for this terminal; no rows for
    ' an unknown terminal ("Terminaliniz Merkeze Tanımlanmamış!").
    <WebMethod()>
    Public Function pda_kullanici_paremetre_getir(device_id As String) As DataTable
        Return Sorgu("KULLANICI",
            "SELECT k.ADI, t.TERMINAL, k.PAROLA, t.FIRMANO AS FIRMNR, f.DONEMNO " &
            "FROM TERMINAL t JOIN KULLANICI k ON k.ADI = t.KULLANICI LEFT JOIN FIRMA f ON f.FIRMANO = t.FIRMANO " &
            "WHERE t.TERMINAL = @P1", Metin(device_id))
    End Function

    ' Warehouses of the firm (all when no firm is given) in KOD order: KOD, ADI.
    <WebMethod()>
    Public Function pda_ambar_listesi_getiryenivers(firma As String) As DataTable
        Return Sorgu("AMBAR", "SELECT KOD, ADI FROM AMBAR WHERE (@P1 = '' OR FIRMANO = @P1) ORDER BY KOD", Metin(firma))
    End Function

    ' ===== Products =====

    ' The product groups the firm's products are in: ADI.
    <WebMethod()>
    Public Function pda_kategori_Liste_Getir(firmano As String, bos As Boolean) As DataTable
        Return Sorgu("KATEGORI",
            "SELECT DISTINCT KATEGORI AS ADI FROM URUN WHERE IFNULL(KATEGORI, '') <> '' AND (@P1 = '' OR FIRMANO = @P1) ORDER BY KATEGORI",
            Metin(firmano))
    End Function

    ' Products of one group (kategoriadi "0" = products without a group), with the stock of up to
    ' five warehouses (two figures each: invoiced, by delivery note; 0 unless asked for).
    ' Columns: 0 LOGICALREF, 1 KODU, 2 ADI, 3-12 stock pairs, 13 MARKA, 14 KATEGORI, 15 ALTKATEGORI,
    ' 16 KOLIICI, 17 SINIF, 18 BARKODU, 19 BARKODU2, 20 BARKODU3. The code range malkodbas..malkodbit
    ' is not applied (the device always sends "0".."H"; its meaning is not known).
    <WebMethod()>
    Public Function pda_Urun_Liste_Getir_kategroiye_gore(firma As String, donemno As String, malkodbas As String, malkodbit As String,
            kategoriadi As String, ambar1kod As String, ambar2kod As String, ambar3kod As String, ambar4kod As String, ambar5kod As String,
            Logo As Boolean, depo1bilgisial As Boolean, depo2bilgisial As Boolean, depo3bilgisial As Boolean, depo4bilgisial As Boolean,
            depo5bilgisial As Boolean, kullanimdisigetir As Boolean) As DataTable
        Dim kodlar As String() = {ambar1kod, ambar2kod, ambar3kod, ambar4kod, ambar5kod}
        Dim istek As Boolean() = {depo1bilgisial, depo2bilgisial, depo3bilgisial, depo4bilgisial, depo5bilgisial}
        Dim degerler As New List(Of Object) From {Metin(firma), Metin(kategoriadi), kullanimdisigetir}
        Dim stoklar As String = ""
        For i As Integer = 0 To 4
            ' @P(4+i): the warehouse KOD, NULL when not asked for.
            degerler.Add(If(istek(i) AndAlso Metin(kodlar(i)) <> "", CObj(Metin(kodlar(i))), Nothing))
            Dim p As String = "@P" & (4 + i)
            stoklar &= ", IFNULL((SELECT s.MIKTAR FROM STOK s WHERE s.URUN_LOGREF = u.LOGICALREF AND s.AMBAR_KOD = " & p & "), 0) AS STOK" & (i + 1) &
                       ", IFNULL((SELECT s.IRSMIKTAR FROM STOK s WHERE s.URUN_LOGREF = u.LOGICALREF AND s.AMBAR_KOD = " & p & "), 0) AS IRS" & (i + 1)
        Next
        Return Sorgu("URUN",
            "SELECT u.LOGICALREF, u.KODU, u.ADI" & stoklar & ", u.MARKA, IFNULL(NULLIF(u.KATEGORI, ''), 'KATEGORI YOK') AS KATEGORI, " &
            "u.ALTKATEGORI, u.KOLIICI, u.SINIF, u.BARKODU, u.BARKODU2, u.BARKODU3 FROM URUN u " &
            "WHERE (@P1 = '' OR u.FIRMANO = @P1) AND (u.AKTIF = 1 OR @P3 = 1) AND " &
            "(CASE WHEN @P2 = '0' THEN IFNULL(u.KATEGORI, '') = '' ELSE u.KATEGORI = @P2 END) ORDER BY u.KODU",
            degerler.ToArray())
    End Function

    ' Stock of one product (by code) in one warehouse (all warehouses when none is given):
    ' 0 KODU, 1 ADI, 2 AMBAR, 3 MIKTAR, 4 IRSMIKTAR (3+4 = total), 5 KOLIICI. No rows for an unknown code.
    <WebMethod()>
    Public Function pda_Urun_StokBilgisi_Getir(firma As String, donemno As String, urunkodu As String, ambar1kod As String, bos As Boolean) As DataTable
        Return Sorgu("STOK",
            "SELECT u.KODU, u.ADI, @P3 AS AMBAR, " &
            "IFNULL((SELECT SUM(s.MIKTAR) FROM STOK s WHERE s.URUN_LOGREF = u.LOGICALREF AND (@P3 = '' OR s.AMBAR_KOD = @P3)), 0) AS MIKTAR, " &
            "IFNULL((SELECT SUM(s.IRSMIKTAR) FROM STOK s WHERE s.URUN_LOGREF = u.LOGICALREF AND (@P3 = '' OR s.AMBAR_KOD = @P3)), 0) AS IRSMIKTAR, " &
            "u.KOLIICI FROM URUN u WHERE u.KODU = @P2 AND (@P1 = '' OR u.FIRMANO = @P1)",
            Metin(firma), Metin(urunkodu), Metin(ambar1kod))
    End Function

    ' Sets a product's unit barcode (barkodadet) and case barcode (barkodkoli); an empty one is
    ' left as it was. False for an unknown product, nothing to change, or a barcode another
    ' product already has.
    <WebMethod()>
    Public Function pda_OnlineBarkodGuncelleme(barkodadet As String, barkodkoli As String, Urunkodu As String, Logo As Boolean) As Boolean
        Dim b1 As String = Metin(barkodadet), b2 As String = Metin(barkodkoli), kod As String = Metin(Urunkodu)
        Dim urun As DataTable = Sorgu("URUN", "SELECT LOGICALREF, BARKODU, BARKODU2 FROM URUN WHERE KODU = @P1", kod)
        If urun.Rows.Count = 0 OrElse (b1 = "" AndAlso b2 = "") Then Return False
        For Each b As String In New String() {b1, b2}
            If b <> "" AndAlso Convert.ToInt64(Deger("SELECT COUNT(*) FROM URUN WHERE KODU <> @P1 AND (BARKODU = @P2 OR BARKODU2 = @P2 OR BARKODU3 = @P2)", kod, b)) > 0 Then Return False
        Next
        Islem(Sub()
                  Komut("INSERT INTO BARKODGUNCELLEME (URUNKOD, ESKIBARKOD1, ESKIBARKOD2, YENIBARKOD1, YENIBARKOD2, TARIH) VALUES (@P1, @P2, @P3, @P4, @P5, @P6)",
                        kod, urun.Rows(0)("BARKODU"), urun.Rows(0)("BARKODU2"), b1, b2, Date.Now)
                  If b1 <> "" Then Komut("UPDATE URUN SET BARKODU = @P1 WHERE KODU = @P2", b1, kod)
                  If b2 <> "" Then Komut("UPDATE URUN SET BARKODU2 = @P1 WHERE KODU = @P2", b2, kod)
              End Sub)
        Return True
    End Function

    ' Active products whose code, name or a barcode contains the text, with the stock of one
    ' warehouse (all when none): 0 KODU, 1 ADI, 2 BIRIM2, 3 KOLIICI, 4 BARKODU, 5 BIRIM1,
    ' 6 MIKTAR, 7 IRSMIKTAR.
    <WebMethod()>
    Public Function pda_GenelUrunleriGetir(firmano As String, logo As Boolean, aranan As String, donemno As String, Ambarkod As String) As DataTable
        Return Sorgu("URUN",
            "SELECT u.KODU, u.ADI, u.BIRIM2, u.KOLIICI, u.BARKODU, u.BIRIM1, " &
            "IFNULL((SELECT SUM(s.MIKTAR) FROM STOK s WHERE s.URUN_LOGREF = u.LOGICALREF AND (@P3 = '' OR s.AMBAR_KOD = @P3)), 0) AS MIKTAR, " &
            "IFNULL((SELECT SUM(s.IRSMIKTAR) FROM STOK s WHERE s.URUN_LOGREF = u.LOGICALREF AND (@P3 = '' OR s.AMBAR_KOD = @P3)), 0) AS IRSMIKTAR " &
            "FROM URUN u WHERE u.AKTIF = 1 AND (@P1 = '' OR u.FIRMANO = @P1) AND (u.KODU LIKE @P2 OR u.ADI LIKE @P2 OR " &
            "u.BARKODU LIKE @P2 OR u.BARKODU2 LIKE @P2 OR u.BARKODU3 LIKE @P2) ORDER BY u.KODU",
            Metin(firmano), "%" & Metin(aranan) & "%", Metin(Ambarkod))
    End Function

    ' ===== Counts and corrections sent by Frm_Bilgi_Gonder =====

    ' Shelf counts ("sayimtablo"): URUN_LOGREF, DEPO (warehouse KOD), SAYIM_ANABRM_TOP,
    ' SAYIM_KL1..5, SAYIM_AD1..5, KATEGORI. Stored as they come; an empty batch is fine.
    <WebMethod()>
    Public Function pda_sayim_bilgisi_al(tablo As DataTable, terminal As String, firma_no As String, tarih As Date) As Boolean
        Islem(Sub()
                  For Each r As DataRow In Satirlar(tablo)
                      Komut("INSERT INTO SAYIM (TERMINAL, FIRMANO, TARIH, URUN_LOGREF, DEPO, ANABRM_TOP, KL1, KL2, KL3, KL4, KL5, " &
                            "AD1, AD2, AD3, AD4, AD5, KATEGORI) VALUES (@P1, @P2, @P3, @P4, @P5, @P6, @P7, @P8, @P9, @P10, @P11, " &
                            "@P12, @P13, @P14, @P15, @P16, @P17)",
                            Metin(terminal), Metin(firma_no), tarih, Metin(Hucre(r, "URUN_LOGREF", 0)), Metin(Hucre(r, "DEPO", 1)),
                            Sayi(Hucre(r, "SAYIM_ANABRM_TOP", 2)),
                            Sayi(Hucre(r, "SAYIM_KL1", 3)), Sayi(Hucre(r, "SAYIM_KL2", 4)), Sayi(Hucre(r, "SAYIM_KL3", 5)),
                            Sayi(Hucre(r, "SAYIM_KL4", 6)), Sayi(Hucre(r, "SAYIM_KL5", 7)),
                            Sayi(Hucre(r, "SAYIM_AD1", 8)), Sayi(Hucre(r, "SAYIM_AD2", 9)), Sayi(Hucre(r, "SAYIM_AD3", 10)),
                            Sayi(Hucre(r, "SAYIM_AD4", 11)), Sayi(Hucre(r, "SAYIM_AD5", 12)), Metin(Hucre(r, "KATEGORI", 13)))
                  Next
              End Sub)
        Return True
    End Function

    ' Product corrections ("uruntablo"): URUN_LOGREF, YENIAD, YENIBARKOD1, YENIBARKOD2, YENICARPAN,
    ' NOT_, EN, BOY, YUKSEKLIK, KOLIAGIRLIK. Kept, and applied to the product (empty values leave
    ' the old ones), so the next product download shows them. False (nothing saved) when a row
    ' names an unknown product.
    <WebMethod()>
    Public Function pda_malzeme_guncel_bilgi_al(tablo As DataTable, terminal As String, firma_no As String, tarih As Date) As Boolean
        For Each r As DataRow In Satirlar(tablo)
            If Deger("SELECT LOGICALREF FROM URUN WHERE LOGICALREF = @P1", Metin(Hucre(r, "URUN_LOGREF", 0))) Is Nothing Then Return False
        Next
        Islem(Sub()
                  For Each r As DataRow In Satirlar(tablo)
                      Dim urun As String = Metin(Hucre(r, "URUN_LOGREF", 0))
                      Dim ad As String = Metin(Hucre(r, "YENIAD", 1)), b1 As String = Metin(Hucre(r, "YENIBARKOD1", 2))
                      Dim b2 As String = Metin(Hucre(r, "YENIBARKOD2", 3)), carpan As Double = Sayi(Hucre(r, "YENICARPAN", 4))
                      Dim en As String = Metin(Hucre(r, "EN", 6)), boy As String = Metin(Hucre(r, "BOY", 7))
                      Dim yuk As String = Metin(Hucre(r, "YUKSEKLIK", 8)), kag As String = Metin(Hucre(r, "KOLIAGIRLIK", 9))
                      Komut("INSERT INTO URUNGUNCELBILGI (URUN_LOGREF, YENIAD, YENIBARKOD1, YENIBARKOD2, YENICARPAN, NOT_, EN, BOY, " &
                            "YUKSEKLIK, KOLIAGIRLIK, TERMINAL, FIRMANO, TARIH) VALUES (@P1, @P2, @P3, @P4, @P5, @P6, @P7, @P8, @P9, @P10, @P11, @P12, @P13)",
                            urun, ad, b1, b2, carpan, Metin(Hucre(r, "NOT_", 5)), en, boy, yuk, kag, Metin(terminal), Metin(firma_no), tarih)
                      Komut("UPDATE URUN SET ADI = CASE WHEN @P2 = '' THEN ADI ELSE @P2 END, " &
                            "BARKODU = CASE WHEN @P3 = '' THEN BARKODU ELSE @P3 END, BARKODU2 = CASE WHEN @P4 = '' THEN BARKODU2 ELSE @P4 END, " &
                            "KOLIICI = CASE WHEN @P5 > 0 THEN @P5 ELSE KOLIICI END, EN = CASE WHEN @P6 = '' THEN EN ELSE @P6 END, " &
                            "BOY = CASE WHEN @P7 = '' THEN BOY ELSE @P7 END, YUKSEKLIK = CASE WHEN @P8 = '' THEN YUKSEKLIK ELSE @P8 END, " &
                            "KOLIAGIRLIK = CASE WHEN @P9 = '' THEN KOLIAGIRLIK ELSE @P9 END WHERE LOGICALREF = @P1",
                            urun, ad, b1, b2, carpan, en, boy, yuk, kag)
                  Next
              End Sub)
        Return True
    End Function

    ' Period-end counts ("dsonusayim"): SAYIMNO, DEPO, URUN_LOGREF, URUNKOD, URUNAD, KATEGORI,
    ' CARPAN, SAYIM_ANABRM_TOP. False (nothing saved) when a row's session is not an open one.
    <WebMethod()>
    Public Function pda_DonemSonusayim_bilgisi_al(tablo As DataTable, kullanici As String, firma_no As String) As Boolean
        Return DonemSayimKaydet(tablo, kullanici, firma_no, False)
    End Function

    ' Lot-tracked period-end counts ("dsonusayim"): SAYIMNO, DEPO, URUN_LOGREF, URUNKOD, URUNAD,
    ' (unnamed), CARPAN, SAYIM_ANABRM_TOP, LOTNO, ADRES. Same rule as above.
    <WebMethod()>
    Public Function pda_DonemSonusayim_bilgisi_alLotlu(tablo As DataTable, kullanici As String, firma_no As String) As Boolean
        Return DonemSayimKaydet(tablo, kullanici, firma_no, True)
    End Function

    Private Function DonemSayimKaydet(tablo As DataTable, kullanici As String, firma_no As String, lotlu As Boolean) As Boolean
        For Each r As DataRow In Satirlar(tablo)
            If Deger("SELECT SAYIMNO FROM DONEMSAYIM WHERE SAYIMNO = @P1 AND DURUM = 1", CLng(Sayi(Hucre(r, "SAYIMNO", 0)))) Is Nothing Then Return False
        Next
        Islem(Sub()
                  For Each r As DataRow In Satirlar(tablo)
                      Komut("INSERT INTO DONEMSAYIM_SATIR (SAYIMNO, DEPO, URUN_LOGREF, URUNKOD, URUNAD, KATEGORI, CARPAN, ANABRM_TOP, " &
                            "LOTNO, ADRES, KULLANICI, FIRMANO, TARIH) VALUES (@P1, @P2, @P3, @P4, @P5, @P6, @P7, @P8, @P9, @P10, @P11, @P12, @P13)",
                            CLng(Sayi(Hucre(r, "SAYIMNO", 0))), Metin(Hucre(r, "DEPO", 1)), Metin(Hucre(r, "URUN_LOGREF", 2)),
                            Metin(Hucre(r, "URUNKOD", 3)), Metin(Hucre(r, "URUNAD", 4)),
                            If(lotlu, Nothing, Metin(Hucre(r, "KATEGORI", 5))), Sayi(Hucre(r, "CARPAN", 6)),
                            Sayi(Hucre(r, "SAYIM_ANABRM_TOP", 7)),
                            If(lotlu, Metin(Hucre(r, "LOTNO", 8)), Nothing), If(lotlu, Metin(Hucre(r, "ADRES", 9)), Nothing),
                            Metin(kullanici), Metin(firma_no), Date.Now)
                  Next
              End Sub)
        Return True
    End Function

    ' Open period-end count sessions: 0 SAYIMNO, 1 TARIH, 2 "<ambar KOD>,<ambar adı>", 3 ACIKLAMA.
    <WebMethod()>
    Public Function pda_DonemSonuSayimFisGetiryeniVersiyon(firmono As String) As DataTable
        Return Sorgu("DONEMSAYIM",
            "SELECT d.SAYIMNO, d.TARIH, d.AMBAR_KOD || ',' || IFNULL(a.ADI, '') AS AMBAR, d.ACIKLAMA FROM DONEMSAYIM d " &
            "LEFT JOIN AMBAR a ON a.KOD = d.AMBAR_KOD WHERE d.DURUM = 1 AND (@P1 = '' OR d.FIRMANO = @P1) ORDER BY d.SAYIMNO",
            Metin(firmono))
    End Function

    ' One pallet's count ("tablom": PALETNO, DEPO, URUN_LOGREF, KATEGORI, URUNKOD, URUNAD, CARPAN,
    ' SAYIM_KOLI, SAYIM_ADET, SAYIM_ANABRM_TOP). False for a pallet without lines.
    <WebMethod()>
    Public Function pda_Palet_SayimAl(tablo As DataTable, paletno As String, terminal As String, aciklama As String, kullanici As String,
            depo As String, kategori As String, firma_no As String, donemno As String, logo As Boolean) As Boolean
        Dim liste As List(Of DataRow) = Satirlar(tablo)
        If liste.Count = 0 Then Return False
        Islem(Sub()
                  Dim id As Long = Ekle("INSERT INTO PALETSAYIM (PALETNO, TERMINAL, ACIKLAMA, KULLANICI, DEPO, KATEGORI, FIRMANO, DONEMNO, TARIH) " &
                                        "VALUES (@P1, @P2, @P3, @P4, @P5, @P6, @P7, @P8, @P9)",
                                        Metin(paletno), Metin(terminal), Metin(aciklama), Metin(kullanici), Metin(depo), Metin(kategori),
                                        Metin(firma_no), Metin(donemno), Date.Now)
                  For Each r As DataRow In liste
                      Komut("INSERT INTO PALETSAYIM_SATIR (PALETSAYIM_ID, URUN_LOGREF, KATEGORI, URUNKOD, URUNAD, CARPAN, KOLI, ADET, ANABRM_TOP) " &
                            "VALUES (@P1, @P2, @P3, @P4, @P5, @P6, @P7, @P8, @P9)",
                            id, Metin(Hucre(r, "URUN_LOGREF", 2)), Metin(Hucre(r, "KATEGORI", 3)), Metin(Hucre(r, "URUNKOD", 4)),
                            Metin(Hucre(r, "URUNAD", 5)), Sayi(Hucre(r, "CARPAN", 6)), Sayi(Hucre(r, "SAYIM_KOLI", 7)),
                            Sayi(Hucre(r, "SAYIM_ADET", 8)), Sayi(Hucre(r, "SAYIM_ANABRM_TOP", 9)))
                  Next
              End Sub)
        Return True
    End Function

    ' ===== Receiving (Frm_UrunKabul) =====

    ' Quantity (base units) still pending on purchase orders of the last kac_gunluksiparis days
    ' for the product code.
    <WebMethod()>
    Public Function pda_alim_bekleyen_siparis_anabrmmiktar_getir(firmano As String, donemno As String, kac_gunluksiparis As Integer,
            urunkodu As String, logo As Boolean) As Double
        Return Sayi(Deger(
            "SELECT SUM(ss.MIKTAR - ss.GELEN) FROM ALIMSIPARIS_SATIR ss JOIN ALIMSIPARIS s ON s.ID = ss.SIPARIS_ID " &
            "JOIN URUN u ON u.LOGICALREF = ss.URUN_LOGREF WHERE u.KODU = @P1 AND s.DURUM = 0 AND ss.MIKTAR > ss.GELEN " &
            "AND s.TARIH >= @P2 AND (@P3 = '' OR s.FIRMANO = @P3)",
            Metin(urunkodu), Date.Now.AddDays(-kac_gunluksiparis), Metin(firmano)))
    End Function

    ' A surplus received without an order: an approval request for accounting (Frm_Onaylama).
    <WebMethod()>
    Public Function pda_urun_siparissiz_kabul_bilgi_al(urunad As String, miktar As Double, terminal As String, kuladi As String,
            firma_no As String, tarih As Date) As Boolean
        If Metin(urunad) = "" OrElse miktar <= 0 Then Return False
        Komut("INSERT INTO SIPARISSIZKABUL (URUNAD, MIKTAR, TERMINAL, KULLANICI, FIRMANO, TARIH) VALUES (@P1, @P2, @P3, @P4, @P5, @P6)",
              Metin(urunad), miktar, Metin(terminal), Metin(kuladi), Metin(firma_no), tarih.Date.Add(Date.Now.TimeOfDay))
        Return True
    End Function

    ' An unknown product met at receipt (iadeurun: on a customer return).
    <WebMethod()>
    Public Function pda_yeni_urun_bilgi_al(iadeurun As Boolean, aciklamasi As String, barkodu As String, miktar As Double, koliici As Double,
            terminal As String, kuladi As String, firma_no As String, ambar As String) As Boolean
        Komut("INSERT INTO YENIURUN (IADE, ACIKLAMA, BARKOD, MIKTAR, KOLIICI, TERMINAL, KULLANICI, FIRMANO, AMBAR, TARIH) " &
              "VALUES (@P1, @P2, @P3, @P4, @P5, @P6, @P7, @P8, @P9, @P10)",
              iadeurun, Metin(aciklamasi), Metin(barkodu), miktar, koliici, Metin(terminal), Metin(kuladi), Metin(firma_no), Metin(ambar), Date.Now)
        Return True
    End Function

    ' A purchase receipt sent as a purchase delivery note (TRCODE 1): kept as a receipt, written
    ' as a delivery note in its warehouse, stock raised and pending orders reduced.
    ' "kabultablo": URUN_LOGREF, TUR, AMBAR, ANABRM, FISNO, NOT_, TARIH, EKSIK, FAZLA, HASARLI.
    <WebMethod()>
    Public Function pda_urun_alim_IrsaliyesiKaydet(tablogelen As DataTable, terminal As String, kuladi As String, firma_no As String,
            tarih As Date, Logo As Boolean, fisno As String, carikod As String) As Boolean
        Return KabulKaydet("ALIMIRS", 1, tablogelen, terminal, kuladi, firma_no, tarih, fisno, carikod)
    End Function

    ' A customer return sent as a wholesale-sales return note (TRCODE 3); stock raised.
    <WebMethod()>
    Public Function pda_urun_iade_IrsaliyesiKaydet(tablogelen As DataTable, terminal As String, kuladi As String, firma_no As String,
            tarih As Date, Logo As Boolean, fisno As String, carikod As String) As Boolean
        Return KabulKaydet("IADEIRS", 3, tablogelen, terminal, kuladi, firma_no, tarih, fisno, carikod)
    End Function

    ' A receipt kept as a record only (no delivery note, no stock change).
    <WebMethod()>
    Public Function pda_urun_kabul_bilgi_al(tablo As DataTable, terminal As String, kuladi As String, firma_no As String,
            tarih As Date, Logo As Boolean) As Boolean
        Return KabulKaydet("KABUL", 0, tablo, terminal, kuladi, firma_no, tarih, "", "")
    End Function

    ' False (nothing saved) for an empty receipt, an unknown product, or a delivery note whose
    ' warehouse is unknown. Rows without URUN_LOGREF ("Yeni Ürün") are kept but move no stock.
    Private Function KabulKaydet(kabulTuru As String, trcode As Integer, tablo As DataTable, terminal As String, kuladi As String,
            firma_no As String, tarih As Date, fisno As String, carikod As String) As Boolean
        Dim liste As List(Of DataRow) = Satirlar(tablo)
        If liste.Count = 0 Then Return False
        Dim ambar As Long = CLng(Sayi(Hucre(liste(0), "AMBAR", 2)))
        Dim fisSatirlari As New List(Of Object())
        For Each r As DataRow In liste
            Dim ref As String = Metin(Hucre(r, "URUN_LOGREF", 0))
            If ref <> "" AndAlso Deger("SELECT LOGICALREF FROM URUN WHERE LOGICALREF = @P1", ref) Is Nothing Then Return False
            If ref <> "" AndAlso Sayi(Hucre(r, "ANABRM", 3)) > 0 Then fisSatirlari.Add(New Object() {CLng(Sayi(ref)), Sayi(Hucre(r, "ANABRM", 3)), 0.0, Nothing})
        Next
        If trcode <> 0 AndAlso Deger("SELECT KOD FROM AMBAR WHERE KOD = @P1", ambar) Is Nothing Then Return False
        Islem(Sub()
                  Dim fisId As Object = Nothing
                  If trcode <> 0 AndAlso fisSatirlari.Count > 0 Then
                      fisId = MalzemeFisYaz(Metin(firma_no), Metin(Deger("SELECT DONEMNO FROM FIRMA WHERE FIRMANO = @P1", Metin(firma_no))),
                                            trcode, "MOBİL KABUL " & Metin(kuladi), Metin(fisno), Metin(carikod), ambar, 0, Metin(terminal), fisSatirlari)
                  End If
                  Dim kabulId As Long = Ekle("INSERT INTO KABUL (ISLEM, TERMINAL, KULLANICI, FIRMANO, TARIH, FISNO, CARIKOD, MALZEMEFIS_ID) " &
                                             "VALUES (@P1, @P2, @P3, @P4, @P5, @P6, @P7, @P8)",
                                             kabulTuru, Metin(terminal), Metin(kuladi), Metin(firma_no), tarih, Metin(fisno), Metin(carikod), fisId)
                  For Each r As DataRow In liste
                      Dim ref As String = Metin(Hucre(r, "URUN_LOGREF", 0))
                      Komut("INSERT INTO KABUL_SATIR (KABUL_ID, URUN_LOGREF, TUR, AMBAR, ANABRM, CIHAZFISNO, NOT_, TARIH, EKSIK, FAZLA, HASARLI) " &
                            "VALUES (@P1, @P2, @P3, @P4, @P5, @P6, @P7, @P8, @P9, @P10, @P11)",
                            kabulId, If(ref = "", Nothing, CObj(ref)), Metin(Hucre(r, "TUR", 1)), Metin(Hucre(r, "AMBAR", 2)),
                            Sayi(Hucre(r, "ANABRM", 3)), Metin(Hucre(r, "FISNO", 4)), Metin(Hucre(r, "NOT_", 5)), Hucre(r, "TARIH", 6),
                            Sayi(Hucre(r, "EKSIK", 7)), Sayi(Hucre(r, "FAZLA", 8)), Sayi(Hucre(r, "HASARLI", 9)))
                  Next
              End Sub)
        Return True
    End Function

    ' ===== Orders =====

    ' Open purchase orders of the last days, per product of the group ("KATEGORI YOK" = no group):
    ' 0 KODU, 1 ADI, 2 URETICIKOD, 3 MIKTAR1 (pending, unit 1), 4 MIKTAR2 (pending in cases).
    <WebMethod()>
    Public Function pda_Verilen_Siparis_Getir(firma As String, donemno As String, kategoriad As String, kacgünekadargerisi As Integer,
            Logo As Boolean) As DataTable
        Return Sorgu("SIPARIS",
            "SELECT u.KODU, u.ADI, u.URETICIKOD, CAST(SUM(ss.MIKTAR - ss.GELEN) AS REAL) AS MIKTAR1, " &
            "CAST(SUM(ss.MIKTAR - ss.GELEN) AS REAL) / u.KOLIICI AS MIKTAR2 " &
            "FROM ALIMSIPARIS_SATIR ss JOIN ALIMSIPARIS s ON s.ID = ss.SIPARIS_ID JOIN URUN u ON u.LOGICALREF = ss.URUN_LOGREF " &
            "WHERE s.DURUM = 0 AND ss.MIKTAR > ss.GELEN AND s.TARIH >= @P1 AND (@P2 = '' OR s.FIRMANO = @P2) " &
            "AND IFNULL(NULLIF(u.KATEGORI, ''), 'KATEGORI YOK') = @P3 GROUP BY u.LOGICALREF ORDER BY u.KODU",
            Date.Now.AddDays(-kacgünekadargerisi), Metin(firma), Metin(kategoriad))
    End Function

    ' Approval requests of the last gun days, of one user (all users when kuladi is empty):
    ' 0 DURUM, 1 URUNAD, 2 MIKTAR, 3 KULLANICI, 4 ONAYLAYAN, 5 ONAYACIKLAMA.
    <WebMethod()>
    Public Function pda_Siparis_Onayislemi_Getir(gun As Integer, kuladi As String) As DataTable
        Return Sorgu("ONAY",
            "SELECT DURUM, URUNAD, MIKTAR, KULLANICI, ONAYLAYAN, ONAYACIKLAMA FROM SIPARISSIZKABUL " &
            "WHERE TARIH >= @P1 AND (@P2 = '' OR KULLANICI = @P2) ORDER BY TARIH DESC, ID DESC",
            Date.Now.AddDays(-gun), Metin(kuladi))
    End Function

    ' ===== Debt slips (Frm_BorcListe, Frm_BorclanmaFis) =====

    ' All debt slips, newest first: 0 TAKIPKOD, 1 TARIH, 2 DURUM, 3 CARIAD, 4 ACIKLAMA, 5 KULLANICI,
    ' 6 SONUCACIKLAMA, 7 SONUCTARIH, 8 SONUCLANDIRAN, 9 CARIKOD.
    <WebMethod()>
    Public Function pda_BorcfislisteGetir() As DataTable
        Return Sorgu("BORCFIS",
            "SELECT TAKIPKOD, TARIH, DURUM, CARIAD, ACIKLAMA, KULLANICI, SONUCACIKLAMA, SONUCTARIH, SONUCLANDIRAN, CARIKOD " &
            "FROM BORCFIS ORDER BY TARIH DESC, TAKIPKOD DESC")
    End Function

    ' A slip's lines: 0 URUNKOD, 1 URUNAD, 2 MIKTAR, 3 BIRIM, 4 ACIKLAMA.
    <WebMethod()>
    Public Function pda_BorcfisdetayGetir(takipkod As String) As DataTable
        Return Sorgu("BORCDETAY", "SELECT URUNKOD, URUNAD, MIKTAR, BIRIM, ACIKLAMA FROM BORCFIS_SATIR WHERE TAKIPKOD = @P1 ORDER BY ID",
                     Metin(takipkod))
    End Function

    ' A new debt slip with lines URUNKOD, URUNAD, MIKTAR, BIRIM, ACIKLAMA; it gets the next takip
    ' no 'B' + 6 digits and the state 'Açık'. False without lines or customer, or for an unknown customer.
    <WebMethod()>
    Public Function pda_sevkiyat_Borcu_al(tablo As DataTable, carikod As String, cariad As String, aciklama As String, terminal As String,
            kuladi As String, firma_no As String, tarih As Date) As Boolean
        Dim liste As List(Of DataRow) = Satirlar(tablo)
        If liste.Count = 0 OrElse Metin(carikod) = "" Then Return False
        Dim ad As Object = Deger("SELECT ADI FROM CARI WHERE KODU = @P1", Metin(carikod))
        If ad Is Nothing Then Return False
        Islem(Sub()
                  Dim no As Long = Convert.ToInt64(Deger("SELECT IFNULL(MAX(CAST(substr(TAKIPKOD, 2) AS INTEGER)), 0) + 1 FROM BORCFIS"))
                  Dim takip As String = "B" & no.ToString("000000")
                  Komut("INSERT INTO BORCFIS (TAKIPKOD, TARIH, DURUM, CARIKOD, CARIAD, ACIKLAMA, KULLANICI, TERMINAL, FIRMANO) " &
                        "VALUES (@P1, @P2, 'Açık', @P3, @P4, @P5, @P6, @P7, @P8)",
                        takip, tarih.Date.Add(Date.Now.TimeOfDay), Metin(carikod), If(Metin(cariad) = "", Metin(ad), Metin(cariad)),
                        Metin(aciklama), Metin(kuladi), Metin(terminal), Metin(firma_no))
                  For Each r As DataRow In liste
                      Komut("INSERT INTO BORCFIS_SATIR (TAKIPKOD, URUNKOD, URUNAD, MIKTAR, BIRIM, ACIKLAMA) VALUES (@P1, @P2, @P3, @P4, @P5, @P6)",
                            takip, Metin(Hucre(r, "URUNKOD", 0)), Metin(Hucre(r, "URUNAD", 1)), Sayi(Hucre(r, "MIKTAR", 2)),
                            Metin(Hucre(r, "BIRIM", 3)), Metin(Hucre(r, "ACIKLAMA", 4)))
                  Next
              End Sub)
        Return True
    End Function

    ' Closes an open slip with a return invoice. False when the slip is unknown or already closed.
    <WebMethod()>
    Public Function pda_sevkiyat_BorcunaIadeFaturasi_al(takipkod As String, gelenaciklama As String, gelentarih As Date, kuladi As String,
            terminal As String) As Boolean
        Return BorcKapat(takipkod, "İade Faturası İle Kapandı", gelenaciklama, gelentarih, kuladi, terminal)
    End Function

    ' Closes an open slip by delivering the goods. False when the slip is unknown or already closed.
    <WebMethod()>
    Public Function pda_sevkiyat_BorcunuTeslimEtmeBilgisi_al(takipkod As String, gelenaciklama As String, gelentarih As Date, kuladi As String,
            terminal As String) As Boolean
        Return BorcKapat(takipkod, "Teslim Edilerek Kapandı", gelenaciklama, gelentarih, kuladi, terminal)
    End Function

    Private Function BorcKapat(takipkod As String, durum As String, aciklama As String, tarih As Date, kuladi As String, terminal As String) As Boolean
        Return Komut("UPDATE BORCFIS SET DURUM = @P1, SONUCACIKLAMA = @P2, SONUCTARIH = @P3, SONUCLANDIRAN = @P4, SONUCTERMINAL = @P5 " &
                     "WHERE TAKIPKOD = @P6 AND DURUM = 'Açık'",
                     durum, Metin(aciklama), tarih, Metin(kuladi), Metin(terminal), Metin(takipkod)) > 0
    End Function

    ' Customers and suppliers whose code or name contains the word (all when empty):
    ' 0 KODU, 1 ADI, 2 ADRES, 3 ILCE, 4 IL.
    <WebMethod()>
    Public Function pda_CariHesapBilgiGetir(firma As String, donemno As String, aranankelime As String) As DataTable
        Return Sorgu("CARI",
            "SELECT KODU, ADI, ADRES, ILCE, IL FROM CARI WHERE (@P1 = '' OR FIRMANO = @P1) AND (KODU LIKE @P2 OR ADI LIKE @P2) ORDER BY KODU",
            Metin(firma), "%" & Metin(aranankelime) & "%")
    End Function

    ' ===== Delivery notes and material slips (Frm_Irsaliyeler, Frm_Uretim) =====

    ' Slips of one type, newest first: 0 ID, 1 TARIH, 2 FISNO, 3 type name, 4 TUTAR, 5 ACIKLAMA,
    ' 6 customer/supplier name, 7 its code.
    <WebMethod()>
    Public Function pda_MalzemeFisListesi_Getir(firmano As String, donemno As String, trcode As String, logo As Boolean) As DataTable
        Return Sorgu("MALZEMEFIS",
            "SELECT f.ID, f.TARIH, f.FISNO, CASE f.TRCODE WHEN 1 THEN 'Alım İrsaliyesi' WHEN 3 THEN 'Toptan Satış İade İrsaliyesi' " &
            "WHEN 11 THEN 'Fire Fişi' WHEN 12 THEN 'Sarf Fişi' WHEN 13 THEN 'Üretimden Giriş Fişi' WHEN 25 THEN 'Ambar Fişi' " &
            "ELSE 'Diğer' END AS TURU, f.TUTAR, f.ACIKLAMA, c.ADI AS CARIADI, f.CARIKOD FROM MALZEMEFIS f " &
            "LEFT JOIN CARI c ON c.KODU = f.CARIKOD WHERE f.TRCODE = @P1 AND (@P2 = '' OR f.FIRMANO = @P2) " &
            "AND (@P3 = '' OR f.DONEMNO = @P3) ORDER BY f.TARIH DESC, f.ID DESC",
            CLng(Sayi(trcode)), Metin(firmano), Metin(donemno))
    End Function

    ' A purchase delivery note (fisturu 1) or a wholesale-sales return note (3) from
    ' FormAlimIrsaliyeYeni; "tablofis": malkod, topmik, birfiy, lotno. Returns the new slip's
    ' number, or "" when it cannot be saved.
    <WebMethod()>
    Public Function MalAlimIrsaliyesiKaydet(Firmano As String, donemno As String, satirlar As DataTable, gelenaciklama As String,
            fisturu As Integer, ambar As Integer, terminal As String, ambar2 As Integer, BelgeNo As String) As String
        If fisturu <> 1 AndAlso fisturu <> 3 Then Return ""
        Return FisKaydet(Firmano, donemno, satirlar, gelenaciklama, fisturu, ambar, 0, terminal, BelgeNo)
    End Function

    ' A material slip from FormUretimFisiYeni: fisturu 11 scrap, 12 consumption, 13 production
    ' receipt, 25 transfer from ambar to ambar2; "tablofis": malkod, topmik, birfiy. Returns the
    ' new slip's number, or "" when it cannot be saved.
    <WebMethod()>
    Public Function MalzemeFisiKaydet(LogoKuladi As String, LogoKullsifre As String, Firmano As String, satirlar As DataTable,
            gelenaciklama As String, fisturu As Integer, ambar As Integer, terminal As String, donemno As String, ambar2 As Integer) As String
        If Array.IndexOf(New Integer() {11, 12, 13, 25}, fisturu) < 0 Then Return ""
        If fisturu = 25 AndAlso (ambar2 = ambar OrElse Deger("SELECT KOD FROM AMBAR WHERE KOD = @P1", ambar2) Is Nothing) Then Return ""
        Return FisKaydet(Firmano, donemno, satirlar, gelenaciklama, fisturu, ambar, If(fisturu = 25, ambar2, 0), terminal, "")
    End Function

    ' "" for an unknown warehouse or product, a line without quantity, or no lines.
    Private Function FisKaydet(firma As String, donem As String, tablo As DataTable, aciklama As String, trcode As Integer,
            ambar As Integer, ambar2 As Integer, terminal As String, belgeno As String) As String
        If Deger("SELECT KOD FROM AMBAR WHERE KOD = @P1", ambar) Is Nothing Then Return ""
        Dim fisSatirlari As New List(Of Object())
        For Each r As DataRow In Satirlar(tablo)
            Dim ref As Object = Deger("SELECT LOGICALREF FROM URUN WHERE KODU = @P1", Metin(Hucre(r, "malkod", 0)))
            Dim miktar As Double = Sayi(Hucre(r, "topmik", 1))
            If ref Is Nothing OrElse miktar <= 0 Then Return ""
            Dim lot As String = Metin(Hucre(r, "lotno", 3))
            fisSatirlari.Add(New Object() {ref, miktar, Sayi(Hucre(r, "birfiy", 2)), If(lot = "", Nothing, lot)})
        Next
        If fisSatirlari.Count = 0 Then Return ""
        Dim fisno As String = ""
        Islem(Sub()
                  Dim id As Long = MalzemeFisYaz(Metin(firma), Metin(donem), trcode, Metin(aciklama), Metin(belgeno), "", ambar, ambar2,
                                                 Metin(terminal), fisSatirlari)
                  fisno = Metin(Deger("SELECT FISNO FROM MALZEMEFIS WHERE ID = @P1", id))
              End Sub)
        Return fisno
    End Function

    ' Writes a slip and its lines {URUN_LOGREF, MIKTAR, FIYAT, LOTNO} and moves the stock:
    ' delivery notes (1, 3) into IRSMIKTAR of ambar; 13 into MIKTAR of ambar; 11, 12 out of ambar;
    ' 25 out of ambar into ambar2; 1 also reduces pending purchase orders (oldest first).
    ' Call inside Islem. Returns the slip ID; its FISNO is the ID in 8 digits.
    Private Function MalzemeFisYaz(firma As String, donem As String, trcode As Integer, aciklama As String, belgeno As String,
            carikod As String, ambar As Long, ambar2 As Long, terminal As String, satirlar As List(Of Object())) As Long
        Dim tutar As Double = 0
        For Each s As Object() In satirlar
            tutar += CDbl(s(1)) * CDbl(s(2))
        Next
        Dim id As Long = Ekle("INSERT INTO MALZEMEFIS (FIRMANO, DONEMNO, TRCODE, TARIH, BELGENO, ACIKLAMA, CARIKOD, AMBAR_KOD, AMBAR2_KOD, TERMINAL, TUTAR) " &
                              "VALUES (@P1, @P2, @P3, @P4, @P5, @P6, @P7, @P8, @P9, @P10, @P11)",
                              firma, donem, trcode, Date.Now, belgeno, aciklama, If(carikod = "", Nothing, carikod), ambar, ambar2, terminal, tutar)
        Komut("UPDATE MALZEMEFIS SET FISNO = substr('00000000' || ID, -8) WHERE ID = @P1", id)
        For Each s As Object() In satirlar
            Komut("INSERT INTO MALZEMEFIS_SATIR (FIS_ID, URUN_LOGREF, MIKTAR, FIYAT, LOTNO) VALUES (@P1, @P2, @P3, @P4, @P5)", id, s(0), s(1), s(2), s(3))
            Dim miktar As Double = CDbl(s(1))
            Select Case trcode
                Case 1, 3
                    StokOynat(s(0), ambar, miktar, "IRSMIKTAR")
                Case 13
                    StokOynat(s(0), ambar, miktar, "MIKTAR")
                Case 11, 12
                    StokOynat(s(0), ambar, -miktar, "MIKTAR")
                Case 25
                    StokOynat(s(0), ambar, -miktar, "MIKTAR")
                    StokOynat(s(0), ambar2, miktar, "MIKTAR")
            End Select
            If trcode = 1 Then SiparisKarsila(s(0), miktar)
        Next
        Return id
    End Function

    ' kolon is "MIKTAR" or "IRSMIKTAR" (a fixed name, never a value).
    Private Sub StokOynat(urunRef As Object, ambar As Long, miktar As Double, kolon As String)
        Komut("INSERT OR IGNORE INTO STOK (URUN_LOGREF, AMBAR_KOD) VALUES (@P1, @P2)", urunRef, ambar)
        Komut("UPDATE STOK SET " & kolon & " = " & kolon & " + @P3 WHERE URUN_LOGREF = @P1 AND AMBAR_KOD = @P2", urunRef, ambar, miktar)
    End Sub

    ' Marks received quantity on the open purchase-order lines of the product, oldest order first.
    Private Sub SiparisKarsila(urunRef As Object, miktar As Double)
        Dim acik As DataTable = Sorgu("SATIR",
            "SELECT ss.ID, ss.MIKTAR - ss.GELEN AS KALAN FROM ALIMSIPARIS_SATIR ss JOIN ALIMSIPARIS s ON s.ID = ss.SIPARIS_ID " &
            "WHERE ss.URUN_LOGREF = @P1 AND s.DURUM = 0 AND ss.MIKTAR > ss.GELEN ORDER BY s.TARIH, ss.ID", urunRef)
        For Each r As DataRow In acik.Rows
            If miktar <= 0 Then Exit For
            Dim al As Double = Math.Min(miktar, Sayi(r("KALAN")))
            Komut("UPDATE ALIMSIPARIS_SATIR SET GELEN = GELEN + @P1 WHERE ID = @P2", al, r("ID"))
            miktar -= al
        Next
        Komut("UPDATE ALIMSIPARIS SET DURUM = 1 WHERE DURUM = 0 AND NOT EXISTS " &
              "(SELECT 1 FROM ALIMSIPARIS_SATIR ss WHERE ss.SIPARIS_ID = ALIMSIPARIS.ID AND ss.MIKTAR > ss.GELEN)")
    End Sub

End Class
