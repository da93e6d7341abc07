' Manages warehouse lots on a terminal with a barcode reader, using the shared web service object
' on Frm_Menu. It creates lots for a scanned product, places a lot into an address cell, and
' corrects the quantity of an existing lot, returns it to the unplaced state or cancels it. The
' reader created in the constructor passes each scan to brc_BarcodeReadEvent, which sends the data
' to one of three listing methods depending on the selected tab. The listing methods fill list
' views from service DataTables, and the action handlers read the selected row back by subitem
' index, so column order and those indexes must stay in step. Each service call here follows an
' OturumAc call on the same object, and every service failure ends in a message box rather than an
' exception leaving the form.
Imports Intermec.DataCollection
Imports System.Data.SqlServerCe

Public Class Frm_LotIslemleri
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Reader owned by this form. It stays Nothing if construction failed and is set back to
    ''' Nothing after the form closes.
    ''' </summary>
    Private brc As Intermec.DataCollection.BarcodeReader
    ''' <summary>
    ''' Set while Hesapla writes one of the two quantity boxes, so the TextChanged event that write
    ''' raises returns at once instead of recomputing.
    ''' </summary>
    Private hesaplaniyor As Boolean = False
    Public Sub New()

        MyBase.New()

        '
        ' Required for Windows Form Designer support
        '
        Me.InitializeComponent()

        ' Any failure while creating or starting the reader is swallowed, so the form still opens
        ' and works through typed input and the search buttons.
        Try
            brc = New BarcodeReader
            If (Not (brc Is Nothing)) Then
                AddHandler brc.BarcodeRead, AddressOf Me.brc_BarcodeReadEvent
                brc.ThreadedRead(True)
                ' Closed is hooked only when a reader exists, so okuyucuKapat is never reached for
                ' a reader this constructor did not create.
                AddHandler Me.Closed, AddressOf okuyucuKapat
            End If
        Catch
        End Try
    End Sub

    Private Sub okuyucuKapat(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Passes the reader and the same handler added in the constructor to the shared helper,
        ' then drops the reference.
        kutuphanem.OkuyucuyuKapat(brc, AddressOf Me.brc_BarcodeReadEvent)
        brc = Nothing
    End Sub
    ''' <summary>
    ''' Routes a scan by the selected tab: index 2 searches products, index 1 lists lots for
    ''' correction and index 0 lists lots for placement. Scans on any other tab are ignored. The
    ''' data first goes into that tab's text box so a later button press repeats the same search,
    ''' and an empty buffer shows a message instead of querying.
    ''' </summary>
    Private Sub brc_BarcodeReadEvent(ByVal sender As System.Object, ByVal bre As Intermec.DataCollection.BarcodeReadEventArgs)
        If Me.tabControl1.SelectedIndex = 2 Then
            Me.textBox_barkodu.Text = bre.strDataBuffer
            If Me.textBox_barkodu.Text = "" Then
                MessageBox.Show("Barkod Okunamadı!")
                Exit Sub
            End If
            Call urunlistele(Me.textBox_barkodu.Text)
        Else
            If Me.tabControl1.SelectedIndex = 1 Then
                Me.textBoxLotBarkod.Text = bre.strDataBuffer
                If Me.textBoxLotBarkod.Text = "" Then
                    MessageBox.Show("Lot Barkodu Okunamadı!")
                    Exit Sub
                End If
                ' Both lot tabs share the one checkbox for the detailed-search flag.
                Call Lotlistele(Me.textBoxLotBarkod.Text, Me.checkBoxDetaylilotara.Checked)
            Else
                If Me.tabControl1.SelectedIndex = 0 Then
                    Me.textBoxLotBarkodYerlestirme.Text = bre.strDataBuffer
                    If Me.textBoxLotBarkodYerlestirme.Text = "" Then
                        MessageBox.Show("Lot Barkodu Okunamadı!")
                        Exit Sub
                    End If
                    Call LotlisteleYerlestirme(Me.textBoxLotBarkodYerlestirme.Text, Me.checkBoxDetaylilotara.Checked)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Queries products matching the text and rebuilds listViewUrun. The item text is column 0, and
    ''' subitems 1 to 4 hold columns 1, 4, 3 and 2. Hesapla and button_Kaydet_Click_3 read the item
    ''' text and subitems 3 and 4, so these positions must not move.
    ''' </summary>
    Private Sub urunlistele(ByVal aranan As String)
        Try
            Dim stokdegerleri As New DataTable
            Frm_Menu.depo_webservis.OturumAc()
            Dim Bolum As String = Me.comboBoxBolum.Text
            Dim Blok As String = Me.comboBoxblok.Text
            Dim Raf As String = Me.comboBoxRaf.Text
            Dim Kat As String = Me.comboBoxKat.Text
            stokdegerleri = Frm_Menu.depo_webservis.pda_GenelUrunleriGetir(Frm_Menu.FirmaNo, Frm_Menu.Logo, aranan, Frm_Menu.DonemNo, Frm_Menu.ambar1)
            Me.listViewUrun.Items.Clear()
            Dim PUrun As Integer = 0
            Do Until PUrun >= stokdegerleri.Rows.Count
                Dim li As New ListViewItem
                li.Text = stokdegerleri.Rows(PUrun).Item(0).ToString
                li.SubItems.Add(stokdegerleri.Rows(PUrun).Item(1).ToString)
                li.SubItems.Add(stokdegerleri.Rows(PUrun).Item(4).ToString)
                li.SubItems.Add(stokdegerleri.Rows(PUrun).Item(3).ToString)
                li.SubItems.Add(stokdegerleri.Rows(PUrun).Item(2).ToString)
                Me.listViewUrun.Items.Add(li)
                PUrun = PUrun + 1
            Loop
            ' A single match is preselected so the save button works without tapping the row. With
            ' zero or several rows nothing is selected and the save handler asks for a choice.
            If stokdegerleri.Rows.Count = 1 Then
                Me.listViewUrun.Items(0).Selected = True
            End If
        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds listViewLotListesi from the lot query. SubItems(0) is the item text (column 1), so
    ''' the added subitems land at indexes 1 to 8: column 3, column 4, columns 8 to 11 joined,
    ''' column 6, column 7, column 0, column 2, column 13. button5_Click and miktardegistirHesapla
    ''' depend on indexes 2, 5, 6, 7 and 8.
    ''' </summary>
    Private Sub Lotlistele(ByVal aranan As String, ByVal detayliarama As Boolean)
        Try
            Dim stokdegerleri As New DataTable
            Frm_Menu.depo_webservis.OturumAc()
            stokdegerleri = Frm_Menu.depo_webservis.pda_LotListesiGetir(Frm_Menu.FirmaNo, Frm_Menu.Logo, aranan, detayliarama)
            Me.listViewLotListesi.Items.Clear()
            Dim PUrun As Integer = 0
            Do Until PUrun >= stokdegerleri.Rows.Count
                Dim li As New ListViewItem
                li.Text = stokdegerleri.Rows(PUrun).Item(1).ToString
                li.SubItems.Add(stokdegerleri.Rows(PUrun).Item(3).ToString)
                li.SubItems.Add(stokdegerleri.Rows(PUrun).Item(4).ToString)
                ' Four values joined with hyphens, so columns holding A, 1, 3 and 2 display as
                ' A-1-3-2.
                li.SubItems.Add(stokdegerleri.Rows(PUrun).Item(8).ToString + "-" + stokdegerleri.Rows(PUrun).Item(9).ToString + "-" + stokdegerleri.Rows(PUrun).Item(10).ToString + "-" + stokdegerleri.Rows(PUrun).Item(11).ToString)
                li.SubItems.Add(stokdegerleri.Rows(PUrun).Item(6).ToString)
                li.SubItems.Add(stokdegerleri.Rows(PUrun).Item(7).ToString)
                li.SubItems.Add(stokdegerleri.Rows(PUrun).Item(0).ToString)
                li.SubItems.Add(stokdegerleri.Rows(PUrun).Item(2).ToString)
                li.SubItems.Add(stokdegerleri.Rows(PUrun).Item(13).ToString)
                Me.listViewLotListesi.Items.Add(li)
                PUrun = PUrun + 1
            Loop
            If stokdegerleri.Rows.Count = 1 Then
                Me.listViewLotListesi.Items(0).Selected = True
            End If
        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the same query as Lotlistele and fills the placement tab with the same first seven
    ''' columns. buttonkaydetLotyerlestir_Click reads subitem 6 (column 0) as the lot id, and
    ''' columns 2 and 13 are not shown here.
    ''' </summary>
    Private Sub LotlisteleYerlestirme(ByVal aranan As String, ByVal detayliarama As Boolean)
        Try
            Dim stokdegerleri As New DataTable
            Frm_Menu.depo_webservis.OturumAc()
            stokdegerleri = Frm_Menu.depo_webservis.pda_LotListesiGetir(Frm_Menu.FirmaNo, Frm_Menu.Logo, aranan, detayliarama)
            Me.listViewLotlistesiLotyerlestirme.Items.Clear()
            Dim PUrun As Integer = 0
            Do Until PUrun >= stokdegerleri.Rows.Count
                Dim li As New ListViewItem
                li.Text = stokdegerleri.Rows(PUrun).Item(1).ToString
                li.SubItems.Add(stokdegerleri.Rows(PUrun).Item(3).ToString)
                li.SubItems.Add(stokdegerleri.Rows(PUrun).Item(4).ToString)
                li.SubItems.Add(stokdegerleri.Rows(PUrun).Item(8).ToString + "-" + stokdegerleri.Rows(PUrun).Item(9).ToString + "-" + stokdegerleri.Rows(PUrun).Item(10).ToString + "-" + stokdegerleri.Rows(PUrun).Item(11).ToString)
                li.SubItems.Add(stokdegerleri.Rows(PUrun).Item(6).ToString)
                li.SubItems.Add(stokdegerleri.Rows(PUrun).Item(7).ToString)
                li.SubItems.Add(stokdegerleri.Rows(PUrun).Item(0).ToString)
                Me.listViewLotlistesiLotyerlestirme.Items.Add(li)
                PUrun = PUrun + 1
            Loop
            If stokdegerleri.Rows.Count = 1 Then
                Me.listViewLotlistesiLotyerlestirme.Items(0).Selected = True
            End If
        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Both menu items open a new Frm_Menu before closing this form. Closing raises Closed, which
    ''' releases the reader.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frm As New Frm_Menu
        frm.Show()
        Me.Close()
    End Sub

    Private Sub menuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frm As New Frm_Menu
        frm.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Lists address cells for the four combo texts, and a blank combo is passed as an empty
    ''' string. The item text is column 0, later read as the address id. Subitems 1 to 4 are columns
    ''' 1 to 4, later read as the four address parts, and two fixed "0" subitems fill the remaining
    ''' display columns.
    ''' </summary>
    Private Sub AdreslemeHucreleriGetir()
        Try
            Dim stokdegerleri As New DataTable
            Frm_Menu.depo_webservis.OturumAc()
            Dim Bolum As String = Me.comboBoxBolum.Text
            Dim Blok As String = Me.comboBoxblok.Text
            Dim Raf As String = Me.comboBoxRaf.Text
            Dim Kat As String = Me.comboBoxKat.Text
            stokdegerleri = Frm_Menu.depo_webservis.pda_UrunAdreslemeBolumleriGetirLotaGore(Bolum, Blok, Raf, Kat)
            Me.listViewAdresler.Items.Clear()
            For PUrun As Integer = 0 To stokdegerleri.Rows.Count - 1
                Dim li As New ListViewItem
                li.Text = stokdegerleri.Rows(PUrun).Item(0).ToString
                li.SubItems.Add(stokdegerleri.Rows(PUrun).Item(1).ToString)
                li.SubItems.Add(stokdegerleri.Rows(PUrun).Item(2).ToString)
                li.SubItems.Add(stokdegerleri.Rows(PUrun).Item(3).ToString)
                li.SubItems.Add(stokdegerleri.Rows(PUrun).Item(4).ToString)
                li.SubItems.Add("0")
                li.SubItems.Add("0")

                Me.listViewAdresler.Items.Add(li)
            Next
        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the four address combos from one service table. Column 1 picks the combo (1 Bolum, 2
    ''' blok, 3 Raf, 4 Kat) and column 0 is the entry added, so a row with "3" in column 1 lands in
    ''' comboBoxRaf. Rows with any other value in column 1 are skipped.
    ''' </summary>
    Private Sub Frm_UrunYerlestirme_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim stokdegerleri As New DataTable
            Frm_Menu.depo_webservis.OturumAc()
            stokdegerleri = Frm_Menu.depo_webservis.pda_AdreslemeBolumleriGetir()
            ' Cleared first so a reload does not duplicate entries.
            Me.comboBoxblok.Items.Clear()
            Me.comboBoxBolum.Items.Clear()
            Me.comboBoxRaf.Items.Clear()
            Me.comboBoxKat.Items.Clear()
            Dim PUrun As Integer = 0
            Do Until PUrun >= stokdegerleri.Rows.Count
                If stokdegerleri.Rows(PUrun).Item(1).ToString = "1" Then
                    Me.comboBoxBolum.Items.Add(stokdegerleri.Rows(PUrun).Item(0).ToString)
                ElseIf stokdegerleri.Rows(PUrun).Item(1).ToString = "2" Then
                    Me.comboBoxblok.Items.Add(stokdegerleri.Rows(PUrun).Item(0).ToString)
                ElseIf stokdegerleri.Rows(PUrun).Item(1).ToString = "3" Then
                    Me.comboBoxRaf.Items.Add(stokdegerleri.Rows(PUrun).Item(0).ToString)
                ElseIf stokdegerleri.Rows(PUrun).Item(1).ToString = "4" Then
                    Me.comboBoxKat.Items.Add(stokdegerleri.Rows(PUrun).Item(0).ToString)
                End If
                PUrun = PUrun + 1
            Loop
        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try
    End Sub
    Private Sub YerlesmemisleriListele()

    End Sub
    ''' <summary>
    ''' Applies the action chosen by the radio buttons to the selected lot in listViewLotListesi:
    ''' quantity correction, return to the unplaced state, or full cancellation. Values that fail to
    ''' parse stay at their defaults (0, or 1 for the multiplier) rather than stopping the action.
    ''' </summary>
    Private Sub button5_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim KalanMiktar As Double = 0
        Dim UrunID As Integer = 0
        Dim Adres As String = ""
        Dim AdresID As String = ""
        Dim LotNo As String = ""

        ' These guards keep SelectedIndices(0) below from being read on an empty list or an empty
        ' selection.
        If listViewLotListesi.Items.Count <= 0 Then
            MessageBox.Show("Lütfen Lotu Okutunuz Veya Listeden Bulunuz!")
            Exit Sub
        End If
        If listViewLotListesi.SelectedIndices.Count = 0 Then
            MessageBox.Show("Lütfen Lotu Listeden Seçiniz!")
            Exit Sub
        End If
        Try
            ' Subitem 6 is column 0 of the lot row.
            UrunID = Convert.ToInt32(Me.listViewLotListesi.Items.Item(Me.listViewLotListesi.SelectedIndices(0)).SubItems(6).Text)
        Catch
        End Try

        LotNo = Me.listViewLotListesi.Items.Item(Me.listViewLotListesi.SelectedIndices(0)).Text
        Try
            KalanMiktar = Convert.ToDouble(Me.listViewLotListesi.Items.Item(Me.listViewLotListesi.SelectedIndices(0)).SubItems(2).Text)
        Catch
        End Try
        ' Subitem 7 is column 2 of the lot row, passed on as text.
        AdresID = Me.listViewLotListesi.Items.Item(Me.listViewLotListesi.SelectedIndices(0)).SubItems(7).Text

        Try
        Frm_Menu.depo_webservis.OturumAc()

        If Me.radioButtonmiktardegistir.Checked = True Then 'Miktar Düzeltme 
            Dim eksiadet As Double = 0
            Try
                eksiadet = Convert.ToDouble(Me.textBoxLotEksikMiktar.Text)
            Catch
            End Try
            Dim fazlaadet As Double = 0
            Try
                fazlaadet = Convert.ToDouble(Me.textBoxLotFazlaMiktar.Text)
            Catch
            End Try

            ' Defaults to 1, so an unparseable subitem 5 (column 7) leaves the second quantity
            ' equal to the first.
            Dim Carpani As Double = 1
            Try
                Carpani = Convert.ToDouble(Me.listViewLotListesi.Items.Item(Me.listViewLotListesi.SelectedIndices(0)).SubItems(5).Text)
            Catch

            End Try
            ' Only one direction runs per press, and the decrease wins when both boxes are
            ' positive. The second quantity is the entered amount divided by the multiplier, so 6
            ' with a multiplier of 12 sends 0.5. When both boxes are 0 or negative no call is
            ' made, but the boxes are still cleared.
            If eksiadet > 0 Then
                Dim Hareket As Integer = 10
                Frm_Menu.depo_webservis.pda_UrunLottanMiktarCikar(UrunID, eksiadet, eksiadet / Carpani, "0", Hareket, "DEPO LOT DÜZELTME " + Frm_Menu.KullaniciAdi, True)
                MessageBox.Show("Miktar Değiştirildi. Eksiltme.")
            ElseIf fazlaadet > 0 Then
                Frm_Menu.depo_webservis.pda_UrunLotaMiktarEkleme(UrunID, fazlaadet, fazlaadet / Carpani, "DEPO LOT DÜZELTME " + Frm_Menu.KullaniciAdi)
                MessageBox.Show("Miktar Değiştirildi. Arttırma.")
            End If
            Me.textBoxLotEksikMiktar.Text = ""
            Me.textBoxLotFazlaMiktar.Text = ""
        ElseIf radioButtonYerCikar.Checked = True Then 'Lotı Yerleşmedi Duruma getir
            ' The Boolean selects between the two lot actions: True here returns the lot to
            ' unplaced, False below cancels it fully, with the same other arguments.
            Frm_Menu.depo_webservis.pda_UrunLotIptalEt(UrunID, True, KalanMiktar, AdresID, LotNo)
            MessageBox.Show("Yerleştirmemişe Alındı.")
        ElseIf radioButtonLotİptal.Checked = True Then 'Lotı Tamamen İptal et
            Frm_Menu.depo_webservis.pda_UrunLotIptalEt(UrunID, False, KalanMiktar, AdresID, LotNo)
            MessageBox.Show("İptal Edildi.")
        End If
        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try
    End Sub

    Private Sub buttonLotCikarIptali_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub listView_LotlamaYapilmamislar_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Converts between the two quantity boxes, using the selected product's subitem 3 (column 3)
    ''' as units per second unit. With True, koli = adet / miktar2, so 24 / 12 = 2; with False, adet
    ''' = koli * miktar2, so 3 * 12 = 36. miktar2 stays 1 when nothing is selected or the text does
    ''' not parse, and the boxes then mirror each other.
    ''' </summary>
    Private Sub Hesapla(ByVal adettenkoliye As Boolean)
        ' Returning here stops the two TextChanged handlers from calling each other in a loop.
        If hesaplaniyor Then Exit Sub
        Dim miktar2 As Double = 1
        Try
            miktar2 = Convert.ToDouble(Me.listViewUrun.Items.Item(Me.listViewUrun.SelectedIndices(0)).SubItems(3).Text)
        Catch

        End Try
        Dim birimadi As String = ""
        Try
            birimadi = Me.listViewUrun.Items.Item(Me.listViewUrun.SelectedIndices(0)).SubItems(4).Text
        Catch

        End Try
        ' Subitem 4 is column 2, shown as the unit name.
        Me.label3.Text = "2.Brm (" + birimadi + ")"

        Dim MusteriHerhalKolileri As Double = 0
        Dim adet As Double = 0

        If adettenkoliye = True Then
            Try
                adet = Convert.ToDouble(Me.textBox_adet.Text)
            Catch
            End Try
            MusteriHerhalKolileri = adet / miktar2
            ' Writing textBox_koli raises its TextChanged; the flag keeps that call from
            ' rewriting textBox_adet from this value.
            hesaplaniyor = True
            Me.textBox_koli.Text = MusteriHerhalKolileri.ToString
            hesaplaniyor = False
        Else
            Try
                MusteriHerhalKolileri = Convert.ToDouble(Me.textBox_koli.Text)
            Catch
            End Try
            adet = MusteriHerhalKolileri * miktar2
            hesaplaniyor = True
            Me.textBox_adet.Text = adet.ToString
            hesaplaniyor = False
        End If

    End Sub
    Private Sub button3_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)
        Call urunlistele(Me.textBox_barkodu.Text)
    End Sub
    Private Sub buttonSorgula_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)
        Call AdreslemeHucreleriGetir()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Clears only the combo texts and the address list; the loaded combo items stay.
    ''' </summary>
    Private Sub buttonAdresTemizle_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.comboBoxblok.Text = ""
        Me.comboBoxBolum.Text = ""
        Me.comboBoxKat.Text = ""
        Me.comboBoxRaf.Text = ""
        Me.listViewAdresler.Items.Clear()
    End Sub

    Private Sub button_iptal_Click_2(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.textBox_koli.Text = ""
        Me.textBox_adet.Text = ""
        Me.dateTimePicker1.Value = Date.Today
    End Sub
    ''' <summary>
    ''' Each address combo change re-queries using all four current combo texts.
    ''' </summary>
    Private Sub comboBoxBolum_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call AdreslemeHucreleriGetir()
    End Sub
    Private Sub comboBoxblok_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call AdreslemeHucreleriGetir()
    End Sub
    Private Sub comboBoxRaf_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call AdreslemeHucreleriGetir()
    End Sub
    Private Sub comboBoxKat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call AdreslemeHucreleriGetir()
    End Sub
    Private Sub button1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Lotlistele(Me.textBoxLotBarkod.Text, Me.checkBoxDetaylilotara.Checked)
    End Sub

    ''' <summary>
    ''' A selection change recomputes the derived figures for the newly selected lot.
    ''' </summary>
    Private Sub listViewLotListesi_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call miktardegistirHesapla()
    End Sub
    ''' <summary>
    ''' Derives the remaining and production quantities shown for the selected lot after the pending
    ''' correction. Each starts from subitem 2 (column 4) or subitem 8 (column 13), adds the
    ''' increase box and subtracts the decrease box. Each term is parsed in its own Try, so an empty
    ''' box or a missing selection only skips that term. Remaining 50, production 100, increase 5
    ''' and decrease 3 give 52.00 and 102.00.
    ''' </summary>
    Private Sub miktardegistirHesapla()
        Dim KalanMiktar As Double = 0
        Dim UretimMiktari As Double = 0
        Try
            KalanMiktar = Convert.ToDouble(Me.listViewLotListesi.Items.Item(Me.listViewLotListesi.SelectedIndices(0)).SubItems(2).Text)
        Catch
        End Try
        Try
            UretimMiktari = Convert.ToDouble(Me.listViewLotListesi.Items.Item(Me.listViewLotListesi.SelectedIndices(0)).SubItems(8).Text)
        Catch
        End Try
        Try
            UretimMiktari = UretimMiktari + Convert.ToDouble(Me.textBoxLotFazlaMiktar.Text)
        Catch
        End Try
        Try
            KalanMiktar = KalanMiktar + Convert.ToDouble(Me.textBoxLotFazlaMiktar.Text)
        Catch
        End Try
        Try
            UretimMiktari = UretimMiktari - Convert.ToDouble(Me.textBoxLotEksikMiktar.Text)
        Catch
        End Try
        Try
            KalanMiktar = KalanMiktar - Convert.ToDouble(Me.textBoxLotEksikMiktar.Text)
        Catch
        End Try
        ' N2 gives two decimals, formatted for the current culture.
        Me.textBoxLotKalan.Text = KalanMiktar.ToString("N2")
        Me.textBoxLotUretimMiktari.Text = UretimMiktari.ToString("N2")
    End Sub

    Private Sub textBoxLotcikarbirim2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call miktardegistirHesapla()
    End Sub

    Private Sub textBoxLotcikarBirim1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call miktardegistirHesapla()
    End Sub

    Private Sub buttonYerlestir_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Creates new lots for the selected product. After a shelf-life check, each loop pass asks the
    ''' service for a lot number and saves one lot, as many times as numericUpDown1 holds.
    ''' </summary>
    Private Sub button_Kaydet_Click_3(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.listViewUrun.Items.Count <= 0 Then
            MessageBox.Show("Lütfen Yerleştirilecek Ürün Okutunuz Veya Listeden Bulunuz!")
            Exit Sub
        End If
        If Me.listViewUrun.SelectedIndices.Count = 0 Then
            MessageBox.Show("Yerleştirilecek Ürünü Listeden Seçiniz!")
            Exit Sub
        End If

        Dim Barkod As String = listViewUrun.Items.Item(Me.listViewUrun.SelectedIndices(0)).Text
        Dim datediff As System.TimeSpan
        ' Whole-day difference between the chosen expiry and today. An expiry 30 days ahead gives
        ' 30, which is below 60, so the user is warned and asked to confirm. A past date gives a
        ' negative value and takes the same path.
        datediff = Me.dateTimePicker1.Value.Date - DateTime.Today
        If datediff.TotalDays < 60 Then
            MessageBox.Show("Son kullanma Tarihi Hatalı Yada " & vbLf & " Tarihin Dolmasına 2 Aydan Az Zaman Kalmış")
            If MessageBox.Show("İşleme Devam Ediksin mi?", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                Exit Sub
            End If
        End If

        Dim Birim2isId As String = Me.listViewUrun.Items.Item(Me.listViewUrun.SelectedIndices(0)).SubItems(4).Text
        Dim adet As Double = 0
        Dim koli As Double = 0

        ' Recomputes the koli box from the current adet box, so the two saved values agree with
        ' the product multiplier.
        Call Hesapla(True)

        Try
            adet = Convert.ToDouble(Me.textBox_adet.Text)
        Catch
        End Try
        Try
            koli = Convert.ToDouble(Me.textBox_koli.Text)
        Catch
        End Try
        Try
            Frm_Menu.depo_webservis.OturumAc()
            Dim Adet2 As Integer = 0
            Dim Say As Integer = 0
            ' Each pass fetches its own lot number before saving, so a count of 3 saves three lots
            ' with the same quantities and expiry, each under the number returned for it. A count
            ' of 0 saves nothing and reports 0.
            Do Until Say >= Me.numericUpDown1.Value
                Dim rsp As String = Frm_Menu.depo_webservis.pda_LotNumarasiGetir(Frm_Menu.FirmaNo)
                Frm_Menu.depo_webservis.pda_UrunLotAcVeKaydet(Barkod, Frm_Menu.FirmaNo, Frm_Menu.TerminalAdi, Frm_Menu.KullaniciAdi, adet, koli, Me.dateTimePicker1.Value.Date, True, rsp, Date.Today, "Alımdan Giriş")
                Adet2 = Adet2 + 1
                Say = Say + 1
            Loop
            ' Inputs are reset only after the loop completes. An exception part way through leaves
            ' them in place and skips the count message.
            Me.textBox_adet.Text = ""
            Me.textBox_koli.Text = ""
            Me.dateTimePicker1.Value = Date.Today.Date
            MessageBox.Show(Adet2.ToString + " Adet Lot Eklendi.")
        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Places the selected lot into the selected address cell. The four address parts come from
    ''' subitems 1 to 4 and the address id from the item text of listViewAdresler, and the lot id
    ''' comes from subitem 6 of the placement lot list. Ids that fail to parse are sent as 0.
    ''' Success is reported only when the service returns True; False shows nothing.
    ''' </summary>
    Private Sub buttonkaydetLotyerlestir_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.listViewAdresler.SelectedIndices.Count = 0 Then
            MessageBox.Show("Lot Kaydedilecek Hücreyi Listeden Seçiniz!")
            Exit Sub
        End If
        If Me.listViewLotlistesiLotyerlestirme.SelectedIndices.Count = 0 Then
            MessageBox.Show("Yerleştirilecek Lotu Listeden Seçiniz!")
            Exit Sub
        End If

        Dim adresi As Integer = Me.listViewAdresler.SelectedIndices(0)
        Dim Bolum As String = Me.listViewAdresler.Items.Item(adresi).SubItems(1).Text
        Dim Blok As String = Me.listViewAdresler.Items.Item(adresi).SubItems(2).Text
        Dim Raf As String = Me.listViewAdresler.Items.Item(adresi).SubItems(3).Text
        Dim Kat As String = Me.listViewAdresler.Items.Item(adresi).SubItems(4).Text
        Dim AdresId As Integer = 0
        Try
            AdresId = Convert.ToInt32(Me.listViewAdresler.Items.Item(adresi).Text)
        Catch
        End Try

        Dim LotListesiIndexi As Integer = Me.listViewLotlistesiLotyerlestirme.SelectedIndices(0)
        Dim LotId As Integer = 0
        Try
            LotId = Convert.ToInt32(Me.listViewLotlistesiLotyerlestirme.Items.Item(LotListesiIndexi).SubItems(6).Text)
        Catch
        End Try
        Try
            Frm_Menu.depo_webservis.OturumAc()
            If Frm_Menu.depo_webservis.pda_UrunLotYerlestir(Bolum, Blok, Raf, Kat, Frm_Menu.TerminalAdi, Frm_Menu.KullaniciAdi, LotId, AdresId) = True Then
                MessageBox.Show("Ürün Adrese Yerleştirildi.")
            End If
        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Manual search on the placement tab, using the shared detailed-search checkbox.
    ''' </summary>
    Private Sub buttonBulLotYerlestir_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Call LotlisteleYerlestirme(Me.textBoxLotBarkodYerlestirme.Text, Me.checkBoxDetaylilotara.Checked)
    End Sub

    ''' <summary>
    ''' Unlike button3_Click_1, this refuses an empty search text.
    ''' </summary>
    Private Sub buttonbul_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.textBox_barkodu.Text = "" Then
            MessageBox.Show("Aranacak Bilgi Girilmemiş!")
            Exit Sub
        End If
        Call urunlistele(Me.textBox_barkodu.Text)
    End Sub

    ''' <summary>
    ''' Editing koli recomputes adet; Hesapla's flag stops the resulting adet change from feeding
    ''' back.
    ''' </summary>
    Private Sub textBox_koli_TextChanged_2(ByVal sender As Object, ByVal e As System.EventArgs)
        Hesapla(False)

    End Sub

    Private Sub textBox_adet_TextChanged_2(ByVal sender As Object, ByVal e As System.EventArgs)
        Hesapla(True)

    End Sub

    Private Sub button_iptal_Click_3(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
End Class
