' Shows a loading screen that fills two list views from the warehouse web service: documents still
' to be collected and documents already collected, each with gross weight and volume totals. The
' load handler reads a mode from the service into aracyuklemesekli. In mode 0 the combo lists
' regions. In mode 1 it lists loading orders, and tabloyuklemeEmirleri keeps them in the same
' order as the combo items. Choosing a combo entry fills both lists and, in mode 1, stores the
' order number in YuklemeEmirno. buttonEkle needs that number before it hands the focused row to a
' control form, and buttonCikar sends a collected document back and refreshes.
' yuklemefisleriniMerkezdenAl replaces every row of the local TBL_YUKLEME table with documents
' fetched from the service.
Imports System.Data.SqlServerCe

Public Class Frm_ToplamaOturumagoreYeni

    ''' <summary>
    ''' Region list from the service, filled only in mode 0; column 1 of each row becomes a combo
    ''' item and is later passed as the region filter.
    ''' </summary>
    Dim tablobolge As DataTable
    Dim tabloyuklemeno As DataTable
    ''' <summary>
    ''' Loading orders filled only in mode 1; combo item d is built from row d, so the combo's
    ''' SelectedIndex is used directly as a row index here, with column 1 as the order number.
    ''' </summary>
    Dim tabloyuklemeEmirleri As DataTable

    ''' <summary>
    ''' Order number used to filter the collected list and passed to the control forms; it is only
    ''' assigned in mode 1, so in mode 0 it stays Nothing.
    ''' </summary>
    Dim YuklemeEmirno As String
    ''' <summary>
    ''' Mode read from the service at load: 0 lists regions, 1 lists loading orders; any other value
    ''' leaves the combo empty and skips the uncollected list.
    ''' </summary>
    Dim aracyuklemesekli As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Shows the menu form before closing this one, so the application always has a visible form
    ''' during the switch.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frm As New Frm_Menu

        frm.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Replaces the local TBL_YUKLEME rows with the document list for the current firm, period and
    ''' user. The fetch runs first, so a connection failure returns before anything local is
    ''' deleted.
    ''' </summary>
    Private Sub yuklemefisleriniMerkezdenAl()

        Dim tablo As New DataTable("tablo")
        Try
            Frm_Menu.depo_webservis.OturumAc()
            tablo = Frm_Menu.depo_webservis.pda_YuklemeFis_Liste_Getir(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, Frm_Menu.KullaniciAdi)

        Catch
            ' The bare Catch covers both the session call and the fetch; returning here leaves the
            ' existing local rows untouched.
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı Veya WebServis Kapalı Veya Servere Erişilemiyor!.", "Bağlantı Hatası!..")
            Exit Sub
        End Try

        Dim komut As New SqlCeCommand

        komut.CommandText = ("DELETE FROM TBL_YUKLEME")
        komut.Connection = Frm_Menu.baglantim
        ' A failed delete only shows a message; the insert loop still runs, so new rows would then
        ' be added beside the old ones.
        Try
            komut.ExecuteNonQuery()
        Catch
            komut = Nothing
            MessageBox.Show("Hata Oluştu! Sistem Yöneticisine Bilgi Veriniz!.Hata Yeri Eski Yükleme Sil.", "Hata!.")
        Finally
            If Not komut Is Nothing Then komut.Dispose()
            komut = Nothing
        End Try

        For loop1 As Integer = 0 To tablo.Rows.Count - 1

            Dim fislogref = tablo.Rows(loop1).Item(0).ToString
            Dim kontrolon As New DataTable
            If kontrolon.Rows.Count > 0 Then

            Else
                ' Each text column read is wrapped so that a missing column index leaves the field
                ' as an empty string instead of stopping the whole import.
                Dim fisno As String = ""
                Try
                    fisno = tablo.Rows(loop1).Item(1).ToString

                Catch
                End Try

                Dim cariad As String = ""

                Try
                    cariad = tablo.Rows(loop1).Item(4).ToString

                Catch
                End Try
                Dim cariilce As String = ""
                Try
                    cariilce = tablo.Rows(loop1).Item(6).ToString

                Catch
                End Try
                Dim aciklama As String = ""
                Try
                    aciklama = tablo.Rows(loop1).Item(7).ToString
                Catch
                End Try
                Dim adres As String = ""
                Try
                    adres = tablo.Rows(loop1).Item(5).ToString
                Catch
                End Try
                Dim fistur As String = ""
                Try
                    fistur = tablo.Rows(loop1).Item(3).ToString
                Catch
                End Try

                Dim bolge As String = ""
                Try
                    bolge = tablo.Rows(loop1).Item(8).ToString
                Catch
                End Try

                ' A date that cannot be parsed, e.g. the text "abc", falls back to today's date
                ' rather than skipping the row.
                Dim fistarihi As DateTime
                Try
                    fistarihi = Convert.ToDateTime(tablo.Rows(loop1).Item(2).ToString)
                Catch
                    fistarihi = Date.Today
                End Try


                ' Weight and amount fall back to 0 when the text is not a number, so a blank
                ' column 9 is stored as KG 0.
                Dim netkg As Double = 0
                Try
                    netkg = Convert.ToDouble(tablo.Rows(loop1).Item(9).ToString)
                Catch
                    netkg = 0
                End Try

                Dim belgetutari As Double = 0
                Try
                    belgetutari = Convert.ToDouble(tablo.Rows(loop1).Item(10).ToString)
                Catch
                    belgetutari = 0
                End Try


                Dim sube As String = ""
                Try
                    sube = tablo.Rows(loop1).Item(11).ToString
                Catch
                End Try
                Dim sevkadres As String = ""
                Try
                    sevkadres = tablo.Rows(loop1).Item(12).ToString
                Catch
                End Try

                ' Column map from the service row: 0 FISLOGREF, 1 FISNO, 2 TARIH, 3 FISTUR, 4
                ' CARIAD, 5 ADRES, 6 CARIILCE, 7 ACIKLAMA, 8 BOLGE, 9 KG, 10 TL, 11 SUBE, 12
                ' SEVKADRES.
                Dim komut1 As New SqlCeCommand
                komut1.Connection = Frm_Menu.baglantim
                komut1.CommandText = ("INSERT INTO TBL_YUKLEME (FISNO,CARIAD,CARIILCE,ACIKLAMA,ADRES,DURUM,FISTUR,FISLOGREF,BOLGE,TARIH,TL,KG,SUBE,SEVKADRES) VALUES (@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11,@P12,@P13,@P14)")
                komut1.Parameters.Add("@P1", SqlDbType.NVarChar).Value = fisno
                komut1.Parameters.Add("@P2", SqlDbType.NVarChar).Value = cariad
                komut1.Parameters.Add("@P3", SqlDbType.NVarChar).Value = cariilce
                komut1.Parameters.Add("@P4", SqlDbType.NVarChar).Value = aciklama
                komut1.Parameters.Add("@P5", SqlDbType.NVarChar).Value = adres
                ' Every imported row starts with DURUM 0.
                komut1.Parameters.Add("@P6", SqlDbType.NVarChar).Value = 0
                komut1.Parameters.Add("@P7", SqlDbType.NVarChar).Value = fistur
                komut1.Parameters.Add("@P8", SqlDbType.NVarChar).Value = fislogref
                komut1.Parameters.Add("@P9", SqlDbType.NVarChar).Value = bolge
                komut1.Parameters.Add("@P10", SqlDbType.DateTime).Value = fistarihi
                ' Parameter order matters here: @P11 feeds TL with the document amount from column
                ' 10 and @P12 feeds KG with the net weight from column 9.
                komut1.Parameters.Add("@P11", SqlDbType.Decimal).Value = belgetutari
                komut1.Parameters.Add("@P12", SqlDbType.Decimal).Value = netkg
                komut1.Parameters.Add("@P13", SqlDbType.NVarChar).Value = sube
                komut1.Parameters.Add("@P14", SqlDbType.NVarChar).Value = sevkadres

                ' An insert failure is reported for that row only; the loop carries on with the
                ' next row, and the command is disposed either way.
                Try
                    komut1.ExecuteNonQuery()
                Catch hata As Exception
                    MessageBox.Show("Hata Oluştu:" & hata.Message)
                Finally
                    komut1.Dispose()
                    komut1 = Nothing
                End Try
            End If

        Next

    End Sub


    ''' <summary>
    ''' Fetches the mode, then fills the combo and its label according to it. Any service failure,
    ''' including the mode fetch itself, lands in the outer Catch, so the combo may be empty or
    ''' partly filled.
    ''' </summary>
    Private Sub Frm_sayim_filtre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            Frm_Menu.depo_webservis.OturumAc()
            aracyuklemesekli = Frm_Menu.depo_webservis.pda_YuklemeSekliGetir()
            ' Mode 1: each combo item joins columns 1 and 2 of an order row with a dash, e.g.
            ' "E12" and "Depo" give "E12-Depo".
            If aracyuklemesekli = 1 Then

                tabloyuklemeEmirleri = Frm_Menu.depo_webservis.pda_YuklemeEmirListesiGetir(Frm_Menu.FirmaNo, Frm_Menu.KullaniciAdi)
                labelbolge.Text = "Yükleme Emri"

                For d As Integer = 0 To tabloyuklemeEmirleri.Rows.Count - 1

                    Try
                        ' A row that fails here is skipped silently but the loop goes on.
                        comboBoxBolgeveoturumlar.Items.Add(tabloyuklemeEmirleri.Rows(d).Item(1).ToString & "-" & tabloyuklemeEmirleri.Rows(d).Item(2).ToString)
                    Catch
                    End Try
                Next

            Else

                ' Mode 0: the combo shows only the region text from column 1, and that same text
                ' is later sent to the service as the region filter.
                If aracyuklemesekli = 0 Then

                    labelbolge.Text = "Bölge"
                    tablobolge = Frm_Menu.depo_webservis.pda_BolgeListesiGetir(Frm_Menu.FirmaNo)

                    For d As Integer = 0 To tablobolge.Rows.Count - 1

                        Try
                            comboBoxBolgeveoturumlar.Items.Add((tablobolge.Rows(d).Item(1).ToString))
                        Catch
                        End Try
                    Next
                End If

            End If
        Catch hata As Exception
            MessageBox.Show(" Bağlantı Hatası : " & hata.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Moves to the second tab once a combo entry is present. The Text check catches an empty combo
    ''' in both modes.
    ''' </summary>
    Private Sub btnYukle_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If comboBoxBolgeveoturumlar.Text = "" Then
            MessageBox.Show("Dikkat Bölge Seçilmemiş.")
            Exit Sub
        End If

        ' In mode 1, typed text alone is not enough, because the order number is taken from the
        ' row at SelectedIndex.
        If aracyuklemesekli = 1 Then
            If comboBoxBolgeveoturumlar.SelectedIndex < 0 Then
                MessageBox.Show("Dikkat Bölge Seçilmemiş.")
                Exit Sub
            End If
            ' This is one of the places that sets YuklemeEmirno; in mode 0 it stays unset here.
            YuklemeEmirno = tabloyuklemeEmirleri.Rows(comboBoxBolgeveoturumlar.SelectedIndex).Item(1).ToString
        End If

        tabControl1.SelectedIndex = 1

    End Sub

    Private Sub Frm_Yukleme_filtre_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub


    ''' <summary>
    ''' Asks the service to move the focused collected document back to uncollected, then reloads
    ''' both lists so the moved row changes sides.
    ''' </summary>
    Private Sub buttonCikar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If listViewYuklenmisler.FocusedItem Is Nothing Then
            MessageBox.Show("Dikkat Toplanmış İptal Edilecek Kaydı Listeden Seçiniz!..")
            Exit Sub
        End If


        ' Subitem indices follow the layout built by ToplanmislariListele: subitem 7 holds column
        ' 0 and subitem 2 the type label.
        Dim fislogref As String = listViewYuklenmisler.FocusedItem.SubItems(7).Text
        Dim fistur As String = "1"
        ' Turns the displayed label back into the service's type code 1–4, accepting spellings
        ' with and without Turkish letters; "Diğer" or any other label falls back to "1".
        If listViewYuklenmisler.FocusedItem.SubItems(2).Text = "Fatura" Then
            fistur = "1"
        ElseIf listViewYuklenmisler.FocusedItem.SubItems(2).Text = "Sipariş" OrElse listViewYuklenmisler.FocusedItem.SubItems(2).Text = "Siparis" Then

            fistur = "2"
        ElseIf listViewYuklenmisler.FocusedItem.SubItems(2).Text = "Alım İade" OrElse listViewYuklenmisler.FocusedItem.SubItems(2).Text = "Alim Iade" Then
            fistur = "3"
        ElseIf listViewYuklenmisler.FocusedItem.SubItems(2).Text = "İrsaliye" OrElse listViewYuklenmisler.FocusedItem.SubItems(2).Text = "Irsaliye" Then
            fistur = "4"
        End If


        ' Only an explicit No cancels; the default button is Yes.
        If MessageBox.Show("Dikkat Toplama Kaydı İptal Edilecek Eminmisiniz!", "Dikkat", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then Exit Sub

        Try
            Frm_Menu.depo_webservis.OturumAc()

            ' After the service call, the uncollected list is refreshed by the current mode's
            ' filter and the collected list by YuklemeEmirno. The listing methods catch their own
            ' errors, so this Catch mostly reports failures of the session call or the move call.
            Frm_Menu.depo_webservis.pda_Toplamayi_Toplanmadi_KonumaAl(fistur, fislogref, Frm_Menu.FirmaNo)
            If aracyuklemesekli = 0 Then

                YuklenmemisleriListeleBolge(comboBoxBolgeveoturumlar.Text)

            ElseIf aracyuklemesekli = 1 Then

                YuklenmemisleriListeleEmiregore(YuklemeEmirno)

            End If

            ToplanmislariListele(YuklemeEmirno)


        Catch hata As Exception
            MessageBox.Show("Hata oluştu  : Bağlantı Hatası " & hata.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Opens the collecting control form for the focused uncollected document and waits until it
    ''' closes.
    ''' </summary>
    Private Sub buttonEkle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If listv_Yuklenmemisler.FocusedItem Is Nothing Then
            MessageBox.Show("Dikkat Yüklenecek Kaydı Listeden Seçiniz!..")
            Exit Sub
        End If

        ' In VB, a string that is Nothing compares equal to "", so this check also stops the
        ' action in mode 0, where no order number is ever assigned. The user is sent back to the
        ' first tab to choose an order.
        If YuklemeEmirno = "" Then
            MessageBox.Show("Yükleme Emir Bilgileri Seçilmemiş!", "Dikkat!")
            tabControl1.SelectedIndex = 0
            Exit Sub
        End If

        ' Indices follow the layout of YuklenmemisleriListeleEmiregore, which is the only layout
        ' reachable here past the order check: 1 document number, 2 date, 3 type label, 4–7
        ' customer, address, district and note, 8 column 0.
        Dim fislogref As String = listv_Yuklenmemisler.FocusedItem.SubItems(8).Text
        Dim fistur As String = "1"
        ' Only the accented labels are matched, since the list builders produce only those; an
        ' unmatched label keeps code "1".
        If listv_Yuklenmemisler.FocusedItem.SubItems(3).Text = "Fatura" Then
            fistur = "1"
        ElseIf listv_Yuklenmemisler.FocusedItem.SubItems(3).Text = "Sipariş" Then
            fistur = "2"
        ElseIf listv_Yuklenmemisler.FocusedItem.SubItems(3).Text = "Alım İade" Then
            fistur = "3"
        ElseIf listv_Yuklenmemisler.FocusedItem.SubItems(3).Text = "İrsaliye" Then
            fistur = "4"
        End If


        Try


            ' LotAktif picks the lot-aware control form; both branches pass the same values.
            If Frm_Menu.LotAktif Then

                ' The values are set on the form type before the new instance is created, and this
                ' form is handed over in gelentoplamaoturumagore.
                Frm_Toplama_KontYeniLotlu.gelen_fislogref = fislogref
                Frm_Toplama_KontYeniLotlu.gelen_no = listv_Yuklenmemisler.FocusedItem.SubItems(1).Text
                ' A date text that cannot be parsed throws here and ends in the Catch below, which
                ' reports it as a connection failure.
                Frm_Toplama_KontYeniLotlu.gelen_tarih = Convert.ToDateTime(listv_Yuklenmemisler.FocusedItem.SubItems(2).Text)
                Frm_Toplama_KontYeniLotlu.gelen_cari = listv_Yuklenmemisler.FocusedItem.SubItems(4).Text
                Frm_Toplama_KontYeniLotlu.gelen_adres = listv_Yuklenmemisler.FocusedItem.SubItems(5).Text
                Frm_Toplama_KontYeniLotlu.gelen_ililce = listv_Yuklenmemisler.FocusedItem.SubItems(6).Text
                Frm_Toplama_KontYeniLotlu.gelen_aciklama = listv_Yuklenmemisler.FocusedItem.SubItems(7).Text
                Frm_Toplama_KontYeniLotlu.gelen_tur = fistur
                Frm_Toplama_KontYeniLotlu.gelen_YuklemeEmirNo = YuklemeEmirno.ToString
                Frm_Toplama_KontYeniLotlu.gelentoplamaoturumagore = Me

                Dim frm As New Frm_Toplama_KontYeniLotlu
                ' ShowDialog blocks, so this handler resumes only after the control form is
                ' closed.
                frm.ShowDialog()

            Else

                Frm_Toplama_KontYeni.gelen_fislogref = fislogref
                Frm_Toplama_KontYeni.gelen_no = listv_Yuklenmemisler.FocusedItem.SubItems(1).Text
                Frm_Toplama_KontYeni.gelen_tarih = Convert.ToDateTime(listv_Yuklenmemisler.FocusedItem.SubItems(2).Text)
                Frm_Toplama_KontYeni.gelen_cari = listv_Yuklenmemisler.FocusedItem.SubItems(4).Text
                Frm_Toplama_KontYeni.gelen_adres = listv_Yuklenmemisler.FocusedItem.SubItems(5).Text
                Frm_Toplama_KontYeni.gelen_ililce = listv_Yuklenmemisler.FocusedItem.SubItems(6).Text
                Frm_Toplama_KontYeni.gelen_aciklama = listv_Yuklenmemisler.FocusedItem.SubItems(7).Text
                Frm_Toplama_KontYeni.gelen_tur = fistur
                Frm_Toplama_KontYeni.gelen_YuklemeEmirNo = YuklemeEmirno.ToString
                Frm_Toplama_KontYeni.gelentoplamaoturumagore = Me

                Dim frm As New Frm_Toplama_KontYeni
                frm.ShowDialog()

            End If

        Catch
            ' Any failure in either branch, not only a network one, shows this connection message.
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı!", "Bağlantı Hatası!")
        End Try

    End Sub


    ''' <summary>
    ''' Reloads the uncollected list for the chosen region or order, then the collected list. In
    ''' mode 1 it expects SelectedIndex to point at a row of tabloyuklemeEmirleri.
    ''' </summary>
    Private Sub comboBolge_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If (aracyuklemesekli = 0) Then

            YuklenmemisleriListeleBolge(comboBoxBolgeveoturumlar.Text)

        ElseIf (aracyuklemesekli = 1) Then
            'buradada  emirbazında listeleyecek yükleme emri seçince
            YuklenmemisleriListeleEmiregore(tabloyuklemeEmirleri.Rows(comboBoxBolgeveoturumlar.SelectedIndex).Item(1).ToString)

        End If

        ' YuklemeEmirno is updated before the collected list is loaded, so that list uses the
        ' newly chosen order; in mode 0 it keeps its previous value.
        If aracyuklemesekli = 1 Then YuklemeEmirno = tabloyuklemeEmirleri.Rows(comboBoxBolgeveoturumlar.SelectedIndex).Item(1).ToString
        ToplanmislariListele(YuklemeEmirno)

    End Sub

    ''' <summary>
    ''' Lists uncollected documents for one region (flag False, empty order filter) and writes their
    ''' total gross weight and volume to the region text boxes.
    ''' </summary>
    Private Sub YuklenmemisleriListeleBolge(ByVal bolgeno As String)

        Dim yuklenentablo As DataTable
        Dim ktakl As Double = 0
        Dim kbrut As Double = 0

        Try

            Frm_Menu.depo_webservis.OturumAc()

            yuklenentablo = Frm_Menu.depo_webservis.pda_ToplamaFisListeGetirYeni(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, False, bolgeno, "", Frm_Menu.KullaniciAdi) 'son eklediğimiz bolgeno

            ' The list is cleared before the loop, so a failure part-way leaves only the rows
            ' added so far, and the totals below are not updated.
            listv_Yuklenmemisler.Items.Clear()

            For loop1 As Integer = 0 To yuklenentablo.Rows.Count - 1
                Dim netkg As Double = 0
                Dim belgetutari As Double = 0
                Dim brutkg As Double = 0
                Dim hacim As Double = 0

                ' Each numeric column that is blank or not a number counts as 0, so one bad value
                ' does not drop the row.
                Try
                    netkg = Convert.ToDouble(yuklenentablo.Rows(loop1).Item(9).ToString)
                Catch
                    netkg = 0
                End Try

                Try
                    belgetutari = Convert.ToDouble(yuklenentablo.Rows(loop1).Item(10).ToString)
                Catch
                    belgetutari = 0
                End Try

                Try
                    brutkg = Convert.ToDouble(yuklenentablo.Rows(loop1).Item(11).ToString)
                Catch
                    brutkg = 0
                End Try

                Try
                    hacim = Convert.ToDouble(yuklenentablo.Rows(loop1).Item(12).ToString)

                Catch
                    hacim = 0
                End Try

                ' Totals run over all rows, e.g. gross weights 10 and 2.5 give kbrut 12.5, shown
                ' with N2 as two decimals.
                kbrut += brutkg
                ktakl += hacim

                ' Type codes "1" to "4" map to display labels, and any other value shows as
                ' "Diğer"; buttonCikar and buttonEkle map these labels back.
                Dim turu As String = "Diğer"
                If yuklenentablo.Rows(loop1).Item(3).ToString = "1" Then

                    turu = "Fatura"
                ElseIf yuklenentablo.Rows(loop1).Item(3).ToString = "2" Then

                    turu = "Sipariş"
                ElseIf yuklenentablo.Rows(loop1).Item(3).ToString = "3" Then

                    turu = "Alım İade"
                ElseIf yuklenentablo.Rows(loop1).Item(3).ToString = "4" Then

                    turu = "İrsaliye"

                End If

                ' Layout: text column 1, then 2, type label, 4, 5, 6, 7, column 0, net kg, amount
                ' in currency format, gross kg, volume, 15 and 16.
                Dim liste As New ListViewItem
                liste.Text = (yuklenentablo.Rows(loop1).Item(1).ToString)
                liste.SubItems.Add(yuklenentablo.Rows(loop1).Item(2).ToString)
                liste.SubItems.Add(turu)
                liste.SubItems.Add(yuklenentablo.Rows(loop1).Item(4).ToString)
                liste.SubItems.Add(yuklenentablo.Rows(loop1).Item(5).ToString)
                liste.SubItems.Add(yuklenentablo.Rows(loop1).Item(6).ToString)
                liste.SubItems.Add(yuklenentablo.Rows(loop1).Item(7).ToString)
                liste.SubItems.Add(yuklenentablo.Rows(loop1).Item(0).ToString)
                liste.SubItems.Add(netkg.ToString("N2"))
                liste.SubItems.Add(belgetutari.ToString("C"))
                liste.SubItems.Add(brutkg.ToString("N2"))
                liste.SubItems.Add(hacim.ToString("N2"))
                liste.SubItems.Add(yuklenentablo.Rows(loop1).Item(15).ToString)
                liste.SubItems.Add(yuklenentablo.Rows(loop1).Item(16).ToString) ' sevk adresi eklendi...

                listv_Yuklenmemisler.Items.Add(liste)

            Next
            ' Totals are written only after every row has been added.
            textBoxBolgeYuklenmemisBrutKg.Text = kbrut.ToString("N2")
            textBoxBolgeYuklenmemisHacim.Text = ktakl.ToString("N2")


        Catch hata As Exception
            MessageBox.Show(" Bağlantı Hatası : " & hata.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Same as the region listing but filtered by loading order with an empty region. Each row gets
    ''' column 17 as an extra leading cell, so every other value sits one subitem further right;
    ''' buttonEkle reads that shifted layout.
    ''' </summary>
    Private Sub YuklenmemisleriListeleEmiregore(ByVal yuklemeemirno As String)

        Dim yuklenentablo As DataTable
        Dim ktakl As Double = 0
        Dim kbrut As Double = 0

        Try

            Frm_Menu.depo_webservis.OturumAc()

            yuklenentablo = Frm_Menu.depo_webservis.pda_ToplamaFisListeGetirYeni(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, False, "", yuklemeemirno, Frm_Menu.KullaniciAdi)

            listv_Yuklenmemisler.Items.Clear()

            For loop1 As Integer = 0 To yuklenentablo.Rows.Count - 1
                Dim netkg As Double = 0
                Dim belgetutari As Double = 0
                Dim brutkg As Double = 0
                Dim hacim As Double = 0

                Try
                    netkg = Convert.ToDouble(yuklenentablo.Rows(loop1).Item(9).ToString)
                Catch
                    netkg = 0
                End Try

                Try
                    belgetutari = Convert.ToDouble(yuklenentablo.Rows(loop1).Item(10).ToString)
                Catch
                    belgetutari = 0
                End Try

                Try
                    brutkg = Convert.ToDouble(yuklenentablo.Rows(loop1).Item(11).ToString)
                Catch
                    brutkg = 0
                End Try

                Try
                    hacim = Convert.ToDouble(yuklenentablo.Rows(loop1).Item(12).ToString)

                Catch
                    hacim = 0
                End Try

                kbrut += brutkg
                ktakl += hacim

                Dim turu As String = "Diğer"
                If yuklenentablo.Rows(loop1).Item(3).ToString = "1" Then

                    turu = "Fatura"
                ElseIf yuklenentablo.Rows(loop1).Item(3).ToString = "2" Then

                    turu = "Sipariş"
                ElseIf yuklenentablo.Rows(loop1).Item(3).ToString = "3" Then

                    turu = "Alım İade"
                ElseIf yuklenentablo.Rows(loop1).Item(3).ToString = "4" Then

                    turu = "İrsaliye"

                End If

                Dim liste As New ListViewItem
                ' Column 17 takes the item text; column 1 moves to subitem 1.
                liste.Text = (yuklenentablo.Rows(loop1).Item(17).ToString)
                liste.SubItems.Add(yuklenentablo.Rows(loop1).Item(1).ToString)
                liste.SubItems.Add(yuklenentablo.Rows(loop1).Item(2).ToString)
                liste.SubItems.Add(turu)
                liste.SubItems.Add(yuklenentablo.Rows(loop1).Item(4).ToString)
                liste.SubItems.Add(yuklenentablo.Rows(loop1).Item(5).ToString)
                liste.SubItems.Add(yuklenentablo.Rows(loop1).Item(6).ToString)
                liste.SubItems.Add(yuklenentablo.Rows(loop1).Item(7).ToString)
                liste.SubItems.Add(yuklenentablo.Rows(loop1).Item(0).ToString)
                liste.SubItems.Add(netkg.ToString("N2"))
                liste.SubItems.Add(belgetutari.ToString("C"))
                liste.SubItems.Add(brutkg.ToString("N2"))
                liste.SubItems.Add(hacim.ToString("N2"))
                liste.SubItems.Add(yuklenentablo.Rows(loop1).Item(15).ToString)
                liste.SubItems.Add(yuklenentablo.Rows(loop1).Item(16).ToString) ' sevk adresi eklendi...

                listv_Yuklenmemisler.Items.Add(liste)

            Next
            ' These write to the same text boxes as the region listing, since only one mode is
            ' active per form.
            textBoxBolgeYuklenmemisBrutKg.Text = kbrut.ToString("N2")
            textBoxBolgeYuklenmemisHacim.Text = ktakl.ToString("N2")


        Catch hata As Exception
            MessageBox.Show(" Bağlantı Hatası : " & hata.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Lists documents already collected for the given order (flag True, empty region) and writes
    ''' their gross weight and volume totals to the vehicle text boxes. If the order number is
    ''' Nothing it is passed to the service as it is.
    ''' </summary>
    Private Sub ToplanmislariListele(ByVal yuklemeemirno As String)
        Try
            Frm_Menu.depo_webservis.OturumAc()

            Dim yuklenentablo As DataTable
            yuklenentablo = Frm_Menu.depo_webservis.pda_ToplamaFisListeGetirYeni(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, True, "", yuklemeemirno, Frm_Menu.KullaniciAdi)
            listViewYuklenmisler.Items.Clear()

            ' The totals start at 0 and stay 0 when the service returns no rows, so the boxes then
            ' show 0 in N2 format.
            Dim ktakl As Double = 0
            Dim kbrut As Double = 0


            For loop1 As Integer = 0 To yuklenentablo.Rows.Count - 1
                Dim netkg As Double = 0
                Dim belgetutari As Double = 0
                Dim brutkg As Double = 0
                Dim hacim As Double = 0

                Try
                    netkg = Convert.ToDouble(yuklenentablo.Rows(loop1).Item(9).ToString)


                Catch
                    netkg = 0
                End Try

                Try
                    belgetutari = Convert.ToDouble(yuklenentablo.Rows(loop1).Item(10).ToString)

                Catch
                    belgetutari = 0
                End Try

                Try
                    brutkg = Convert.ToDouble(yuklenentablo.Rows(loop1).Item(11).ToString)

                Catch
                    brutkg = 0
                End Try

                Try
                    hacim = Convert.ToDouble(yuklenentablo.Rows(loop1).Item(12).ToString)

                Catch
                    hacim = 0
                End Try


                ktakl += hacim
                kbrut += brutkg

                Dim turu As String = "Diğer"
                If yuklenentablo.Rows(loop1).Item(3).ToString = "1" Then

                    turu = "Fatura"
                ElseIf yuklenentablo.Rows(loop1).Item(3).ToString = "2" Then

                    turu = "Sipariş"
                ElseIf yuklenentablo.Rows(loop1).Item(3).ToString = "3" Then

                    turu = "Alım İade"
                ElseIf yuklenentablo.Rows(loop1).Item(3).ToString = "4" Then

                    turu = "İrsaliye"

                End If

                ' Layout matches the region listing minus columns 15 and 16, so column 0 is
                ' subitem 7, which buttonCikar reads.
                Dim liste As New ListViewItem
                liste.Text = (yuklenentablo.Rows(loop1).Item(1).ToString)
                liste.SubItems.Add(yuklenentablo.Rows(loop1).Item(2).ToString)
                liste.SubItems.Add(turu)
                liste.SubItems.Add(yuklenentablo.Rows(loop1).Item(4).ToString)
                liste.SubItems.Add(yuklenentablo.Rows(loop1).Item(5).ToString)
                liste.SubItems.Add(yuklenentablo.Rows(loop1).Item(6).ToString)
                liste.SubItems.Add(yuklenentablo.Rows(loop1).Item(7).ToString)
                liste.SubItems.Add(yuklenentablo.Rows(loop1).Item(0).ToString)
                liste.SubItems.Add(netkg.ToString("N2"))
                liste.SubItems.Add(belgetutari.ToString("C"))
                liste.SubItems.Add(brutkg.ToString("N2"))
                liste.SubItems.Add(hacim.ToString("N2"))

                listViewYuklenmisler.Items.Add(liste)
            Next

            textBoxAracYuklenenBrutKg.Text = kbrut.ToString("N2")
            textBoxHacimYuklenenArac.Text = ktakl.ToString("N2")

        Catch hata As Exception
            MessageBox.Show(" Bağlantı Hatası : " & hata.Message)
        End Try
    End Sub

    Private Sub buttonGuncelle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Public refresh of both lists, using the current combo selection for the uncollected list and
    ''' YuklemeEmirno for the collected list.
    ''' </summary>
    Public Sub yenile()

        If (aracyuklemesekli = 0) Then
            YuklenmemisleriListeleBolge(comboBoxBolgeveoturumlar.Text)
        ElseIf (aracyuklemesekli = 1) Then
            ' With no selected order there is no row to index, so the refresh stops before either
            ' list is touched.
            If comboBoxBolgeveoturumlar.SelectedIndex < 0 Then Exit Sub
            YuklenmemisleriListeleEmiregore(tabloyuklemeEmirleri.Rows(comboBoxBolgeveoturumlar.SelectedIndex).Item(1).ToString)
        End If

        ToplanmislariListele(YuklemeEmirno)

    End Sub
    Private Sub buttonGuncelle_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Both lists are refreshed through the same path used by yenile.
        yenile()
    End Sub

    Private Sub label11_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub listv_Yuklenmemisler_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
