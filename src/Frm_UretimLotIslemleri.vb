' Runs a handheld form for production lots with three tabs: product lookup to open new lots, lot
' lookup to correct, unplace or cancel a lot, and lot lookup with address cells to place a lot. An
' Intermec barcode scan is routed by the selected tab into the matching lookup. Each method that
' calls Frm_Menu.depo_webservis calls OturumAc first. Server rows are copied into list views at
' fixed sub-item positions, and later handlers read those positions back by index, so the list
' builders and their readers must change together.
Imports Intermec.DataCollection

Public Class Frm_UretimLotIslemleri

    ''' <summary>
    ''' Any exception while creating or starting the reader is swallowed, so the form still opens
    ''' and works by typed input and buttons, just without scanning; the Closed hook is only
    ''' attached when a reader exists.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Try
                brc = New BarcodeReader
                If Not brc Is Nothing Then
                    AddHandler brc.BarcodeRead, AddressOf brc_BarcodeReadEvent
                    brc.ThreadedRead(True)
                    AddHandler Me.Closed, AddressOf okuyucuKapat
                End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the form's Closed event and passes both the reader and the scan handler to
    ''' kutuphanem.OkuyucuyuKapat; the field is then cleared so the form keeps no reference to the
    ''' reader.
    ''' </summary>
    Private Sub okuyucuKapat(ByVal sender As Object, ByVal e As System.EventArgs)
        kutuphanem.OkuyucuyuKapat(brc, AddressOf brc_BarcodeReadEvent)
        brc = Nothing
    End Sub

    ''' <summary>
    ''' Stays Nothing when the constructor failed to create a reader, and is reset to Nothing after
    ''' the form closes.
    ''' </summary>
    Dim brc As BarcodeReader

    ''' <summary>
    ''' The scan goes to whichever tab is showing: tab 0 fills the product search, tab 1 the lot
    ''' search for corrections, tab 2 the lot search for placement; scans on any other tab are
    ''' ignored. An empty scan shows a message and stops before any server call. Tab 2 reuses tab
    ''' 1's detailed-search checkbox.
    ''' </summary>
    Private Sub brc_BarcodeReadEvent(ByVal sender As Object, ByVal bre As BarcodeReadEventArgs)
        If tabControl1.SelectedIndex = 0 Then
            textBox_barkodu.Text = bre.strDataBuffer

            If textBox_barkodu.Text = "" Then : MessageBox.Show("Barkod Okunamadı!") : Exit Sub
            End If
            urunlistele(textBox_barkodu.Text)
        ElseIf tabControl1.SelectedIndex = 1 Then
            textBoxLotBarkod.Text = bre.strDataBuffer

            If textBoxLotBarkod.Text = "" Then : MessageBox.Show("Lot Barkodu Okunamadı!") : Exit Sub
            End If
            Lotlistele(textBoxLotBarkod.Text, checkBoxDetaylilotara.Checked)
        ElseIf tabControl1.SelectedIndex = 2 Then
            textBoxLotBarkodYerlestirme.Text = bre.strDataBuffer

            If textBoxLotBarkodYerlestirme.Text = "" Then : MessageBox.Show("Lot Barkodu Okunamadı!") : Exit Sub
            End If
            LotlisteleYerlestirme(textBoxLotBarkodYerlestirme.Text, checkBoxDetaylilotara.Checked)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds listViewUrun from the product query; zero rows leaves the list empty. Column order
    ''' is rearranged: sub-item 3 holds server column 3 and sub-item 4 holds server column 2, which
    ''' Hesapla and button_Kaydet_Click_3 read as the unit-2 multiplier and unit-2 name.
    ''' </summary>
    Private Sub urunlistele(ByVal aranan As String)
        Try
            Dim dt As New DataTable()
            Frm_Menu.depo_webservis.OturumAc()
            Dim Bolum As String = comboBoxBolum.Text.ToString
            Dim Blok As String = comboBoxblok.Text.ToString
            Dim Raf As String = comboBoxRaf.Text.ToString
            Dim Kat As String = comboBoxKat.Text.ToString
            dt = Frm_Menu.depo_webservis.pda_GenelUrunleriGetir(Frm_Menu.FirmaNo, Frm_Menu.Logo, aranan, Frm_Menu.DonemNo, Frm_Menu.ambar1)
            listViewUrun.Items.Clear()
            For i As Integer = 0 To dt.Rows.Count - 1 'Rows.Count satır sayısını verir
                Dim lvi As New ListViewItem
                lvi.Text = dt.Rows(i).Item(0).ToString
                lvi.SubItems.Add(dt.Rows(i).Item(1).ToString)
                lvi.SubItems.Add(dt.Rows(i).Item(4).ToString)
                lvi.SubItems.Add(dt.Rows(i).Item(3).ToString)
                lvi.SubItems.Add(dt.Rows(i).Item(2).ToString)

                listViewUrun.Items.Add(lvi)
            Next
            ' With exactly one match the row is selected automatically, so the save and conversion
            ' code, which need SelectedIndices(0), work without a tap; with several matches the
            ' user must pick.
            If Not dt.Rows.Count = 1 Then : Exit Sub : End If
            listViewUrun.Items(0).Selected = True
        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the correction list. Sub-item positions are read elsewhere: text is the lot number, 2
    ''' the current quantity, 5 the unit-2 multiplier, 6 the depot lot id, 7 the value button5_Click
    ''' sends as the address, and 8 the production quantity used by miktardegistirHesapla.
    ''' </summary>
    Private Sub Lotlistele(ByVal aranan As String, ByVal detayliarama As Boolean)
        Try
            Dim dt As New DataTable()
            Frm_Menu.depo_webservis.OturumAc()
            dt = Frm_Menu.depo_webservis.pda_LotListesiGetir(Frm_Menu.FirmaNo, Frm_Menu.Logo, aranan, detayliarama)
            listViewLotListesi.Items.Clear()
            For i As Integer = 0 To dt.Rows.Count - 1 'Rows.Count satır sayısını verir
                Dim lvi As New ListViewItem
                lvi.Text = dt.Rows(i).Item(1).ToString
                lvi.SubItems.Add(dt.Rows(i).Item(3).ToString)
                lvi.SubItems.Add(dt.Rows(i).Item(4).ToString)
                ' Server columns 8 to 11 are joined with dashes into one display cell, so values
                ' B1, K2, R3 and 4 show as "B1-K2-R3-4".
                lvi.SubItems.Add(dt.Rows(i).Item(8).ToString + "-" + dt.Rows(i).Item(9).ToString + "-" + dt.Rows(i).Item(10).ToString + "-" + dt.Rows(i).Item(11).ToString)
                lvi.SubItems.Add(dt.Rows(i).Item(6).ToString)   'Birim 2
                lvi.SubItems.Add(dt.Rows(i).Item(7).ToString)   'Birim 2 Çarpan
                lvi.SubItems.Add(dt.Rows(i).Item(0).ToString)   'Depo Lot Id
                lvi.SubItems.Add(dt.Rows(i).Item(2).ToString)   'Ürün Kodu
                lvi.SubItems.Add(dt.Rows(i).Item(13).ToString)  'Üretim Miktarı
                listViewLotListesi.Items.Add(lvi)
            Next
            If Not dt.Rows.Count = 1 Then : Exit Sub : End If
            listViewLotListesi.Items(0).Selected = True
        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same server query as Lotlistele but fills the placement tab's list and stops at
    ''' eight columns, without the production quantity; buttonkaydetLotyerlestir_Click reads the
    ''' depot lot id from sub-item 6.
    ''' </summary>
    Private Sub LotlisteleYerlestirme(ByVal aranan As String, ByVal detayliarama As Boolean)
        Try
            Dim dt As New DataTable()
            Frm_Menu.depo_webservis.OturumAc()
            dt = Frm_Menu.depo_webservis.pda_LotListesiGetir(Frm_Menu.FirmaNo, Frm_Menu.Logo, aranan, detayliarama)
            listViewLotlistesiLotyerlestirme.Items.Clear()
            For i As Integer = 0 To dt.Rows.Count - 1 'Rows.Count satır sayısını verir
                Dim lvi As New ListViewItem
                lvi.Text = dt.Rows(i).Item(1).ToString
                lvi.SubItems.Add(dt.Rows(i).Item(3).ToString)
                lvi.SubItems.Add(dt.Rows(i).Item(4).ToString)
                lvi.SubItems.Add(dt.Rows(i).Item(8).ToString + "-" + dt.Rows(i).Item(9).ToString + "-" + dt.Rows(i).Item(10).ToString + "-" + dt.Rows(i).Item(11).ToString)
                lvi.SubItems.Add(dt.Rows(i).Item(6).ToString)
                lvi.SubItems.Add(dt.Rows(i).Item(7).ToString)
                lvi.SubItems.Add(dt.Rows(i).Item(0).ToString) 'Depo Lot Id
                lvi.SubItems.Add(dt.Rows(i).Item(2).ToString) 'Ürün Kodu
                listViewLotlistesiLotyerlestirme.Items.Add(lvi)
            Next
            If Not dt.Rows.Count = 1 Then : Exit Sub : End If
            listViewLotlistesiLotyerlestirme.Items(0).Selected = True
        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Opens a new main menu and closes this form; closing raises Closed, which releases the
    ''' barcode reader through okuyucuKapat.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'anamenu
        Dim menu As New Frm_Menu
        menu.Show()
        Me.Close()
    End Sub

    Private Sub menuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'kapat
        Dim menu As New Frm_Menu
        menu.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Queries address cells using the current text of the four address combos; a cleared combo
    ''' sends an empty string. The first column is later parsed as the cell's unit amount and
    ''' sub-items 1 to 4 as section, block, shelf and level; the two trailing "0" cells are fixed
    ''' fillers.
    ''' </summary>
    Private Sub AdreslemeHucreleriGetir()
        Try
            Dim dt As New DataTable()
            Frm_Menu.depo_webservis.OturumAc()
            Dim Bolum As String = comboBoxBolum.Text.ToString
            Dim Blok As String = comboBoxblok.Text.ToString
            Dim Raf As String = comboBoxRaf.Text.ToString
            Dim Kat As String = comboBoxKat.Text.ToString
            dt = Frm_Menu.depo_webservis.pda_UrunAdreslemeBolumleriGetirLotaGore(Bolum, Blok, Raf, Kat)
            listViewAdresler.Items.Clear()
            For i As Integer = 0 To dt.Rows.Count - 1 'Rows.Count satır sayısını verir
                Dim lvi As New ListViewItem
                lvi.Text = dt.Rows(i).Item(0).ToString
                lvi.SubItems.Add(dt.Rows(i).Item(1).ToString)
                lvi.SubItems.Add(dt.Rows(i).Item(2).ToString)
                lvi.SubItems.Add(dt.Rows(i).Item(3).ToString)
                lvi.SubItems.Add(dt.Rows(i).Item(4).ToString)
                lvi.SubItems.Add("0")
                lvi.SubItems.Add("0")
                listViewAdresler.Items.Add(lvi)
            Next
        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads every addressing level in one call and sorts each row into a combo by the level code
    ''' in column 1: "1" section, "2" block, "3" shelf, "4" level. Rows with any other code are
    ''' dropped, and the combos are cleared first so reloading does not duplicate entries.
    ''' </summary>
    Private Sub Frm_UrunYerlestirme_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            'adresleme bölümlerini getir
            Dim dt As New DataTable()
            Frm_Menu.depo_webservis.OturumAc()
            dt = Frm_Menu.depo_webservis.pda_AdreslemeBolumleriGetir()
            comboBoxblok.Items.Clear()
            comboBoxBolum.Items.Clear()
            comboBoxRaf.Items.Clear()
            comboBoxKat.Items.Clear()
            For i As Integer = 0 To dt.Rows.Count - 1
                If dt.Rows(i).Item(1).ToString = "1" Then
                    comboBoxBolum.Items.Add(dt.Rows(i).Item(0).ToString)
                ElseIf dt.Rows(i).Item(1).ToString = "2" Then
                    'blok
                    comboBoxblok.Items.Add(dt.Rows(i).Item(0).ToString)
                ElseIf dt.Rows(i).Item(1).ToString = "3" Then
                    'raf
                    comboBoxRaf.Items.Add(dt.Rows(i).Item(0).ToString)
                ElseIf dt.Rows(i).Item(1).ToString = "4" Then
                    'kat
                    comboBoxKat.Items.Add(dt.Rows(i).Item(0).ToString)
                End If
            Next

        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try
    End Sub

    Private Sub YerlesmemisleriListele()

    End Sub

    ''' <summary>
    ''' Applies the chosen correction to the selected lot. Unparsable cells fall back to defaults:
    ''' lot id 0, quantity 0, multiplier 1.
    ''' </summary>
    Private Sub button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim urunMiktari As Double = 0
        Dim depoLotId As Integer = 0
        Dim adres As String = ""
        Dim stokKartKodu As String = ""
        Dim lotNo As String = ""
        If listViewLotListesi.Items.Count <= 0 Then : MessageBox.Show("Lütfen Lotu Okutunuz Veya Listeden Bulunuz!") : Exit Sub : End If
        If listViewLotListesi.SelectedIndices.Count = 0 Then : MessageBox.Show("Lütfen Lotu Listeden Seçiniz!") : Exit Sub : End If
        Try
            depoLotId = Convert.ToInt32(listViewLotListesi.Items.Item(listViewLotListesi.SelectedIndices(0)).SubItems.Item(6).Text)
        Catch : End Try
        lotNo = listViewLotListesi.Items.Item(listViewLotListesi.SelectedIndices(0)).Text
        Try
            urunMiktari = Convert.ToDouble(listViewLotListesi.Items.Item(listViewLotListesi.SelectedIndices(0)).SubItems.Item(2).Text)
        Catch : End Try
        adres = listViewLotListesi.Items.Item(listViewLotListesi.SelectedIndices(0)).SubItems.Item(7).Text
        Try
        Frm_Menu.depo_webservis.OturumAc()
        ' Quantity change: a positive shortage wins over a surplus if both are filled. Both calls
        ' send the amount and the amount divided by the multiplier, e.g. shortage 12 with
        ' multiplier 6 sends 12 and 2. The two boxes are cleared afterwards even when neither
        ' value was positive.
        If radioButtonmiktardegistir.Checked = True Then
            Dim serverbirim2Miktar As Double = 0
            Try
                serverbirim2Miktar = Convert.ToDouble(textBoxLotEksikMiktar.Text)
            Catch : End Try


            Dim serverbirim2fazla As Double = 0
            Try
                serverbirim2fazla = Convert.ToDouble(textBoxLotFazlaMiktar.Text)
            Catch : End Try

            Dim birim2Carpan As Double = 1
            Try
                birim2Carpan = Convert.ToDouble(listViewLotListesi.Items.Item(listViewLotListesi.SelectedIndices(0)).SubItems.Item(5).Text)
            Catch : End Try

            ' The value 10 passed as olcekKullanilsin is sent unchanged to the service.
            If serverbirim2Miktar > 0 Then

                Dim olcekKullanilsin As Integer = 10

                Frm_Menu.depo_webservis.pda_UrunLottanMiktarCikar(depoLotId, serverbirim2Miktar, serverbirim2Miktar / birim2Carpan, "0", olcekKullanilsin, "DEPO LOT DÜZELTME " & Frm_Menu.KullaniciAdi, True)
                MessageBox.Show("Miktar Değiştirildi. Eksiltme.")
            ElseIf serverbirim2fazla > 0 Then
                Frm_Menu.depo_webservis.pda_UrunLotaMiktarEkleme(depoLotId, serverbirim2fazla, serverbirim2fazla / birim2Carpan, "DEPO LOT DÜZELTME " & Frm_Menu.KullaniciAdi)
                MessageBox.Show("Miktar Değiştirildi. Arttırma.")
            End If
            textBoxLotEksikMiktar.Text = ""
            textBoxLotFazlaMiktar.Text = ""

        ElseIf radioButtonYerCikar.Checked = True Then

            ' 1)	Lotu boşa alır.
            Frm_Menu.depo_webservis.pda_UrunLotIptalEt(depoLotId, True, urunMiktari, adres, lotNo)
            ' The only difference from the cancel branch is the Boolean argument: True here, False
            ' for cancel. If no radio button is checked, no correction is sent.
            MessageBox.Show("Yerleştirmemişe Alındı.")

        ElseIf radioButtonLotİptal.Checked = True Then
            Frm_Menu.depo_webservis.pda_UrunLotIptalEt(depoLotId, False, urunMiktari, adres, lotNo)
            MessageBox.Show("İptal Edildi.")

        End If
        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try

    End Sub

    Private Sub buttonLotCikarIptali_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub listView_LotlamaYapilmamislar_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Converts between unit-1 and unit-2 quantities with the selected product's multiplier: with
    ''' multiplier 12, 30 units give 2.5 in unit 2, and 3 in unit 2 give 36 units. Without a
    ''' selected product the lookup throws, is caught, and the multiplier stays 1 with an empty unit
    ''' name. Unparsable input counts as 0.
    ''' </summary>
    Private Sub Hesapla(ByVal adettenkoliye As Boolean)


        Dim carpan As Double = 1
        Try
            carpan = Convert.ToDouble(listViewUrun.Items.Item(listViewUrun.SelectedIndices(0)).SubItems.Item(3).Text)
        Catch : End Try
        Dim Birim2 As String = ""
        Try
            Birim2 = listViewUrun.Items.Item(listViewUrun.SelectedIndices(0)).SubItems.Item(4).Text
        Catch : End Try

        ' The label is refreshed on every conversion, so it follows whichever product is selected
        ' when the user types.
        label3.Text = ("2.Brm (" & Birim2 & ")")
        Dim miktar_1 As Double = 0
        Dim miktar_2 As Double = 0
        If adettenkoliye = True Then
            Try
                miktar_1 = Convert.ToDouble(textBox_adet.Text)
            Catch
            End Try
            miktar_2 = miktar_1 / carpan
            textBox_koli.Text = miktar_2.ToString
        Else
            Try
                miktar_2 = Convert.ToDouble(textBox_koli.Text)
            Catch
            End Try
            miktar_1 = miktar_2 * carpan
            textBox_adet.Text = miktar_1.ToString
        End If

    End Sub

    Private Sub button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        urunlistele(textBox_barkodu.Text)
    End Sub

    Private Sub buttonSorgula_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AdreslemeHucreleriGetir()
    End Sub

    ''' <summary>
    ''' Clears the four address filters and the cell list; the cells are fetched again only by a
    ''' query or a combo selection.
    ''' </summary>
    Private Sub buttonAdresTemizle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        comboBoxblok.Text = ""
        comboBoxBolum.Text = ""
        comboBoxKat.Text = ""
        comboBoxRaf.Text = ""
        listViewAdresler.Items.Clear()
    End Sub

    Private Sub button_iptal_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        textBox_koli.Text = ""
        textBox_adet.Text = ""
        dateTimePickerSkt.Value = DateTime.Today
    End Sub

    ''' <summary>
    ''' Each of the four address combos re-queries with all four current values, so narrowing any
    ''' level refreshes the cell list at once.
    ''' </summary>
    Private Sub comboBoxBolum_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AdreslemeHucreleriGetir()
    End Sub

    Private Sub comboBoxblok_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AdreslemeHucreleriGetir()
    End Sub

    Private Sub comboBoxRaf_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AdreslemeHucreleriGetir()
    End Sub

    Private Sub comboBoxKat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AdreslemeHucreleriGetir()
    End Sub

    ''' <summary>
    ''' Searches lots with the typed text; unlike buttonbul_Click, there is no empty-text check
    ''' before the server call.
    ''' </summary>
    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Lotlistele(textBoxLotBarkod.Text, checkBoxDetaylilotara.Checked)
    End Sub

    Private Sub listViewLotListesi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        miktardegistirHesapla()
    End Sub

    Private Sub textBoxLotcikarbirim2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        miktardegistirHesapla()
    End Sub

    Private Sub textBoxLotcikarBirim1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        miktardegistirHesapla()
    End Sub

    Private Sub buttonYerlestir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Previews the lot's figures after a correction: the remaining quantity (sub-item 2) and the
    ''' production quantity (sub-item 8) each get the surplus added and the shortage subtracted.
    ''' Remaining 100, production 120, surplus 5 and no shortage show 105.00 and 125.00. Any
    ''' unparsable part is skipped, and with no selected lot both start at 0.
    ''' </summary>
    Private Sub miktardegistirHesapla()

        Dim eski As Double = 0
        Dim yeni As Double = 0
        Try
            eski = Convert.ToDouble(listViewLotListesi.Items.Item(listViewLotListesi.SelectedIndices(0)).SubItems.Item(2).Text)
        Catch : End Try
        Try
            yeni = Convert.ToDouble(listViewLotListesi.Items.Item(listViewLotListesi.SelectedIndices(0)).SubItems.Item(8).Text)
        Catch : End Try
        Try
            yeni += Convert.ToDouble(textBoxLotFazlaMiktar.Text)
        Catch : End Try
        Try
            eski += Convert.ToDouble(textBoxLotFazlaMiktar.Text)
        Catch : End Try
        Try
            yeni -= Convert.ToDouble(textBoxLotEksikMiktar.Text)
        Catch : End Try
        Try
            eski -= Convert.ToDouble(textBoxLotEksikMiktar.Text)
        Catch : End Try
        textBoxLotKalan.Text = eski.ToString("N2")
        textBoxLotUretimMiktari.Text = yeni.ToString("N2")
    End Sub

    ''' <summary>
    ''' Opens new lots for the selected product. The expiry check counts whole days from today, so
    ''' an expiry 30 days ahead or any past date is below 60 and triggers the warning; answering No
    ''' cancels everything.
    ''' </summary>
    Private Sub button_Kaydet_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If listViewUrun.Items.Count <= 0 Then : MessageBox.Show("Lütfen Yerleştirilecek Ürün Okutunuz Veya Listeden Bulunuz!") : Exit Sub : End If
        If listViewUrun.SelectedIndices.Count = 0 Then : MessageBox.Show("Yerleştirilecek Ürünü Listeden Seçiniz!") : Exit Sub : End If
        Dim urunKodu As String
        urunKodu = listViewUrun.Items.Item(listViewUrun.SelectedIndices(0)).Text
        Dim sktt As TimeSpan = (dateTimePickerSkt.Value.Date - DateTime.Today)
        If sktt.TotalDays < 60 Then
            MessageBox.Show("Son kullanma Tarihi Hatalı Yada " & vbLf & " Tarihin Dolmasına 2 Aydan Az Zaman Kalmış")
            If MessageBox.Show("İşleme Devam Ediksin mi?", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then : Exit Sub
            End If
        End If
        Dim birim2 As String = listViewUrun.Items.Item(listViewUrun.SelectedIndices(0)).SubItems.Item(4).Text

        Dim oem_kod1 As Double = 0
        Dim oem_kod2 As Double = 0
        ' Recomputes the unit-2 box from the unit-1 box, so the two quantities sent to the server
        ' agree with the current multiplier.
        Hesapla(True)

        Try
            oem_kod1 = Convert.ToDouble(textBox_adet.Text)
        Catch
        End Try
        Try
            oem_kod2 = Convert.ToDouble(textBox_koli.Text)
        Catch
        End Try

        Dim partino As String = textBoxPartiNo.Text
        Dim urunUretimTarihi As DateTime = dateTimePickerUretimTarihi.Value.Date()

        Try
            Frm_Menu.depo_webservis.OturumAc()

            Dim yerlesenadet As Integer = 0
            ' Creates as many lots as the numeric selector shows, each with a fresh lot number
            ' from the server and the same quantities, dates and batch number; a value of 0
            ' creates none but still reports "0". If a call fails part-way, lots already created
            ' stay, the error is shown, and the inputs are not reset.
            For index As Integer = 0 To numericUpDown1.Value - 1
                Dim lotNo As String = Frm_Menu.depo_webservis.pda_LotNumarasiGetir(Frm_Menu.FirmaNo)
                Frm_Menu.depo_webservis.pda_UrunLotAcVeKaydet(urunKodu, Frm_Menu.FirmaNo, Frm_Menu.TerminalAdi, Frm_Menu.KullaniciAdi, oem_kod1, oem_kod2, dateTimePickerSkt.Value.Date, True, lotNo, urunUretimTarihi, partino)
                yerlesenadet += 1
            Next
            textBox_adet.Text = ""
            textBox_koli.Text = ""
            dateTimePickerSkt.Value = DateTime.Today.Date
            dateTimePickerUretimTarihi.Value = DateTime.Today.Date
            textBoxPartiNo.Text = ""

            MessageBox.Show(yerlesenadet.ToString() & " Adet Lot Eklendi.")
        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try
    End Sub

    Private Sub buttonkaydetLotyerlestir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Both an address cell and a lot must be selected before a placement is sent.
        If listViewAdresler.SelectedIndices.Count = 0 Then : MessageBox.Show("Lot Kaydedilecek Hücreyi Listeden Seçiniz!") : Exit Sub
        End If
        If listViewLotlistesiLotyerlestirme.SelectedIndices.Count = 0 Then : MessageBox.Show("Yerleştirilecek Lotu Listeden Seçiniz!") : Exit Sub
        End If

        'seçilen adresin bilgileri alınır
        Dim sIndex As Integer = listViewAdresler.SelectedIndices(0)
        ' These sub-items come from AdreslemeHucreleriGetir and are sent as the cell's section,
        ' block, shelf and level.
        Dim yarimamulbolum As String = listViewAdresler.Items.Item(sIndex).SubItems.Item(1).Text
        Dim yarimamulblok As String = listViewAdresler.Items.Item(sIndex).SubItems.Item(2).Text
        Dim yarimamulraf As String = listViewAdresler.Items.Item(sIndex).SubItems.Item(3).Text
        Dim yarimamulkat As String = listViewAdresler.Items.Item(sIndex).SubItems.Item(4).Text

        Dim yarimamulbirimmiktari As Integer = 0
        Try
            ' The cell's first column is parsed as an integer unit amount; a non-numeric value
            ' sends 0.
            yarimamulbirimmiktari = Convert.ToInt32(listViewAdresler.Items.Item(sIndex).Text)
        Catch : End Try

        Dim sIndexLot As Integer = listViewLotlistesiLotyerlestirme.SelectedIndices(0)
        Dim depolotId As Integer = 0
        Try
            ' The depot lot id is read from sub-item 6 of the placement list; if it fails to
            ' parse, 0 is sent.
            depolotId = Convert.ToInt32(listViewLotlistesiLotyerlestirme.Items.Item(sIndexLot).SubItems.Item(6).Text)
        Catch : End Try

        Try
            Frm_Menu.depo_webservis.OturumAc()
            'only lot
            If Frm_Menu.depo_webservis.pda_UrunLotYerlestir(yarimamulbolum, yarimamulblok, yarimamulraf, yarimamulkat, Frm_Menu.TerminalAdi, Frm_Menu.KullaniciAdi, depolotId, yarimamulbirimmiktari) Then
                MessageBox.Show("Ürün Adrese Yerleştirildi.")
            End If
        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try

    End Sub

    Private Sub buttonBulLotYerlestir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LotlisteleYerlestirme(textBoxLotBarkodYerlestirme.Text, checkBoxDetaylilotara.Checked)
    End Sub

    ''' <summary>
    ''' An empty search box is rejected here before any server call; a scan goes through its own
    ''' empty check.
    ''' </summary>
    Private Sub buttonbul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If textBox_barkodu.Text = "" Then : MessageBox.Show("Aranacak Bilgi Girilmemiş!") : Exit Sub
        End If
        urunlistele(textBox_barkodu.Text)
    End Sub

    ''' <summary>
    ''' The Focused check runs the conversion only for the box the user is typing in. When Hesapla
    ''' writes into the other box, that box's TextChanged fires without focus and does nothing,
    ''' which keeps the two boxes from updating each other back and forth.
    ''' </summary>
    Private Sub textBox_koli_TextChanged_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If textBox_koli.Focused = True Then
            Hesapla(False)
        End If
    End Sub

    ''' <summary>
    ''' Same guard as for the unit-2 box, in the other direction: typing units recomputes unit 2.
    ''' </summary>
    Private Sub textBox_adet_TextChanged_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If textBox_adet.Focused = True Then
            Hesapla(True)
        End If
    End Sub

    Private Sub button_iptal_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
