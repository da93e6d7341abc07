''' <summary>
''' Loads one vehicle-loading slip's lines from the central web service into the local SQL CE table
''' TBL_YUKLEMEDETAY. It then records, per scan, how much of each line has been loaded and from
''' which lot. On load, merkezden_yukleme_al seeds or keeps the local rows and listele binds them to
''' dataGrid_URUN. A scan or typed code goes through urun_bul (by barcode, code or row ID) or LotBul
''' (by lot number), which fill the input boxes and the shared lookup fields that KAydet then uses
''' to add the quantity to the row and, for lots, to listViewLotlar. Finishing runs merkeze_aktar,
''' which deducts each listed lot on the server, sends the loaded quantities, and deletes the local
''' rows and closes only after the server accepts them. The cancel menu items tell the server the
''' load was undone, and one of them also deletes the local rows.
''' </summary>
Public Class Frm_AracaYukleme_KontYeniLotlu

    Private brc As Intermec.DataCollection.BarcodeReader
    ''' <summary>
    ''' Shared values describing the slip this form works on. Every local query filters on
    ''' gelen_fislogref, and the deletes also filter on gelen_tur.
    ''' </summary>
    Public Shared gelen_no As String
    Public Shared gelen_tarih As Date
    Public Shared gelen_cari As String
    Public Shared gelen_adres As String
    Public Shared gelen_ililce As String
    Public Shared gelen_aciklama As String
    Public Shared gelen_tur As String
    Public Shared gelen_fislogref As String
    Public Shared gelenYuklemeNo As String
    Public Shared gelenPlaka As String
    Public Shared gelenSoforKod As String
    ''' <summary>
    ''' The form whose yenile is called after a successful transfer to the centre, just before this
    ''' form closes.
    ''' </summary>
    Public Shared gelenaracyuklemeoturumlotlu As Frm_AracaYuklemeOturumagoreLotlu
    ''' <summary>
    ''' Number of lines the server returned for the slip. It stays 0 when that fetch fails, and the
    ''' finish check only scans this many grid rows.
    ''' </summary>
    Private yuklenecekkalemsayisi As Integer
    ''' <summary>
    ''' Server rows the centre reports as not yet picked. Their count is shown as a warning when the
    ''' load is finished.
    ''' </summary>
    Dim tabloToplanmayanlar As New DataTable()
    ''' <summary>
    ''' ID of the local row found by the last lookup, used as the key of KAydet's UPDATE. It is set
    ''' to "" when a lookup finds nothing.
    ''' </summary>
    Private kontrolEdilenId As String
    ''' <summary>
    ''' Units per box for the found row. KAydet multiplies the box count by it to get units back. It
    ''' falls back to 1 when the value can't be parsed.
    ''' </summary>
    Private kontrolEdilenCarpan As Double
    ''' <summary>
    ''' Quantity KAydet compares the saved amount against to choose DURUM 1 (complete) or 2
    ''' (partial). urun_bul sets it to the row's MIKTAR and LotBul to the remaining
    ''' MIKTAR-YUKLENENMIKTAR.
    ''' </summary>
    Private Asilmiktar As Double

    ''' <summary>
    ''' Lot number, server lot ID and quantity still free in that lot, all set by LotBul. urun_bul
    ''' clears the lot number, so a save after a plain barcode lookup adds nothing to
    ''' listViewLotlar.
    ''' </summary>
    Private KontrolEdilenLot As String
    Private KontrolEdilenLotId As String
    Private lotmiktari As Decimal

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Try
            ' If creating or starting the reader throws, the error is ignored. Lookups then still
            ' work from the typed barcode through button3_Click.
            brc = New Intermec.DataCollection.BarcodeReader
            If Not brc Is Nothing Then
                AddHandler brc.BarcodeRead, AddressOf brc_BarcodeReadEvent
                ' With the handler attached and threaded reading on, every decoded barcode arrives
                ' in brc_BarcodeReadEvent.
                brc.ThreadedRead(True)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Resets the lookup state and keeps saving off until a lookup finds a row. It then pulls the
    ''' slip before the first listing, so listele shows the rows just seeded. Any exception from
    ''' these steps is shown in a message box.
    ''' </summary>
    Private Sub Frm_sayim_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            kontrolEdilenId = ""
            kontrolEdilenCarpan = 1
            buttonKaydet.Enabled = False
            merkezden_yukleme_al()
            textBox_bilgicari.Text = gelen_cari
            dateTime_bilgitarih.Value = gelen_tarih
            textBox_bilgiaciklama.Text = gelen_aciklama
            text_bilgino.Text = gelen_no
            textBox_bilgiililce.Text = gelen_ililce
            ' True marks the first listing, the only time rows without BARKOD1 or BARKOD2 are
            ' counted and reported.
            listele(True)

        Catch ex As Exception
            MessageBox.Show("Hata : " & ex.ToString)
        End Try
    End Sub

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub menuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub


    ''' <summary>
    ''' Accepts only text Int32.Parse takes. For example, "42" gives True, while "1.5", "" or a
    ''' value above Int32.MaxValue give False.
    ''' </summary>
    Public Function IsNumeric(ByVal strDeger As String) As Boolean
        Try
            Int32.Parse(strDeger)
        Catch
            Return False
        End Try
        Return True
    End Function


    ''' <summary>
    ''' Enables ınputPanel1 while a text box has focus; the LostFocus handler below disables it
    ''' again.
    ''' </summary>
    Private Sub text_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.ınputPanel1.Enabled = True
    End Sub


    Private Sub text_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.ınputPanel1.Enabled = False
    End Sub

    ''' <summary>
    ''' Finish action. It passes two optional warnings (unpicked server lines, unloaded grid lines)
    ''' and a confirmation before merkeze_aktar sends anything; answering No to any prompt leaves
    ''' the slip untouched.
    ''' </summary>
    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' listele adds the DURUM=0 filter only while this box is checked, so unchecking it lets
        ' the next listing show every row.
        checkBoxToplnmamislar.Checked = False
        If tabloToplanmayanlar.Rows.Count > 0 Then
            ' If the server fetch of unpicked lines failed at load, the table is still empty and
            ' this warning is skipped.
            If MessageBox.Show(tabloToplanmayanlar.Rows.Count.ToString & " Adet Toplanmayan Ürün Var Toplanmayan Listesini İncelediniz mi? Devam Edilsin mi?", "Dikkat.", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                Exit Sub
            End If

        End If

        If MessageBox.Show("Yükleme Tamamlanacak.Onaylıyormusunuz?", "Dikkat.", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            Dim miktari1YuklenmeyenlerinSayisi As Integer = 0
            Dim DataMiktari1eqSifir As Integer = 0
            ' yuklenecekkalemsayisi is the server line count taken at load, capped at the grid's row
            ' count. A grid row whose first column (MIKTAR) reads "0" is counted as not loaded.
            Do While DataMiktari1eqSifir < Math.Min(yuklenecekkalemsayisi, CType(dataGrid_URUN.DataSource, DataTable).Rows.Count)
                If dataGrid_URUN(DataMiktari1eqSifir, 0).ToString = "0" Then
                    miktari1YuklenmeyenlerinSayisi += 1
                End If
                DataMiktari1eqSifir += 1
            Loop
            If miktari1YuklenmeyenlerinSayisi > 0 Then
                If MessageBox.Show(miktari1YuklenmeyenlerinSayisi.ToString & " Kalem Yüklenmeyen Ürünler Var.Yüklensinmi", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                    Exit Sub
                End If

            End If

            merkeze_aktar()
        End If
    End Sub


    ''' <summary>
    ''' Sends the finished load to the centre in three stages: read the local progress, deduct the
    ''' recorded lots on the server, then send the progress. The local rows are deleted only after
    ''' the last stage returns True. An early exit at any stage leaves the local rows in place.
    ''' </summary>
    Private Sub merkeze_aktar()
        Dim toplama_tablo As New DataTable("tablom")
        Dim da_toplama_adaptor As SqlServerCe.SqlCeDataAdapter
        ' The progress read here is what pda_yukleme_bilgi_al receives later, so it has to be
        ' taken before the local rows are deleted. LIKE with no wildcards compares the whole
        ' value.
        da_toplama_adaptor = New SqlServerCe.SqlCeDataAdapter("SELECT LINE_LOGREF,DURUM,YUKLENENMIKTAR,MIKTAR FROM TBL_YUKLEMEDETAY WHERE FISLOGREF LIKE @FISLOGREF AND TUR LIKE @TUR ", Frm_Menu.baglantim)
        da_toplama_adaptor.SelectCommand.Parameters.Add("@FISLOGREF", SqlDbType.NVarChar).Value = gelen_fislogref
        da_toplama_adaptor.SelectCommand.Parameters.Add("@TUR", SqlDbType.NVarChar).Value = gelen_tur
        Try

            da_toplama_adaptor.Fill(toplama_tablo)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        Finally
            da_toplama_adaptor.SelectCommand.Dispose()
            da_toplama_adaptor.Dispose()
        End Try
        Try

            Dim i As Integer = 0
            Try
                ' A server session is opened before the lot deductions and again before sending
                ' the progress.
                Frm_Menu.depo_webservis.OturumAc()

                ' Each lot entry is deducted on the central service in list order. Subitem 2 holds
                ' the lot ID and subitem 1 the summed quantity. If the ID does not parse as an
                ' integer it stays 0, and that lot is passed over. A deducted lot leaves the list.
                ' The first rejected deduction ends the method, leaving the local rows in place, so
                ' finishing again deducts only the lots still listed.
                Do Until i >= listViewLotlar.Items.Count
                    Dim icMiktar As Integer = 0
                    Dim Miktar As Double = 0
                    Try
                        icMiktar = Convert.ToInt32(listViewLotlar.Items(i).SubItems(2).Text)
                    Catch

                    End Try
                    Try
                        Miktar = Convert.ToDouble(listViewLotlar.Items(i).SubItems(1).Text)
                    Catch

                    End Try
                    Dim turu As Integer = 0
                    Try
                        ' A slip type that doesn't parse as an integer is sent to the deduction
                        ' call as 0.
                        turu = Convert.ToInt32(gelen_tur)
                    Catch
                    End Try
                    If Not icMiktar = 0 Then
                        If Not Frm_Menu.depo_webservis.pda_UrunLottanMiktarCikar(icMiktar, Miktar, 0, gelen_fislogref, turu, "Araca Yükleme " & gelen_cari & " Sevk Edilmek İçin Araç " & gelenPlaka & " Yüklendi.", False) Then
                            MessageBox.Show("Hata : " & listViewLotlar.Items(i).Text & " Lot Numarasından Ürün Çıkışı Olmadı.")
                            Exit Sub
                        End If
                        ' The index is not advanced after RemoveAt, because the next item moves
                        ' into position i.
                        listViewLotlar.Items.RemoveAt(i)
                        Continue Do
                    End If
                    i = i + 1

                Loop
            Catch ex As Exception
                MessageBox.Show("Merkez İle Bağlantı Kurulamadı! " & ex.ToString, "Dikkat!")
                Exit Sub
            End Try
            Try
                Frm_Menu.depo_webservis.OturumAc()
                ' Passes the local progress rows with the slip, terminal, user, company, period,
                ' plate, load number and driver values. On False only a message is shown and all
                ' local rows stay, so finishing can be run again.
                If Frm_Menu.depo_webservis.pda_yukleme_bilgi_al(toplama_tablo, gelen_tur, gelen_fislogref, Frm_Menu.TerminalAdi, Frm_Menu.KullaniciAdi, Frm_Menu.FirmaNo, Frm_Menu.DonemNo, gelenPlaka, gelenYuklemeNo, gelenSoforKod, Frm_Menu.Logo) Then
                    Dim comm As New SqlServerCe.SqlCeCommand()
                    comm.Connection = Frm_Menu.baglantim
                    comm.CommandText = "DELETE FROM TBL_YUKLEME WHERE FISLOGREF LIKE @FISLOGREF AND FISTUR LIKE @TUR  "
                    comm.Parameters.Add("@FISLOGREF", SqlDbType.NVarChar).Value = gelen_fislogref
                    comm.Parameters.Add("@TUR", SqlDbType.NVarChar).Value = gelen_tur
                    Try
                        comm.ExecuteNonQuery()
                    Finally
                        comm.Dispose()


                        'TABLO DA KAYDEDİLEN FİŞİ SİL
                        Dim ccomm As New SqlServerCe.SqlCeCommand()
                        ' Sitting in the Finally of the header delete, this detail delete and the
                        ' refresh-and-close below run even if the header delete throws.
                        ccomm.Connection = Frm_Menu.baglantim
                        ccomm.CommandText = "DELETE FROM TBL_YUKLEMEDETAY WHERE FISLOGREF LIKE @FISLOGREF AND TUR LIKE @TUR  "
                        ccomm.Parameters.Add("@FISLOGREF", SqlDbType.NVarChar).Value = gelen_fislogref
                        ccomm.Parameters.Add("@TUR", SqlDbType.NVarChar).Value = gelen_tur
                        Try
                            ccomm.ExecuteNonQuery()
                        Finally
                            ccomm.Dispose()


                            ' Calls yenile on the stored session form before this form closes.
                            gelenaracyuklemeoturumlotlu.yenile()
                            Me.Close()
                        End Try


                    End Try

                Else
                    MessageBox.Show("Dikkat Merkeze Aktarımda Hata!!!")
                End If

            Catch ex As Exception
                MessageBox.Show("Merkez İle Bağlantı Kurulamadı! " & ex.ToString, "Dikkat!")
            End Try


        Catch
        End Try


    End Sub


    ''' <summary>
    ''' Fetches the slip's lines and its unpicked lines from the server and decides whether to keep
    ''' the local progress or rebuild it. If the first fetch fails, the method returns before
    ''' touching the local table or the line count.
    ''' </summary>
    Private Sub merkezden_yukleme_al()
        Dim toplama_tablo As New DataTable()
        Try

            Frm_Menu.depo_webservis.OturumAc()
            toplama_tablo = Frm_Menu.depo_webservis.pda_AracaYuklemeFisDetayiGetir(gelen_tur, gelen_fislogref, Frm_Menu.FirmaNo)
        Catch
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı!", "Bağlantı Hatası!")
            Exit Sub

        End Try
        Try

            ' A failure here only loses the unpicked-lines warning; tabloToplanmayanlar keeps its
            ' empty table and loading goes on.
            tabloToplanmayanlar = Frm_Menu.depo_webservis.pda_AracaYuklemeFisDetayiGetirToplanmayanlar(gelen_tur, gelen_fislogref, Frm_Menu.FirmaNo)
        Catch
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı Toplanmayan Ürünlerin Kontrolu Alınamdı!", "Bağlantı Hatası!")

        End Try
        ' Reached only after a successful server fetch, so this is the number of lines the server
        ' has for the slip.
        yuklenecekkalemsayisi = toplama_tablo.Rows.Count
        Dim da_toplama_adaptor As SqlServerCe.SqlCeDataAdapter
        da_toplama_adaptor = New SqlServerCe.SqlCeDataAdapter("SELECT URUNAD,MIKTAR,CARPAN,BARKOD1,BARKOD2,ID,DURUM,MIKTAR/CARPAN AS [KOLI],BRM1,BRM2 FROM TBL_YUKLEMEDETAY WHERE FISLOGREF LIKE @FISLOGREF ", Frm_Menu.baglantim)
        da_toplama_adaptor.SelectCommand.Parameters.Add("@FISLOGREF", SqlDbType.NVarChar).Value = gelen_fislogref
        Dim toplama_tablo1 As New DataTable()
        Try

            da_toplama_adaptor.Fill(toplama_tablo1)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            da_toplama_adaptor.SelectCommand.Dispose()
            da_toplama_adaptor.Dispose()
        End Try
        Dim kayitlivar As Boolean = False
        If Not toplama_tablo1.Rows.Count <= 0 Then
            kayitlivar = True
        End If
        If kayitlivar = True Then
            ' Only row counts are compared. For example, 12 local rows against 13 server lines
            ' gives the warning, while equal counts give none whatever the rows hold.
            If Not toplama_tablo1.Rows.Count = toplama_tablo.Rows.Count Then
                MessageBox.Show("Bu Yüklemenin Önceki Kaydından Sonra İçinde Değişiklikler Yapılmış! " & vbLf & " Yüklemeyi Yeniden Yapınız! Kayıttan Devam Etmeniz Yüklemede Eksik Veya Fazla Ürün Yüklenmesine Sebep Olabilir.", "Dikkat!")
            End If
        End If
        If kayitlivar = True Then
            ' Yes keeps the local rows with their YUKLENENMIKTAR and DURUM progress. No deletes
            ' them and inserts the server lines again with zero progress.
            If MessageBox.Show("Bu Yükleme Önceden Kayıt Edilmiş Devam Etmek İstiyormusunuz?", "Dikkat", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                'TABLODA KAYITLI YÜKLEMELERİ SİL

                Dim comm As New SqlServerCe.SqlCeCommand()
                comm.Connection = Frm_Menu.baglantim
                comm.CommandText = "DELETE FROM TBL_YUKLEMEDETAY WHERE FISLOGREF LIKE @FISLOGREF AND TUR LIKE @TUR  "
                comm.Parameters.Add("@FISLOGREF", SqlDbType.NVarChar).Value = gelen_fislogref
                comm.Parameters.Add("@TUR", SqlDbType.NVarChar).Value = gelen_tur
                Try
                    comm.ExecuteNonQuery()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                    comm.Dispose()
                End Try

                Dim i As Integer = 0
                Do While i < toplama_tablo.Rows.Count
                    Dim line_logref As String = ""
                    Dim malkod As String = ""
                    Dim malAd As String = ""
                    Dim barkod1 As String = ""
                    Dim barkod2 As String = ""
                    ' A server value that fails to parse leaves miktar, Carpan and KoliCarpan at 1
                    ' and the text fields at "". Server column 9 is not read.
                    Dim miktar As Double = 1
                    Dim Carpan As Double = 1
                    Dim KoliCarpan As Double = 1
                    Dim brm1 As String = ""
                    Dim brm2 As String = ""
                    Dim barkod3 As String = ""

                    Try
                        line_logref = toplama_tablo.Rows(i).Item(0).ToString
                    Catch

                    End Try
                    Try
                        malkod = toplama_tablo.Rows(i).Item(1).ToString
                    Catch

                    End Try
                    Try
                        malAd = toplama_tablo.Rows(i).Item(2).ToString
                    Catch

                    End Try
                    Try
                        barkod1 = toplama_tablo.Rows(i).Item(3).ToString
                    Catch

                    End Try
                    Try
                        barkod2 = toplama_tablo.Rows(i).Item(4).ToString
                    Catch

                    End Try
                    Try
                        miktar = Convert.ToDouble(toplama_tablo.Rows(i).Item(5).ToString)
                    Catch

                    End Try
                    Try
                        Carpan = Convert.ToDouble(toplama_tablo.Rows(i).Item(6).ToString)
                    Catch
                    End Try
                    ' Unlike the other columns, BRM1 and BRM2 are read without a Try. A server
                    ' table lacking column 7 or 8 therefore throws out of this method, and the
                    ' Load handler's message box shows it.
                    brm1 = toplama_tablo.Rows(i).Item(7).ToString
                    brm2 = toplama_tablo.Rows(i).Item(8).ToString
                    Try
                        KoliCarpan = Convert.ToDouble(toplama_tablo.Rows(i).Item(10).ToString)
                    Catch

                    End Try
                    Try
                        barkod3 = toplama_tablo.Rows(i).Item(11).ToString
                    Catch

                    End Try
                    Dim komut As New SqlServerCe.SqlCeCommand
                    komut.Connection = Frm_Menu.baglantim
                    ' Every line starts with DURUM 0 and YUKLENENMIKTAR 0, the state urun_bul
                    ' (DURUM=0) and LotBul (MIKTAR-YUKLENENMIKTAR>0) select as still open.
                    komut.CommandText = "INSERT INTO TBL_YUKLEMEDETAY (FISLOGREF,MIKTAR,URUNKOD,URUNAD,BARKOD1,BARKOD2,DURUM,CARPAN,LINE_LOGREF,TUR,BRM1,BRM2,KOLICARPAN,BARKOD3,YUKLENENMIKTAR) VALUES (@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11,@P12,@P13,@P14,@P15)"
                    komut.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_fislogref
                    komut.Parameters.Add("@P2", SqlDbType.Decimal).Value = miktar
                    komut.Parameters.Add("@P3", SqlDbType.NVarChar).Value = malkod
                    komut.Parameters.Add("@P4", SqlDbType.NVarChar).Value = malAd
                    komut.Parameters.Add("@P5", SqlDbType.NVarChar).Value = barkod1
                    komut.Parameters.Add("@P6", SqlDbType.NVarChar).Value = barkod2
                    komut.Parameters.Add("@P7", SqlDbType.NVarChar).Value = 0
                    komut.Parameters.Add("@P8", SqlDbType.Decimal).Value = Carpan
                    komut.Parameters.Add("@P9", SqlDbType.NVarChar).Value = line_logref
                    komut.Parameters.Add("@P10", SqlDbType.NVarChar).Value = gelen_tur
                    komut.Parameters.Add("@P11", SqlDbType.NVarChar).Value = brm1
                    komut.Parameters.Add("@P12", SqlDbType.NVarChar).Value = brm2
                    komut.Parameters.Add("@P13", SqlDbType.Decimal).Value = KoliCarpan
                    komut.Parameters.Add("@P14", SqlDbType.NVarChar).Value = barkod3
                    komut.Parameters.Add("@P15", SqlDbType.Decimal).Value = 0

                    ' A row whose insert throws is reported and the loop continues.
                    Try


                        komut.ExecuteNonQuery()


                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    Finally


                        komut.Dispose()
                        komut = Nothing
                    End Try

                    i = i + 1
                Loop
            End If
        Else


            ' No local rows exist, so the slip starts fresh. Like the rebuild above, this insert
            ' also stores BARKOD3 from server column 11, which urun_bul searches.
            Dim i As Integer = 0
            Do While i < toplama_tablo.Rows.Count
                Dim line_logref As String = ""
                Dim malkod As String = ""
                Dim malAd As String = ""
                Dim barkod1 As String = ""
                Dim barkod2 As String = ""
                Dim miktar As Double = 1
                Dim Carpan As Double = 1
                Dim brm1 As String = ""
                Dim brm2 As String = ""
                Dim KoliCarpan As Double = 1
                Dim barkod3 As String = ""

                Try
                    line_logref = toplama_tablo.Rows(i).Item(0).ToString
                Catch

                End Try
                Try
                    malkod = toplama_tablo.Rows(i).Item(1).ToString
                Catch

                End Try
                Try
                    malAd = toplama_tablo.Rows(i).Item(2).ToString
                Catch

                End Try
                Try
                    barkod1 = toplama_tablo.Rows(i).Item(3).ToString
                Catch

                End Try
                Try
                    barkod2 = toplama_tablo.Rows(i).Item(4).ToString
                Catch

                End Try
                Try
                    miktar = Convert.ToDouble(toplama_tablo.Rows(i).Item(5).ToString)
                Catch

                End Try
                Try
                    Carpan = Convert.ToDouble(toplama_tablo.Rows(i).Item(6).ToString)
                Catch
                End Try
                brm1 = toplama_tablo.Rows(i).Item(7).ToString
                brm2 = toplama_tablo.Rows(i).Item(8).ToString
                Try
                    KoliCarpan = Convert.ToDouble(toplama_tablo.Rows(i).Item(10).ToString)
                Catch

                End Try
                Try
                    barkod3 = toplama_tablo.Rows(i).Item(11).ToString
                Catch

                End Try
                Dim komut As New SqlServerCe.SqlCeCommand
                komut.Connection = Frm_Menu.baglantim
                komut.CommandText = "INSERT INTO TBL_YUKLEMEDETAY (FISLOGREF,MIKTAR,URUNKOD,URUNAD,BARKOD1,BARKOD2,DURUM,CARPAN,LINE_LOGREF,TUR,BRM1,BRM2,KOLICARPAN,BARKOD3,YUKLENENMIKTAR) VALUES (@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11,@P12,@P13,@P14,@P15)"
                komut.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_fislogref
                komut.Parameters.Add("@P2", SqlDbType.Decimal).Value = miktar
                komut.Parameters.Add("@P3", SqlDbType.NVarChar).Value = malkod
                komut.Parameters.Add("@P4", SqlDbType.NVarChar).Value = malAd
                komut.Parameters.Add("@P5", SqlDbType.NVarChar).Value = barkod1
                komut.Parameters.Add("@P6", SqlDbType.NVarChar).Value = barkod2
                komut.Parameters.Add("@P7", SqlDbType.NVarChar).Value = 0
                komut.Parameters.Add("@P8", SqlDbType.Decimal).Value = Carpan
                komut.Parameters.Add("@P9", SqlDbType.NVarChar).Value = line_logref
                komut.Parameters.Add("@P10", SqlDbType.NVarChar).Value = gelen_tur
                komut.Parameters.Add("@P11", SqlDbType.NVarChar).Value = brm1
                komut.Parameters.Add("@P12", SqlDbType.NVarChar).Value = brm2
                komut.Parameters.Add("@P13", SqlDbType.Decimal).Value = KoliCarpan
                komut.Parameters.Add("@P14", SqlDbType.NVarChar).Value = barkod3
                komut.Parameters.Add("@P15", SqlDbType.Decimal).Value = 0

                Try


                    komut.ExecuteNonQuery()


                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally


                    komut.Dispose()
                    komut = Nothing
                End Try

                i = i + 1
            Loop


        End If


    End Sub


    ''' <summary>
    ''' Rebuilds dataGrid_URUN from the local rows of the slip, ordered by ID. It is called at load,
    ''' after each save, after a row reset and when the filter box changes, and it disables nothing
    ''' itself.
    ''' </summary>
    Private Sub listele(ByVal ilklistele As Boolean)
        Dim komut As String = "SELECT "

        ' Column 10 is KOLICARPAN when Frm_Menu.Logo is True and a second copy of CARPAN
        ' otherwise. The KOLI loop below divides by column 10 by position, so the divisor follows
        ' this choice.
        If Frm_Menu.Logo = True Then
            komut &= "URUNAD,MIKTAR,CARPAN,BARKOD1,BARKOD2,ID,DURUM,MIKTAR AS KOLI,BRM1,BRM2,KOLICARPAN FROM TBL_YUKLEMEDETAY "
        Else
            komut &= "URUNAD,MIKTAR,CARPAN,BARKOD1,BARKOD2,ID,DURUM,MIKTAR AS KOLI,BRM1,BRM2,CARPAN FROM TBL_YUKLEMEDETAY "
        End If

        komut &= "WHERE FISLOGREF LIKE @FISLOGREF  "
        komut = komut & ""
        ' With the box checked, only rows no save has touched (DURUM=0) are listed. Partly loaded
        ' rows (DURUM 2) drop out too.
        If checkBoxToplnmamislar.Checked = True Then
            komut &= " AND DURUM=0 "
        End If

        komut &= "ORDER BY ID"
        Dim da_toplama_adaptor As New SqlServerCe.SqlCeDataAdapter(komut, Frm_Menu.baglantim)
        da_toplama_adaptor.SelectCommand.Parameters.Add("@FISLOGREF", SqlDbType.NVarChar).Value = gelen_fislogref

        Dim toplama_tablo As New DataTable()
        Try

            da_toplama_adaptor.Fill(toplama_tablo)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            da_toplama_adaptor.SelectCommand.Dispose()
            da_toplama_adaptor.Dispose()
        End Try
        Dim kk As Integer = 0
        Do While kk < toplama_tablo.Rows.Count
            Try
                ' KOLI starts as a copy of MIKTAR and becomes MIKTAR divided by column 10. For
                ' example, MIKTAR 48 with 12 per box gives 4. If parsing or the assignment throws,
                ' KOLI keeps the raw MIKTAR.
                Dim largemiktar As Double = Convert.ToDouble(toplama_tablo.Rows(kk).Item("KOLI").ToString)
                Dim smallmiktar As Double = Convert.ToDouble(toplama_tablo.Rows(kk).Item(10).ToString)
                toplama_tablo.Rows(kk).Item("KOLI") = (largemiktar / smallmiktar)
            Catch
            End Try
            kk = kk + 1
        Loop

        ' The grid is bound to this in-memory table. The DURUM and BARKOD1 rewrites below
        ' therefore show in the grid but are never written back to TBL_YUKLEMEDETAY.
        dataGrid_URUN.DataSource = toplama_tablo
        Dim myDataGridTableStyle As New DataGridTableStyle
        dataGrid_URUN.TableStyles.Clear()


        Dim myDataGridTextBoxColumn_MIKTAR As New DataGridTextBoxColumn
        Dim myDataGridTextBoxColumn_ADI As New DataGridTextBoxColumn
        Dim myDataGridTextBoxColumn_DURUM As New DataGridTextBoxColumn
        Dim myDataGridTextBoxColumn_KOLI As New DataGridTextBoxColumn
        Dim myDataGridTextBoxColumn_BARKOD As New DataGridTextBoxColumn
        Dim myDataGridTextBoxColumn_URUNID As New DataGridTextBoxColumn
        Dim myDataGridTextBoxColumn_brm1 As New DataGridTextBoxColumn
        Dim myDataGridTextBoxColumn_brm2 As New DataGridTextBoxColumn


        ' Column styles are added in this order, so grid column indexes are MIKTAR 0, URUNAD 1,
        ' DURUM 2, KOLI 3, BARKOD1 4 and ID 5. The finish check reads index 0, and the two row
        ' buttons read index 5 as the row ID.
        myDataGridTextBoxColumn_MIKTAR.MappingName = "MIKTAR"
        myDataGridTextBoxColumn_MIKTAR.HeaderText = "1.Brm"
        myDataGridTextBoxColumn_MIKTAR.Width = 50
        myDataGridTextBoxColumn_MIKTAR.Format = "N2"
        myDataGridTableStyle.GridColumnStyles.Add(myDataGridTextBoxColumn_MIKTAR)

        myDataGridTextBoxColumn_ADI.MappingName = "URUNAD"
        myDataGridTextBoxColumn_ADI.HeaderText = "Ürün Adı"
        myDataGridTextBoxColumn_ADI.Width = 280
        myDataGridTableStyle.GridColumnStyles.Add(myDataGridTextBoxColumn_ADI)

        myDataGridTextBoxColumn_DURUM.MappingName = "DURUM"
        myDataGridTextBoxColumn_DURUM.Width = 45
        myDataGridTextBoxColumn_DURUM.HeaderText = "Durum"
        myDataGridTableStyle.GridColumnStyles.Add(myDataGridTextBoxColumn_DURUM)

        myDataGridTextBoxColumn_KOLI.MappingName = "KOLI"
        myDataGridTextBoxColumn_KOLI.Width = 50
        myDataGridTextBoxColumn_KOLI.HeaderText = "2.Brm"
        myDataGridTextBoxColumn_KOLI.Format = "N2"
        myDataGridTableStyle.GridColumnStyles.Add(myDataGridTextBoxColumn_KOLI)

        myDataGridTextBoxColumn_BARKOD.MappingName = "BARKOD1"
        myDataGridTextBoxColumn_BARKOD.Width = 75
        myDataGridTextBoxColumn_BARKOD.HeaderText = "Barkod"
        myDataGridTableStyle.GridColumnStyles.Add(myDataGridTextBoxColumn_BARKOD)

        myDataGridTextBoxColumn_URUNID.MappingName = "ID"
        myDataGridTextBoxColumn_URUNID.Width = 5
        myDataGridTextBoxColumn_URUNID.HeaderText = "Ürün İd"
        myDataGridTableStyle.GridColumnStyles.Add(myDataGridTextBoxColumn_URUNID)

        myDataGridTextBoxColumn_brm1.MappingName = "BRM1"
        myDataGridTextBoxColumn_brm1.Width = 5
        myDataGridTextBoxColumn_brm1.HeaderText = "Birim1"
        ' The later Width of 0 overrides the 5 set above, so the unit columns are bound but not
        ' visible.
        myDataGridTextBoxColumn_brm1.Width = 0
        myDataGridTableStyle.GridColumnStyles.Add(myDataGridTextBoxColumn_brm1)

        myDataGridTextBoxColumn_brm2.MappingName = "BRM2"
        myDataGridTextBoxColumn_brm2.Width = 5
        myDataGridTextBoxColumn_brm2.HeaderText = "Birim2"
        myDataGridTextBoxColumn_brm2.Width = 0
        myDataGridTableStyle.GridColumnStyles.Add(myDataGridTextBoxColumn_brm2)

        dataGrid_URUN.TableStyles.Add(myDataGridTableStyle)
        Dim toplaYuklenmeyenAdet As Integer = 0
        Dim yuklenmeyenvarbarkodsuz = False


        ' Only DURUM "1" is turned into text; 0 and the partial value 2 stay as numbers.
        For i As Integer = 0 To toplama_tablo.Rows.Count - 1
            If toplama_tablo.Rows(i).Item(6).ToString.Trim = "1" Then
                toplama_tablo.Rows(i).Item(6) = "Yüklendi."
            End If
        Next

        If ilklistele = True Then
            For i As Integer = 0 To toplama_tablo.Rows.Count - 1
                ' On the first listing, an empty BARKOD1 is shown with BARKOD2's value. A row with
                ' both empty is counted, and one message gives the total.
                If toplama_tablo.Rows(i).Item(3).ToString.Trim = "" Then
                    If toplama_tablo.Rows(i).Item(4).ToString.Trim = "" Then
                        toplaYuklenmeyenAdet += 1
                        yuklenmeyenvarbarkodsuz = True
                    Else
                        toplama_tablo.Rows(i).Item(3) = toplama_tablo.Rows(i).Item(4)
                    End If
                End If
            Next
            If yuklenmeyenvarbarkodsuz = True Then

                MessageBox.Show(toplaYuklenmeyenAdet.ToString & " Adet Barkodu Bulunmayan Ürün Var!")
            End If
        End If


    End Sub

    ''' <summary>
    ''' Finds one open (DURUM=0) line of the slip, either by row ID or by the text in
    ''' textBox_barkod. It fills the display boxes and the shared lookup fields that KAydet reads.
    ''' </summary>
    Private Sub urun_bul(ByVal id As String, ByVal idyegorebul As Boolean)
        KontrolEdilenLot = ""
        ' The adapter below uses Frm_Menu.baglantim, so the connection is opened here if it is
        ' closed.
        If baglantimKapali() Then Frm_Menu.baglantim.Open()
        Dim tablo As New DataTable
        Dim vericek As String
        ' The id argument is used only for the ID search. The barcode search reads
        ' textBox_barkod.Text and wraps it in %, so a partial match in BARKOD1, BARKOD2, BARKOD3
        ' or URUNKOD counts; for example, "123" also finds "99123".
        If idyegorebul = True Then
            vericek = "ID LIKE @ID"
        Else
            vericek = " BARKOD1  LIKE @B1 OR BARKOD2  LIKE @B2 OR BARKOD3  LIKE @B3  OR URUNKOD LIKE @B4  "
        End If
        Dim da_kabul_mal As New SqlServerCe.SqlCeDataAdapter("SELECT  URUNKOD,URUNAD,MIKTAR,CARPAN,DURUM,ID,BRM1,BRM2,KOLICARPAN FROM TBL_YUKLEMEDETAY  WHERE FISLOGREF LIKE @FISLOGREF AND DURUM=0 AND(" & vericek & " ) ", Frm_Menu.baglantim)
        da_kabul_mal.SelectCommand.Parameters.Add("@FISLOGREF", SqlDbType.NVarChar).Value = gelen_fislogref
        If idyegorebul = True Then
            da_kabul_mal.SelectCommand.Parameters.Add("@ID", SqlDbType.NVarChar).Value = id
        Else
            da_kabul_mal.SelectCommand.Parameters.Add("@B1", SqlDbType.NVarChar).Value = "%" & textBox_barkod.Text & "%"
            da_kabul_mal.SelectCommand.Parameters.Add("@B2", SqlDbType.NVarChar).Value = "%" & textBox_barkod.Text & "%"
            da_kabul_mal.SelectCommand.Parameters.Add("@B3", SqlDbType.NVarChar).Value = "%" & textBox_barkod.Text & "%"
            da_kabul_mal.SelectCommand.Parameters.Add("@B4", SqlDbType.NVarChar).Value = "%" & textBox_barkod.Text & "%"
        End If
        da_kabul_mal.SelectCommand.Prepare()
        Try
            da_kabul_mal.Fill(tablo)
        Finally
            da_kabul_mal.SelectCommand.Dispose()
            da_kabul_mal.Dispose()
        End Try
        ' No match leaves the lookup fields cleared and shows the not-on-list message in red.
        If Not tablo.Rows.Count >= 1 Then
            textBox_adet.Text = "0"
            textBox_koli.Text = "0"
            textBox_adi.Text = "Bu Ürün Sevk Edilecek Listesinde Yok!!!"
            textBox_adi.BackColor = Color.Red
            textBox_adi.ForeColor = Color.White
            kontrolEdilenId = ""
            kontrolEdilenCarpan = 1
        Else
            ' When several lines match, the user is warned and only the first row is used.
            If Not tablo.Rows.Count <= 1 Then
                MessageBox.Show("Dikkat Fişte Bu Barkodlu Üründen Birden Fazla Satırda Var.", "Dikkat Önemli!!!")
                MessageBox.Show("Kontrol Et.Bedelsiz Satırı Var İse Kalan Kısmı 2.Kez Okut.", "Dikkat Önemli!!!")

            End If
            buttonKaydet.Enabled = True
            Dim miktar As Decimal = 0
            textBox_adi.BackColor = Color.White
            textBox_adi.ForeColor = Color.Black
            textBox_adi.Text = tablo.Rows(0).Item(1).ToString
            kontrolEdilenId = tablo.Rows(0).Item(5).ToString
            textBox_Kodu.Text = tablo.Rows(0).Item(0).ToString
            labelbrm1.Text = tablo.Rows(0).Item(6).ToString
            labelbrm2.Text = tablo.Rows(0).Item(7).ToString
            Try
                miktar = Convert.ToDecimal(tablo.Rows(0).Item(2).ToString)
            Catch
            End Try
            ' Asilmiktar is the full MIKTAR, so a save of at least that amount marks the row
            ' complete.
            Asilmiktar = miktar
            Dim carpan As Decimal
            Try
                carpan = Convert.ToDecimal(tablo.Rows(0).Item(3).ToString)
                kontrolEdilenCarpan = Convert.ToDouble(tablo.Rows(0).Item(3).ToString)
            Catch
                kontrolEdilenCarpan = 1
                carpan = 1
            End Try
            ' KOLICARPAN defaults to 1 if it doesn't parse. A KOLICARPAN of 0 makes the box-count
            ' division throw, and textBoxKolimiktar keeps its old text.
            Dim koliiciMiktar As Decimal = 1
            Try
                koliiciMiktar = Convert.ToDecimal(tablo.Rows(0).Item(8).ToString)
            Catch
            End Try
            textBoxKoliIci.Text = koliiciMiktar.ToString("N0")
            Try
                textBoxKolimiktar.Text = (miktar / koliiciMiktar).ToString("N2")
            Catch
            End Try
            ' The quantity is split into whole boxes and leftover units. For example, with MIKTAR
            ' 50 and CARPAN 12, 50 / 12 = 4.1667, which gives 4 boxes and (0.1667 × 12) rounded to
            ' three places = 2 units. A CARPAN of 0 throws here, and the Catch shows the whole
            ' quantity as units.
            Try
                Dim kolimiktari As Decimal = Convert.ToDecimal(miktar / carpan)
                If miktar >= 0 Then
                    textBox_koli.Text = Decimal.Floor(kolimiktari).ToString
                    Dim format1 As String = Decimal.Round(((kolimiktari - Decimal.Floor(kolimiktari)) * carpan), 3).ToString
                    textBox_adet.Text = format1
                Else
                    textBox_adet.Text = "0"
                    textBox_koli.Text = "0"


                End If
            Catch
                textBox_koli.Text = "0"
                textBox_adet.Text = miktar.ToString()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Compares the state's name, so it is True only for ConnectionState.Closed.
    ''' </summary>
    Private Function baglantimKapali() As Boolean
        Return Frm_Menu.baglantim.State.ToString = "Closed"
    End Function

    ''' <summary>
    ''' Puts the scanned data into textBox_barkod, runs the lookup, takes lot mode to LotBul, and
    ''' always returns to the first tab.
    ''' </summary>
    Private Sub brc_BarcodeReadEvent(ByVal sender As Object, ByVal bre As Intermec.DataCollection.BarcodeReadEventArgs)
        textBox_barkod.Text = bre.strDataBuffer
        urun_bul("", False)
        If checkBoxLot.Checked = True Then
            LotBul(textBox_barkod.Text)
        Else
            urun_bul("", False)
        End If

        tabControl1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Releases the barcode reader. Any error while disposing is ignored.
    ''' </summary>
    Private Sub Frm_UrunKabul_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            brc.Dispose()
            brc = Nothing
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Manual lookup of the typed text, using the same lot-or-barcode choice as a scan.
    ''' </summary>
    Private Sub button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If checkBoxLot.Checked = True Then
            LotBul(textBox_barkod.Text)
        Else
            urun_bul("", False)
        End If
    End Sub
    ''' <summary>
    ''' Looks up a scanned lot on the server and finds the open local line for that lot's product.
    ''' It then proposes a quantity capped by what the lot still holds. In full-box mode it saves at
    ''' once. Any exception in the method is shown as a connection error and nothing is saved.
    ''' </summary>
    Private Sub LotBul(ByVal aranan As String)
        Dim kolicarpan As Decimal = 1
        Try
            Dim lotList As New DataTable
            Frm_Menu.depo_webservis.OturumAc()
            ' Only the first returned row is used: column 0 is the lot ID, column 1 the lot
            ' number, column 2 the product code and column 4 the lot quantity.
            lotList = Frm_Menu.depo_webservis.pda_LotListesiGetir(Frm_Menu.FirmaNo, Frm_Menu.Logo, aranan, False)
            If lotList.Rows.Count > 1 Then
                MessageBox.Show("Bu Lot Numaralı Birden Fazla Kayıt Var ! İlk Kayıt Baz Alınacak")
            End If
            If lotList.Rows.Count = 0 Then
                MessageBox.Show("Bu Lot Numaralı Bir Kayıt Yok!")
                Exit Sub
            End If

            Dim malkod As String = lotList.Rows(0).Item(2).ToString
            lotmiktari = 0
            KontrolEdilenLotId = lotList.Rows(0).Item(0).ToString
            KontrolEdilenLot = lotList.Rows(0).Item(1).ToString
            ' In full-box mode the first row's lot number must equal the scanned text exactly.
            If checkBoxTumUrunlerOkutulacak.Checked = True Then
                If Not textBox_barkod.Text = KontrolEdilenLot Then
                    MessageBox.Show("Bu Lot Numaralı Bir Kayıt Yok! Tam Lot Numarasını okutmalısınız!")
                    Exit Sub
                End If


            End If
            ' An unparsable lot quantity leaves lotmiktari at 0, which caps the proposed quantity
            ' to 0 below.
            Try
                lotmiktari = Convert.ToDecimal(lotList.Rows(0).Item(4).ToString)
            Catch

            End Try
            ' What is already recorded from this lot here is deducted only at the finish, so it is
            ' not offered again.
            For Each item1 As ListViewItem In listViewLotlar.Items
                If item1.Text = KontrolEdilenLot Then lotmiktari -= Convert.ToDecimal(item1.SubItems(1).Text)
            Next

            If baglantimKapali() Then Frm_Menu.baglantim.Open()
            Dim tablo As New DataTable
            Dim vericek As String

            vericek = " URUNKOD  LIKE @URUNKOD  "
            ' Unlike urun_bul, this selects rows by the quantity still to load, so partly loaded
            ' DURUM 2 rows are found too. URUNKOD is compared without wildcards.
            Dim da_kabul_mal As New SqlServerCe.SqlCeDataAdapter("SELECT  URUNKOD,URUNAD,MIKTAR-YUKLENENMIKTAR,CARPAN,DURUM,ID,BRM1,BRM2,ADRES,KOLICARPAN FROM TBL_YUKLEMEDETAY  WHERE FISLOGREF LIKE @FISLOGREF AND (MIKTAR-YUKLENENMIKTAR)>0 AND(" & vericek & " ) ", Frm_Menu.baglantim)
            da_kabul_mal.SelectCommand.Parameters.Add("@FISLOGREF", SqlDbType.NVarChar).Value = gelen_fislogref
            da_kabul_mal.SelectCommand.Parameters.Add("@URUNKOD", SqlDbType.NVarChar).Value = malkod
            da_kabul_mal.SelectCommand.Prepare()
            Try

                da_kabul_mal.Fill(tablo)
            Finally
                da_kabul_mal.SelectCommand.Dispose()
                da_kabul_mal.Dispose()
            End Try
            If Not tablo.Rows.Count >= 1 Then
                textBox_adet.Text = "0"
                textBox_koli.Text = "0"
                textBox_adi.Text = "Bu Ürün Sevk Edilecek Listesinde Yok!!!"
                textBox_adi.BackColor = Color.Red
                textBox_adi.ForeColor = Color.White
                kontrolEdilenId = ""
                kontrolEdilenCarpan = 1
                Exit Sub
            Else
                If Not tablo.Rows.Count <= 1 Then
                    MessageBox.Show("Dikkat Fişte Bu Barkodlu Üründen Birden Fazla Satırda Var.", "Dikkat Önemli!!!")
                    MessageBox.Show("Kontrol Et.Bedelsiz Satırı Var İse Kalan Kısmı 2.Kez Okut.", "Dikkat Önemli!!!")
                End If
                buttonKaydet.Enabled = True
                Dim miktar As Decimal = 0
                textBox_adi.BackColor = Color.White
                textBox_adi.ForeColor = Color.Black
                textBox_adi.Text = tablo.Rows(0).Item(1).ToString
                kontrolEdilenId = tablo.Rows(0).Item(5).ToString
                textBox_Kodu.Text = tablo.Rows(0).Item(0).ToString
                labelbrm1.Text = tablo.Rows(0).Item(6).ToString
                labelbrm2.Text = tablo.Rows(0).Item(7).ToString
                Try
                    miktar = Convert.ToDecimal(tablo.Rows(0).Item(2).ToString)
                Catch
                End Try
                ' Here Asilmiktar is the remaining quantity, not the full MIKTAR, so DURUM becomes
                ' 1 once a save covers what was left.
                Asilmiktar = miktar
                ' For example, a lot of 50 with 20 already listed leaves lotmiktari 30. A line
                ' with 40 remaining is then proposed as 30, with a warning to continue from
                ' another lot.
                If miktar > lotmiktari Then
                    MessageBox.Show("Dikkat Bu Lot Çıkış İçin Yetersiz.Kalan Miktar İçin Yeni Lot'dan Devam Ediniz.")
                    miktar = lotmiktari
                End If
                Dim carpan As Decimal
                Try
                    carpan = Convert.ToDecimal(tablo.Rows(0).Item(3).ToString)
                    kontrolEdilenCarpan = Convert.ToDouble(tablo.Rows(0).Item(3).ToString)
                Catch
                    kontrolEdilenCarpan = 1
                    carpan = 1
                End Try
                Try
                    kolicarpan = Convert.ToDecimal(tablo.Rows(0).Item(9).ToString)
                    kontrolEdilenCarpan = Convert.ToDouble(tablo.Rows(0).Item(3).ToString)
                Catch
                    kontrolEdilenCarpan = 1
                    carpan = 1
                End Try
                ' A CARPAN of 0 is treated as 1, so the box and unit split below can't divide by
                ' zero.
                If carpan = 0 Then
                    carpan = 1
                End If
                ' In full-box mode the proposal is capped at one box. For example, 30 remaining
                ' with 12 per box proposes 12, while 8 remaining keeps 8 and shows a warning.
                If checkBoxTumUrunlerOkutulacak.Checked = True Then
                    If miktar > kolicarpan Then
                        miktar = kolicarpan
                    ElseIf miktar < kolicarpan Then
                        MessageBox.Show("Dikkat Tam Koli Lotu Okuttunuz Kalan Ürün Miktari :" & miktar.ToString("N1") & " Miktardır")
                    End If
                End If
                ' Unlike in urun_bul, this division has no own Catch, so a KOLICARPAN of 0 ends
                ' the method through the outer Catch.
                textBoxKoliIci.Text = kolicarpan.ToString("N0")
                textBoxKolimiktar.Text = (miktar / kolicarpan).ToString("N2")
                Try
                    Dim kolimiktari As Decimal = Convert.ToDecimal(miktar / carpan)
                    If miktar >= 0 Then
                        textBox_koli.Text = Decimal.Floor(kolimiktari).ToString
                        Dim format1 As String = Decimal.Round(((kolimiktari - Decimal.Floor(kolimiktari)) * carpan), 3).ToString
                        textBox_adet.Text = format1
                    Else
                        textBox_adet.Text = "0"
                        textBox_koli.Text = "0"


                    End If
                Catch

                End Try
                ' Full-box mode saves straight away. Otherwise the user can adjust the boxes and
                ' units and save with buttonKaydet.
                If checkBoxTumUrunlerOkutulacak.Checked = True Then
                    KAydet()
                End If


            End If

        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)

        End Try




    End Sub


    Private Sub listView_Urunler_alim_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Adds the entered quantity to the row found by the last lookup and sets its DURUM. For lot
    ''' lookups it also adds the quantity to that lot's entry in listViewLotlar, which merkeze_aktar
    ''' later deducts.
    ''' </summary>
    Private Sub KAydet()
        Dim miktar As Double = 0
        Try
            ' Boxes times kontrolEdilenCarpan plus loose units. For example, 4 boxes at 12 plus 2
            ' gives 50. A box that doesn't parse adds 0.
            miktar = miktar + (Convert.ToDouble(textBox_koli.Text) * kontrolEdilenCarpan)
        Catch
        End Try
        Try
            miktar = miktar + Convert.ToDouble(textBox_adet.Text)
        Catch

        End Try
        ' The lot stock check applies only in lot mode. lotmiktari already excludes what the list
        ' holds for that lot.
        If checkBoxLot.Checked = True Then
            If Not lotmiktari >= miktar Then
                MessageBox.Show("İlgili Lottaki Stok : " & lotmiktari.ToString("N0") & " Dır. Fazla Çıkış Yapılamaz. Başka Bir Lot Seçiniz.")
                Exit Sub
            End If
        End If
        Dim komut As New SqlServerCe.SqlCeCommand
        komut.Connection = Frm_Menu.baglantim
        ' The quantity is added to YUKLENENMIKTAR, so repeated saves accumulate on the same row.
        komut.CommandText = "UPDATE TBL_YUKLEMEDETAY SET YUKLENENMIKTAR=YUKLENENMIKTAR+@P1,DURUM=@P2 WHERE ID LIKE @P3 "
        komut.Parameters.Add("@P1", SqlDbType.Decimal).Value = miktar
        ' For example, with 30 to load, saving 20 sets DURUM 2. A later lookup then proposes the
        ' remaining 10, and saving that sets DURUM 1.
        If miktar >= Asilmiktar Then
            komut.Parameters.Add("@P2", SqlDbType.NVarChar).Value = 1
        Else
            komut.Parameters.Add("@P2", SqlDbType.NVarChar).Value = 2
        End If
        komut.Parameters.Add("@P3", SqlDbType.NVarChar).Value = kontrolEdilenId

        Try
            komut.ExecuteNonQuery()
        Catch
            komut = Nothing
        Finally


            If Not komut Is Nothing Then komut.Dispose()
            komut = Nothing


            ' listele(False) redraws the grid without the barcode check, and saving stays off
            ' until the next successful lookup.
            listele(False)
            buttonKaydet.Enabled = False
            If Not dataGrid_URUN.VisibleRowCount <= 0 Then
                tabControl1.SelectedIndex = 1
            End If


            ' Only saves after a lot lookup are recorded, and entries are merged by lot number.
            ' For example, 12 and then 8 from the same lot give one entry of 20.00.
            If Not (KontrolEdilenLot = "" OrElse KontrolEdilenLot Is Nothing) Then
                Dim lotvar As Boolean = False
                For Each item1 As System.Windows.Forms.ListViewItem In listViewLotlar.Items
                    Dim lotNo As String = item1.Text
                    If lotNo = KontrolEdilenLot Then
                        Dim icMiktar As Double = 0
                        Try
                            icMiktar = Convert.ToDouble(item1.SubItems(1).Text)
                            item1.SubItems(1).Text = (icMiktar + miktar).ToString("N2")
                            lotvar = True
                        Catch

                        End Try

                    End If
                Next
                ' Subitem layout: text is the lot number, then the summed quantity, lot ID,
                ' product code and product name. merkeze_aktar reads subitems 1 and 2.
                If lotvar = False Then
                    Dim item As New ListViewItem
                    item.Text = KontrolEdilenLot
                    item.SubItems.Add(miktar.ToString("N2"))
                    item.SubItems.Add(KontrolEdilenLotId)
                    item.SubItems.Add(textBox_Kodu.Text)
                    item.SubItems.Add(textBox_adi.Text)
                    listViewLotlar.Items.Add(item)
                End If
            End If
            ' The inputs are cleared so a later save can't reuse the previous quantities.
            textBox_barkod.Text = ""
            textBox_adi.Text = ""
            textBox_adet.Text = ""
            textBox_Kodu.Text = ""
            textBox_koli.Text = ""
        End Try

    End Sub

    Private Sub buttonKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        KAydet()
    End Sub

    Private Sub listView_urunler_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Cancel that tells the server and opens Frm_AracaYuklemeOturumagore. The local rows are kept,
    ''' so reopening the slip can offer to continue from them.
    ''' </summary>
    Private Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MessageBox.Show("Yüklemeyi İptal Etmek İstiyormusunuz?", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            MerkezeYuklemeyiIptalEttiBilgisiVer()
            Dim kabul_sefasef As New Frm_AracaYuklemeOturumagore()
            kabul_sefasef.Show()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Reads the ID from grid column 5 of the current row and looks that row up again. Only a row
    ''' still at DURUM 0 is found.
    ''' </summary>
    Private Sub buttonSeciliKontrol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim yoldanid As String

        yoldanid = dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 5).ToString

        urun_bul(yoldanid, True)
        tabControl1.SelectedIndex = 0


    End Sub
    ''' <summary>
    ''' Asks the server to set the slip back to not loaded. Failures only show a message, and the
    ''' callers carry on closing.
    ''' </summary>
    Private Sub MerkezeYuklemeyiIptalEttiBilgisiVer()
        Try
            Frm_Menu.depo_webservis.OturumAc()
            If Not Frm_Menu.depo_webservis.pda_Yuklemeyi_Yuklenmedi_KonumaAl(gelen_tur, gelen_fislogref, Frm_Menu.FirmaNo) Then
                MessageBox.Show("Hata Oluştu :" & gelen_no & " Nolu Belgeyi ")
            End If
        Catch
            MessageBox.Show("Hata Oluştu : Bağlantı Hatası !")
        End Try

    End Sub
    ''' <summary>
    ''' Cancel that also deletes the slip's local rows. The form closes even if the delete throws,
    ''' because Close is in the Finally.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MessageBox.Show("Yüklemeyi İptal Etmek İstiyormusunuz?", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            MerkezeYuklemeyiIptalEttiBilgisiVer()
            'TABLODA KAYITLI YÜKLEMELERİ SİL

            Dim comm As New SqlServerCe.SqlCeCommand()
            comm.Connection = Frm_Menu.baglantim
            comm.CommandText = "DELETE FROM TBL_YUKLEMEDETAY WHERE FISLOGREF LIKE @FISLOGREF AND TUR LIKE @TUR  "
            comm.Parameters.Add("@FISLOGREF", SqlDbType.NVarChar).Value = gelen_fislogref
            comm.Parameters.Add("@TUR", SqlDbType.NVarChar).Value = gelen_tur
            Try
                comm.ExecuteNonQuery()
            Finally
                comm.Dispose()



                Me.Close()
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Same as the cancel menu above but without a confirmation prompt.
    ''' </summary>
    Private Sub menuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MerkezeYuklemeyiIptalEttiBilgisiVer()
        Dim kabul_sefasef As New Frm_AracaYuklemeOturumagore()
        kabul_sefasef.Show()
        Me.Close()

    End Sub

    Private Sub textBox_barkod_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub buttonKontrolIptali_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub checkBox1_CheckStateChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Re-lists so the DURUM=0 filter follows the checkbox.
    ''' </summary>
    Private Sub checkBoxToplnmamislar_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        listele(False)
    End Sub

    ''' <summary>
    ''' Resets the selected grid row, whose ID comes from column 5, to nothing loaded.
    ''' </summary>
    Private Sub buttonKontrolIptali_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim yoldanid As String

        yoldanid = dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 5).ToString

        Dim otcomm1 As New SqlServerCe.SqlCeCommand()
        otcomm1.Connection = Frm_Menu.baglantim
        ' With DURUM 0 and YUKLENENMIKTAR 0, the row is again found by urun_bul and LotBul.
        otcomm1.CommandText = "UPDATE TBL_YUKLEMEDETAY SET YUKLENENMIKTAR=0,DURUM=0 WHERE ID LIKE @ID "
        otcomm1.Parameters.Add("@ID", SqlDbType.NVarChar).Value = yoldanid
        Try
            otcomm1.ExecuteNonQuery()
        Catch

            otcomm1 = Nothing
        Finally


            If Not otcomm1 Is Nothing Then otcomm1.Dispose()
        End Try
        listele(False)

    End Sub

    ''' <summary>
    ''' Only the label changes here. The lot-or-barcode choice itself is read at lookup time.
    ''' </summary>
    Private Sub checkBoxLot_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If checkBoxLot.Checked = True Then
            labelLotveyabarkod.Text = "Lot Bark."
        Else
            labelLotveyabarkod.Text = "Barkodu"
        End If
    End Sub

End Class
