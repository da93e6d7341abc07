''' <summary>
''' Lets the user pick a loading order (or, in the other loading mode, a region), a vehicle and a
''' driver, record the vehicle and driver against the order through Frm_Menu.depo_webservis, and
''' then move document slips between an unloaded list and a loaded list. The load handler fills the
''' combos from service tables and keeps those tables in fields. The selection handlers later use
''' each combo's SelectedIndex as a row number into the same table, so combo items and table rows
''' must stay in the same order. Choosing an order sets YuklemeEmirno, which the save, add, remove,
''' refresh and control-form paths all read afterwards. A successful add or remove is followed by
''' rebuilding both lists from fresh service data instead of moving list items locally.
''' </summary>
Public Class Frm_AracaYuklemeOturumagoreToplu
    ''' <summary>
    ''' Vehicle rows: column 0 is shown in comboArac and column 1 is copied to the vehicle code box.
    ''' Columns 2 and 3 are parsed as capacities.
    ''' </summary>
    Private tabloarac As DataTable
    Private tablobolge As DataTable
    ''' <summary>
    ''' Driver rows: column 1 is shown in comboBoxSofor and column 0 is the code written to
    ''' textBoxSoforKod.
    ''' </summary>
    Private tablosofor As DataTable
    Private tabloyuklemeno As DataTable
    ''' <summary>
    ''' Loading-order rows, filled only when the loading mode is 1. Column 1 is the order number
    ''' that the selection handlers copy into YuklemeEmirno.
    ''' </summary>
    Private tabloyuklemeEmirleri As DataTable
    ''' <summary>
    ''' Current loading order number. It stays Nothing until an order is chosen in
    ''' comboBoxBolgeveoturumlar.
    ''' </summary>
    Private YuklemeEmirno As String
    ''' <summary>
    ''' Loading mode read from the service at load time. It decides whether the shared combo lists
    ''' loading orders (1) or regions (0).
    ''' </summary>
    Dim aracyuklemesekli As Integer
    Public Sub New()
        InitializeComponent()
    End Sub
    Private Sub menuItem1_Click(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs)
        ' Opens a new menu form before closing this one, so the application always has a visible
        ' form.
        Dim FRM As New Frm_Menu
        FRM.Show()
        Me.Close()
    End Sub
    Private Sub Frm_sayim_filtre_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' A session is opened before the first service call. The other service paths in this
            ' form repeat this call before their own requests.
            Frm_Menu.depo_webservis.OturumAc()

            tabloarac = Frm_Menu.depo_webservis.pda_AracListesiGetir(Frm_Menu.FirmaNo)
            aracyuklemesekli = Frm_Menu.depo_webservis.pda_YuklemeSekliGetir()
            ' Only modes 1 and 0 fill comboBoxBolgeveoturumlar. With any other value the combo
            ' stays empty and no order can be selected.
            If aracyuklemesekli = 1 Then
                tabloyuklemeEmirleri = Frm_Menu.depo_webservis.pda_YuklemeEmirListesiGetir(Frm_Menu.FirmaNo, Frm_Menu.KullaniciAdi)
                labelbolge.Text = "Yükleme Emri"
                Dim iter As Integer
                For iter = 0 To tabloyuklemeEmirleri.Rows.Count - 1
                    Try
                        ' Each item reads "column1-column2", for example "123-Merkez", and is
                        ' added in row order so that SelectedIndex matches the table row.
                        comboBoxBolgeveoturumlar.Items.Add(tabloyuklemeEmirleri.Rows(iter).Item(1).ToString + "-" + tabloyuklemeEmirleri.Rows(iter).Item(2).ToString)

                    Catch
                    End Try
                Next

            ElseIf aracyuklemesekli = 0 Then
                labelbolge.Text = "Bölge"
                ' In region mode, tabloyuklemeEmirleri is never assigned, so the later order-based
                ' handlers find it Nothing.
                tablobolge = Frm_Menu.depo_webservis.pda_BolgeListesiGetir(Frm_Menu.FirmaNo)
                Dim iter As Integer
                For iter = 0 To tablobolge.Rows.Count - 1
                    Try
                        comboBoxBolgeveoturumlar.Items.Add(tablobolge.Rows(iter).Item(1).ToString)
                    Catch
                    End Try
                Next

            End If

            tablosofor = Frm_Menu.depo_webservis.pda_SoforListesiGetir(Frm_Menu.FirmaNo)


        Catch ex As Exception
            ' An exception here skips the remaining loads, so later tables stay Nothing. For
            ' example, if the loading-mode call fails, the vehicles still load but tablosofor is
            ' never fetched, and the Nothing checks below then skip the driver combo.
            MessageBox.Show(" Bağlantı Hatası : " + ex.Message)
        End Try


        Dim i As Integer
        If tabloarac IsNot Nothing Then
            For i = 0 To tabloarac.Rows.Count - 1
                Try
                    ' Each combo is filled in table row order, which
                    ' comboArac_SelectedIndexChanged and comboBoxSofor_SelectedIndexChanged_1 rely
                    ' on when they index rows by SelectedIndex.
                    comboArac.Items.Add(tabloarac.Rows(i).Item(0).ToString)
                Catch

                End Try
            Next
        End If
        If tablosofor IsNot Nothing Then
            For i = 0 To tablosofor.Rows.Count - 1
                Try
                    comboBoxSofor.Items.Add(tablosofor.Rows(i).Item(1).ToString)
                Catch

                End Try
            Next
        End If

    End Sub
    Private Sub btnYukle_Click(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs)

        If comboBoxSofor.Text = "" Then
            MessageBox.Show("Dikkat Şöför Seçilmemiş.")
            Exit Sub
        End If
        If comboBoxBolgeveoturumlar.Text = "" Then
            MessageBox.Show("Dikkat Bölge Seçilmemiş.")
            Exit Sub
        End If

        If comboArac.Text = "" Then
            MessageBox.Show("Dikkat Araç Seçilmemiş.")
            Exit Sub
        End If
        If comboArac.Text = "" Then
            MessageBox.Show("Dikkat Yükleme No Seçilmemiş.")
            Exit Sub
        End If
        ' The order number is read from the table row at the combo's SelectedIndex, not parsed
        ' from the combo text. This guard also stops the save when no loading-order table was
        ' loaded.
        If tabloyuklemeEmirleri Is Nothing OrElse comboBoxBolgeveoturumlar.SelectedIndex < 0 Then
            MessageBox.Show("Dikkat Yükleme Emri Seçilmemiş.")
            Exit Sub
        End If
        YuklemeEmirno = tabloyuklemeEmirleri.Rows(comboBoxBolgeveoturumlar.SelectedIndex).Item(1).ToString
        Try
            ' The driver code comes from textBoxSoforKod, which the driver combo handler or
            ' comboBolge_SelectedIndexChanged fills, not from the driver name shown in the combo.
            ' A True result moves the user to the second tab, where the slip lists are.
            If Frm_Menu.depo_webservis.pda_YuklemeEmrine_Sofor_Arac_Kaydet(YuklemeEmirno.ToString, comboArac.Text, textBoxSoforKod.Text, "") = True Then
                tabControl1.SelectedIndex = 1

            Else
                MessageBox.Show("Şöför ve Araç Kayıt Edilemedi!")
            End If


        Catch ex As Exception
            MessageBox.Show(" Bağlantı Hatası : " + ex.Message)
        End Try


    End Sub




    Private Sub Frm_Yukleme_filtre_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub

    Private Sub buttonCikar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If listViewYuklenmisler.FocusedItem Is Nothing Then
            MessageBox.Show("Dikkat Yüklenmiş İptal Edilecek Kaydı Listeden Seçiniz!..")
            Return
        End If
        Dim evraknolgref As String
        ' SubItems(7) holds column 0 of the slip row, because the list builders place column 1 in
        ' Text, column 2 in SubItems(1), the type label in SubItems(2), columns 4 to 7 in
        ' SubItems(3) to (6) and column 0 in SubItems(7).
        evraknolgref = listViewYuklenmisler.FocusedItem.SubItems(7).Text
        Dim evraktipi As String = "1"
        ' This is the inverse of the code-to-label mapping in the list builders. A label with no
        ' match, such as "Diğer", keeps the default "1".
        If listViewYuklenmisler.FocusedItem.SubItems(2).Text = "Fatura" Then
            evraktipi = "1"
        ElseIf listViewYuklenmisler.FocusedItem.SubItems(2).Text = "Sipariş" Then
            evraktipi = "2"

        ElseIf listViewYuklenmisler.FocusedItem.SubItems(2).Text = "Alım İade" Then
            evraktipi = "3"

        ElseIf listViewYuklenmisler.FocusedItem.SubItems(2).Text = "İrsaliye" Then
            evraktipi = "4"
        End If

        ' Button1 (Yes) is the default button. Only an explicit No cancels the removal.
        If MessageBox.Show("Dikkat Yükleme Kaydı İptal Edilecek Eminmisiniz!", "Dikkat", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            Return
        End If
        Try
            Frm_Menu.depo_webservis.OturumAc()
            Frm_Menu.depo_webservis.pda_Yuklemeyi_TopluKontrolIslemiYapilMayacak(evraktipi, evraknolgref, Frm_Menu.FirmaNo, YuklemeEmirno)
            ' Both lists are rebuilt after the service call, so the slip appears in whichever list
            ' the server now reports it in.
            YuklenmemisleriListeleEmiregore(YuklemeEmirno)
            YuklenmisleriListele(YuklemeEmirno)
        Catch ex As Exception
            MessageBox.Show("Hata oluştu  : Bağlantı Hatası " + ex.Message)
        End Try

    End Sub



    Private Sub buttonEkle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If listv_Yuklenmemisler.FocusedItem Is Nothing Then
            MessageBox.Show("Dikkat Yüklenecek Kaydı Listeden Seçiniz!..")
            Return
        End If
        Dim evraknolgref As String
        evraknolgref = listv_Yuklenmemisler.FocusedItem.SubItems(7).Text
        Dim evraktipi As String = "1"
        If listv_Yuklenmemisler.FocusedItem.SubItems(2).Text = "Fatura" Then
            evraktipi = "1"
        ElseIf listv_Yuklenmemisler.FocusedItem.SubItems(2).Text = "Sipariş" Then
            evraktipi = "2"

        ElseIf listv_Yuklenmemisler.FocusedItem.SubItems(2).Text = "Alım İade" Then
            evraktipi = "3"

        ElseIf listv_Yuklenmemisler.FocusedItem.SubItems(2).Text = "İrsaliye" Then
            evraktipi = "4"
        End If
        ' In VB, comparing a Nothing string with "" gives True, so this check also catches the
        ' case where no order has been selected since the form opened.
        If (YuklemeEmirno = "") Then
            MessageBox.Show("Yükleme Emir Bilgileri Seçilmemiş!", "Dikkat!")
            ' Each failed precondition sends the user back to the first tab, where the order,
            ' vehicle and driver are chosen.
            tabControl1.SelectedIndex = 0
            Exit Sub
        End If
        If (comboArac.Text = "") Then
            MessageBox.Show("Yükleme Aracı Seçilmemiş!", "Dikkat!")
            tabControl1.SelectedIndex = 0
            Exit Sub
        End If
        If (comboBoxSofor.Text = "") Then
            MessageBox.Show("Yükleme Araç Şöförü Seçilmemiş!", "Dikkat!")
            tabControl1.SelectedIndex = 0
            Exit Sub
        End If
        Try
            Frm_Menu.depo_webservis.OturumAc()
            Frm_Menu.depo_webservis.pda_Yuklemeyi_TopluKontrolIslemiYapilacak(evraktipi, evraknolgref, Frm_Menu.FirmaNo, YuklemeEmirno)

        Catch
            ' If the call fails, the method exits before refreshing, so both lists keep their
            ' previous contents.
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı!", "Bağlantı Hatası!")
            Exit Sub
        End Try

        YuklenmemisleriListeleEmiregore(YuklemeEmirno)
        YuklenmisleriListele(YuklemeEmirno)

    End Sub

    Private Sub comboArac_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If comboArac.Text <> "" Then
            Dim kapasiteHcm As Double = 0
            Dim kapasiteBrutKg As Double = 0
            Try
                ' Each capacity is parsed separately and stays 0 if parsing or row lookup fails,
                ' so one bad cell does not blank the others.
                kapasiteBrutKg = Convert.ToDouble(tabloarac.Rows(comboArac.SelectedIndex).Item(3).ToString)
            Catch

            End Try
            Try
                kapasiteHcm = Convert.ToDouble(tabloarac.Rows(comboArac.SelectedIndex).Item(2).ToString)
            Catch

            End Try
            Try
                textBoxArackod.Text = tabloarac.Rows(comboArac.SelectedIndex).Item(1).ToString

            Catch

            End Try

            ' The "N2" format uses the current culture; for example, 12500 shows as "12,500.00"
            ' under en-US.
            textBoxBrutArakKgKapasite.Text = kapasiteBrutKg.ToString("N2")
            textBoxHacimKapasiteArac.Text = kapasiteHcm.ToString("N2")

        End If
    End Sub


    Private Sub comboBoxSofor_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If comboBoxSofor.Text <> "" Then
            Try
                ' The row is found by SelectedIndex, which works because comboBoxSofor was filled
                ' in tablosofor row order.
                textBoxSoforKod.Text = tablosofor.Rows(comboBoxSofor.SelectedIndex).Item(0).ToString
            Catch

            End Try

        End If
    End Sub



    Private Sub comboBoxYuklemeNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub comboBolge_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' In region mode there is no loading-order table, so selecting a region loads nothing
        ' here.
        If tabloyuklemeEmirleri Is Nothing Then Exit Sub
        ' The unloaded list is rebuilt before YuklemeEmirno is updated, so it uses the order
        ' number taken directly from the selected row.
        YuklenmemisleriListeleEmiregore(tabloyuklemeEmirleri.Rows(comboBoxBolgeveoturumlar.SelectedIndex).Item(1).ToString)
        YuklemeEmirno = tabloyuklemeEmirleri.Rows(comboBoxBolgeveoturumlar.SelectedIndex).Item(1).ToString
        Try
            ' The service returns the order's vehicle as the text that is matched against column 0
            ' of tabloarac. The loop then copies that row's column 1 into the vehicle code box and
            ' stops at the first match.
            comboArac.Text = Frm_Menu.depo_webservis.pda_YuklemeEmirAracigetir(YuklemeEmirno)
            Dim iter As Integer
            For iter = 0 To tabloarac.Rows.Count - 1
                If tabloarac.Rows(iter).Item(0).ToString = comboArac.Text Then
                    textBoxArackod.Text = tabloarac.Rows(iter).Item(1).ToString
                    Exit For
                End If
            Next


        Catch ex As Exception
            MessageBox.Show(" Bağlantı Hatası : " + ex.Message)
        End Try
        Try
            ' The returned driver code is matched against column 0 of tablosofor. The driver combo
            ' is set to the first row that matches, which works because the combo items follow the
            ' table's row order.
            textBoxSoforKod.Text = Frm_Menu.depo_webservis.pda_YuklemeEmirSoforugetir(YuklemeEmirno)
            Dim iter As Integer
            For iter = 0 To tablosofor.Rows.Count - 1
                If tablosofor.Rows(iter).Item(0).ToString = textBoxSoforKod.Text Then
                    comboBoxSofor.SelectedIndex = iter
                    Exit For
                End If
            Next


        Catch ex As Exception
            MessageBox.Show(" Bağlantı Hatası : " + ex.Message)
        End Try

    End Sub
    Private Sub YuklenmemisleriListeleEmiregore(ByVal yuklemeemirno As String)
        Dim Fislerdatatable As DataTable
        Dim YuklenmeyenToplamBrutagirlik As Double = 0
        Dim YuklenmeyenToplamHacim As Double = 0


        Try
            Frm_Menu.depo_webservis.OturumAc()
            ' The third argument is False here and True in YuklenmisleriListele. This flag is what
            ' separates the unloaded slips from the loaded slips for the same order.
            Fislerdatatable = Frm_Menu.depo_webservis.pda_AracYuklemeFisListeGetirTopluYukleme(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, False, "", "", "", yuklemeemirno)
            listv_Yuklenmemisler.Items.Clear()
            Dim i As Integer
            ' Each numeric cell (columns 9 to 12) is parsed on its own and falls back to 0, so one
            ' unparsable value does not drop the row.
            For i = 0 To Fislerdatatable.Rows.Count - 1
                Dim BrutAgirlik As Double = 0
                Dim BelgeTutari As Double = 0
                Dim NetAgirlik As Double = 0
                Dim hacim As Double = 0


                Try
                    BrutAgirlik = Convert.ToDouble(Fislerdatatable.Rows(i).Item(9).ToString)
                Catch
                    BrutAgirlik = 0
                End Try
                Try
                    BelgeTutari = Convert.ToDouble(Fislerdatatable.Rows(i).Item(10).ToString)
                Catch
                    BelgeTutari = 0
                End Try

                Try
                    NetAgirlik = Convert.ToDouble(Fislerdatatable.Rows(i).Item(11).ToString)
                Catch
                    NetAgirlik = 0
                End Try
                Try
                    hacim = Convert.ToDouble(Fislerdatatable.Rows(i).Item(12).ToString)
                Catch
                    hacim = 0
                End Try
                YuklenmeyenToplamHacim += NetAgirlik
                YuklenmeyenToplamBrutagirlik += hacim
                Dim evraktipi As String = "Diğer"
                ' Type codes "1" to "4" become display labels, and any other code shows as
                ' "Diğer". buttonEkle_Click and buttonCikar_Click map these labels back to codes.
                If Fislerdatatable.Rows(i).Item(3).ToString = "1" Then
                    evraktipi = "Fatura"

                ElseIf Fislerdatatable.Rows(i).Item(3).ToString = "2" Then
                    evraktipi = "Sipariş"

                ElseIf Fislerdatatable.Rows(i).Item(3).ToString = "3" Then
                    evraktipi = "Alım İade"

                ElseIf Fislerdatatable.Rows(i).Item(3).ToString = "4" Then
                    evraktipi = "İrsaliye"
                End If
                Dim litem As ListViewItem
                litem = New ListViewItem()

                litem.Text = Fislerdatatable.Rows(i).Item(1).ToString
                litem.SubItems.Add(Fislerdatatable.Rows(i).Item(2).ToString)
                litem.SubItems.Add(evraktipi)
                litem.SubItems.Add(Fislerdatatable.Rows(i).Item(4).ToString)
                litem.SubItems.Add(Fislerdatatable.Rows(i).Item(5).ToString)
                litem.SubItems.Add(Fislerdatatable.Rows(i).Item(6).ToString)
                litem.SubItems.Add(Fislerdatatable.Rows(i).Item(7).ToString)
                litem.SubItems.Add(Fislerdatatable.Rows(i).Item(0).ToString)
                litem.SubItems.Add(BrutAgirlik.ToString("N2"))
                ' The "C" format renders the amount as currency in the current culture.
                litem.SubItems.Add(BelgeTutari.ToString("C"))
                litem.SubItems.Add(NetAgirlik.ToString("N2"))
                litem.SubItems.Add(hacim.ToString("N2"))
                ' This list takes two extra columns, 15 and 16, so its rows have 14 columns
                ' against the loaded list's 12. Both lists share the same first 12 column
                ' positions, which the add and remove handlers read by index.
                litem.SubItems.Add(Fislerdatatable.Rows(i).Item(15).ToString)
                litem.SubItems.Add(Fislerdatatable.Rows(i).Item(16).ToString)

                listv_Yuklenmemisler.Items.Add(litem)
            Next
            textBoxBolgeYuklenmemisBrutKg.Text = YuklenmeyenToplamHacim.ToString("N2")
            textBoxBolgeYuklenmemisHacim.Text = YuklenmeyenToplamBrutagirlik.ToString("N2")
        Catch ex As Exception
            MessageBox.Show(" Bağlantı Hatası : " + ex.Message)
        End Try


    End Sub

    Private Sub YuklenmisleriListele(ByVal yuklemeemirno As String)

        Try
            Frm_Menu.depo_webservis.OturumAc()
            Dim Fislerdatatable As DataTable
            ' The rebuild clears the list first, so a failure after this point can leave it partly
            ' filled and the totals boxes unchanged.
            Fislerdatatable = Frm_Menu.depo_webservis.pda_AracYuklemeFisListeGetirTopluYukleme(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, True, "", "", "", yuklemeemirno)
            listViewYuklenmisler.Items.Clear()
            Dim YuklenmeyenToplamBrutagirlik As Double = 0
            Dim YuklenmeyenToplamHacim As Double = 0
            Dim i As Integer
            For i = 0 To Fislerdatatable.Rows.Count - 1

                Dim BrutAgirlik As Double = 0
                Dim BelgeTutari As Double = 0
                Dim NetAgirlik As Double = 0
                Dim hacim As Double = 0
                Try
                    BrutAgirlik = Convert.ToDouble(Fislerdatatable.Rows(i).Item(9).ToString)
                Catch
                    BrutAgirlik = 0
                End Try
                Try
                    BelgeTutari = Convert.ToDouble(Fislerdatatable.Rows(i).Item(10).ToString)
                Catch
                    BelgeTutari = 0
                End Try
                Try
                    NetAgirlik = Convert.ToDouble(Fislerdatatable.Rows(i).Item(11).ToString)
                Catch
                    NetAgirlik = 0

                End Try
                Try
                    hacim = Convert.ToDouble(Fislerdatatable.Rows(i).Item(12).ToString)
                Catch
                    hacim = 0

                End Try
                YuklenmeyenToplamHacim += hacim
                YuklenmeyenToplamBrutagirlik += NetAgirlik
                Dim evraktipi As String = "Diğer"
                If Fislerdatatable.Rows(i).Item(3).ToString = "1" Then
                    evraktipi = "Fatura"

                ElseIf Fislerdatatable.Rows(i).Item(3).ToString = "2" Then
                    evraktipi = "Sipariş"

                ElseIf Fislerdatatable.Rows(i).Item(3).ToString = "3" Then
                    evraktipi = "Alım İade"

                ElseIf Fislerdatatable.Rows(i).Item(3).ToString = "4" Then
                    evraktipi = "İrsaliye"
                End If
                Dim litem As ListViewItem
                litem = New ListViewItem()
                litem.Text = Fislerdatatable.Rows(i).Item(1).ToString
                litem.SubItems.Add(Fislerdatatable.Rows(i).Item(2).ToString)
                litem.SubItems.Add(evraktipi)
                litem.SubItems.Add(Fislerdatatable.Rows(i).Item(4).ToString)
                litem.SubItems.Add(Fislerdatatable.Rows(i).Item(5).ToString)
                litem.SubItems.Add(Fislerdatatable.Rows(i).Item(6).ToString)
                litem.SubItems.Add(Fislerdatatable.Rows(i).Item(7).ToString)
                litem.SubItems.Add(Fislerdatatable.Rows(i).Item(0).ToString)
                litem.SubItems.Add(BrutAgirlik.ToString("N2"))
                litem.SubItems.Add(BelgeTutari.ToString("C"))
                litem.SubItems.Add(NetAgirlik.ToString("N2"))
                litem.SubItems.Add(hacim.ToString("N2"))

                listViewYuklenmisler.Items.Add(litem)
            Next
            textBoxAracYuklenenBrutKg.Text = YuklenmeyenToplamBrutagirlik.ToString("N2")
            textBoxHacimYuklenenArac.Text = YuklenmeyenToplamHacim.ToString("N2")
        Catch ex As Exception
            MessageBox.Show(" Bağlantı Hatası : " + ex.Message)
        End Try

    End Sub


    Private Sub buttonGuncelle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Return
    End Sub
    Public Sub yenile()
        ' The unloaded list takes its order number from the selected row, while the loaded list
        ' uses YuklemeEmirno. The two agree once comboBolge_SelectedIndexChanged has run for that
        ' selection.
        If tabloyuklemeEmirleri Is Nothing OrElse comboBoxBolgeveoturumlar.SelectedIndex < 0 Then Exit Sub
        YuklenmemisleriListeleEmiregore(tabloyuklemeEmirleri.Rows(comboBoxBolgeveoturumlar.SelectedIndex).Item(1).ToString)
        YuklenmisleriListele(YuklemeEmirno)
    End Sub
    Private Sub buttonGuncelle_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        yenile()
    End Sub

    Private Sub menuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            ' The values are set on Frm_AracaYukleme_Kont_Toplu's class-level members before the
            ' form is created. The form also passes itself in, and ShowDialog blocks this form
            ' until the control form closes.
            Frm_AracaYukleme_Kont_Toplu.gelenPlaka = comboArac.Text
            Frm_AracaYukleme_Kont_Toplu.gelenSoforKod = textBoxSoforKod.Text
            Frm_AracaYukleme_Kont_Toplu.gelenYuklemeEmirNo = YuklemeEmirno.ToString
            Frm_AracaYukleme_Kont_Toplu.gelenaracyuklemeoturum = Me
            Dim frm As New Frm_AracaYukleme_Kont_Toplu
            frm.ShowDialog()
        Catch
            ' Any exception on this path, including one thrown while reading YuklemeEmirno, is
            ' shown as the same connection message.
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı!", "Bağlantı Hatası!")
        End Try


    End Sub
End Class
