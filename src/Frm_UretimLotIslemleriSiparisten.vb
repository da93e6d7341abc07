' A handheld-terminal form for production lots, driven by production orders, using tab pages and a
' web service reached through Frm_Menu.depo_webservis. Each service call is preceded by OturumAc,
' and each result DataTable is copied column by column into a ListView. Later handlers read those
' columns back by subitem index, so the column order set in urunlistele, Lotlistele and
' LotlisteleYerlestirme is a contract for the save, correction and placement buttons. A threaded
' barcode reader feeds scanned lot codes into whichever lot tab is active, and personnel and
' machine tables loaded at start map combo selections back to codes.
Imports Intermec.DataCollection

Partial Public Class Frm_UretimLotIslemleriSiparisten

    ''' <summary>
    ''' Barcode reader for the form's lifetime; it stays Nothing if construction fails, and the form
    ''' then works only by typed input.
    ''' </summary>
    Dim brc As BarcodeReader
    Public Sub New()

        MyBase.New()
        InitializeComponent()
        ' Any failure while creating or starting the reader is swallowed, so the form still opens
        ' on hardware without a scanner.
        Try

            brc = New BarcodeReader
            If brc IsNot Nothing Then
                AddHandler brc.BarcodeRead, AddressOf brc_BarcodeReadEvent
                ' The Closed handler is attached only when a reader exists, so okuyucuKapat never
                ' runs with a reader that was not created here.
                brc.ThreadedRead(True)
                AddHandler Me.Closed, AddressOf okuyucuKapat
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Hands the reader and the same handler delegate that was attached in New to
    ''' kutuphanem.OkuyucuyuKapat, then drops the field so later events cannot reach it.
    ''' </summary>
    Private Sub okuyucuKapat(ByVal sender As Object, ByVal e As System.EventArgs)
        kutuphanem.OkuyucuyuKapat(brc, AddressOf brc_BarcodeReadEvent)
        brc = Nothing
    End Sub
    ''' <summary>
    ''' Routes a scan by active tab: on tab index 2 it fills and searches the correction lot list,
    ''' and on index 3 the placement lot list. Scans on any other tab are ignored, and both searches
    ''' use the same detail checkbox.
    ''' </summary>
    Private Sub brc_BarcodeReadEvent(ByVal sender As Object, ByVal bre As BarcodeReadEventArgs)
        If tabControl1.SelectedIndex = 2 Then
            textBoxLotBarkod.Text = bre.strDataBuffer
            ' An empty buffer is reported instead of searching, which keeps an empty search string
            ' from reaching the service.
            If textBoxLotBarkod.Text <> "" Then
                Lotlistele(textBoxLotBarkod.Text, checkBoxDetaylilotara.Checked)
            Else
                MessageBox.Show("Lot Barkodu Okunamadı!")
            End If

        ElseIf tabControl1.SelectedIndex = 3 Then
            textBoxLotBarkodYerlestirme.Text = bre.strDataBuffer
            If textBoxLotBarkodYerlestirme.Text <> "" Then
                LotlisteleYerlestirme(textBoxLotBarkodYerlestirme.Text, checkBoxDetaylilotara.Checked)
            Else
                MessageBox.Show("Lot Barkodu Okunamadı!")
            End If
        End If

    End Sub

    ''' <summary>
    ''' The personnel and machine tables are kept after Load so that button_Kaydet_Click_3 can turn
    ''' a combo SelectedIndex back into the code in column 0 of the same row.
    ''' </summary>
    Dim tablopersonel As DataTable
    Dim tablomakine As DataTable
    'Urun Listeleme
    Private Sub urunlistele(aranan As String)

        Try

            Dim _table As New DataTable

            ' Fills listViewUrun from pda_UrunSiparisiGetir, filtered by the given text; an empty
            ' string lists the unfiltered result. Subitem positions matter: 4 holds column 5, 5
            ' the multiplier (column 7), 8 column 2 and 12 column 9, and Hesapla and the save
            ' button read these by index.
            Frm_Menu.depo_webservis.OturumAc()
            Dim bolum As String = comboBoxBolum.Text
            Dim blok As String = comboBoxblok.Text
            Dim raf As String = comboBoxRaf.Text
            Dim kat As String = comboBoxKat.Text


            _table = Frm_Menu.depo_webservis.pda_UretimSiparisiGetir(Frm_Menu.FirmaNo, Frm_Menu.Logo, aranan, Frm_Menu.DonemNo)
            listViewUrun.Items.Clear()
            For i As Integer = 0 To _table.Rows.Count - 1
                Dim _ListViewItem As New ListViewItem()
                _ListViewItem.Text = _table.Rows(i).Item(0).ToString()
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(3).ToString())
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(13).ToString())


                ' Numeric columns that fail to convert fall back to 0 for quantities and 1 for the
                ' multiplier, so one bad row does not abort the whole list.
                Dim kalanmiktar As Double = 0
                Try
                    kalanmiktar = Convert.ToDouble(_table.Rows(i).Item(6).ToString())
                Catch
                End Try
                _ListViewItem.SubItems.Add(kalanmiktar.ToString("N1"))
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(5).ToString()) 'birim1

                Dim birim2carpani As Double = 1
                Try
                    birim2carpani = Convert.ToDouble(_table.Rows(i).Item(7).ToString())
                Catch
                End Try

                ' Hesapla parses this text back, so the multiplier is written without rounding.
                _ListViewItem.SubItems.Add(birim2carpani.ToString()) 'birim2

                Dim toplammiktar As Double = 0
                Try
                    toplammiktar = Convert.ToDouble(_table.Rows(i).Item(4).ToString())
                Catch
                End Try
                _ListViewItem.SubItems.Add(toplammiktar.ToString("N1")) 'toplam

                _ListViewItem.SubItems.Add(_table.Rows(i).Item(1).ToString()) 'malzeme kodu
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(2).ToString()) 'oncelik
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(11).ToString()) 'termin
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(12).ToString()) 'açıklama
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(8).ToString()) 'id
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(9).ToString()) 'cari
                listViewUrun.Items.Add(_ListViewItem)
            Next

            ' A single hit is selected automatically, so a precise search or scan can go straight
            ' to the save or lot buttons.
            If _table.Rows.Count = 1 Then
                listViewUrun.Items(0).Selected = True
            End If
        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the correction lot list. Subitem 2 is the lot quantity, 5 the second-unit multiplier,
    ''' 6 the lot id (column 0), 7 the product code and 8 the production quantity (column 13).
    ''' button5_Click and miktardegistirHesapla depend on these positions.
    ''' </summary>
    Private Sub Lotlistele(aranan As String, detayliarama As Boolean)

        Try

            Dim _table As New DataTable

            Frm_Menu.depo_webservis.OturumAc()

            _table = Frm_Menu.depo_webservis.pda_LotListesiGetir(Frm_Menu.FirmaNo, Frm_Menu.Logo, aranan, detayliarama)
            listViewLotListesi.Items.Clear()
            For i As Integer = 0 To _table.Rows.Count - 1
                Dim _ListViewItem As New ListViewItem()
                _ListViewItem.Text = _table.Rows(i).Item(1).ToString() 'lot no
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(3).ToString()) 'urun adı
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(4).ToString()) 'mikatr
                ' The address is columns 8 to 11 joined with hyphens, for example "A-1-3-2" for
                ' section A, block 1, shelf 3, floor 2.
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(8).ToString() + "-" + _table.Rows(i).Item(9).ToString() + "-" + _table.Rows(i).Item(10).ToString() + "-" + _table.Rows(i).Item(11).ToString()) 'adres
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(6).ToString()) 'birim 2
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(7).ToString()) 'birim 2 carpanı
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(0).ToString()) 'id
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(2).ToString()) 'ürün kodu
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(13).ToString()) 'üretim miktarı

                listViewLotListesi.Items.Add(_ListViewItem)
            Next

            If _table.Rows.Count = 1 Then
                listViewLotListesi.Items(0).Selected = True
            End If
        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the placement lot list with the same query and the same layout as Lotlistele, except
    ''' that no subitem 8 is added; buttonkaydetLotyerlestir_Click reads subitem 6 from this list.
    ''' </summary>
    Private Sub LotlisteleYerlestirme(aranan As String, detayliarama As Boolean)

        Try

            Dim _table As New DataTable

            Frm_Menu.depo_webservis.OturumAc()

            _table = Frm_Menu.depo_webservis.pda_LotListesiGetir(Frm_Menu.FirmaNo, Frm_Menu.Logo, aranan, detayliarama)
            listViewLotlistesiLotyerlestirme.Items.Clear()
            For i As Integer = 0 To _table.Rows.Count - 1
                Dim _ListViewItem As New ListViewItem()
                _ListViewItem.Text = _table.Rows(i).Item(1).ToString() 'lot no
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(3).ToString()) 'urun adı
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(4).ToString()) 'mikatr
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(8).ToString() + "-" + _table.Rows(i).Item(9).ToString() + "-" + _table.Rows(i).Item(10).ToString() + "-" + _table.Rows(i).Item(11).ToString()) 'adres
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(6).ToString()) 'birim 2
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(7).ToString()) 'birim 2 carpanı
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(0).ToString()) 'id
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(2).ToString()) 'ürün kodu


                listViewLotlistesiLotyerlestirme.Items.Add(_ListViewItem)
            Next

            If _table.Rows.Count = 1 Then
                listViewLotlistesiLotyerlestirme.Items(0).Selected = True
            End If
        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Both menu items open a new Frm_Menu before closing this form, which also fires Closed and so
    ''' releases the barcode reader.
    ''' </summary>
    Private Sub menuItem1_Click(sender As Object, e As EventArgs)
        Dim frm As New Frm_Menu()
        frm.Show()
        Me.Close()
    End Sub

    Private Sub menuItem2_Click(sender As Object, e As EventArgs)
        Dim frm As New Frm_Menu()
        frm.Show()
        Me.Close()
    End Sub


    ''' <summary>
    ''' Queries storage cells that match whatever section, block, shelf and floor text is in the
    ''' combos. Column 0 goes into the item text and is later parsed as the cell id; subitems 1 to 4
    ''' are the address parts the placement button sends back. The two trailing "0" subitems are
    ''' constant placeholders.
    ''' </summary>
    Private Sub AdreslemeHucreleriGetir()
        Try
            Dim _table As New DataTable
            Frm_Menu.depo_webservis.OturumAc()
            Dim bolum As String = comboBoxBolum.Text
            Dim blok As String = comboBoxblok.Text
            Dim raf As String = comboBoxRaf.Text
            Dim kat As String = comboBoxKat.Text
            _table = Frm_Menu.depo_webservis.pda_UrunAdreslemeBolumleriGetirLotaGore(bolum, blok, raf, kat)
            listViewAdresler.Items.Clear()
            For i As Integer = 0 To _table.Rows.Count - 1


                Dim _ListViewItem As New ListViewItem()
                _ListViewItem.Text = _table.Rows(i).Item(0).ToString()
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(1).ToString())
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(2).ToString())
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(3).ToString())
                _ListViewItem.SubItems.Add(_table.Rows(i).Item(4).ToString())
                _ListViewItem.SubItems.Add("0")

                _ListViewItem.SubItems.Add("0")

                listViewAdresler.Items.Add(_ListViewItem)

            Next

        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Startup loading runs in three independent Try blocks, so a failure in one (address levels,
    ''' personnel, machines) still lets the others load before the order list is fetched.
    ''' </summary>
    Private Sub Frm_UrunYerlestirme_Load(ByVal sender As Object, ByVal e As EventArgs)

        Try

            Dim _table As New DataTable
            Frm_Menu.depo_webservis.OturumAc()
            _table = Frm_Menu.depo_webservis.pda_AdreslemeBolumleriGetir()
            comboBoxblok.Items.Clear()
            comboBoxBolum.Items.Clear()
            comboBoxRaf.Items.Clear()
            comboBoxKat.Items.Clear()
            For i As Integer = 0 To _table.Rows.Count - 1

                ' Column 1 is the level of an address element: "1" goes to section, "2" to block,
                ' "3" to shelf and "4" to floor. Rows with any other value are skipped.
                If _table.Rows(i).Item(1).ToString() = "1" Then
                    comboBoxBolum.Items.Add(_table.Rows(i).Item(0).ToString())
                ElseIf _table.Rows(i).Item(1).ToString() = "2" Then
                    comboBoxblok.Items.Add(_table.Rows(i).Item(0).ToString())
                ElseIf _table.Rows(i).Item(1).ToString() = "3" Then
                    comboBoxRaf.Items.Add(_table.Rows(i).Item(0).ToString())
                ElseIf _table.Rows(i).Item(1).ToString() = "4" Then
                    comboBoxKat.Items.Add(_table.Rows(i).Item(0).ToString())

                End If

            Next

        Catch ex As Exception


            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try


        Try

            tablopersonel = New DataTable
            Frm_Menu.depo_webservis.OturumAc()
            tablopersonel = Frm_Menu.depo_webservis.pda_PersonelleriGetir(Frm_Menu.FirmaNo, Frm_Menu.Logo, "", Frm_Menu.DonemNo)
            comboBoxPersonel.Items.Clear()

            ' Names are added in table row order, so the combo index equals the row index in
            ' tablopersonel; the same holds for machines below.
            For i As Integer = 0 To tablopersonel.Rows.Count - 1

                comboBoxPersonel.Items.Add(tablopersonel.Rows(i).Item(1).ToString())

            Next

        Catch ex As Exception

            MessageBox.Show("Bağlantı Hatası Personel Getir : " & ex.Message)
        End Try
        Try

            tablomakine = New DataTable
            Frm_Menu.depo_webservis.OturumAc()
            tablomakine = Frm_Menu.depo_webservis.pda_MakineleriGetir(Frm_Menu.FirmaNo, Frm_Menu.Logo, "", Frm_Menu.DonemNo)
            comboBoxMakina.Items.Clear()

            For i As Integer = 0 To tablomakine.Rows.Count - 1

                comboBoxMakina.Items.Add(tablomakine.Rows(i).Item(1).ToString())

            Next

        Catch ex As Exception

            MessageBox.Show("Bağlantı Hatası  Makine : " & ex.Message)
        End Try

        urunlistele("")
    End Sub

    Private Sub YerlesmemisleriListele()

    End Sub

    ''' <summary>
    ''' Applies the chosen correction to the selected lot: a quantity change, moving the lot back to
    ''' unplaced, or cancelling it. It needs a non-empty list with a selection; unreadable id or
    ''' quantity text leaves 0.
    ''' </summary>
    Private Sub button5_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim lotmiktari As Double = 0
        Dim lotid As Integer = 0
        Dim urunkodu As String = ""
        Dim lotno As String = ""

        If listViewLotListesi.Items.Count <= 0 Then
            MessageBox.Show("Lütfen Lotu Okutunuz Veya Listeden Bulunuz!")
            Return
        Else
            If listViewLotListesi.SelectedIndices.Count = 0 Then
                MessageBox.Show("Lütfen Lotu Listeden Seçiniz!")
                Return
            End If
        End If

        Try
            lotid = Convert.ToInt32(listViewLotListesi.Items(listViewLotListesi.SelectedIndices(0)).SubItems(6).Text)
        Catch

        End Try
        lotno = listViewLotListesi.Items(listViewLotListesi.SelectedIndices(0)).Text
        Try
            lotmiktari = Convert.ToDouble(listViewLotListesi.Items(listViewLotListesi.SelectedIndices(0)).SubItems(2).Text)
        Catch

        End Try
        urunkodu = listViewLotListesi.Items(listViewLotListesi.SelectedIndices(0)).SubItems(7).Text

        Try
        Frm_Menu.depo_webservis.OturumAc()

        If radioButtonmiktardegistir.Checked Then
            Dim eksikmiktar As Double = 0
            Try
                eksikmiktar = Convert.ToDouble(textBoxLotEksikMiktar.Text)
            Catch

            End Try
            Dim fazlamiktar As Double = 0
            Try
                fazlamiktar = Convert.ToDouble(textBoxLotFazlaMiktar.Text)
            Catch

            End Try
            Dim birim2carpani As Double = 1
            Try
                birim2carpani = Convert.ToDouble(listViewLotListesi.Items(listViewLotListesi.SelectedIndices(0)).SubItems(5).Text)
            Catch

            End Try

            ' The decrease takes priority. If both boxes hold positive values, only the decrease
            ' is sent, and both boxes are still cleared afterwards. The second-unit amount is the
            ' first-unit amount divided by the multiplier: a decrease of 24 with a multiplier of
            ' 12 sends 2.
            If eksikmiktar > 0 Then
                Dim hareketturu As Integer = 10
                Frm_Menu.depo_webservis.pda_UrunLottanMiktarCikar(lotid, eksikmiktar, eksikmiktar / birim2carpani, "0", hareketturu, "DEPO LOT DÜZELTME " & Frm_Menu.KullaniciAdi, True)
                MessageBox.Show("Miktar Değiştirildi. Eksiltme.")
            ElseIf fazlamiktar > 0 Then
                Frm_Menu.depo_webservis.pda_UrunLotaMiktarEkleme(lotid, fazlamiktar, fazlamiktar / birim2carpani, "DEPO LOT DÜZELTME " & Frm_Menu.KullaniciAdi)
                MessageBox.Show("Miktar Değiştirildi. Arttırma.")
            End If

            ' The boxes are cleared even when neither value was positive and nothing was sent.
            textBoxLotEksikMiktar.Text = ""
            textBoxLotFazlaMiktar.Text = ""
        ElseIf radioButtonYerCikar.Checked Then
            ' Both remaining options call pda_UrunLotIptalEt with the same arguments and differ
            ' only in the Boolean: True moves the lot to unplaced, False cancels it.
            Frm_Menu.depo_webservis.pda_UrunLotIptalEt(lotid, True, lotmiktari, urunkodu, lotno)
            MessageBox.Show("Yerleştirmemişe Alındı.")
        ElseIf radioButtonLotİptal.Checked Then
            Frm_Menu.depo_webservis.pda_UrunLotIptalEt(lotid, False, lotmiktari, urunkodu, lotno)
            MessageBox.Show("İptal Edildi.")
        End If
        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try

    End Sub

    Private Sub buttonLotCikarIptali_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub listView_LotlamaYapilmamislar_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)


    End Sub

    ''' <summary>
    ''' Converts between first-unit count (adet) and second-unit count (koli) using the selected
    ''' order's multiplier, which defaults to 1 when there is no selection or the text does not
    ''' parse. With adettenkoliye True and a multiplier of 12, an adet of 30 gives a koli of 2.5; in
    ''' the other direction, a koli of 3 gives an adet of 36.
    ''' </summary>
    Private Sub Hesapla(adettenkoliye As Boolean)
        Dim birim2carpani As Double = 1

        Try
            birim2carpani = Convert.ToDouble(listViewUrun.Items(listViewUrun.SelectedIndices(0)).SubItems(5).Text)
        Catch

        End Try
        Dim birim2 As String = ""
        Try
            ' Subitem 4 of the order row supplies the unit name shown in the second-unit label.
            birim2 = listViewUrun.Items(listViewUrun.SelectedIndices(0)).SubItems(4).Text
        Catch

        End Try
        label2brm.Text = "2.BR(" + birim2 + ")"
        Dim adet As Double = 0
        Dim koli As Double = 0
        If adettenkoliye = True Then
            Try
                adet = Convert.ToDouble(textBox_adet.Text)
            Catch
            End Try

            koli = adet / birim2carpani
            textBox_koli.Text = koli.ToString()
        Else

            Try
                koli = Convert.ToDouble(textBox_koli.Text)
            Catch
            End Try
            adet = koli * birim2carpani
            textBox_adet.Text = adet.ToString()
        End If

    End Sub

    Private Sub button3_Click_1(ByVal sender As Object, ByVal e As EventArgs)


    End Sub

    Private Sub buttonSorgula_Click_1(ByVal sender As Object, ByVal e As EventArgs)
        AdreslemeHucreleriGetir()
    End Sub

    ''' <summary>
    ''' Clears the four address filters and the cell list without querying again.
    ''' </summary>
    Private Sub buttonAdresTemizle_Click(ByVal sender As Object, ByVal e As EventArgs)
        comboBoxblok.Text = ""
        comboBoxBolum.Text = ""
        comboBoxKat.Text = ""
        comboBoxRaf.Text = ""
        listViewAdresler.Items.Clear()
    End Sub
    ''' <summary>
    ''' Resets the amount fields and the expiry picker to today.
    ''' </summary>
    Private Sub button_iptal_Click_2(ByVal sender As Object, ByVal e As EventArgs)
        textBox_koli.Text = ""
        textBox_adet.Text = ""
        dateTimePickerSkt.Value = DateTime.Today


    End Sub

    ''' <summary>
    ''' Each address combo re-queries the cells on change, so the list always reflects the current
    ''' filter combination.
    ''' </summary>
    Private Sub comboBoxBolum_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        AdreslemeHucreleriGetir()
    End Sub

    Private Sub comboBoxblok_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        AdreslemeHucreleriGetir()
    End Sub

    Private Sub comboBoxRaf_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        AdreslemeHucreleriGetir()
    End Sub

    Private Sub comboBoxKat_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        AdreslemeHucreleriGetir()
    End Sub

    Private Sub button1_Click(ByVal sender As Object, ByVal e As EventArgs)

        Lotlistele(textBoxLotBarkod.Text, checkBoxDetaylilotara.Checked)

    End Sub

    Private Sub listViewLotListesi_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        miktardegistirHesapla()

    End Sub

    Private Sub textBoxLotcikarbirim2_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        miktardegistirHesapla()

    End Sub

    Private Sub textBoxLotcikarBirim1_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        miktardegistirHesapla()
    End Sub

    Private Sub buttonYerlestir_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Previews a lot's quantities after correction: the lot quantity (subitem 2) and the
    ''' production quantity (subitem 8) each get the increase added and the decrease subtracted,
    ''' with every step in its own Try so that an empty or invalid box simply skips that step. Lot
    ''' 100 and production 120, with an increase of 5 and a decrease of 2, show 103.00 and 123.00.
    ''' </summary>
    Private Sub miktardegistirHesapla()
        Dim miktarlot As Double = 0
        Dim miktaruretim As Double = 0
        Try
            miktarlot = Convert.ToDouble(listViewLotListesi.Items(listViewLotListesi.SelectedIndices(0)).SubItems(2).Text)
        Catch

        End Try
        Try
            miktaruretim = Convert.ToDouble(listViewLotListesi.Items(listViewLotListesi.SelectedIndices(0)).SubItems(8).Text)
        Catch

        End Try
        Try
            miktaruretim += Convert.ToDouble(textBoxLotFazlaMiktar.Text)
        Catch

        End Try
        Try
            miktarlot += Convert.ToDouble(textBoxLotFazlaMiktar.Text)
        Catch

        End Try
        Try
            miktaruretim -= Convert.ToDouble(textBoxLotEksikMiktar.Text)
        Catch

        End Try
        Try
            miktarlot -= Convert.ToDouble(textBoxLotEksikMiktar.Text)
        Catch

        End Try

        textBoxLotKalan.Text = miktarlot.ToString("N2")
        textBoxLotUretimMiktari.Text = miktaruretim.ToString("N2")
    End Sub

    ''' <summary>
    ''' Creates production lots for the selected order. Personnel, machine, shift, expiry date,
    ''' amounts, batch number and production date are collected first, and then numericUpDown1.Value
    ''' lots are created, each with a fresh lot number from the service.
    ''' </summary>
    Private Sub button_Kaydet_Click_3(ByVal sender As Object, ByVal e As EventArgs)
        If listViewUrun.Items.Count <= 0 Then
            MessageBox.Show("Üretim Yapılacak Emir Ürün Listeden Bulunuz!")
            Return
        Else
            If listViewUrun.SelectedIndices.Count = 0 Then
                MessageBox.Show("Üretim Yapılacak Emir Listeden Seçiniz!")
                Return
            End If
        End If
        Dim personeladi As String = ""
        Dim personelkodu As String = "-1"
        Try
            personeladi = comboBoxPersonel.Text
            ' If the name was typed instead of picked, SelectedIndex is -1, the row lookup throws
            ' and is swallowed, and the code stays "-1" while the typed name is still sent.
            personelkodu = tablopersonel.Rows(comboBoxPersonel.SelectedIndex).Item(0).ToString()
        Catch

        End Try
        If personeladi = "" Then
            MessageBox.Show("Personel Seçilmemiş!")
            Return
        End If

        Dim makineadi As String = ""
        Dim makinekodu As String = "-1"
        Try
            makineadi = comboBoxMakina.Text
            makinekodu = tablomakine.Rows(comboBoxMakina.SelectedIndex).Item(0).ToString()
        Catch

        End Try
        If makineadi = "" Then
            MessageBox.Show("Makine Seçilmemiş!")
            Return
        End If


        Dim vardiya As String = ""
        Try
            vardiya = comboBoxVardiya.Text
        Catch

        End Try
        If vardiya = "" Then
            MessageBox.Show("Vardiya Seçilmemiş!")
            Return
        End If
        ' The product code sent to the service comes from subitem 8, filled from column 2, and the
        ' order id from the item text (column 0).
        Dim urunkodu As String = listViewUrun.Items(listViewUrun.SelectedIndices(0)).SubItems(8).Text
        Dim siparisid As String = listViewUrun.Items(listViewUrun.SelectedIndices(0)).Text

        ' Only the date parts are compared. An expiry 45 days away gives TotalDays 45, below 60,
        ' so the user is warned and may still confirm; a past date also falls under this check.
        Dim fark As TimeSpan = dateTimePickerSkt.Value.Date - DateTime.Today
        If fark.TotalDays < 60 Then
            MessageBox.Show("Son kullanma Tarihi Hatalı Yada " & vbLf & " Tarihin Dolmasına 2 Aydan Az Zaman Kalmış")

            If MessageBox.Show("İşleme Devam Ediksin mi?", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Return
            End If
        End If
        Dim urunlogref As String = listViewUrun.Items(listViewUrun.SelectedIndices(0)).SubItems(4).Text
        Dim adet As Double = 0
        Dim koli As Double = 0
        ' The first-unit count is treated as authoritative: the second-unit count is recomputed
        ' from it before both are read, so a stale koli value is overwritten.
        Hesapla(True)

        Try
            adet = Convert.ToDouble(textBox_adet.Text)
        Catch

        End Try
        Try
            koli = Convert.ToDouble(textBox_koli.Text)
        Catch

        End Try
        Dim partino As String = textBoxPartiNo.Text
        Dim uretimtarihi As DateTime = dateTimePickerUretimTarihi.Value.Date
        Dim enerji As String = ""
        Try
            enerji = listViewUrun.Items(listViewUrun.SelectedIndices(0)).SubItems(12).Text
        Catch
        End Try
        Try


            Frm_Menu.depo_webservis.OturumAc()

            Dim sayac As Integer = 0
            Dim lotsayisi As Integer = 0
            ' Lots are created one at a time. If a call throws partway, the lots already saved
            ' remain, and the success message and list refresh are skipped.
            While lotsayisi < numericUpDown1.Value

                Dim lotno As String = Frm_Menu.depo_webservis.pda_LotNumarasiGetir(Frm_Menu.FirmaNo)
                Frm_Menu.depo_webservis.pda_UrunLotAcVeKaydetUretim(urunkodu, Frm_Menu.FirmaNo, Frm_Menu.TerminalAdi, Frm_Menu.KullaniciAdi, adet, koli, dateTimePickerSkt.Value.Date, True, lotno, uretimtarihi, partino, personelkodu, personeladi, makinekodu, makineadi, vardiya, siparisid, enerji)

                sayac = sayac + 1
                lotsayisi = lotsayisi + 1
            End While

            textBox_adet.Text = ""
            textBox_koli.Text = ""
            textBoxPartiNo.Text = ""
            comboBoxMakina.Text = ""
            comboBoxPersonel.Text = ""
            MessageBox.Show(sayac.ToString() + " Adet Lot Eklendi.")
            ' The order list is reloaded unfiltered, so remaining quantities reflect the new lots.
            urunlistele("")
        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Places the selected lot into the selected cell; both lists need a selection. The cell id is
    ''' parsed from the address item text, with 0 if it fails, and the address parts come from
    ''' subitems 1 to 4.
    ''' </summary>
    Private Sub buttonkaydetLotyerlestir_Click(ByVal sender As Object, ByVal e As EventArgs)
        If listViewAdresler.SelectedIndices.Count = 0 Then
            MessageBox.Show("Lot Kaydedilecek Hücreyi Listeden Seçiniz!")
        Else
            If listViewLotlistesiLotyerlestirme.SelectedIndices.Count = 0 Then
                MessageBox.Show("Yerleştirilecek Lotu Listeden Seçiniz!")
            Else
                Dim adreskodu As Integer = listViewAdresler.SelectedIndices(0)
                Dim bolum As String = listViewAdresler.Items(adreskodu).SubItems(1).Text
                Dim blok As String = listViewAdresler.Items(adreskodu).SubItems(2).Text
                Dim raf As String = listViewAdresler.Items(adreskodu).SubItems(3).Text
                Dim kat As String = listViewAdresler.Items(adreskodu).SubItems(4).Text

                Dim hucreid As Integer = 0

                Try
                    hucreid = Convert.ToInt32(listViewAdresler.Items(adreskodu).Text)
                Catch


                End Try

                Dim listeno As Integer = listViewLotlistesiLotyerlestirme.SelectedIndices(0)

                Dim miktar As Integer = 0

                Try
                    ' The value passed as miktar is the integer in subitem 6 of the placement
                    ' list, which LotlisteleYerlestirme fills from column 0; if it does not parse,
                    ' it stays 0.
                    miktar = Convert.ToInt32(listViewLotlistesiLotyerlestirme.Items(listeno).SubItems(6).Text)
                Catch

                End Try
                Try

                    Frm_Menu.depo_webservis.OturumAc()


                    ' The success message appears only when the service returns True; a False
                    ' result produces no message at all.
                    If Frm_Menu.depo_webservis.pda_UrunLotYerlestir(bolum, blok, raf, kat, Frm_Menu.TerminalAdi, Frm_Menu.KullaniciAdi, miktar, hucreid) Then

                        MessageBox.Show("Ürün Adrese Yerleştirildi.")
                    End If

                Catch ex As Exception
                    MessageBox.Show("Bağlantı Hatası : " & ex.Message)

                End Try
            End If
        End If
    End Sub

    Private Sub buttonBulLotYerlestir_Click(ByVal sender As Object, ByVal e As EventArgs)
        LotlisteleYerlestirme(textBoxLotBarkodYerlestirme.Text, checkBoxDetaylilotara.Checked)

    End Sub

    ''' <summary>
    ''' The Focused checks let only the box the user is typing in drive the conversion. When Hesapla
    ''' writes to the other box, that box's TextChanged fires while it is not focused and does
    ''' nothing, which prevents the two boxes from recalculating each other in a loop.
    ''' </summary>
    Private Sub textBox_koli_TextChanged_2(ByVal sender As Object, ByVal e As EventArgs)
        If textBox_koli.Focused = True Then
            Hesapla(False)
        End If
    End Sub

    Private Sub textBox_adet_TextChanged_2(ByVal sender As Object, ByVal e As EventArgs)
        If textBox_adet.Focused = True Then
            Hesapla(True)
        End If
    End Sub
    Private Sub button_iptal_Click_3(ByVal sender As Object, ByVal e As EventArgs)


    End Sub

    ''' <summary>
    ''' Requires a selected order, shows its subitem 1 (column 3) as the product to be lotted, and
    ''' switches to tab index 1, where the lot save fields are.
    ''' </summary>
    Private Sub buttonUretimLotla_Click(ByVal sender As Object, ByVal e As EventArgs)
        If listViewUrun.Items.Count <= 0 Then
            MessageBox.Show("Üretim Yapılacak Emir Ürün Listeden Bulunuz!")
            Return
        Else
            If listViewUrun.SelectedIndices.Count = 0 Then
                MessageBox.Show("Üretim Yapılacak Emir Listeden Seçiniz!")
                Return
            End If
        End If

        label1LotlanacakUrun.Text = listViewUrun.Items(listViewUrun.SelectedIndices(0)).SubItems(1).Text
        tabControl1.SelectedIndex = 1

    End Sub
    ''' <summary>
    ''' Searches orders with the typed text; an empty box lists the unfiltered result, the same as
    ''' the load-time call.
    ''' </summary>
    Private Sub buttonBul_Click(ByVal sender As Object, ByVal e As EventArgs)
        urunlistele(textBoxaranan.Text)
    End Sub

End Class
