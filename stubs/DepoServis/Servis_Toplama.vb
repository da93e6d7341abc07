' Stand-in for the head-office SOAP web service (deposerviceerp.asmx): picking, returned
' shipments and invoices, plus the region / loading-order lists the picking and loading
' forms share.
Partial Public Class Servis

    ' Document list layout (read by index by the picking and loading forms):
    ' 0 FISLOGREF, 1 FISNO, 2 TARIH, 3 FISTUR (type code), 4 CARIAD, 5 ADRES, 6 ILILCE, 7 ACIKLAMA,
    ' 8 region name, 9 KG (net), 10 TUTAR, 11 BRUTKG, 12 HACIM, 13 CARIKOD, 14 YUKLEMEEMRI_NO,
    ' 15 SUBE, 16 SEVKADRES, 17 SIRANO, 18 BELGENO.
    Private Const ToplamaBelgeListesi As String =
        "SELECT b.FISLOGREF, b.FISNO, b.TARIH, b.FISTUR, b.CARIAD, b.ADRES, b.ILILCE, b.ACIKLAMA, " &
        "bo.ADI AS BOLGE, b.KG, b.TUTAR, b.BRUTKG, b.HACIM, b.CARIKOD, b.YUKLEMEEMRI_NO, b.SUBE, b.SEVKADRES, " &
        "b.SIRANO, b.BELGENO FROM BELGE b LEFT JOIN BOLGE bo ON bo.KOD = b.BOLGE_KOD "

    ' Line layout of the picking details: 0 LINE_LOGREF, 1 product code, 2 name, 3 barcode 1,
    ' 4 barcode 2, 5 MIKTAR (base units), 6 CARPAN, 7 unit 1, 8 unit 2, 9 shelf address,
    ' 10 KOLICARPAN, 11 barcode 3.
    Private Const ToplamaSatirListesi As String =
        "SELECT s.LINE_LOGREF, u.KODU, u.ADI, u.BARKODU, u.BARKODU2, s.MIKTAR, s.CARPAN, " &
        "COALESCE(s.BIRIM1, u.BIRIM1) AS BIRIM1, COALESCE(s.BIRIM2, u.BIRIM2) AS BIRIM2, " &
        "COALESCE(NULLIF(s.ADRES, ''), a.BOLUM || '-' || a.BLOK || '-' || a.RAF || '-' || a.KAT, '') AS ADRES, " &
        "s.KOLICARPAN, u.BARKODU3 FROM BELGE_SATIR s JOIN BELGE b ON b.FISLOGREF = s.FISLOGREF " &
        "JOIN URUN u ON u.LOGICALREF = s.URUN_LOGREF LEFT JOIN URUNADRES a ON a.URUN_LOGREF = s.URUN_LOGREF "

    ' ===== Settings, regions, loading orders =====

    ' Loading style from the server settings: 1 by loading order, 0 by region.
    <WebMethod()>
    Public Function pda_YuklemeSekliGetir() As Integer
        Return CInt(Sayi(Deger("SELECT DEGER FROM AYAR WHERE AD = 'YUKLEMESEKLI'")))
    End Function

    ' Regions: 0 KOD (sent back as the region code), 1 ADI (shown, sent back as the region text).
    <WebMethod()>
    Public Function pda_BolgeListesiGetir(firmano As String) As DataTable
        Return Sorgu("BOLGE", "SELECT KOD, ADI FROM BOLGE ORDER BY KOD")
    End Function

    ' Open loading orders of the firm for the user (orders with no user are everyone's):
    ' 0 row id, 1 NO, 2 ACIKLAMA, 3 TARIH, 4 PLAKA, 5 SOFOR_KOD, 6 SEVKIYAT_ID, 7 BOLGE_KOD.
    <WebMethod()>
    Public Function pda_YuklemeEmirListesiGetir(firmano As String, kullaniciadi As String) As DataTable
        Return Sorgu("YUKLEMEEMRI",
            "SELECT rowid AS ID, NO, ACIKLAMA, TARIH, PLAKA, SOFOR_KOD, SEVKIYAT_ID, BOLGE_KOD FROM YUKLEMEEMRI " &
            "WHERE DURUM = 0 AND (@P1 = '' OR FIRMANO = @P1) " &
            "AND (@P2 = '' OR COALESCE(KULLANICI, '') = '' OR KULLANICI = @P2) ORDER BY TARIH, NO",
            Metin(firmano), Metin(kullaniciadi))
    End Function

    ' ===== Picking =====

    ' Documents not yet picked, of the firm and period (document list layout).
    <WebMethod()>
    Public Function pda_YuklemeFis_Liste_Getir(firma As String, donemno As String, kullaniciadi As String) As DataTable
        Return Sorgu("YUKLEMEFIS", ToplamaBelgeListesi &
            "WHERE b.TOPLAMADURUM = 0 AND (@P1 = '' OR b.FIRMANO = @P1) AND (@P2 = '' OR b.DONEMNO = @P2) " &
            "ORDER BY b.YUKLEMEEMRI_NO, b.SIRANO, b.FISLOGREF", Metin(firma), Metin(donemno))
    End Function

    ' Documents picked (toplamadurum True) or not, of a region (code or name) and/or a loading
    ' order; an empty filter takes all (document list layout).
    <WebMethod()>
    Public Function pda_ToplamaFisListeGetirYeni(firma As String, donemno As String, toplamadurum As Boolean, bolge As String,
            yuklemeemirid As String, kullaniciadi As String) As DataTable
        Return Sorgu("TOPLAMAFIS", ToplamaBelgeListesi &
            "WHERE b.TOPLAMADURUM = @P1 AND (@P2 = '' OR b.FIRMANO = @P2) AND (@P3 = '' OR b.DONEMNO = @P3) " &
            "AND (@P4 = '' OR b.BOLGE_KOD = @P4 OR bo.ADI = @P4) AND (@P5 = '' OR b.YUKLEMEEMRI_NO = @P5) " &
            "ORDER BY b.SIRANO, b.FISLOGREF",
            If(toplamadurum, 1, 0), Metin(firma), Metin(donemno), Metin(bolge), Metin(yuklemeemirid))
    End Function

    ' Lines of a document to pick: columns 0-9 of the line layout.
    <WebMethod()>
    Public Function pda_ToplamaFisDetayiGetir(fisturu As String, fislogref As String, firmano As String, logo As Boolean) As DataTable
        Return ToplamaSatirlari("TOPLAMADETAY", 10, fisturu, fislogref, firmano)
    End Function

    ' Lines of a document to pick with lots: columns 0-10 of the line layout (10 KOLICARPAN).
    <WebMethod()>
    Public Function pda_ToplamaFisDetayiGetirLotlu(fisturu As String, fislogref As String, firmano As String, logo As Boolean) As DataTable
        Return ToplamaSatirlari("TOPLAMADETAY", 11, fisturu, fislogref, firmano)
    End Function

    ' Puts a document back to "not picked" (lines too). False when there is no such document.
    <WebMethod()>
    Public Function pda_Toplamayi_Toplanmadi_KonumaAl(fisturu As String, fislogref As String, firmano As String) As Boolean
        Dim sonuc As Boolean = False
        Islem(Sub()
                  sonuc = Komut("UPDATE BELGE SET TOPLAMADURUM = 0 WHERE FISLOGREF = @P1 AND FISTUR = @P2 " &
                                "AND (@P3 = '' OR FIRMANO = @P3)", CLng(Sayi(fislogref)), Metin(fisturu), Metin(firmano)) > 0
                  If sonuc Then
                      Komut("UPDATE BELGE_SATIR SET TOPLANAN = NULL, TOPLAMADURUM = '0' WHERE FISLOGREF = @P1", CLng(Sayi(fislogref)))
                  End If
              End Sub)
        Return sonuc
    End Function

    ' Finish of picking: "tablom" (LINE_LOGREF, DURUM '0'/'1'/'2', YUKLENENMIKTAR (NULL = not
    ' saved), MIKTAR) gives each line's picked quantity and state; the document becomes picked.
    ' False when there is no such document.
    <WebMethod()>
    Public Function pda_kontrol_bilgi_al(tablo As DataTable, tur As String, fislogref As String, terminal As String, kullanici As String,
            firma_no As String, donemno As String) As Boolean
        Dim fis As Long = CLng(Sayi(fislogref))
        Try
            Dim sonuc As Boolean = False
            Islem(Sub()
                      sonuc = Komut("UPDATE BELGE SET TOPLAMADURUM = 1, TERMINAL = @P4, KULLANICI = @P5, ISLEMTARIH = @P6 " &
                                    "WHERE FISLOGREF = @P1 AND FISTUR = @P2 AND (@P3 = '' OR FIRMANO = @P3)",
                                    fis, Metin(tur), Metin(firma_no), Metin(terminal), Metin(kullanici), Date.Now) > 0
                      If Not sonuc Then Return
                      For Each r As DataRow In Satirlar(tablo)
                          Komut("UPDATE BELGE_SATIR SET TOPLANAN = @P3, TOPLAMADURUM = @P4 WHERE LINE_LOGREF = @P1 AND FISLOGREF = @P2",
                                CLng(Sayi(Hucre(r, "LINE_LOGREF", 0))), fis, Sayi(Hucre(r, "YUKLENENMIKTAR", 2)),
                                If(Metin(Hucre(r, "DURUM", 1)) = "", "0", Metin(Hucre(r, "DURUM", 1))))
                      Next
                  End Sub)
            Return sonuc
        Catch
            Return False
        End Try
    End Function

    ' ===== Returned from delivery =====

    ' Sales invoices that were loaded and not yet received back, whose number contains kisitno:
    ' 0 FISNO, 1 TARIH, 2 document kind, 3 CARIAD, 4 ACIKLAMA, 5 FISLOGREF, 6 TUTAR.
    <WebMethod()>
    Public Function pda_SatisFatura_Liste_Getir_sevkdonenicin(firma As String, donemno As String, kisitno As String) As DataTable
        Return Sorgu("SATISFATURA",
            "SELECT FISNO, TARIH, CASE TRCODE WHEN 8 THEN 'Toptan Satış Faturası' WHEN 7 THEN 'Perakende Satış Faturası' " &
            "ELSE 'Satış Faturası' END AS TURU, CARIAD, ACIKLAMA, FISLOGREF, TUTAR FROM BELGE " &
            "WHERE FISTUR = '1' AND YUKLEMEDURUM = 1 AND SEVKDONEN = 0 AND (@P1 = '' OR FIRMANO = @P1) " &
            "AND (@P2 = '' OR DONEMNO = @P2) AND FISNO LIKE '%' || @P3 || '%' ORDER BY TARIH DESC, FISLOGREF",
            Metin(firma), Metin(donemno), Metin(kisitno))
    End Function

    ' Lines of a sales invoice: 0 FISNO, 1 TARIH, 2 CARIKOD, 3 CARIAD, 4 ADRES, 5 LINE_LOGREF,
    ' 6 product code, 7 name, 8 barcode 1, 9 barcode 2, 10 MIKTAR (base units), 11 CARPAN.
    <WebMethod()>
    Public Function pda_SatisFatura_Detay_Getir_sevkdonenicin(firma As String, donemno As String, faturalogicalref As String,
            tigerenterprese As Boolean) As DataTable
        Return Sorgu("SATISFATURADETAY",
            "SELECT b.FISNO, b.TARIH, b.CARIKOD, b.CARIAD, b.ADRES, s.LINE_LOGREF, u.KODU, u.ADI, u.BARKODU, u.BARKODU2, " &
            "s.MIKTAR, s.CARPAN FROM BELGE_SATIR s JOIN BELGE b ON b.FISLOGREF = s.FISLOGREF " &
            "JOIN URUN u ON u.LOGICALREF = s.URUN_LOGREF WHERE b.FISLOGREF = @P1 AND b.FISTUR = '1' " &
            "AND (@P2 = '' OR b.FIRMANO = @P2) ORDER BY s.LINE_LOGREF",
            CLng(Sayi(faturalogicalref)), Metin(firma))
    End Function

    ' Receipt of a returned invoice: "tablo" has FISLOGREF, LINELOGREF, URUNKOD, MIKTAR,
    ' ALINANMIKTAR (text) per line. Each line is recorded in SEVKDONEN, its received quantity
    ' goes to BELGE_SATIR.ALINAN and the invoice is marked received back (SEVKDONEN = 1).
    ' False when the table is empty or names no sales invoice.
    <WebMethod()>
    Public Function pda_sevkDonen_Fatura_al(tablo As DataTable, aciklama As String, terminal As String, kuladi As String,
            firma_no As String) As Boolean
        Dim gelen As List(Of DataRow) = Satirlar(tablo)
        If gelen.Count = 0 Then Return False
        Try
            Islem(Sub()
                      Dim fisler As New HashSet(Of Long)
                      For Each r As DataRow In gelen
                          Dim fis As Long = CLng(Sayi(Hucre(r, "FISLOGREF", 0)))
                          Dim satir As Long = CLng(Sayi(Hucre(r, "LINELOGREF", 7)))
                          Dim alinan As Double = Sayi(Hucre(r, "ALINANMIKTAR", 14))
                          If Komut("UPDATE BELGE_SATIR SET ALINAN = @P3 WHERE LINE_LOGREF = @P1 AND FISLOGREF = @P2 " &
                                   "AND FISLOGREF IN (SELECT FISLOGREF FROM BELGE WHERE FISTUR = '1' AND (@P4 = '' OR FIRMANO = @P4))",
                                   satir, fis, alinan, Metin(firma_no)) = 0 Then
                              ' A line that is not on a sales invoice: roll everything back.
                              Throw New InvalidOperationException("Satır bulunamadı: " & satir)
                          End If
                          Ekle("INSERT INTO SEVKDONEN (FISLOGREF, LINE_LOGREF, URUNKOD, MIKTAR, ALINANMIKTAR, ACIKLAMA, TERMINAL, " &
                               "KULLANICI, FIRMANO, TARIH) VALUES (@P1, @P2, @P3, @P4, @P5, @P6, @P7, @P8, @P9, @P10)",
                               fis, satir, Metin(Hucre(r, "URUNKOD", 8)), Sayi(Hucre(r, "MIKTAR", 12)), alinan, Metin(aciklama),
                               Metin(terminal), Metin(kuladi), Metin(firma_no), Date.Now)
                          fisler.Add(fis)
                      Next
                      For Each fis As Long In fisler
                          Komut("UPDATE BELGE SET SEVKDONEN = 1, TERMINAL = @P2, KULLANICI = @P3, ISLEMTARIH = @P4 WHERE FISLOGREF = @P1",
                                fis, Metin(terminal), Metin(kuladi), Date.Now)
                      Next
                  End Sub)
            Return True
        Catch
            Return False
        End Try
    End Function

    ' ===== Invoices loaded online =====

    ' Invoices with the given Logo code (8 wholesale sales) not yet loaded, whose number or
    ' customer contains fisno: 0 FISLOGREF, 1 TARIH, 2 FISNO, 3 kind, 4 TUTAR, 5 ACIKLAMA,
    ' 6 CARIAD, 7 CARIKOD.
    <WebMethod()>
    Public Function pda_FaturaListesi_Getir(firmano As String, donemno As String, trcode As String, logo As Boolean, fisno As String) As DataTable
        Return Sorgu("FATURA",
            "SELECT FISLOGREF, TARIH, FISNO, CASE TRCODE WHEN 8 THEN 'Toptan Satış Faturası' WHEN 7 THEN 'Perakende Satış Faturası' " &
            "ELSE 'Satış Faturası' END AS TURU, TUTAR, ACIKLAMA, CARIAD, CARIKOD FROM BELGE " &
            "WHERE FISTUR = '1' AND TRCODE = @P1 AND YUKLEMEDURUM = 0 AND (@P2 = '' OR FIRMANO = @P2) " &
            "AND (@P3 = '' OR DONEMNO = @P3) AND (FISNO LIKE '%' || @P4 || '%' OR CARIAD LIKE '%' || @P4 || '%') " &
            "ORDER BY TARIH DESC, FISLOGREF",
            CLng(Sayi(trcode)), Metin(firmano), Metin(donemno), Metin(fisno))
    End Function

    ' Lines of an invoice to load online (fisturu is the Logo code the invoice list was asked
    ' with, or the form type code): the 12-column line layout.
    <WebMethod()>
    Public Function OnlineAracaYuklemeFisDetayiGetir(fisturu As String, fislogref As String, firmano As String, donemno As String,
            fislog As String) As DataTable
        Return Sorgu("YUKLEMEDETAY", ToplamaSatirListesi &
            "WHERE s.FISLOGREF = @P1 AND (b.FISTUR = @P2 OR CAST(b.TRCODE AS TEXT) = @P2) AND (@P3 = '' OR b.FIRMANO = @P3) " &
            "ORDER BY s.LINE_LOGREF", CLng(Sayi(fislogref)), Metin(fisturu), Metin(firmano))
    End Function

    ' Finish of the online loading: "tablom" (LINE_LOGREF, DURUM, YUKLENENMIKTAR (NULL = not
    ' saved), MIKTAR) gives each line's loaded quantity and state; the invoice becomes loaded
    ' (and leaves pda_FaturaListesi_Getir). False when there is no such document.
    <WebMethod()>
    Public Function Online_AracaYuklemeBilgi_al(tablo As DataTable, fislogref As String, terminal As String, kullanici As String,
            firma_no As String, donemno As String, logo As Boolean) As Boolean
        Dim fis As Long = CLng(Sayi(fislogref))
        Try
            Dim sonuc As Boolean = False
            Islem(Sub()
                      sonuc = Komut("UPDATE BELGE SET YUKLEMEDURUM = 1, TERMINAL = @P3, KULLANICI = @P4, ISLEMTARIH = @P5 " &
                                    "WHERE FISLOGREF = @P1 AND (@P2 = '' OR FIRMANO = @P2)",
                                    fis, Metin(firma_no), Metin(terminal), Metin(kullanici), Date.Now) > 0
                      If Not sonuc Then Return
                      For Each r As DataRow In Satirlar(tablo)
                          Komut("UPDATE BELGE_SATIR SET YUKLENEN = @P3, YUKLEMEDURUM = @P4 WHERE LINE_LOGREF = @P1 AND FISLOGREF = @P2",
                                CLng(Sayi(Hucre(r, "LINE_LOGREF", 0))), fis, Sayi(Hucre(r, "YUKLENENMIKTAR", 2)),
                                If(Metin(Hucre(r, "DURUM", 1)) = "", "0", Metin(Hucre(r, "DURUM", 1))))
                      Next
                  End Sub)
            Return sonuc
        Catch
            Return False
        End Try
    End Function

    ' The first kolon columns of the line layout for a document of the given type.
    Private Function ToplamaSatirlari(ad As String, kolon As Integer, fisturu As String, fislogref As String, firmano As String) As DataTable
        Dim t As DataTable = Sorgu(ad, ToplamaSatirListesi &
            "WHERE s.FISLOGREF = @P1 AND b.FISTUR = @P2 AND (@P3 = '' OR b.FIRMANO = @P3) ORDER BY s.LINE_LOGREF",
            CLng(Sayi(fislogref)), Metin(fisturu), Metin(firmano))
        While t.Columns.Count > kolon
            t.Columns.RemoveAt(t.Columns.Count - 1)
        End While
        Return t
    End Function

End Class
