' Stand-in for the head-office SOAP web service (deposerviceerp.asmx): truck loading and the
' loading check. Vehicles, drivers, the vehicle/driver of a loading order, the documents
' of an order to load or check, their lines, and the upload of what was loaded or checked.
' A document is found by its FISLOGREF alone (unique in the store); the type code the forms send
' with it is not needed to find it.
Partial Public Class Servis

    ' ===== Vehicles, drivers, loading orders =====

    ' Vehicles: 0 PLAKA, 1 KOD, 2 HACIM (volume capacity), 3 BRUTKG (gross kg capacity).
    <WebMethod()>
    Public Function pda_AracListesiGetir(firmano As String) As DataTable
        Return Sorgu("ARAC", "SELECT PLAKA, KOD, HACIM, BRUTKG FROM ARAC ORDER BY PLAKA")
    End Function

    ' Drivers: 0 KOD, 1 ADI.
    <WebMethod()>
    Public Function pda_SoforListesiGetir(firmano As String) As DataTable
        Return Sorgu("SOFOR", "SELECT KOD, ADI FROM SOFOR ORDER BY KOD")
    End Function

    ' The plate saved on a loading order ("" when none).
    <WebMethod()>
    Public Function pda_YuklemeEmirAracigetir(yuklemeemirno As String) As String
        Return Metin(Deger("SELECT PLAKA FROM YUKLEMEEMRI WHERE NO = @P1", Metin(yuklemeemirno)))
    End Function

    ' The driver code saved on a loading order ("" when none).
    <WebMethod()>
    Public Function pda_YuklemeEmirSoforugetir(yuklemeemirno As String) As String
        Return Metin(Deger("SELECT SOFOR_KOD FROM YUKLEMEEMRI WHERE NO = @P1", Metin(yuklemeemirno)))
    End Function

    ' Saves the vehicle (plate) and driver (code) of a loading order, and its region when one is
    ' sent. False when the order, the plate or the driver is unknown.
    <WebMethod()>
    Public Function pda_YuklemeEmrine_Sofor_Arac_Kaydet(Yuklemeemirno As String, arac As String, sofor As String, bolge As String) As Boolean
        Dim no As String = Metin(Yuklemeemirno), plaka As String = Metin(arac), sof As String = Metin(sofor)
        If Deger("SELECT PLAKA FROM ARAC WHERE PLAKA = @P1", plaka) Is Nothing Then Return False
        If Deger("SELECT KOD FROM SOFOR WHERE KOD = @P1", sof) Is Nothing Then Return False
        Return Komut("UPDATE YUKLEMEEMRI SET PLAKA = @P2, SOFOR_KOD = @P3, " &
                     "BOLGE_KOD = CASE WHEN @P4 = '' THEN BOLGE_KOD ELSE @P4 END WHERE NO = @P1",
                     no, plaka, sof, Metin(bolge)) > 0
    End Function

    ' ===== Document lists =====
    ' Every list has the same 19 columns: 0 FISLOGREF, 1 FISNO, 2 TARIH, 3 FISTUR, 4 CARIAD,
    ' 5 ADRES, 6 ILILCE, 7 ACIKLAMA, 8 BOLGE_KOD, 9 KG (net), 10 TUTAR, 11 BRUTKG, 12 HACIM,
    ' 13 CARIKOD, 14 YUKLEMEEMRI_NO, 15 SUBE, 16 SEVKADRES, 17 SIRANO, 18 BELGENO.

    Private Const YuklemeBelgeSecimi As String =
        "SELECT b.FISLOGREF, b.FISNO, b.TARIH, b.FISTUR, b.CARIAD, b.ADRES, b.ILILCE, b.ACIKLAMA, b.BOLGE_KOD, " &
        "b.KG, b.TUTAR, b.BRUTKG, b.HACIM, b.CARIKOD, b.YUKLEMEEMRI_NO, b.SUBE, b.SEVKADRES, b.SIRANO, b.BELGENO FROM BELGE b "

    ' Documents of the firm/period (empty = any), of one loading order and one region (by code or
    ' name; empty = any), that meet kosul (a fixed SQL condition; @P5 is the flag sent with it).
    Private Function YuklemeBelgeListesi(firma As String, donemno As String, emir As String, bolge As String,
                                  kosul As String, bayrak As Boolean) As DataTable
        Return Sorgu("BELGE", YuklemeBelgeSecimi &
            "WHERE (@P1 = '' OR b.FIRMANO = @P1) AND (@P2 = '' OR b.DONEMNO IS NULL OR b.DONEMNO = @P2) " &
            "AND (@P3 = '' OR b.YUKLEMEEMRI_NO = @P3) " &
            "AND (@P4 = '' OR b.BOLGE_KOD = @P4 OR b.BOLGE_KOD IN (SELECT KOD FROM BOLGE WHERE ADI = @P4)) " &
            "AND " & kosul & " ORDER BY b.SIRANO, b.FISLOGREF",
            Metin(firma), Metin(donemno), Metin(emir), Metin(bolge), bayrak)
    End Function

    ' Region mode: loaded (True) or not yet loaded (False) documents of a region and/or order.
    ' arackodu, yuklemeno, sofor and kullaniciadi do not narrow the list.
    <WebMethod()>
    Public Function pda_AracYuklemeFisListeGetir(firma As String, donemno As String, AracaYuklemeDurum As Boolean, arackodu As String,
            yuklemeno As Integer, bolge As String, sofor As String, yuklemeemirid As String, kullaniciadi As String) As DataTable
        Return YuklemeBelgeListesi(firma, donemno, yuklemeemirid, bolge,
                            "b.YUKLEMEDURUM = @P5 AND (@P5 = 1 OR b.TOPLUKONTROL = 0)", AracaYuklemeDurum)
    End Function

    ' Loaded (True) or not yet loaded (False) documents of a loading order. The unloaded list
    ' leaves out documents marked for the bulk loading.
    <WebMethod()>
    Public Function pda_AracYuklemeFisListeGetirYeni(firma As String, donemno As String, AracaYuklemeDurum As Boolean, arackodu As String,
            bolge As String, sofor As String, yuklemeemirid As String, kullaniciadi As String) As DataTable
        Return YuklemeBelgeListesi(firma, donemno, yuklemeemirid, bolge,
                            "b.YUKLEMEDURUM = @P5 AND (@P5 = 1 OR b.TOPLUKONTROL = 0)", AracaYuklemeDurum)
    End Function

    ' Bulk loading: True = documents of the order marked for the bulk loading (loaded or not yet),
    ' False = documents neither marked nor loaded.
    <WebMethod()>
    Public Function pda_AracYuklemeFisListeGetirTopluYukleme(firma As String, donemno As String, AracaYuklemeDurum As Boolean,
            arackodu As String, bolge As String, sofor As String, yuklemeemirid As String) As DataTable
        Return YuklemeBelgeListesi(firma, donemno, yuklemeemirid, bolge,
                            "((@P5 = 1 AND b.TOPLUKONTROL = 1) OR (@P5 = 0 AND b.TOPLUKONTROL = 0 AND b.YUKLEMEDURUM = 0))",
                            AracaYuklemeDurum)
    End Function

    ' Sales invoices (FISTUR '1') by number (FISNO or BELGENO; any when empty) and/or of one
    ' shipment (yuklemeemirid = the order's SEVKIYAT_ID or its NO; any when empty).
    <WebMethod()>
    Public Function pda_AracYuklemeFisListeGetirBagimsizSatisFatura(firma As String, donemno As String, faturano As String,
            yuklemeemirid As String) As DataTable
        Return Sorgu("BELGE", YuklemeBelgeSecimi &
            "WHERE (@P1 = '' OR b.FIRMANO = @P1) AND (@P2 = '' OR b.DONEMNO IS NULL OR b.DONEMNO = @P2) AND b.FISTUR = '1' " &
            "AND (@P3 = '' OR b.FISNO = @P3 OR b.BELGENO = @P3) " &
            "AND (@P4 = '' OR b.YUKLEMEEMRI_NO IN (SELECT NO FROM YUKLEMEEMRI WHERE NO = @P4 OR CAST(SEVKIYAT_ID AS TEXT) = @P4)) " &
            "ORDER BY b.FISNO", Metin(firma), Metin(donemno), Metin(faturano), Metin(yuklemeemirid))
    End Function

    ' Every document of a loading order (its shipment), loaded or not.
    <WebMethod()>
    Public Function pda_SevkEdilecekFisListesiGetir(firma As String, donemno As String, yuklemeemirno As String) As DataTable
        Return Sorgu("BELGE", YuklemeBelgeSecimi &
            "WHERE (@P1 = '' OR b.FIRMANO = @P1) AND (@P2 = '' OR b.DONEMNO IS NULL OR b.DONEMNO = @P2) " &
            "AND b.YUKLEMEEMRI_NO = @P3 ORDER BY b.SIRANO, b.FISLOGREF",
            Metin(firma), Metin(donemno), Metin(yuklemeemirno))
    End Function

    ' Takes a document out of the shipment (loading order with SEVKIYAT_ID = EmirId): it loses
    ' its order, vehicle, driver and loading. False when it is not in that shipment.
    <WebMethod()>
    Public Function pda_SevkiyatDetayiCikar(EmirId As Integer, fislogref As Integer, firmano As String) As Boolean
        Dim sonuc As Boolean = False
        Islem(Sub()
                  sonuc = Komut("UPDATE BELGE SET YUKLEMEEMRI_NO = NULL, PLAKA = NULL, SOFOR = NULL, YUKLEMEDURUM = 0, " &
                                "TOPLUKONTROL = 0, KONTROLDURUM = 0 WHERE FISLOGREF = @P1 AND YUKLEMEEMRI_NO IN " &
                                "(SELECT NO FROM YUKLEMEEMRI WHERE SEVKIYAT_ID = @P2)", fislogref, EmirId) > 0
                  If sonuc Then YuklemeSatirlariSifirla(CStr(fislogref), True)
              End Sub)
        Return sonuc
    End Function

    ' ===== Document lines =====
    ' Lines: 0 LINE_LOGREF, 1 URUNKOD, 2 URUNAD, 3 BARKOD1, 4 BARKOD2, 5 MIKTAR (base units),
    ' 6 CARPAN, 7 BIRIM1, 8 BIRIM2, 9 ADRES, 10 KOLICARPAN, 11 BARKOD3.

    Private Function YuklemeSatirSecimi(miktar As String) As String
        Return "SELECT s.LINE_LOGREF, u.KODU AS URUNKOD, u.ADI AS URUNAD, u.BARKODU AS BARKOD1, u.BARKODU2 AS BARKOD2, " &
               miktar & " AS MIKTAR, CAST(COALESCE(NULLIF(s.CARPAN, 0), 1) AS REAL) AS CARPAN, " &
               "COALESCE(s.BIRIM1, u.BIRIM1) AS BIRIM1, COALESCE(s.BIRIM2, u.BIRIM2) AS BIRIM2, s.ADRES, " &
               "CAST(COALESCE(NULLIF(s.KOLICARPAN, 0), 1) AS REAL) AS KOLICARPAN, u.BARKODU3 AS BARKOD3 " &
               "FROM BELGE_SATIR s JOIN URUN u ON u.LOGICALREF = s.URUN_LOGREF "
    End Function

    ' The lines of one document, with the quantity to load.
    <WebMethod()>
    Public Function pda_AracaYuklemeFisDetayiGetir(fisturu As String, fislogref As String, firmano As String) As DataTable
        Return Sorgu("BELGE_SATIR", YuklemeSatirSecimi("s.MIKTAR") & "WHERE CAST(s.FISLOGREF AS TEXT) = @P1 ORDER BY s.LINE_LOGREF",
                     Metin(fislogref))
    End Function

    ' The lines of every document of a loading order marked for the bulk loading and not loaded yet.
    <WebMethod()>
    Public Function pda_AracaYuklemeFisDetayiGetirTopluYukleme(fisturu As String, YuklemeEmirNo As String, firmano As String) As DataTable
        Return Sorgu("BELGE_SATIR", YuklemeSatirSecimi("s.MIKTAR") &
            "JOIN BELGE b ON b.FISLOGREF = s.FISLOGREF WHERE b.YUKLEMEEMRI_NO = @P1 AND b.TOPLUKONTROL = 1 " &
            "AND b.YUKLEMEDURUM = 0 ORDER BY s.FISLOGREF, s.LINE_LOGREF", Metin(YuklemeEmirNo))
    End Function

    ' The lines of a document to check: the quantity is the loaded one when it was recorded;
    ' lines loaded with 0 are left out.
    <WebMethod()>
    Public Function pda_AracaYuklemeKontrolFisDetayiGetir(fisturu As String, fislogref As String, firmano As String) As DataTable
        Return Sorgu("BELGE_SATIR", YuklemeSatirSecimi("CAST(COALESCE(s.YUKLENEN, s.MIKTAR) AS REAL)") &
            "WHERE CAST(s.FISLOGREF AS TEXT) = @P1 AND (s.YUKLENEN IS NULL OR s.YUKLENEN > 0) ORDER BY s.LINE_LOGREF",
            Metin(fislogref))
    End Function

    ' Lines of a document not picked or picked short/over (read by name): DURUM ('Toplanmadı',
    ' 'Eksik', 'Fazla'), URUNAD, MIKTAR (the missing/extra base units), BARKOD1, KALEMBRM, URUNKOD.
    <WebMethod()>
    Public Function pda_AracaYuklemeFisDetayiGetirToplanmayanlar(fisturu As String, fislogref As String, firmano As String) As DataTable
        Return Sorgu("TOPLANMAYAN",
            "SELECT CASE WHEN COALESCE(s.TOPLANAN, 0) = 0 THEN 'Toplanmadı' WHEN s.TOPLANAN < s.MIKTAR THEN 'Eksik' ELSE 'Fazla' END AS DURUM, " &
            "u.ADI AS URUNAD, CAST(ABS(s.MIKTAR - COALESCE(s.TOPLANAN, 0)) AS REAL) AS MIKTAR, u.BARKODU AS BARKOD1, " &
            "COALESCE(s.BIRIM1, u.BIRIM1) AS KALEMBRM, u.KODU AS URUNKOD " &
            "FROM BELGE_SATIR s JOIN URUN u ON u.LOGICALREF = s.URUN_LOGREF " &
            "WHERE CAST(s.FISLOGREF AS TEXT) = @P1 AND (COALESCE(s.TOPLAMADURUM, '0') <> '1' OR COALESCE(s.TOPLANAN, 0) <> s.MIKTAR) " &
            "ORDER BY s.LINE_LOGREF", Metin(fislogref))
    End Function

    ' Stock of a product (by code) in the warehouses asked for (one code or a comma list; all when
    ' empty): 0 STOK (invoiced + by delivery note), 1 REZERVE, 2 BIRIM (" ADET", appended to the
    ' figure). No rows for an unknown product.
    <WebMethod()>
    Public Function pda_GuncelStokSorgulama(ambarlar As String, stokkodu As String, logo As Boolean, firmano As String) As DataTable
        Return Sorgu("STOK",
            "SELECT CAST(COALESCE(SUM(k.MIKTAR + k.IRSMIKTAR), 0) AS REAL) AS STOK, CAST(COALESCE(SUM(k.REZERVE), 0) AS REAL) AS REZERVE, " &
            "' ' || u.BIRIM1 AS BIRIM FROM URUN u LEFT JOIN STOK k ON k.URUN_LOGREF = u.LOGICALREF " &
            "AND (@P2 = '' OR (',' || REPLACE(@P2, ' ', '') || ',') LIKE ('%,' || k.AMBAR_KOD || ',%')) " &
            "WHERE u.KODU = @P1 GROUP BY u.LOGICALREF", Metin(stokkodu), Metin(ambarlar))
    End Function

    ' ===== Loading state =====

    ' Clears the loading (and, with kontrolde, the check) recorded on a document's lines.
    Private Sub YuklemeSatirlariSifirla(fislogref As String, kontrolde As Boolean)
        Komut("UPDATE BELGE_SATIR SET YUKLENEN = NULL, YUKLEMEDURUM = '0' WHERE CAST(FISLOGREF AS TEXT) = @P1", fislogref)
        If kontrolde Then
            Komut("UPDATE BELGE_SATIR SET KONTROLEDILEN = NULL, KONTROLDURUM = '0' WHERE CAST(FISLOGREF AS TEXT) = @P1", fislogref)
        End If
    End Sub

    ' Puts a document back to "not loaded" (its loading was left or cancelled on the device).
    ' False for an unknown document.
    <WebMethod()>
    Public Function pda_Yuklemeyi_Yuklenmedi_KonumaAl(fisturu As String, fislogref As String, firmano As String) As Boolean
        Dim sonuc As Boolean = False
        Islem(Sub()
                  sonuc = Komut("UPDATE BELGE SET YUKLEMEDURUM = 0 WHERE CAST(FISLOGREF AS TEXT) = @P1", Metin(fislogref)) > 0
                  If sonuc Then YuklemeSatirlariSifirla(Metin(fislogref), False)
              End Sub)
        Return sonuc
    End Function

    ' Cancels the loading of a loaded document: vehicle and driver are cleared, the document goes
    ' back to the order's unloaded list (its check is cleared too). False for an unknown document.
    <WebMethod()>
    Public Function pda_Yuklemeyi_AracaVeSoforesilAracayuklemeiptal(fisturu As String, fislogref As String, firmano As String) As Boolean
        Dim sonuc As Boolean = False
        Islem(Sub()
                  sonuc = Komut("UPDATE BELGE SET YUKLEMEDURUM = 0, KONTROLDURUM = 0, TOPLUKONTROL = 0, PLAKA = NULL, SOFOR = NULL " &
                                "WHERE CAST(FISLOGREF AS TEXT) = @P1", Metin(fislogref)) > 0
                  If sonuc Then YuklemeSatirlariSifirla(Metin(fislogref), True)
              End Sub)
        Return sonuc
    End Function

    ' Marks a document of the order for the bulk loading. False when it is not in that order or is
    ' already loaded.
    <WebMethod()>
    Public Function pda_Yuklemeyi_TopluKontrolIslemiYapilacak(fisturu As String, fislogref As String, firmano As String, yuklemeemirno As String) As Boolean
        Return Komut("UPDATE BELGE SET TOPLUKONTROL = 1 WHERE CAST(FISLOGREF AS TEXT) = @P1 AND (@P2 = '' OR YUKLEMEEMRI_NO = @P2) " &
                     "AND YUKLEMEDURUM = 0", Metin(fislogref), Metin(yuklemeemirno)) > 0
    End Function

    ' Unmarks a document from the bulk loading; if it was loaded that way, its loading is cancelled
    ' too (it returns to the unloaded list). False when it is not in that order.
    <WebMethod()>
    Public Function pda_Yuklemeyi_TopluKontrolIslemiYapilMayacak(fisturu As String, fislogref As String, firmano As String, yuklemeemirno As String) As Boolean
        Dim sonuc As Boolean = False
        Islem(Sub()
                  sonuc = Komut("UPDATE BELGE SET TOPLUKONTROL = 0, YUKLEMEDURUM = 0, KONTROLDURUM = 0, PLAKA = NULL, SOFOR = NULL " &
                                "WHERE CAST(FISLOGREF AS TEXT) = @P1 AND (@P2 = '' OR YUKLEMEEMRI_NO = @P2)",
                                Metin(fislogref), Metin(yuklemeemirno)) > 0
                  If sonuc Then YuklemeSatirlariSifirla(Metin(fislogref), True)
              End Sub)
        Return sonuc
    End Function

    ' ===== Uploads =====

    ' The loaded document sent by Frm_AracaYukleme_KontYeni / …KontYeniLotlu / …Kont_Toplu.
    ' tablo ("tablom"): LINE_LOGREF, DURUM ("0"/"1"/"2"), YUKLENENMIKTAR (NULL = nothing loaded),
    ' MIKTAR. Each line gets its loaded quantity and state; each document of those lines becomes
    ' loaded (YUKLEMEDURUM 1) with the plate, driver (code; a driver name is turned into its code),
    ' loading order, terminal, user and time. fislogref is one document's FISLOGREF, or "T" + the
    ' order number for the bulk loading (then the lines say which documents; the order number is
    ' taken from it when yuklemeemirno is empty). False (nothing saved) for an unknown document
    ' or when no sent line belongs to it.
    <WebMethod()>
    Public Function pda_yukleme_bilgi_al(tablo As DataTable, tur As String, fislogref As String, terminal As String, kullanici As String,
            firma_no As String, donemno As String, plaka As String, yuklemeemirno As String, sofor As String, logo As Boolean) As Boolean
        Return YuklemeBilgiAl(False, tablo, fislogref, terminal, kullanici, plaka, yuklemeemirno, sofor)
    End Function

    ' The checked document sent by Frm_YuklemeKontrol_KontYeni: same table and arguments as
    ' pda_yukleme_bilgi_al; stores the checked quantity/state per line and KONTROLDURUM 1 on the
    ' document.
    <WebMethod()>
    Public Function pda_yuklemekontrol_bilgi_al(tablo As DataTable, tur As String, fislogref As String, terminal As String, kullanici As String,
            firma_no As String, donemno As String, plaka As String, yuklemeemirno As String, sofor As String, logo As Boolean) As Boolean
        Return YuklemeBilgiAl(True, tablo, fislogref, terminal, kullanici, plaka, yuklemeemirno, sofor)
    End Function

    Private Function YuklemeBilgiAl(kontrol As Boolean, tablo As DataTable, fislogref As String, terminal As String, kullanici As String,
                             plaka As String, yuklemeemirno As String, sofor As String) As Boolean
        Dim fis As String = Metin(fislogref), emir As String = Metin(yuklemeemirno)
        Dim toplu As Boolean = fis.StartsWith("T", StringComparison.OrdinalIgnoreCase)
        If toplu AndAlso emir = "" Then emir = fis.Substring(1)
        If Not toplu AndAlso Deger("SELECT FISLOGREF FROM BELGE WHERE CAST(FISLOGREF AS TEXT) = @P1", fis) Is Nothing Then Return False
        Dim satirSql As String = If(kontrol,
            "UPDATE BELGE_SATIR SET KONTROLEDILEN = @P2, KONTROLDURUM = @P3 WHERE LINE_LOGREF = @P1 AND (@P4 = '' OR CAST(FISLOGREF AS TEXT) = @P4)",
            "UPDATE BELGE_SATIR SET YUKLENEN = @P2, YUKLEMEDURUM = @P3 WHERE LINE_LOGREF = @P1 AND (@P4 = '' OR CAST(FISLOGREF AS TEXT) = @P4)")
        Dim belgeler As New List(Of Long)
        Try
            Islem(Sub()
                      For Each r As DataRow In Satirlar(tablo)
                          Dim line As String = Metin(Hucre(r, "LINE_LOGREF", 0))
                          Dim durum As String = Metin(Hucre(r, "DURUM", 1))
                          If durum = "" Then durum = "0"
                          If Komut(satirSql, line, Sayi(Hucre(r, "YUKLENENMIKTAR", 2)), durum, If(toplu, "", fis)) = 0 Then Continue For
                          Dim b As Long = CLng(Deger("SELECT FISLOGREF FROM BELGE_SATIR WHERE LINE_LOGREF = @P1", line))
                          If Not belgeler.Contains(b) Then belgeler.Add(b)
                      Next
                      If belgeler.Count = 0 Then Throw New InvalidOperationException("Gönderilen satırlar bu belgeye ait değil.")
                      For Each b As Long In belgeler
                          If kontrol Then
                              Komut("UPDATE BELGE SET KONTROLDURUM = 1, TERMINAL = @P2, KULLANICI = @P3, ISLEMTARIH = @P4 WHERE FISLOGREF = @P1",
                                    b, Metin(terminal), Metin(kullanici), Date.Now)
                          Else
                              Komut("UPDATE BELGE SET YUKLEMEDURUM = 1, " &
                                    "YUKLEMEEMRI_NO = CASE WHEN @P2 = '' THEN YUKLEMEEMRI_NO ELSE @P2 END, " &
                                    "PLAKA = COALESCE(NULLIF(@P3, ''), (SELECT e.PLAKA FROM YUKLEMEEMRI e WHERE e.NO = BELGE.YUKLEMEEMRI_NO), PLAKA), " &
                                    "SOFOR = COALESCE((SELECT KOD FROM SOFOR WHERE KOD = @P4 OR ADI = @P4 LIMIT 1), NULLIF(@P4, ''), " &
                                    "(SELECT e.SOFOR_KOD FROM YUKLEMEEMRI e WHERE e.NO = BELGE.YUKLEMEEMRI_NO), SOFOR), " &
                                    "TERMINAL = @P5, KULLANICI = @P6, ISLEMTARIH = @P7 WHERE FISLOGREF = @P1",
                                    b, emir, Metin(plaka), Metin(sofor), Metin(terminal), Metin(kullanici), Date.Now)
                          End If
                      Next
                  End Sub)
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ' ===== Loading check =====

    ' Loaded documents not checked yet (dead code on the device): 0 FISLOGREF, 1 FISNO, 2 TARIH,
    ' 3 FISTUR, 4 CARIAD, 5 ADRES, 6 ILILCE, 7 ACIKLAMA, 8 BOLGE_KOD, 9 TUTAR, 10 KG, 11 SUBE,
    ' 12 SEVKADRES.
    <WebMethod()>
    Public Function pda_YuklemeKontrolFis_Liste_Getir(firma As String, donemno As String, kullaniciadi As String) As DataTable
        Return Sorgu("BELGE",
            "SELECT b.FISLOGREF, b.FISNO, b.TARIH, b.FISTUR, b.CARIAD, b.ADRES, b.ILILCE, b.ACIKLAMA, b.BOLGE_KOD, b.TUTAR, b.KG, " &
            "b.SUBE, b.SEVKADRES FROM BELGE b WHERE (@P1 = '' OR b.FIRMANO = @P1) AND (@P2 = '' OR b.DONEMNO IS NULL OR b.DONEMNO = @P2) " &
            "AND b.YUKLEMEDURUM = 1 AND b.KONTROLDURUM = 0 ORDER BY b.SIRANO, b.FISLOGREF", Metin(firma), Metin(donemno))
    End Function

    ' Loaded documents of an order (and/or region) checked (True) or not checked yet (False);
    ' same 19 columns as the loading lists.
    <WebMethod()>
    Public Function pda_AracYuklemeKontrolFisListeGetirYeni(firma As String, donemno As String, KontrolDurum As Boolean, arackodu As String,
            bolge As String, sofor As String, yuklemeemirid As String, kullaniciadi As String) As DataTable
        Return YuklemeBelgeListesi(firma, donemno, yuklemeemirid, bolge, "b.YUKLEMEDURUM = 1 AND b.KONTROLDURUM = @P5", KontrolDurum)
    End Function

    ' Puts a document back to "not checked" (its check was left or cancelled on the device).
    ' False for an unknown document.
    <WebMethod()>
    Public Function pda_YuklemeKontrolu_Yuklenmedi_KonumaAl(fisturu As String, fislogref As String, firmano As String) As Boolean
        Return YuklemeKontrolGeriAl(fislogref)
    End Function

    ' Undoes the check of a checked document (it returns to the unchecked list; its loading stays).
    ' False for an unknown document.
    <WebMethod()>
    Public Function pda_YuklemeKontrol_AracaVeSoforesilAracayuklemeiptal(fisturu As String, fislogref As String, firmano As String) As Boolean
        Return YuklemeKontrolGeriAl(fislogref)
    End Function

    Private Function YuklemeKontrolGeriAl(fislogref As String) As Boolean
        Dim sonuc As Boolean = False
        Islem(Sub()
                  sonuc = Komut("UPDATE BELGE SET KONTROLDURUM = 0 WHERE CAST(FISLOGREF AS TEXT) = @P1", Metin(fislogref)) > 0
                  If sonuc Then Komut("UPDATE BELGE_SATIR SET KONTROLEDILEN = NULL, KONTROLDURUM = '0' WHERE CAST(FISLOGREF AS TEXT) = @P1",
                                      Metin(fislogref))
              End Sub)
        Return sonuc
    End Function

End Class
