' Stand-in for the head-office SOAP web service (deposerviceerp.asmx): lots, shelf addresses and
' production orders. A lot is a LOT row and its location row LOTYERI; the forms carry
' the LOTYERI.ID ("LotUrunYeriId", lot list column 0). The lot forms send the product CODE where
' the proxy says urunlogref/stokkodu.
Partial Public Class Servis

    ' ===== Shelf addresses =====

    ' Address part names: 0 ADI, 1 SEVIYE (1 Bölüm, 2 Blok, 3 Raf, 4 Kat).
    <WebMethod()>
    Public Function pda_AdreslemeBolumleriGetir() As DataTable
        Return Sorgu("ADRESBOLUM", "SELECT ADI, SEVIYE FROM ADRESBOLUM ORDER BY SEVIYE, ADI")
    End Function

    ' Address cells matching the non-empty parts: 0 ID (cell id, sent back as LotAdresYeriId),
    ' 1 BOLUM, 2 BLOK, 3 RAF, 4 KAT, 5 HACIM, 6 MIKTAR (quantity of the open lots placed there).
    <WebMethod()>
    Public Function pda_UrunAdreslemeBolumleriGetirLotaGore(bolumadi As String, blokadi As String, rafadi As String, katadi As String) As DataTable
        Return Sorgu("ADRESYERI",
            "SELECT y.ID, y.BOLUM, y.BLOK, y.RAF, y.KAT, y.HACIM, " &
            "CAST(IFNULL((SELECT SUM(ly.MIKTAR) FROM LOTYERI ly JOIN LOT l ON l.ID = ly.LOT_ID " &
            "WHERE ly.ADRESYERI_ID = y.ID AND ly.IPTAL = 0 AND l.IPTAL = 0), 0) AS REAL) AS MIKTAR " &
            "FROM ADRESYERI y WHERE (@P1 = '' OR y.BOLUM = @P1) AND (@P2 = '' OR y.BLOK = @P2) " &
            "AND (@P3 = '' OR y.RAF = @P3) AND (@P4 = '' OR y.KAT = @P4) ORDER BY y.BOLUM, y.BLOK, y.RAF, y.KAT",
            Metin(bolumadi), Metin(blokadi), Metin(rafadi), Metin(katadi))
    End Function

    ' A product's shelf address (Frm_Urun sends its LOGICALREF; a code works too):
    ' 0 BOLUM, 1 BLOK, 2 RAF, 3 KAT. No rows when none is saved.
    <WebMethod()>
    Public Function pda_UrunAdreslemeBolumleriGetir(firmano As String, urunlogref As String) As DataTable
        Return Sorgu("URUNADRES",
            "SELECT a.BOLUM, a.BLOK, a.RAF, a.KAT FROM URUNADRES a JOIN URUN u ON u.LOGICALREF = a.URUN_LOGREF " &
            "WHERE (CAST(u.LOGICALREF AS TEXT) = @P2 OR u.KODU = @P2) AND (@P1 = '' OR u.FIRMANO = @P1)",
            Metin(firmano), Metin(urunlogref))
    End Function

    ' Saves (replaces) a product's shelf address. Unknown product: nothing is saved.
    <WebMethod()>
    Public Sub pda_UrunAdresKaydiAl(bolum As String, blok As String, raf As String, kat As String, urunlogref As String,
            firmano As String, terminal As String, kullanici As String)
        Dim urun As Object = UrunRef(urunlogref)
        If urun Is Nothing Then Return
        Komut("INSERT OR REPLACE INTO URUNADRES (URUN_LOGREF, BOLUM, BLOK, RAF, KAT, TERMINAL, KULLANICI, TARIH) " &
              "VALUES (@P1, @P2, @P3, @P4, @P5, @P6, @P7, @P8)",
              urun, Metin(bolum), Metin(blok), Metin(raf), Metin(kat), Metin(terminal), Metin(kullanici), Date.Now)
    End Sub

    ' ===== Lot lists =====

    ' Open lots: 0 ID (LotUrunYeriId), 1 LOTNO, 2 URUNKOD, 3 URUNADI, 4 MIKTAR (stock, base unit),
    ' 5 BIRIM1, 6 BIRIM2, 7 KOLIICI, 8 BOLUM, 9 BLOK, 10 RAF, 11 KAT (empty when not placed),
    ' 12 KULLANILAN, 13 ILKMIKTAR, 14 SKT, 15 URETIMTARIHI, 16 PARTINO, 17 ADRESYERI_ID.
    ' aranan "" = all. detayliara False: the lot number (a scanned lot barcode) exactly, else the
    ' lots whose number starts with it, or an address written "Bölüm-Blok-Raf-Kat". detayliara
    ' True: lot no, product code/name/barcode, batch no or address containing the text.
    <WebMethod()>
    Public Function pda_LotListesiGetir(firmano As String, logo As Boolean, aranan As String, detayliara As Boolean) As DataTable
        Return Sorgu("LOTLAR",
            "SELECT ly.ID, l.LOTNO, l.URUNKOD, u.ADI AS URUNADI, ly.MIKTAR, u.BIRIM1, u.BIRIM2, u.KOLIICI, " &
            "a.BOLUM, a.BLOK, a.RAF, a.KAT, ly.KULLANILAN, l.ILKMIKTAR, l.SKT, l.URETIMTARIHI, l.PARTINO, ly.ADRESYERI_ID " &
            "FROM LOTYERI ly JOIN LOT l ON l.ID = ly.LOT_ID LEFT JOIN URUN u ON u.KODU = l.URUNKOD " &
            "LEFT JOIN ADRESYERI a ON a.ID = ly.ADRESYERI_ID " &
            "WHERE ly.IPTAL = 0 AND l.IPTAL = 0 AND (@P1 = '' OR l.FIRMANO = @P1) AND (@P2 = '' " &
            " OR (@P3 = 0 AND (l.LOTNO = @P2 OR (a.BOLUM || '-' || a.BLOK || '-' || a.RAF || '-' || a.KAT) = @P2 " &
            "     OR (NOT EXISTS (SELECT 1 FROM LOT x WHERE x.LOTNO = @P2) AND l.LOTNO LIKE @P2 || '%'))) " &
            " OR (@P3 = 1 AND (l.LOTNO LIKE '%' || @P2 || '%' OR l.URUNKOD LIKE '%' || @P2 || '%' OR u.ADI LIKE '%' || @P2 || '%' " &
            "     OR u.BARKODU = @P2 OR u.BARKODU2 = @P2 OR u.BARKODU3 = @P2 OR l.PARTINO LIKE '%' || @P2 || '%' " &
            "     OR (a.BOLUM || '-' || a.BLOK || '-' || a.RAF || '-' || a.KAT) LIKE '%' || @P2 || '%'))) " &
            "ORDER BY l.LOTNO",
            Metin(firmano), Metin(aranan), detayliara)
    End Function

    ' Open lots of one product (by code) that still hold stock, earliest expiry first:
    ' 0 ID (LotUrunYeriId), 1 LOTNO, 2 BOLUM, 3 BLOK, 4 RAF, 5 KAT, 6 URUNKOD, 7 URUNADI,
    ' 8 MIKTAR (base unit), 9 BIRIM1, 10 BIRIM2, 11 KOLIICI, 12 KOLI (MIKTAR / KOLIICI), 13 SKT.
    <WebMethod()>
    Public Function pda_LotListesiGetirUruneGore(firmano As String, logo As Boolean, arananUrunKodu As String) As DataTable
        Return Sorgu("LOTLAR",
            "SELECT ly.ID, l.LOTNO, a.BOLUM, a.BLOK, a.RAF, a.KAT, l.URUNKOD, u.ADI AS URUNADI, ly.MIKTAR, " &
            "u.BIRIM1, u.BIRIM2, u.KOLIICI, CAST(ly.MIKTAR * 1.0 / IFNULL(NULLIF(u.KOLIICI, 0), 1) AS REAL) AS KOLI, l.SKT " &
            "FROM LOTYERI ly JOIN LOT l ON l.ID = ly.LOT_ID LEFT JOIN URUN u ON u.KODU = l.URUNKOD " &
            "LEFT JOIN ADRESYERI a ON a.ID = ly.ADRESYERI_ID " &
            "WHERE ly.IPTAL = 0 AND l.IPTAL = 0 AND ly.MIKTAR > 0 AND l.URUNKOD = @P2 AND (@P1 = '' OR l.FIRMANO = @P1) " &
            "ORDER BY l.SKT, l.LOTNO",
            Metin(firmano), Metin(arananUrunKodu))
    End Function

    ' ===== Opening lots =====

    ' The next lot number ("LT" + 6 digits), counted in AYAR 'SONLOTNO'; each call gives a new one.
    <WebMethod()>
    Public Function pda_LotNumarasiGetir(firmano As String) As String
        Dim lotno As String = ""
        Islem(Sub()
                  Dim n As Long = CLng(Sayi(Deger("SELECT DEGER FROM AYAR WHERE AD = 'SONLOTNO'")))
                  Do
                      n += 1
                      lotno = "LT" & n.ToString("000000")
                  Loop While Deger("SELECT ID FROM LOT WHERE LOTNO = @P1", lotno) IsNot Nothing
                  Komut("INSERT OR REPLACE INTO AYAR (AD, DEGER) VALUES ('SONLOTNO', @P1)", n.ToString())
              End Sub)
        Return lotno
    End Function

    ' Opens an unplaced lot of anamiktar (base unit) of the product (code). False for an unknown
    ' product, a quantity <= 0, an empty or already used lot number.
    <WebMethod()>
    Public Function pda_UrunLotAcVeKaydet(urunlogref As String, firmano As String, terminal As String, kullanici As String,
            anamiktar As Double, birimmiktari As Double, sktdate As Date, yerlestirilecektendus As Boolean, lotno As String,
            UretimTarihi As Date, Partino As String) As Boolean
        Return LotAc(UrunKodu(urunlogref), firmano, terminal, kullanici, anamiktar, sktdate, lotno, UretimTarihi, Partino,
                     "", "", "", "", "", Nothing, "")
    End Function

    ' Opens a production lot for a production-order line (SiparisDetayID = URETIMEMRI_SATIR.ID);
    ' the line's produced quantity grows by anamiktar. Same refusals as pda_UrunLotAcVeKaydet.
    <WebMethod()>
    Public Function pda_UrunLotAcVeKaydetUretim(stokkodu As String, firmano As String, terminal As String, kullanici As String,
            anamiktar As Double, birimmiktari As Double, sktdate As Date, yerlestirilecektendus As Boolean, lotno As String,
            UretimTarihi As Date, Partino As String, PersonelNo As String, PersonelAdi As String, MakineNo As String,
            MakineAdi As String, Vardiya As String, SiparisDetayID As String, CariHesap As String) As Boolean
        Dim satirId As Object = Deger("SELECT ID FROM URETIMEMRI_SATIR WHERE CAST(ID AS TEXT) = @P1", Metin(SiparisDetayID))
        Dim kod As String = UrunKodu(stokkodu)
        Dim cari As String = Metin(CariHesap)
        If satirId IsNot Nothing Then
            If kod = "" Then kod = Metin(Deger("SELECT URUNKOD FROM URETIMEMRI_SATIR WHERE ID = @P1", satirId))
            If cari = "" Then cari = Metin(Deger("SELECT e.CARIHESAP FROM URETIMEMRI e JOIN URETIMEMRI_SATIR s ON s.EMIR_ID = e.ID WHERE s.ID = @P1", satirId))
        End If
        Return LotAc(kod, firmano, terminal, kullanici, anamiktar, sktdate, lotno, UretimTarihi, Partino,
                     PersonelNo, PersonelAdi, MakineNo, MakineAdi, Vardiya, satirId, cari)
    End Function

    Private Function LotAc(urunkod As String, firmano As String, terminal As String, kullanici As String, anamiktar As Double,
            skt As Date, lotno As String, uretimTarihi As Date, partino As String, personelKod As String, personelAdi As String,
            makineKod As String, makineAdi As String, vardiya As String, siparisSatirId As Object, cari As String) As Boolean
        Dim no As String = Metin(lotno)
        If urunkod = "" OrElse no = "" OrElse anamiktar <= 0 Then Return False
        If Deger("SELECT ID FROM LOT WHERE LOTNO = @P1", no) IsNot Nothing Then Return False
        Try
            Islem(Sub()
                      Dim lotId As Long = Ekle(
                          "INSERT INTO LOT (LOTNO, URUNKOD, ILKMIKTAR, SKT, URETIMTARIHI, PARTINO, URETIMSIPARIS_ID, PERSONELKOD, " &
                          "PERSONELADI, MAKINEKOD, MAKINEADI, VARDIYA, CARIHESAP, TERMINAL, KULLANICI, FIRMANO, TARIH, IPTAL) " &
                          "VALUES (@P1, @P2, @P3, @P4, @P5, @P6, @P7, @P8, @P9, @P10, @P11, @P12, @P13, @P14, @P15, @P16, @P17, 0)",
                          no, urunkod, anamiktar, skt.Date, uretimTarihi.Date, Metin(partino), siparisSatirId, Metin(personelKod),
                          Metin(personelAdi), Metin(makineKod), Metin(makineAdi), Metin(vardiya), cari, Metin(terminal),
                          Metin(kullanici), If(Metin(firmano) = "", "1", Metin(firmano)), Date.Now)
                      Dim yerId As Long = Ekle("INSERT INTO LOTYERI (LOT_ID, ADRESYERI_ID, MIKTAR, KULLANILAN, IPTAL) VALUES (@P1, NULL, @P2, 0, 0)",
                                               lotId, anamiktar)
                      Komut("INSERT INTO LOTHAREKET (LOTYERI_ID, MIKTAR, CIKISREFERANS, FISTUR, ACIKLAMA, TARIH) VALUES (@P1, @P2, NULL, NULL, @P3, @P4)",
                            yerId, anamiktar, Trim("Lot açıldı " & Metin(partino)), Date.Now)
                      If siparisSatirId IsNot Nothing Then
                          Komut("UPDATE URETIMEMRI_SATIR SET URETILEN = IFNULL(URETILEN, 0) + @P1 WHERE ID = @P2", anamiktar, siparisSatirId)
                      End If
                  End Sub)
        Catch
            Return False
        End Try
        Return True
    End Function

    ' ===== Placing, adding, taking, cancelling =====

    ' Places the lot (LOTYERI id) on the address cell LotAdresYeriId, or, when that id is not a
    ' cell, on the cell with these four parts. False for an open lot or a cell not found.
    <WebMethod()>
    Public Function pda_UrunLotYerlestir(bolum As String, blok As String, raf As String, kat As String, terminal As String,
            kullanici As String, tbllotyeriIdsi As Integer, LotAdresYeriId As Integer) As Boolean
        Dim hucre As Object = Deger("SELECT ID FROM ADRESYERI WHERE ID = @P1", LotAdresYeriId)
        If hucre Is Nothing Then
            hucre = Deger("SELECT ID FROM ADRESYERI WHERE BOLUM = @P1 AND BLOK = @P2 AND RAF = @P3 AND KAT = @P4",
                          Metin(bolum), Metin(blok), Metin(raf), Metin(kat))
        End If
        If hucre Is Nothing OrElse AcikLotYeri(tbllotyeriIdsi) Is Nothing Then Return False
        Islem(Sub()
                  Komut("UPDATE LOTYERI SET ADRESYERI_ID = @P1 WHERE ID = @P2", hucre, tbllotyeriIdsi)
                  Komut("INSERT INTO LOTHAREKET (LOTYERI_ID, MIKTAR, CIKISREFERANS, FISTUR, ACIKLAMA, TARIH) VALUES (@P1, 0, NULL, NULL, @P2, @P3)",
                        tbllotyeriIdsi, "Adrese yerleştirildi " & Metin(bolum) & "-" & Metin(blok) & "-" & Metin(raf) & "-" & Metin(kat) &
                        " (" & Metin(kullanici) & ")", Date.Now)
              End Sub)
        Return True
    End Function

    ' Adds anamiktar (base unit) to an open lot; its initial quantity grows too.
    <WebMethod()>
    Public Function pda_UrunLotaMiktarEkleme(LotUrunYeriId As Integer, anamiktar As Double, birimmiktari As Double, ekaciklama As String) As Boolean
        Dim lotId As Object = AcikLotYeri(LotUrunYeriId)
        If lotId Is Nothing OrElse anamiktar <= 0 Then Return False
        Islem(Sub()
                  Komut("UPDATE LOTYERI SET MIKTAR = MIKTAR + @P1 WHERE ID = @P2", anamiktar, LotUrunYeriId)
                  Komut("UPDATE LOT SET ILKMIKTAR = IFNULL(ILKMIKTAR, 0) + @P1 WHERE ID = @P2", anamiktar, lotId)
                  Komut("INSERT INTO LOTHAREKET (LOTYERI_ID, MIKTAR, CIKISREFERANS, FISTUR, ACIKLAMA, TARIH) VALUES (@P1, @P2, NULL, NULL, @P3, @P4)",
                        LotUrunYeriId, anamiktar, Metin(ekaciklama), Date.Now)
              End Sub)
        Return True
    End Function

    ' Takes anamiktar (base unit) from an open lot (correction, picking, loading). With
    ' asillotmiktaridegissin the initial quantity shrinks too (a correction). False when the lot
    ' is not open or holds less than asked.
    <WebMethod()>
    Public Function pda_UrunLottanMiktarCikar(LotUrunYeriId As Integer, anamiktar As Double, birimmiktari As Double, cikisreferans As String,
            fistur As Integer, ekaciklama As String, asillotmiktaridegissin As Boolean) As Boolean
        Dim lotId As Object = AcikLotYeri(LotUrunYeriId)
        If lotId Is Nothing OrElse anamiktar <= 0 Then Return False
        Dim eldeki As Double = Sayi(Deger("SELECT MIKTAR FROM LOTYERI WHERE ID = @P1", LotUrunYeriId))
        If anamiktar > eldeki + 0.0001 Then Return False
        Islem(Sub()
                  Komut("UPDATE LOTYERI SET MIKTAR = MIKTAR - @P1 WHERE ID = @P2", anamiktar, LotUrunYeriId)
                  If asillotmiktaridegissin Then
                      Komut("UPDATE LOT SET ILKMIKTAR = IFNULL(ILKMIKTAR, 0) - @P1 WHERE ID = @P2", anamiktar, lotId)
                  End If
                  Komut("INSERT INTO LOTHAREKET (LOTYERI_ID, MIKTAR, CIKISREFERANS, FISTUR, ACIKLAMA, TARIH) VALUES (@P1, @P2, @P3, @P4, @P5, @P6)",
                        LotUrunYeriId, -anamiktar, Metin(cikisreferans), fistur, Metin(ekaciklama), Date.Now)
              End Sub)
        Return True
    End Function

    ' yerlestirmemiseal True: takes the lot off its address (back to unplaced). False: cancels the
    ' lot; it leaves every list. The lot is found by LotUrunYeriId, else by lot number.
    <WebMethod()>
    Public Function pda_UrunLotIptalEt(LotUrunYeriId As Integer, yerlestirmemiseal As Boolean, miktar As Double, urunkodu As String, lotno As String) As Boolean
        Dim yerId As Object = If(AcikLotYeri(LotUrunYeriId) IsNot Nothing, CObj(CLng(LotUrunYeriId)),
            Deger("SELECT ly.ID FROM LOTYERI ly JOIN LOT l ON l.ID = ly.LOT_ID WHERE l.LOTNO = @P1 AND ly.IPTAL = 0 AND l.IPTAL = 0",
                  Metin(lotno)))
        If yerId Is Nothing Then Return False
        Dim lotId As Object = Deger("SELECT LOT_ID FROM LOTYERI WHERE ID = @P1", yerId)
        Islem(Sub()
                  If yerlestirmemiseal Then
                      Komut("UPDATE LOTYERI SET ADRESYERI_ID = NULL WHERE ID = @P1", yerId)
                      Komut("INSERT INTO LOTHAREKET (LOTYERI_ID, MIKTAR, CIKISREFERANS, FISTUR, ACIKLAMA, TARIH) VALUES (@P1, 0, NULL, NULL, 'Yerleşmemişe alındı', @P2)",
                            yerId, Date.Now)
                  Else
                      Komut("INSERT INTO LOTHAREKET (LOTYERI_ID, MIKTAR, CIKISREFERANS, FISTUR, ACIKLAMA, TARIH) " &
                            "SELECT ID, -MIKTAR, NULL, NULL, 'Lot iptal edildi', @P2 FROM LOTYERI WHERE ID = @P1", yerId, Date.Now)
                      Komut("UPDATE LOTYERI SET IPTAL = 1 WHERE ID = @P1", yerId)
                      Komut("UPDATE LOT SET IPTAL = 1 WHERE ID = @P1 AND NOT EXISTS (SELECT 1 FROM LOTYERI WHERE LOT_ID = @P1 AND IPTAL = 0)", lotId)
                  End If
              End Sub)
        Return True
    End Function

    ' ===== Production orders, staff, machines =====

    ' Open production-order lines (not fully produced) whose order no, product code/name, customer
    ' or country contains the text: 0 ID (SiparisDetayID), 1 URUN_LOGREF, 2 URUNKOD, 3 URUNADI,
    ' 4 MIKTAR (ordered, base unit), 5 BIRIM (unit-2 name), 6 KALAN (still to produce, base unit),
    ' 7 KOLIICI (unit-2 multiplier), 8 ACIKLAMA, 9 CARIHESAP, 10 FISNO, 11 ONCELIK, 12 TERMIN, 13 ULKE.
    <WebMethod()>
    Public Function pda_UretimSiparisiGetir(firmano As String, logo As Boolean, aranan As String, donemno As String) As DataTable
        Return Sorgu("URETIMSIPARIS",
            "SELECT s.ID, u.LOGICALREF AS URUN_LOGREF, s.URUNKOD, u.ADI AS URUNADI, s.MIKTAR, u.BIRIM2 AS BIRIM, " &
            "CAST(s.MIKTAR - IFNULL(s.URETILEN, 0) AS REAL) AS KALAN, u.KOLIICI, s.ACIKLAMA, e.CARIHESAP, e.FISNO, " &
            "s.ONCELIK, s.TERMIN, e.ULKE " &
            "FROM URETIMEMRI_SATIR s JOIN URETIMEMRI e ON e.ID = s.EMIR_ID LEFT JOIN URUN u ON u.KODU = s.URUNKOD " &
            "WHERE s.MIKTAR - IFNULL(s.URETILEN, 0) > 0 AND (@P1 = '' OR e.FIRMANO = @P1) AND (@P2 = '' " &
            " OR e.FISNO LIKE '%' || @P2 || '%' OR s.URUNKOD LIKE '%' || @P2 || '%' OR u.ADI LIKE '%' || @P2 || '%' " &
            " OR e.CARIHESAP LIKE '%' || @P2 || '%' OR e.ULKE LIKE '%' || @P2 || '%') " &
            "ORDER BY s.ONCELIK, s.TERMIN, s.ID",
            Metin(firmano), Metin(aranan))
    End Function

    ' Staff: 0 KOD, 1 ADI (name or code containing the text; all when empty).
    <WebMethod()>
    Public Function pda_PersonelleriGetir(firmano As String, logo As Boolean, aranan As String, donemno As String) As DataTable
        Return Sorgu("PERSONEL", "SELECT KOD, ADI FROM PERSONEL WHERE KOD LIKE @P1 OR ADI LIKE @P1 ORDER BY KOD",
                     "%" & Metin(aranan) & "%")
    End Function

    ' Machines: 0 KOD, 1 ADI (name or code containing the text; all when empty).
    <WebMethod()>
    Public Function pda_MakineleriGetir(firmano As String, logo As Boolean, aranan As String, donemno As String) As DataTable
        Return Sorgu("MAKINE", "SELECT KOD, ADI FROM MAKINE WHERE KOD LIKE @P1 OR ADI LIKE @P1 ORDER BY KOD",
                     "%" & Metin(aranan) & "%")
    End Function

    ' ===== Helpers =====

    ' LOT.ID of an open (not cancelled) lot location, or Nothing.
    Private Function AcikLotYeri(lotYeriId As Integer) As Object
        Return Deger("SELECT ly.LOT_ID FROM LOTYERI ly JOIN LOT l ON l.ID = ly.LOT_ID WHERE ly.ID = @P1 AND ly.IPTAL = 0 AND l.IPTAL = 0",
                     lotYeriId)
    End Function

    ' Product code of a code or LOGICALREF; "" when unknown.
    Private Function UrunKodu(kodVeyaRef As String) As String
        Return Metin(Deger("SELECT KODU FROM URUN WHERE KODU = @P1 OR CAST(LOGICALREF AS TEXT) = @P1 ORDER BY KODU = @P1 DESC LIMIT 1",
                           Metin(kodVeyaRef)))
    End Function

    ' LOGICALREF of a LOGICALREF or code; Nothing when unknown.
    Private Function UrunRef(refVeyaKod As String) As Object
        Return Deger("SELECT LOGICALREF FROM URUN WHERE CAST(LOGICALREF AS TEXT) = @P1 OR KODU = @P1 " &
                     "ORDER BY CAST(LOGICALREF AS TEXT) = @P1 DESC LIMIT 1", Metin(refVeyaKod))
    End Function

End Class
