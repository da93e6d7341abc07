' Drives a handheld picking check for one slip, identified by the shared gelen_fislogref and
' gelen_tur fields that the caller sets before showing the form. On load, the slip's lines are
' fetched from the web service and copied into the local TBL_TOPLAMADETAY table, unless the user
' keeps an earlier local copy; the grid is then filled from that table. A scan or manual search
' finds a line by barcode, code, ID or lot, and shows the remaining quantity as boxes and units. A
' save adds the entered amount to YUKLENENMIKTAR and records any lot picking in listViewLotlar.
' Finishing deducts those lots on the service, reports the local lines, deletes them and refreshes
' the calling form; cancelling reports the slip as not picked.
Imports Intermec.DataCollection
Imports System.Data.SqlServerCe

Public Class Frm_Toplama_KontYeniLotlu
    ''' <summary>
    ''' Scanner created in the constructor; it stays Nothing when creation throws, and the closing
    ''' handler disposes it.
    ''' </summary>
    Private brc As BarcodeReader

    ''' <summary>
    ''' Slip context written by the caller before the form loads; every local query filters
    ''' TBL_TOPLAMADETAY on gelen_fislogref and gelen_tur, with Nothing replaced by an empty string.
    ''' </summary>
    Public Shared gelen_no As String
    Public Shared gelen_tarih As DateTime
    Public Shared gelen_cari As String
    Public Shared gelen_adres As String
    Public Shared gelen_ililce As String
    Public Shared gelen_aciklama As String
    Public Shared gelen_tur As String
    Public Shared gelen_fislogref As String
    Public Shared gelen_YuklemeEmirNo As String
    ''' <summary>
    ''' Parent form whose yenile() is called after finishing or cancelling, so it must be set before
    ''' any of those paths run.
    ''' </summary>
    Public Shared gelentoplamaoturumagore As Frm_ToplamaOturumagoreYeni

    ''' <summary>
    ''' Number of lines the service returned at load; it bounds the unpicked count at finish.
    ''' </summary>
    Dim yuklenecekkalemsayisi As Integer
    ''' <summary>
    ''' ID of the line found by the last lookup, as text; an empty string means no line is selected,
    ''' and the save handler then refuses to write.
    ''' </summary>
    Dim kontrolEdilenId As String
    ''' <summary>
    ''' CARPAN of the selected line, multiplied by the box count on save; it falls back to 1.
    ''' </summary>
    Dim kontrolEdilenCarpan As Double

    ''' <summary>
    ''' Remaining quantity (MIKTAR - YUKLENENMIKTAR) of the selected line at lookup time, taken
    ''' before any lot cap; the save compares the entered total against it to choose DURUM 1 or 2.
    ''' </summary>
    Dim Asilmiktar As Double
    ''' <summary>
    ''' Lot number and lot ID from the last LotBul. urun_bul clears both, so a save adds a row to
    ''' listViewLotlar only after a lot lookup.
    ''' </summary>
    Dim KontrolEdilenLot, KontrolEdilenLotId As String

    Public Sub New()
        MyBase.New()
        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()
        '
        ' Enable Barcode Reading during initialization.
        '
        Try
            ' Any failure while creating the reader is swallowed, leaving brc Nothing so the form
            ' still works through manual search.
            brc = New Intermec.DataCollection.BarcodeReader
            If Not brc Is Nothing Then
                AddHandler brc.BarcodeRead, AddressOf brc_BarcodeReadEvent
                ' Continuous reading; each read raises BarcodeRead, which brc_BarcodeReadEvent
                ' handles.
                brc.ThreadedRead(True)
            End If
        Catch

        End Try

    End Sub 'New

    ''' <summary>
    ''' Resets the selection state and disables save before syncing, so no stale line can be saved.
    ''' The sync must finish before listele(True), which reads the local table that the sync fills.
    ''' </summary>
    Private Sub Frm_sayim_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        kontrolEdilenId = ""
        kontrolEdilenCarpan = 1
        buttonKaydet.Enabled = False
        merkezden_yukleme_al()

        textBox_bilgicari.Text = gelen_cari
        dateTime_bilgitarih.Value = gelen_tarih
        textBox_bilgiaciklama.Text = gelen_aciklama
        text_bilgino.Text = gelen_no
        textBox_bilgiililce.Text = gelen_ililce
        ' True makes this the only listing that adds the smartGrid1 column and runs the
        ' empty-barcode check.
        listele(True)

    End Sub

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Closes without informing the service and leaves the local lines in place.
    ''' </summary>
    Private Sub menuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' True only when Integer.Parse accepts the text, so decimals such as "12.5" or an empty string
    ''' give False. Within this class it takes precedence over the VB IsNumeric function.
    ''' </summary>
    Public Function IsNumeric(ByVal strDeger As String) As Boolean
        Try
            Integer.Parse(strDeger)
        Catch
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Shows the on-screen keyboard while a text box has focus; the LostFocus handler below hides
    ''' it again.
    ''' </summary>
    Private Sub text_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ınputPanel1.Enabled = True
    End Sub
    Private Sub text_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ınputPanel1.Enabled = False
    End Sub


    ''' <summary>
    ''' Finish handler: confirms, counts the unpicked lines, asks again if any remain, then calls
    ''' merkeze_aktar.
    ''' </summary>
    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Answering anything but Yes returns here with nothing sent.
        If MessageBox.Show("Toplandı Olarak Bildirilecek.Onaylıyormusunuz?", "Dikkat.", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        ' Clears the DURUM=0 filter so the grid is not limited to unpicked rows when it is
        ' counted.
        checkBox1.Checked = False
        Dim toplanmamis As Integer = 0
        Dim d As Integer = 0
        ' Column 0 of the grid is DURUM, which listele rewrites as "T" for picked and "B"
        ' otherwise, so partial lines count as unpicked. The loop stops at whichever is smaller:
        ' the service line count or the number of grid rows.
        While d < yuklenecekkalemsayisi AndAlso d < CType(dataGrid_URUN.DataSource, DataTable).Rows.Count
            If dataGrid_URUN(d, 0).ToString = "B" Then
                toplanmamis = toplanmamis + 1
            End If
            d = d + 1
        End While
        If toplanmamis > 0 Then
            If MessageBox.Show(toplanmamis.ToString + " Kalem Toplanmayan Ürünler Var.Tamamlansınmı?", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        merkeze_aktar()

    End Sub
    ''' <summary>
    ''' Finish flow. The local lines are read first. Lot deductions then run one by one on the
    ''' service. Only if all of them succeed is the line snapshot sent, and only if that send
    ''' returns True are the local rows deleted and the form closed.
    ''' </summary>
    Private Sub merkeze_aktar()

        ' Snapshot of the local lines sent with the report. A failed read shows the error and
        ' nothing is sent.
        Dim TBL_TOPLANAN As New DataTable("tablom")
        Dim dbAdapter As New SqlCeDataAdapter("SELECT LINE_LOGREF,DURUM,YUKLENENMIKTAR,MIKTAR FROM TBL_TOPLAMADETAY WHERE FISLOGREF LIKE @FIS AND TUR LIKE @TUR ", Frm_Menu.baglantim)
        ' A LIKE value with no % or _ matches the whole text, so these filters act as equality on
        ' the slip keys.
        dbAdapter.SelectCommand.Parameters.Add("@FIS", SqlDbType.NVarChar).Value = If(gelen_fislogref, "")
        dbAdapter.SelectCommand.Parameters.Add("@TUR", SqlDbType.NVarChar).Value = If(gelen_tur, "")
        Try
            dbAdapter.Fill(TBL_TOPLANAN)
        Catch e As Exception
            MessageBox.Show(e.Message)
            Exit Sub
        Finally
            dbAdapter.SelectCommand.Dispose()
            dbAdapter.Dispose()
        End Try
        Try
            ' Opens the service session before the lot calls and the report below.
            Frm_Menu.depo_webservis.OturumAc()
            Try
                Dim lotlusats As Integer = 0
                ' The index advances only for rows that are skipped. A deducted row is removed, so
                ' the next row slides into the same index. Example: with three rows that all carry
                ' lot IDs, each is removed at index 0, and the loop ends when the count reaches 0.
                While lotlusats < listViewLotlar.Items.Count
                    Dim id As Integer = 0
                    Dim miktar As Double = 0

                    Try
                        ' SubItems(2) is the lot ID and SubItems(1) the quantity written by
                        ' buttonKaydet_Click; an unparseable value leaves 0.
                        id = Convert.ToInt32(listViewLotlar.Items(lotlusats).SubItems(2).Text)
                    Catch

                    End Try
                    Try
                        miktar = Convert.ToDouble(listViewLotlar.Items(lotlusats).SubItems(1).Text)
                    Catch

                    End Try
                    ' Rows whose lot ID is 0 are neither deducted nor removed, so they stay in the
                    ' list.
                    If id <> 0 Then
                        'lot numaradanveriliyor.
                        Dim fisturuint As Integer = 0
                        Try
                            ' A non-numeric gelen_tur sends type 0.
                            fisturuint = Convert.ToInt32(gelen_tur)
                        Catch

                        End Try
                        ' On a failed deduction the method stops. Rows already deducted were
                        ' removed, so a retry resends only the rest; nothing is reported or
                        ' deleted.
                        If Not Frm_Menu.depo_webservis.pda_UrunLottanMiktarCikar(id, miktar, 0, gelen_fislogref, fisturuint, "Ürün Sevkiyata Hazırlık", False) Then
                            MessageBox.Show("Hata : " + listViewLotlar.Items(lotlusats).Text + " Lot Numarasından Ürün Çıkışı Olmadı.")
                            Exit Sub
                        End If
                        ' Removing the row as soon as its deduction succeeds keeps a later retry
                        ' from deducting the same lot twice.
                        listViewLotlar.Items.RemoveAt(lotlusats)
                        Continue While
                    End If


                    lotlusats = lotlusats + 1
                End While
            Catch
                ' Service exceptions in the loop go to the outer handler, which shows the
                ' connection message.
                Throw
            End Try
            'Merkeze Bilgi Gönderiliyor.
            If Frm_Menu.depo_webservis.pda_kontrol_bilgi_al(TBL_TOPLANAN, gelen_tur, gelen_fislogref, Frm_Menu.TerminalAdi, Frm_Menu.KullaniciAdi, Frm_Menu.FirmaNo, Frm_Menu.DonemNo) Then


                'Tablolardan bilgi silniyor.
                Dim komut As New SqlCeCommand
                komut.Connection = Frm_Menu.baglantim
                ' Header rows are filtered on the column FISTUR, while detail rows use TUR.
                komut.CommandText = "DELETE FROM TBL_TOPLAMA WHERE FISLOGREF LIKE @FIS AND FISTUR LIKE @TUR  "
                komut.Parameters.Add("@FIS", SqlDbType.NVarChar).Value = If(gelen_fislogref, "")
                komut.Parameters.Add("@TUR", SqlDbType.NVarChar).Value = If(gelen_tur, "")
                Try
                    komut.ExecuteNonQuery()

                Finally
                    komut.Dispose()
                    ' Declared inside the Finally, so the detail rows are deleted even when the
                    ' header delete throws.
                    Dim komut_2 As New SqlCeCommand
                    komut_2.Connection = Frm_Menu.baglantim
                    komut_2.CommandText = "DELETE FROM TBL_TOPLAMADETAY WHERE FISLOGREF LIKE @FIS AND TUR LIKE @TUR  "
                    komut_2.Parameters.Add("@FIS", SqlDbType.NVarChar).Value = If(gelen_fislogref, "")
                    komut_2.Parameters.Add("@TUR", SqlDbType.NVarChar).Value = If(gelen_tur, "")
                    Try
                        komut_2.ExecuteNonQuery()
                    Finally
                        komut_2.Dispose()
                        ' Refresh and close sit in the innermost Finally and run even if a delete
                        ' throws; such an exception then still reaches the outer Catch and its
                        ' message.
                        gelentoplamaoturumagore.yenile()
                        Me.Close()
                    End Try

                End Try

            Else
                MessageBox.Show("Dikkat Merkeze Aktarımda Hata!!!")
            End If
        Catch e As Exception
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı! " & e.Message.ToString, "Dikkat!")
        End Try

    End Sub

    ''' <summary>
    ''' Loads the slip's lines from the service and reconciles them with the local table. With no
    ''' local rows, every service line is inserted. With local rows, a count mismatch triggers a
    ''' warning, and the user chooses whether to continue the saved picking or rebuild it. A rebuild
    ''' deletes the local rows and inserts the service lines again with DURUM 0 and YUKLENENMIKTAR
    ''' 0.
    ''' </summary>
    Private Sub merkezden_yukleme_al()
        'MERKEZDEN SEVKİYATİN YÜKLENECEK DETAYLARINI AL
        Dim yuklenecekler_veritabani As New DataTable
        Try
            Frm_Menu.depo_webservis.OturumAc()
            yuklenecekler_veritabani = Frm_Menu.depo_webservis.pda_ToplamaFisDetayiGetirLotlu(gelen_tur, gelen_fislogref, Frm_Menu.FirmaNo, Frm_Menu.Logo)

        Catch
            ' On failure nothing local changes, and yuklenecekkalemsayisi keeps its earlier value,
            ' which is 0 on first load.
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı!", "Bağlantı Hatası!")
            Exit Sub
        End Try
        ' Set before the local read, so the finish count is bounded by the service's line count.
        yuklenecekkalemsayisi = yuklenecekler_veritabani.Rows.Count

        ' Only the row count of this read is used, to tell whether the device already holds a
        ' saved picking for this FISLOGREF and TUR.
        Dim dbAdapter As New SqlCeDataAdapter("SELECT URUNAD,MIKTAR,CARPAN,BARKOD1,BARKOD2,ID,DURUM,MIKTAR/CARPAN AS [KOLI],BRM1,BRM2,ADRES FROM TBL_TOPLAMADETAY WHERE FISLOGREF LIKE @FIS AND TUR LIKE @TUR ", Frm_Menu.baglantim)
        dbAdapter.SelectCommand.Parameters.Add("@FIS", SqlDbType.NVarChar).Value = If(gelen_fislogref, "")
        dbAdapter.SelectCommand.Parameters.Add("@TUR", SqlDbType.NVarChar).Value = If(gelen_tur, "")

        Dim TBL_URUNLER As New DataTable
        Try
            dbAdapter.Fill(TBL_URUNLER)

        Catch e As Exception
            MessageBox.Show(e.Message)
        Finally
            dbAdapter.SelectCommand.Dispose()
            dbAdapter.Dispose()
        End Try
        Dim kayitvar As Boolean = False
        If TBL_URUNLER.Rows.Count > 0 Then
            kayitvar = True

        End If
        If kayitvar Then
            ' Only the number of lines is compared; the same count with changed contents passes
            ' without a warning.
            If TBL_URUNLER.Rows.Count = yuklenecekler_veritabani.Rows.Count Then
            Else
                MessageBox.Show("Bu Toplamanın Önceki Kaydından Sonra İçinde Değişiklikler Yapılmış! " & vbLf & " Toplamayı Yeniden Yapınız! Kayıttan Devam Etmeniz Toplamada Eksik Veya Fazla Ürün Toplanmasına Sebep Olabilir.", "Dikkat!")
            End If


        End If

        If kayitvar Then
            ' Yes keeps the local rows and their picked amounts; No rebuilds them from the
            ' service.
            Dim sec As DialogResult = MessageBox.Show("Bu Toplama Önceden Kayıt Edilmiş Devam Etmek İstiyormusunuz?", "Dikkat", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            If sec = Windows.Forms.DialogResult.No Then
                Dim KOMUT As New SqlCeCommand
                KOMUT.Connection = Frm_Menu.baglantim
                KOMUT.CommandText = "DELETE FROM TBL_TOPLAMADETAY WHERE FISLOGREF LIKE @FIS AND TUR LIKE @TUR  "
                KOMUT.Parameters.Add("@FIS", SqlDbType.NVarChar).Value = If(gelen_fislogref, "")
                KOMUT.Parameters.Add("@TUR", SqlDbType.NVarChar).Value = If(gelen_tur, "")
                Try
                    ' A failed delete is shown, but the inserts below still run.
                    KOMUT.ExecuteNonQuery()
                Catch e As Exception
                    MessageBox.Show(e.Message)
                Finally
                    KOMUT.Dispose()
                End Try
                ''TEKRAR TÜM ÜRÜNLERİ YÜKLEMEK İÇİN.
                '' TBL_TOPLAMADETAY
                Dim toplamsayisi As Integer = 0
                ' Service columns by position: 0 line reference, 1 product code, 2 name, 3 and 4
                ' barcodes, 5 quantity, 6 CARPAN, 7 and 8 unit names, 9 address, 10 box content.
                ' Unparseable numbers keep their default of 1.
                While toplamsayisi < yuklenecekler_veritabani.Rows.Count
                    Dim L_LineLogref As String = ""
                    Dim L_UrunKodu As String = ""
                    Dim L_UrunAdi As String = ""

                    Dim L_Barkod1 As String = ""
                    Dim L_Barkod2 As String = ""
                    Dim L_Miktar As Double = 1
                    Dim L_Carpan As Double = 1
                    Dim L_brm1 As String = ""
                    Dim L_brm2 As String = ""
                    Dim L_Adres As String = ""
                    Dim L_KoliCarpan As Double = 1

                    Try
                        L_LineLogref = yuklenecekler_veritabani.Rows(toplamsayisi).Item(0).ToString
                    Catch

                    End Try
                    Try
                        L_UrunKodu = yuklenecekler_veritabani.Rows(toplamsayisi).Item(1).ToString
                    Catch

                    End Try
                    Try
                        L_UrunAdi = yuklenecekler_veritabani.Rows(toplamsayisi).Item(2).ToString
                    Catch

                    End Try
                    Try
                        L_Barkod1 = yuklenecekler_veritabani.Rows(toplamsayisi).Item(3).ToString
                    Catch

                    End Try
                    Try
                        L_Barkod2 = yuklenecekler_veritabani.Rows(toplamsayisi).Item(4).ToString
                    Catch

                    End Try

                    Try
                        L_Miktar = Convert.ToDouble(yuklenecekler_veritabani.Rows(toplamsayisi).Item(5).ToString)
                    Catch

                    End Try
                    Try
                        L_Carpan = Convert.ToDouble(yuklenecekler_veritabani.Rows(toplamsayisi).Item(6).ToString)
                    Catch

                    End Try
                    ' Columns 7 to 9 are read without a Try, so a service table with fewer columns
                    ' throws out of the method.
                    L_brm1 = yuklenecekler_veritabani.Rows(toplamsayisi).Item(7).ToString
                    L_brm2 = yuklenecekler_veritabani.Rows(toplamsayisi).Item(8).ToString
                    L_Adres = yuklenecekler_veritabani.Rows(toplamsayisi).Item(9).ToString
                    Try
                        L_KoliCarpan = Convert.ToDouble(yuklenecekler_veritabani.Rows(toplamsayisi).Item(10).ToString)
                    Catch

                    End Try


                    Dim com_2 As New SqlCeCommand
                    com_2.Connection = Frm_Menu.baglantim
                    ' DURUM and YUKLENENMIKTAR both start at 0; ID is not supplied here and is
                    ' read back by listele and urun_bul.
                    com_2.CommandText = "INSERT INTO TBL_TOPLAMADETAY (FISLOGREF,MIKTAR,URUNKOD,URUNAD,BARKOD1,BARKOD2,DURUM,CARPAN,LINE_LOGREF,TUR,BRM1,BRM2,ADRES,YUKLENENMIKTAR,KOLICARPAN) VALUES (@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11,@P12,@P13,0,@P15)"
                    Dim parametre00 As SqlCeParameter = com_2.Parameters.Add("@P1", SqlDbType.NVarChar)
                    parametre00.Value = gelen_fislogref
                    Dim parametre01 As SqlCeParameter = com_2.Parameters.Add("@P2", SqlDbType.Float)
                    parametre01.Value = L_Miktar
                    Dim parametre02 As SqlCeParameter = com_2.Parameters.Add("@P3", SqlDbType.NVarChar)
                    parametre02.Value = L_UrunKodu
                    Dim parametre03 As SqlCeParameter = com_2.Parameters.Add("@P4", SqlDbType.NVarChar)
                    parametre03.Value = L_UrunAdi
                    Dim parametre04 As SqlCeParameter = com_2.Parameters.Add("@P5", SqlDbType.NVarChar)
                    parametre04.Value = L_Barkod1
                    Dim parametre05 As SqlCeParameter = com_2.Parameters.Add("@P6", SqlDbType.NVarChar)
                    parametre05.Value = L_Barkod2
                    Dim parametre06 As SqlCeParameter = com_2.Parameters.Add("@P7", SqlDbType.NVarChar)
                    parametre06.Value = 0
                    Dim parametre07 As SqlCeParameter = com_2.Parameters.Add("@P8", SqlDbType.Float)
                    parametre07.Value = L_Carpan
                    Dim parametre08 As SqlCeParameter = com_2.Parameters.Add("@P9", SqlDbType.NVarChar)
                    parametre08.Value = L_LineLogref
                    Dim parametre09 As SqlCeParameter = com_2.Parameters.Add("@P10", SqlDbType.NVarChar)
                    parametre09.Value = gelen_tur
                    Dim parametre17 As SqlCeParameter = com_2.Parameters.Add("@P11", SqlDbType.NVarChar)
                    parametre17.Value = L_brm1
                    Dim parametre18 As SqlCeParameter = com_2.Parameters.Add("@P12", SqlDbType.NVarChar)
                    parametre18.Value = L_brm2
                    Dim parametre19 As SqlCeParameter = com_2.Parameters.Add("@P13", SqlDbType.NVarChar)
                    parametre19.Value = L_Adres
                    Dim parametre20 As SqlCeParameter = com_2.Parameters.Add("@P15", SqlDbType.Float)
                    parametre20.Value = L_KoliCarpan

                    Try
                        ' A failed insert is shown to the user; the local line count can end up
                        ' below the service count.
                        com_2.ExecuteNonQuery()
                    Catch e As Exception
                        MessageBox.Show(e.Message)
                    Finally
                        com_2.Dispose()
                        com_2 = Nothing
                    End Try

                    toplamsayisi = toplamsayisi + 1
                End While

            End If
        Else

            ' TBL_TOPLAMADETAY
            Dim toplamsayisi As Integer = 0
            ' Same insert as in the rebuild branch, used when the device holds no rows for this
            ' slip.
            While toplamsayisi < yuklenecekler_veritabani.Rows.Count
                Dim L_LineLogref As String = ""
                Dim L_UrunKodu As String = ""
                Dim L_UrunAdi As String = ""

                Dim L_Barkod1 As String = ""
                Dim L_Barkod2 As String = ""
                Dim L_Miktar As Double = 1
                Dim L_Carpan As Double = 1
                Dim L_brm1 As String = ""
                Dim L_brm2 As String = ""
                Dim L_Adres As String = ""
                Dim L_KoliCarpan As Double = 1

                Try
                    L_LineLogref = yuklenecekler_veritabani.Rows(toplamsayisi).Item(0).ToString
                Catch

                End Try
                Try
                    L_UrunKodu = yuklenecekler_veritabani.Rows(toplamsayisi).Item(1).ToString
                Catch

                End Try
                Try
                    L_UrunAdi = yuklenecekler_veritabani.Rows(toplamsayisi).Item(2).ToString
                Catch

                End Try
                Try
                    L_Barkod1 = yuklenecekler_veritabani.Rows(toplamsayisi).Item(3).ToString
                Catch

                End Try
                Try
                    L_Barkod2 = yuklenecekler_veritabani.Rows(toplamsayisi).Item(4).ToString
                Catch

                End Try

                Try
                    L_Miktar = Convert.ToDouble(yuklenecekler_veritabani.Rows(toplamsayisi).Item(5).ToString)
                Catch

                End Try
                Try
                    L_Carpan = Convert.ToDouble(yuklenecekler_veritabani.Rows(toplamsayisi).Item(6).ToString)
                Catch

                End Try
                L_brm1 = yuklenecekler_veritabani.Rows(toplamsayisi).Item(7).ToString
                L_brm2 = yuklenecekler_veritabani.Rows(toplamsayisi).Item(8).ToString
                L_Adres = yuklenecekler_veritabani.Rows(toplamsayisi).Item(9).ToString
                Try
                    L_KoliCarpan = Convert.ToDouble(yuklenecekler_veritabani.Rows(toplamsayisi).Item(10).ToString)
                Catch

                End Try


                Dim com_2 As New SqlCeCommand
                com_2.Connection = Frm_Menu.baglantim
                com_2.CommandText = "INSERT INTO TBL_TOPLAMADETAY (FISLOGREF,MIKTAR,URUNKOD,URUNAD,BARKOD1,BARKOD2,DURUM,CARPAN,LINE_LOGREF,TUR,BRM1,BRM2,ADRES,YUKLENENMIKTAR,KOLICARPAN) VALUES (@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11,@P12,@P13,0,@P15)"
                Dim parametre00 As SqlCeParameter = com_2.Parameters.Add("@P1", SqlDbType.NVarChar)
                parametre00.Value = gelen_fislogref
                Dim parametre01 As SqlCeParameter = com_2.Parameters.Add("@P2", SqlDbType.Float)
                parametre01.Value = L_Miktar
                Dim parametre02 As SqlCeParameter = com_2.Parameters.Add("@P3", SqlDbType.NVarChar)
                parametre02.Value = L_UrunKodu
                Dim parametre03 As SqlCeParameter = com_2.Parameters.Add("@P4", SqlDbType.NVarChar)
                parametre03.Value = L_UrunAdi
                Dim parametre04 As SqlCeParameter = com_2.Parameters.Add("@P5", SqlDbType.NVarChar)
                parametre04.Value = L_Barkod1
                Dim parametre05 As SqlCeParameter = com_2.Parameters.Add("@P6", SqlDbType.NVarChar)
                parametre05.Value = L_Barkod2
                Dim parametre06 As SqlCeParameter = com_2.Parameters.Add("@P7", SqlDbType.NVarChar)
                parametre06.Value = 0
                Dim parametre07 As SqlCeParameter = com_2.Parameters.Add("@P8", SqlDbType.Float)
                parametre07.Value = L_Carpan
                Dim parametre08 As SqlCeParameter = com_2.Parameters.Add("@P9", SqlDbType.NVarChar)
                parametre08.Value = L_LineLogref
                Dim parametre09 As SqlCeParameter = com_2.Parameters.Add("@P10", SqlDbType.NVarChar)
                parametre09.Value = gelen_tur
                Dim parametre17 As SqlCeParameter = com_2.Parameters.Add("@P11", SqlDbType.NVarChar)
                parametre17.Value = L_brm1
                Dim parametre18 As SqlCeParameter = com_2.Parameters.Add("@P12", SqlDbType.NVarChar)
                parametre18.Value = L_brm2
                Dim parametre19 As SqlCeParameter = com_2.Parameters.Add("@P13", SqlDbType.NVarChar)
                parametre19.Value = L_Adres
                Dim parametre20 As SqlCeParameter = com_2.Parameters.Add("@P15", SqlDbType.Float)
                parametre20.Value = L_KoliCarpan

                Try
                    com_2.ExecuteNonQuery()
                Catch e As Exception
                    MessageBox.Show(e.Message)
                Finally
                    com_2.Dispose()
                    com_2 = Nothing
                End Try

                toplamsayisi = toplamsayisi + 1
            End While

        End If

    End Sub

    ''' <summary>
    ''' Rebinds dataGrid_URUN to a fresh read of the slip's lines and rebuilds its column layout.
    ''' Callers re-list after each save, reset or filter change so that the grid matches the local
    ''' table.
    ''' </summary>
    Private Sub listele(ByVal ilklistele As Boolean)
        Dim str As String = "SELECT URUNAD,MIKTAR,CARPAN,BARKOD1,BARKOD2,ID,DURUM,MIKTAR/CARPAN AS [KOLI],BRM1,BRM2,ADRES,URUNKOD FROM TBL_TOPLAMADETAY "
        str = str & " WHERE FISLOGREF LIKE @FIS AND TUR LIKE @TUR "
        str = str & ""
        If checkBox1.Checked Then
            ' checkBox1 limits the list to lines still at DURUM 0, so partial lines (DURUM 2) are
            ' hidden too.
            str = str & " AND DURUM=0"
        End If
        ' Sorting by ID keeps the row order stable between listings.
        str = str & " ORDER BY ID "

        Dim dbAdapter As New SqlCeDataAdapter(str, Frm_Menu.baglantim)
        dbAdapter.SelectCommand.Parameters.Add("@FIS", SqlDbType.NVarChar).Value = If(gelen_fislogref, "")
        dbAdapter.SelectCommand.Parameters.Add("@TUR", SqlDbType.NVarChar).Value = If(gelen_tur, "")
        Dim TBL_URUNLER As New DataTable
        Try
            dbAdapter.Fill(TBL_URUNLER)

        Catch e As Exception
            MessageBox.Show(e.Message)
        Finally
            dbAdapter.SelectCommand.Dispose()
            dbAdapter.Dispose()
        End Try
        dataGrid_URUN.DataSource = TBL_URUNLER

        Dim ts As New DataGridTableStyle
        ' Styles are cleared and rebuilt on every call, so repeated listings do not stack table
        ' styles.
        dataGrid_URUN.TableStyles.Clear()



        ' The style order fixes the grid column indexes that other handlers read: 0 DURUM, 6 ID, 9
        ' URUNKOD. Reordering these columns changes what buttonSeciliKontrol_Click,
        ' buttonKontrolIptali_Click, dataGrid_URUN_CurrentCellChanged and the finish count pick
        ' up.
        Dim dpg_DURUM As New DataGridTextBoxColumn
        dpg_DURUM.MappingName = "DURUM"
        dpg_DURUM.Width = 10
        dpg_DURUM.HeaderText = "Durum"
        ts.GridColumnStyles.Add(dpg_DURUM)

        Dim dpg_ADRES As New DataGridTextBoxColumn
        dpg_ADRES.MappingName = "ADRES"
        dpg_ADRES.Width = 1
        dpg_ADRES.HeaderText = "Adres"
        ts.GridColumnStyles.Add(dpg_ADRES)

        Dim dpg_URUNAD As New DataGridTextBoxColumn
        dpg_URUNAD.MappingName = "URUNAD"
        dpg_URUNAD.HeaderText = "Ürün Adı"
        dpg_URUNAD.Width = 280
        ts.GridColumnStyles.Add(dpg_URUNAD)

        Dim dpg_MIKTAR As New DataGridTextBoxColumn
        dpg_MIKTAR.MappingName = "MIKTAR"
        dpg_MIKTAR.HeaderText = "1.Brm"
        dpg_MIKTAR.Width = 50
        ' N0 shows the first-unit quantity without decimals. KOLI is MIKTAR/CARPAN and is shown
        ' with two decimals, e.g. 30 / 12 as 2.50.
        dpg_MIKTAR.Format = "N0"
        ts.GridColumnStyles.Add(dpg_MIKTAR)

        Dim dpg_KOLI As New DataGridTextBoxColumn
        dpg_KOLI.MappingName = "KOLI"
        dpg_KOLI.Width = 50
        dpg_KOLI.HeaderText = "2.Brm"
        dpg_KOLI.Format = "N2"

        ts.GridColumnStyles.Add(dpg_KOLI)

        Dim dpg_barkod As New DataGridTextBoxColumn
        dpg_barkod.MappingName = "BARKOD1"
        dpg_barkod.Width = 75

        dpg_barkod.HeaderText = "Barkod"
        ts.GridColumnStyles.Add(dpg_barkod)

        Dim dpg_ID As New DataGridTextBoxColumn
        dpg_ID.MappingName = "ID"
        dpg_ID.Width = 5
        dpg_ID.HeaderText = "Ürün İd"
        ts.GridColumnStyles.Add(dpg_ID)

        Dim dpg_brm1 As New DataGridTextBoxColumn
        dpg_brm1.MappingName = "BRM1"
        dpg_brm1.Width = 5
        dpg_brm1.HeaderText = "Birim1"
        ' The later Width = 0 overrides the 5 above, so these columns are hidden but still
        ' addressable by index.
        dpg_brm1.Width = 0
        ts.GridColumnStyles.Add(dpg_brm1)
        Dim dpg_brm2 As New DataGridTextBoxColumn
        dpg_brm2.MappingName = "BRM2"
        dpg_brm2.Width = 5
        dpg_brm2.HeaderText = "Birim2"
        dpg_brm2.Width = 0
        ts.GridColumnStyles.Add(dpg_brm2)
        Dim dpg_urunkod As New DataGridTextBoxColumn
        dpg_urunkod.MappingName = "URUNKOD"
        dpg_urunkod.Width = 5
        dpg_urunkod.HeaderText = "Ürün Kodu"
        dpg_urunkod.Width = 0
        ts.GridColumnStyles.Add(dpg_urunkod)
        dataGrid_URUN.TableStyles.Add(ts)
        dataGrid_URUN.RowHeadersVisible = False


        Dim kacesyapilmayankaleminmiktari As Integer = 0
        Dim sifirbarkodulukayitvar As Boolean = False
        Dim saya As Integer = 0
        ' Table column 6 is DURUM in this SELECT. Only "1" becomes T; 0 and 2 both become B. The
        ' change is made in the bound table only and is not written back.
        While saya < TBL_URUNLER.Rows.Count
            If TBL_URUNLER.Rows.Item(saya).Item(6).ToString.Trim = "1" Then
                TBL_URUNLER.Rows.Item(saya).Item(6) = "T"
            Else
                TBL_URUNLER.Rows.Item(saya).Item(6) = "B"
            End If
            saya = saya + 1
        End While


        ' Runs only on the first listing, so the single "Test" row is not added again later.
        If ilklistele Then
            smartGrid1.Columns.Add(column1)
            Dim newrow As New Resco.Controls.SmartGrid.Row
            newrow.StringData = New String() {"Test"}
            smartGrid1.Rows.Add(newrow)
        End If

        'Barkodu Sıfır olanları bul
        If ilklistele Then
            Dim sayac As Integer = 0
            While sayac < TBL_URUNLER.Rows.Count
                ' Table column 3 is BARKOD1 and column 4 is BARKOD2. A missing BARKOD1 is filled
                ' from BARKOD2 in memory only: the grid shows it, but the database keeps it empty,
                ' and urun_bul still matches on BARKOD2. Lines with neither barcode are counted
                ' and reported once.
                If TBL_URUNLER.Rows.Item(sayac).Item(3).ToString.Trim = "" Then
                    'Barkod1 Boşsa II.Barkoda bak barkod1 e ata.
                    If TBL_URUNLER.Rows.Item(sayac).Item(4).ToString.Trim = "" Then
                        'II. Barkod da boşsa hesaba katma.
                        kacesyapilmayankaleminmiktari = kacesyapilmayankaleminmiktari + 1
                        sifirbarkodulukayitvar = True
                    Else
                        'II. Barkod doluysa onu barkod1 e ata.
                        TBL_URUNLER.Rows.Item(sayac).Item(3) = TBL_URUNLER.Rows.Item(sayac).Item(4)
                    End If
                End If
                sayac = sayac + 1
            End While
            If sifirbarkodulukayitvar Then
                MessageBox.Show(kacesyapilmayankaleminmiktari.ToString + " Adet Barkodu Bulunmayan Ürün Var!")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Looks up a line not yet fully picked, either by exact ID (idyegorebul True, from the grid)
    ''' or by text contained in BARKOD1, BARKOD2 or URUNKOD. In barcode mode the search text comes
    ''' from textBox_barkod, not from id. It fills the entry fields from the first match and stores
    ''' that line's ID, CARPAN and remaining quantity for buttonKaydet_Click.
    ''' </summary>
    Private Sub urun_bul(ByVal id As String, ByVal idyegorebul As Boolean)
        Dim b_koliyiciadeti As Decimal = 1

        ' Clears any lot from an earlier LotBul, so the next save is not recorded as a lot
        ' picking.
        KontrolEdilenLot = ""
        KontrolEdilenLotId = ""
        ' Opens the shared connection if it is closed and leaves it open afterwards.
        If Frm_Menu.baglantim.State.ToString = "Closed" Then
            Frm_Menu.baglantim.Open()
        End If
        Dim TBL_ID As New DataTable
        Dim str As String
        If idyegorebul Then
            str = "ID LIKE @ID"
        Else
            str = " BARKOD1  LIKE @B1 OR BARKOD2  LIKE @B2 OR URUNKOD LIKE @B3   "
        End If
        Dim dbAdapter As New SqlCeDataAdapter("SELECT  URUNKOD,URUNAD,MIKTAR-YUKLENENMIKTAR,CARPAN,DURUM,ID,BRM1,BRM2,ADRES,KOLICARPAN FROM TBL_TOPLAMADETAY  WHERE FISLOGREF LIKE @FIS AND TUR LIKE @TUR AND DURUM<>1 AND(" & str & " ) ", Frm_Menu.baglantim)
        dbAdapter.SelectCommand.Parameters.Add("@FIS", SqlDbType.NVarChar, 4000).Value = If(gelen_fislogref, "")
        dbAdapter.SelectCommand.Parameters.Add("@TUR", SqlDbType.NVarChar, 4000).Value = If(gelen_tur, "")
        If idyegorebul Then
            dbAdapter.SelectCommand.Parameters.Add("@ID", SqlDbType.NVarChar, 4000).Value = If(id, "")
        Else
            ' Wrapping the text in % makes this a partial match: "123" finds a barcode "99123",
            ' and an empty text box matches every open line.
            Dim aramametni As String = "%" & textBox_barkod.Text & "%"
            dbAdapter.SelectCommand.Parameters.Add("@B1", SqlDbType.NVarChar, 4000).Value = aramametni
            dbAdapter.SelectCommand.Parameters.Add("@B2", SqlDbType.NVarChar, 4000).Value = aramametni
            dbAdapter.SelectCommand.Parameters.Add("@B3", SqlDbType.NVarChar, 4000).Value = aramametni
        End If
        dbAdapter.SelectCommand.Prepare()
        Try
            ' Fill errors are not caught here and reach the caller; the adapter is still disposed.
            dbAdapter.Fill(TBL_ID)
        Finally
            dbAdapter.SelectCommand.Dispose()
            dbAdapter.Dispose()
        End Try
        ' No match: the selection is cleared so a save is refused, though buttonKaydet keeps its
        ' current enabled state.
        If TBL_ID.Rows.Count < 1 Then

            textBox_adet.Text = "0"
            textBox_koli.Text = "0"
            textBox_adi.Text = "Bu Ürün Sevk Edilecek Listesinde Yok!!!"
            textBox_adi.BackColor = Color.Red
            textBox_adi.ForeColor = Color.White
            kontrolEdilenId = ""
            kontrolEdilenCarpan = 1

        Else
            ' With several matches only the first row is used; the second message asks the user to
            ' scan the rest again.
            If TBL_ID.Rows.Count > 1 Then
                MessageBox.Show("Dikkat Fişte Bu Barkodlu Üründen Birden Fazla Satırda Var.", "Dikkat Önemli!!!")
                MessageBox.Show("Kontrol Et.Bedelsiz Satırı Var İse Kalan Kısmı 2.Kez Okut.", "Dikkat Önemli!!!")

            End If
            buttonKaydet.Enabled = True
            Dim yuk As Decimal = 0
            textBox_adi.BackColor = Color.White
            textBox_adi.ForeColor = Color.Black
            textBox_adi.Text = TBL_ID.Rows(0).Item(1).ToString
            kontrolEdilenId = TBL_ID.Rows(0).Item(5).ToString
            textBox_Kodu.Text = TBL_ID.Rows(0).Item(0).ToString
            labelbrm1.Text = TBL_ID.Rows(0).Item(6).ToString
            labelbrm2.Text = TBL_ID.Rows(0).Item(7).ToString
            Try
                ' Column 2 is MIKTAR - YUKLENENMIKTAR; a negative value means more was saved than
                ' ordered.
                yuk = Convert.ToDecimal(TBL_ID.Rows(0).Item(2).ToString)
            Catch

            End Try
            Asilmiktar = yuk
            Dim carpan As Decimal
            Try
                carpan = Convert.ToDecimal(TBL_ID.Rows(0).Item(3).ToString)
                kontrolEdilenCarpan = Convert.ToDouble(TBL_ID.Rows(0).Item(3).ToString)
            Catch

                kontrolEdilenCarpan = 1
                carpan = 1
            End Try
            Dim aranan As String

            Dim koli As Decimal
            Try
                ' The remaining quantity is split into whole boxes and loose units: 30 remaining
                ' with CARPAN 12 gives 2.5, so 2 boxes and round(0.5 × 12) = 6 units. A zero
                ' CARPAN ends the split inside this Try and the whole quantity is shown as units.
                koli = Convert.ToDecimal(yuk / carpan)
                ' Box content comes from KOLICARPAN, and the box count shown is remaining /
                ' KOLICARPAN, e.g. 30 / 6 as 5.00. A zero KOLICARPAN leaves that field empty.
                Try
                    b_koliyiciadeti = Convert.ToDecimal(TBL_ID.Rows(0).Item(9).ToString)
                Catch

                End Try
                textBoxKoliIci.Text = b_koliyiciadeti.ToString("N0")
                If b_koliyiciadeti <> 0 Then
                    textBoxKolimiktar.Text = (yuk / b_koliyiciadeti).ToString("N2")
                Else
                    textBoxKolimiktar.Text = ""
                End If
                ' Decimal.Round rounds a midpoint to the even neighbour. A negative remaining
                ' quantity shows 0 boxes and 0 units.
                If yuk >= 0 Then
                    textBox_koli.Text = Decimal.Floor(koli).ToString
                    aranan = Decimal.Round((koli - Decimal.Floor(koli)) * carpan, 0).ToString
                    textBox_adet.Text = aranan
                Else
                    textBox_adet.Text = "0"
                    textBox_koli.Text = "0"
                End If

            Catch
                ' Reached on a zero CARPAN. textBoxKoliIci and textBoxKolimiktar are then not
                ' updated and keep their previous text.
                textBox_koli.Text = "0"
                textBox_adet.Text = yuk.ToString()
            End Try


        End If


    End Sub


    ''' <summary>
    ''' Puts the scan into textBox_barkod first, because urun_bul reads its search text from there;
    ''' lot mode sends the same text to LotBul. It then switches to the entry tab.
    ''' </summary>
    Private Sub brc_BarcodeReadEvent(ByVal sender As Object, ByVal bre As BarcodeReadEventArgs)

        textBox_barkod.Text = bre.strDataBuffer
        If checkBoxLotlu.Checked Then
            LotBul(textBox_barkod.Text)
        Else
            urun_bul("", False)
        End If
        tabControl1.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Disposes the scanner; when brc is Nothing, the resulting exception is caught and the field
    ''' stays Nothing.
    ''' </summary>
    Private Sub Frm_UrunKabul_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Try
            brc.Dispose()
            brc = Nothing
        Catch
            brc = Nothing
        End Try


    End Sub

    ''' <summary>
    ''' Manual search with the same routing as a scan, but without the tab switch.
    ''' </summary>
    Private Sub button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If checkBoxLotlu.Checked Then
            LotBul(textBox_barkod.Text)
        Else
            urun_bul("", False)
        End If
    End Sub

    ''' <summary>
    ''' Adds the entered amount to the selected line. Total = boxes × kontrolEdilenCarpan + units;
    ''' with 2 boxes, CARPAN 12 and 6 units that gives 30. A non-numeric field contributes 0.
    ''' </summary>
    Private Sub buttonKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim yuk As Double = 0
        Try
            yuk = yuk + (Convert.ToDouble(textBox_koli.Text) * kontrolEdilenCarpan)
        Catch

        End Try
        Try
            yuk = yuk + (Convert.ToDouble(textBox_adet.Text))

        Catch

        End Try

        Dim KOMUT As New SqlCeCommand
        KOMUT.Connection = Frm_Menu.baglantim


        If kontrolEdilenId = "" Then
            MessageBox.Show("Ürün Seçilmeden Kontrol Edilemez!")
            KOMUT.Dispose()
            Exit Sub
        End If
        KOMUT.CommandText = "UPDATE TBL_TOPLAMADETAY SET YUKLENENMIKTAR=YUKLENENMIKTAR+@P1,DURUM=@P2 WHERE ID LIKE @P3 "
        Dim parametre As SqlCeParameter = KOMUT.Parameters.Add("@P1", SqlDbType.Float)
        parametre.Value = yuk
        ' DURUM 1, shown as T, when the total reaches the remaining quantity captured at lookup;
        ' otherwise 2. Example: remaining 30, saving 25 gives 2; a new lookup then shows 5, and
        ' saving 5 gives 1. LotBul only finds DURUM 0 lines, so a partial line is reached again
        ' only through a barcode or grid lookup.
        If yuk >= Asilmiktar Then
            Dim parametre2 As SqlCeParameter = KOMUT.Parameters.Add("@P2", SqlDbType.NVarChar)
            parametre2.Value = 1
        Else
            Dim parametre2 As SqlCeParameter = KOMUT.Parameters.Add("@P2", SqlDbType.NVarChar)
            parametre2.Value = 2
        End If
        Dim parametre3 As SqlCeParameter = KOMUT.Parameters.Add("@P3", SqlDbType.NVarChar)
        ' ID LIKE with the plain ID text matches that one line.
        parametre3.Value = kontrolEdilenId
        Try
            KOMUT.ExecuteNonQuery()
        Catch ex As Exception

            MessageBox.Show(ex.Message)
        Finally
            KOMUT.Dispose()
            KOMUT = Nothing
            ' Everything below sits in Finally and runs after a failed update as well: the grid is
            ' re-listed, save is disabled until the next lookup, and a lot row is added.
            listele(False)
            buttonKaydet.Enabled = False

            ' The subitem order is read elsewhere: 1 (quantity) and 2 (lot ID) by merkeze_aktar,
            ' and 5 (line ID) by buttonKontrolIptali_Click.
            If KontrolEdilenLot <> "" AndAlso KontrolEdilenLot IsNot Nothing Then

                Dim newitem As New ListViewItem
                newitem.Text = KontrolEdilenLot
                newitem.SubItems.Add(yuk.ToString("N2"))
                newitem.SubItems.Add(KontrolEdilenLotId)
                newitem.SubItems.Add(textBox_Kodu.Text)
                newitem.SubItems.Add(textBox_adi.Text)
                newitem.SubItems.Add(kontrolEdilenId)
                listViewLotlar.Items.Add(newitem)
            End If

            textBox_barkod.Text = ""
            textBox_adi.Text = ""
            textBox_adet.Text = ""
            textBox_Kodu.Text = ""
            textBox_koli.Text = ""

            ' Returns to the list tab while the grid still shows rows.
            If dataGrid_URUN.VisibleRowCount <= 0 Then

            Else
                tabControl1.SelectedIndex = 0
            End If

        End Try

    End Sub

    Private Sub listView_urunler_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Cancel that keeps the local lines: it informs the service, refreshes the parent and closes;
    ''' reopening the slip then offers to continue from those lines.
    ''' </summary>
    Private Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MessageBox.Show("Toplamayı İptal Etmek İstiyormusunuz?", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            MerkezeYuklemeyiIptalEttiBilgisiVer()
            gelentoplamaoturumagore.yenile()


            Me.Close()
        End If
    End Sub


    ''' <summary>
    ''' Leaves lot mode and looks up the selected grid row by its ID (grid column 6); urun_bul
    ''' clears the lot, so the save is not tied to a lot.
    ''' </summary>
    Private Sub buttonSeciliKontrol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim id As String

        checkBoxLotlu.Checked = False


        id = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 6).ToString
        urun_bul(id, True)
        tabControl1.SelectedIndex = 1

    End Sub
    ''' <summary>
    ''' Asks the service to return the slip to the not-picked state. Errors are only shown, not
    ''' rethrown, so every caller goes on to refresh and close.
    ''' </summary>
    Private Sub MerkezeYuklemeyiIptalEttiBilgisiVer()
        Try
            Frm_Menu.depo_webservis.OturumAc()
            If Not Frm_Menu.depo_webservis.pda_Toplamayi_Toplanmadi_KonumaAl(gelen_tur, gelen_fislogref, Frm_Menu.FirmaNo) Then
                MessageBox.Show("Hata Oluştu :" + gelen_no + " Nolu Belgeyi ")
            End If
        Catch
            MessageBox.Show("Hata Oluştu : Bağlantı Hatası!")

        End Try
    End Sub

    ''' <summary>
    ''' Full cancel: informs the service, then deletes this slip's local lines so the next load
    ''' starts fresh from the service. TBL_TOPLAMA is left as it is.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'MenüIptal
        If MessageBox.Show("Toplamayı İptal Etmek İstiyormusunuz?", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            MerkezeYuklemeyiIptalEttiBilgisiVer()
            'Tablolardan bilgi silniyor.
            Dim komut As New SqlCeCommand
            komut.Connection = Frm_Menu.baglantim
            komut.CommandText = "DELETE FROM TBL_TOPLAMADETAY WHERE FISLOGREF LIKE @FIS AND TUR LIKE @TUR  "
            komut.Parameters.Add("@FIS", SqlDbType.NVarChar).Value = If(gelen_fislogref, "")
            komut.Parameters.Add("@TUR", SqlDbType.NVarChar).Value = If(gelen_tur, "")
            Try
                komut.ExecuteNonQuery()

            Finally
                komut.Dispose()
                gelentoplamaoturumagore.yenile()
                ' Refresh and close run in Finally, even if the delete throws.
                Me.Close()
            End Try


        End If

    End Sub


    ''' <summary>
    ''' Cancels without confirmation and keeps the local lines, like menuItem5_Click.
    ''' </summary>
    Private Sub menuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MerkezeYuklemeyiIptalEttiBilgisiVer()
        gelentoplamaoturumagore.yenile()
        Me.Close()
    End Sub

    Private Sub textBox_barkod_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Lot-driven lookup. The lot is read from the service to get its product code and available
    ''' amount, then the first local line for that product still at DURUM 0 is selected. The amount
    ''' shown is capped at what the lot holds, and the lot is remembered so the save records it in
    ''' listViewLotlar.
    ''' </summary>
    Private Sub LotBul(ByVal aranan As String)

        Dim b_koliyiciadeti As Decimal = 1


        Try
            Dim TBL_ID As New DataTable
            Dim str As String

            Frm_Menu.depo_webservis.OturumAc()
            TBL_ID = Frm_Menu.depo_webservis.pda_LotListesiGetir(Frm_Menu.FirmaNo, Frm_Menu.Logo, aranan, False)

            ' Only the first lot row is used.
            If TBL_ID.Rows.Count > 1 Then
                MessageBox.Show("Bu Lot Numaralı Birden Fazla Kayıt Var ! İlk Kayıt Baz Alınacak")
            End If
            If TBL_ID.Rows.Count = 0 Then
                MessageBox.Show("Bu Lot Numaralı Bir Kayıt Yok!")
                Exit Sub

            End If
            ' Lot columns by position: 0 lot ID, 1 lot number, 2 product code, 4 amount; column 12
            ' is subtracted from column 4 to get the available amount. An unparseable column
            ' leaves its part at 0.
            Dim kodustu As String = TBL_ID.Rows(0).Item(2).ToString
            Dim Lotmiktari As Decimal = 0
            'lot id
            KontrolEdilenLotId = TBL_ID.Rows(0).Item(0).ToString
            ' The lot fields are set before the local match is checked; on no match,
            ' kontrolEdilenId is cleared, so a save is refused anyway.
            KontrolEdilenLot = TBL_ID.Rows(0).Item(1).ToString
            Try
                Lotmiktari = Convert.ToDecimal(TBL_ID.Rows(0).Item(4).ToString)
            Catch

            End Try
            Try
                Lotmiktari = Lotmiktari - Convert.ToDecimal(TBL_ID.Rows(0).Item(12).ToString)
            Catch

            End Try


            If Frm_Menu.baglantim.State.ToString = "Closed" Then
                Frm_Menu.baglantim.Open()
            End If
            Dim TBL_ID_2 As New DataTable

            str = " URUNKOD  LIKE @KOD  "

            ' DURUM=0 excludes partial lines (DURUM 2) as well as finished ones.
            Dim dbAdapter As New SqlCeDataAdapter("SELECT  URUNKOD,URUNAD,MIKTAR-YUKLENENMIKTAR,CARPAN,DURUM,ID,BRM1,BRM2,ADRES,KOLICARPAN FROM TBL_TOPLAMADETAY  WHERE FISLOGREF LIKE @FIS AND TUR LIKE @TUR AND DURUM=0 AND(" & str & " ) ", Frm_Menu.baglantim)
            dbAdapter.SelectCommand.Parameters.Add("@FIS", SqlDbType.NVarChar, 4000).Value = If(gelen_fislogref, "")
            dbAdapter.SelectCommand.Parameters.Add("@TUR", SqlDbType.NVarChar, 4000).Value = If(gelen_tur, "")
            ' The product code is passed without wildcards, so this is a whole-code match.
            dbAdapter.SelectCommand.Parameters.Add("@KOD", SqlDbType.NVarChar, 4000).Value = kodustu
            dbAdapter.SelectCommand.Prepare()
            Try
                dbAdapter.Fill(TBL_ID_2)
            Finally
                dbAdapter.SelectCommand.Dispose()
                dbAdapter.Dispose()
            End Try
            If TBL_ID_2.Rows.Count < 1 Then

                textBox_adet.Text = "0"
                textBox_koli.Text = "0"
                textBox_adi.Text = "Bu Ürün Sevk Edilecek Listesinde Yok!!!"
                textBox_adi.BackColor = Color.Red
                textBox_adi.ForeColor = Color.White
                kontrolEdilenId = ""
                kontrolEdilenCarpan = 1
                Exit Sub
            Else
                If TBL_ID_2.Rows.Count > 1 Then
                    MessageBox.Show("Dikkat Fişte Bu Barkodlu Üründen Birden Fazla Satırda Var.", "Dikkat Önemli!!!")
                    MessageBox.Show("Kontrol Et.Bedelsiz Satırı Var İse Kalan Kısmı 2.Kez Okut.", "Dikkat Önemli!!!")

                End If
                buttonKaydet.Enabled = True
                Dim yuk As Decimal = 0
                textBox_adi.BackColor = Color.White
                textBox_adi.ForeColor = Color.Black
                textBox_adi.Text = TBL_ID_2.Rows(0).Item(1).ToString
                kontrolEdilenId = TBL_ID_2.Rows(0).Item(5).ToString
                textBox_Kodu.Text = TBL_ID_2.Rows(0).Item(0).ToString
                labelbrm1.Text = TBL_ID_2.Rows(0).Item(6).ToString
                labelbrm2.Text = TBL_ID_2.Rows(0).Item(7).ToString
                Try
                    yuk = Convert.ToDecimal(TBL_ID_2.Rows(0).Item(2).ToString)
                Catch

                End Try
                ' Asilmiktar holds the uncapped remaining amount, so saving a capped amount marks
                ' the line partial. Example: remaining 50 and lot available 20 give a shown total
                ' of 20; saving it gives DURUM 2 with 30 left.
                Asilmiktar = yuk
                'Lot Miktarından fazla yüklenemez.
                If yuk > Lotmiktari Then
                    MessageBox.Show("Dikkat Bu Lot Çıkış İçin Yetersiz.Kalan Miktar İçin Yeni Lot'dan Devam Ediniz.")
                    yuk = Lotmiktari
                End If

                Dim carpan As Decimal
                Try
                    carpan = Convert.ToDecimal(TBL_ID_2.Rows(0).Item(3).ToString)
                    kontrolEdilenCarpan = Convert.ToDouble(TBL_ID_2.Rows(0).Item(3).ToString)
                Catch

                    kontrolEdilenCarpan = 1
                    carpan = 1
                End Try
                Dim koli As Decimal
                Try
                    b_koliyiciadeti = Convert.ToDecimal(TBL_ID_2.Rows(0).Item(9).ToString)
                Catch

                End Try
                textBoxKoliIci.Text = b_koliyiciadeti.ToString("N0")
                If b_koliyiciadeti <> 0 Then
                    textBoxKolimiktar.Text = (yuk / b_koliyiciadeti).ToString("N2")
                Else
                    textBoxKolimiktar.Text = ""
                End If
                ' Same box and unit split as in urun_bul, e.g. 20 with CARPAN 12 gives 1 box and 8
                ' units. Here the box content fields are filled before the split, so a zero CARPAN
                ' still updates them.
                Try
                    koli = Convert.ToDecimal(yuk / carpan)
                    Dim kalanadet As String
                    If yuk >= 0 Then
                        textBox_koli.Text = Decimal.Floor(koli).ToString
                        kalanadet = Decimal.Round((koli - Decimal.Floor(koli)) * carpan, 0).ToString
                        textBox_adet.Text = kalanadet
                    Else
                        textBox_adet.Text = "0"
                        textBox_koli.Text = "0"
                    End If

                Catch
                    textBox_koli.Text = "0"
                    textBox_adet.Text = yuk.ToString()
                End Try

            End If
        Catch ex As Exception
            ' Service errors and local query errors alike end here with the connection message.
            MessageBox.Show("Bağlantı Hatası : " + ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Fills listViewAdresi with the service's lot rows for a product: the text is columns 2 to 5
    ''' joined by "-", followed by the amount (column 8), the lot ID (column 0) and the date from
    ''' column 13.
    ''' </summary>
    Private Sub AdresleriGetir(ByVal Urunkodu As String)
        Try
            Frm_Menu.depo_webservis.OturumAc()
            Dim TBL_ID As New DataTable
            TBL_ID = Frm_Menu.depo_webservis.pda_LotListesiGetirUruneGore(Frm_Menu.FirmaNo, Frm_Menu.Logo, Urunkodu)
            ' Cleared only after the service call succeeds, so on failure the previous product's
            ' list stays visible.
            listViewAdresi.Items.Clear()
            Dim sayac As Integer = 0
            While sayac < TBL_ID.Rows.Count
                Dim newitem As New ListViewItem
                newitem.Text = TBL_ID.Rows(sayac).Item(2).ToString + "-" + TBL_ID.Rows(sayac).Item(3).ToString + "-" + TBL_ID.Rows(sayac).Item(4).ToString + "-" + TBL_ID.Rows(sayac).Item(5).ToString
                Dim b_miktar As Double = 0
                Try
                    b_miktar = Convert.ToDouble(TBL_ID.Rows(sayac).Item(8).ToString)
                Catch

                End Try
                newitem.SubItems.Add(b_miktar.ToString("N2"))
                newitem.SubItems.Add(TBL_ID.Rows(sayac).Item(0).ToString)
                ' An unparseable date leaves Nothing, which shows as the minimum date.
                Dim skt As Date = Nothing
                Try
                    skt = Convert.ToDateTime(TBL_ID.Rows(sayac).Item(13).ToString)
                Catch

                End Try
                newitem.SubItems.Add(skt.Date.ToShortDateString)
                listViewAdresi.Items.Add(newitem)

                sayac = sayac + 1
            End While
            ' A single row is selected automatically; zero or several rows leave no selection.
            If TBL_ID.Rows.Count <> 1 Then
            Else
                listViewAdresi.Items(0).Selected = True
            End If


        Catch
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı!", "Dikkat!")
        End Try
    End Sub

    ''' <summary>
    ''' Grid column 9 is URUNKOD in listele's layout; any error here is ignored.
    ''' </summary>
    Private Sub dataGrid_URUN_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            AdresleriGetir(dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 9).ToString)
        Catch

        End Try
    End Sub


    ''' <summary>
    ''' Reads checkBoxLotlu and only relabels the search field for lot or barcode entry.
    ''' </summary>
    Private Sub checkBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If checkBoxLotlu.Checked Then
            labelLotveyabarkod.Text = "Lot Bark."
        Else
            labelLotveyabarkod.Text = "Barkodu"
        End If
    End Sub

    Private Sub buttonKontrolIptali_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim id As String

        ' Column 6 is ID. Clearing returns the line to unpicked; its rows in listViewLotlar are
        ' removed, so they are not deducted at finish.
        id = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 6).ToString
        Dim KOMUT As New SqlCeCommand
        KOMUT.Connection = Frm_Menu.baglantim
        KOMUT.CommandText = "UPDATE TBL_TOPLAMADETAY SET YUKLENENMIKTAR=0,DURUM=0 WHERE ID LIKE @ID "
        KOMUT.Parameters.Add("@ID", SqlDbType.NVarChar).Value = id
        Try
            KOMUT.ExecuteNonQuery()
            ' Walks backwards so that RemoveAt does not shift items still to be checked; items are
            ' removed only when the update succeeded. The SubItems count check skips rows without
            ' a line ID.
            Dim lotsira As Integer = listViewLotlar.Items.Count - 1
            While lotsira >= 0
                If listViewLotlar.Items(lotsira).SubItems.Count > 5 AndAlso listViewLotlar.Items(lotsira).SubItems(5).Text = id Then
                    listViewLotlar.Items.RemoveAt(lotsira)
                End If
                lotsira = lotsira - 1
            End While
        Catch ex As Exception

            MessageBox.Show(ex.Message)
        Finally
            KOMUT.Dispose()
        End Try

        listele(False)
    End Sub

    Private Sub dataGrid_URUN_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    ''' <summary>
    ''' Re-lists so that checkBox1's DURUM=0 filter takes effect.
    ''' </summary>
    Private Sub checkBox1_CheckStateChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        listele(False)
    End Sub
End Class
