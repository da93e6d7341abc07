' Loads delivery documents onto a vehicle by talking to a central web service through
' Frm_Menu.depo_webservis, using the shared firm, period and user values kept on Frm_Menu. The
' load handler fetches vehicles, drivers, regions and a loading mode. In mode 1 the session combo
' lists loading orders, and in mode 0 it lists regions. Picking a session fills the unloaded
' documents list. Adding a document hands its fields and this form to Frm_AracaYukleme_KontYeni,
' and removing one goes through the service and relists. The mode and the current loading order
' number are form fields that most handlers read, so the load handler has to run first.
Imports System.Data.SqlServerCe
Public Class Frm_AracaYuklemeOturumagoreUrun_KontrolYok

    ''' <summary>
    ''' Vehicle table. Column 0 is the plate shown in comboArac, column 1 the code, column 2 the
    ''' volume capacity and column 3 the gross capacity. Rows are looked up by
    ''' comboArac.SelectedIndex, so the combo items must follow the row order.
    ''' </summary>
    Dim tabloarac As Data.DataTable
    Dim tablobolge As Data.DataTable
    ''' <summary>
    ''' Driver table, with the code in column 0 and the name in column 1, indexed by
    ''' comboBoxSofor.SelectedIndex.
    ''' </summary>
    Dim tablosofor As Data.DataTable
    Dim tabloyuklemeno As Data.DataTable
    ''' <summary>
    ''' Loading orders, filled only in mode 1. Column 1 is the order number, column 2 is shown after
    ''' it in the combo, and column 6 is the shipment number. Rows are indexed by
    ''' comboBoxoturumNo.SelectedIndex.
    ''' </summary>
    Dim tabloyuklemeEmirleri As Data.DataTable
    ''' <summary>
    ''' Current loading order number. btnYukle sets it in mode 1, and the session combo handler also
    ''' sets it. buttonEkle refuses to continue while it is empty.
    ''' </summary>
    Dim YuklemeEmirno As String
    ''' <summary>
    ''' Loading mode returned by the service. 1 means loading orders and 0 means regions. Any other
    ''' value leaves comboBoxoturumNo empty.
    ''' </summary>
    Dim aracyuklemesekli As Integer
    ''' <summary>
    ''' Opens a new main menu form and closes this one.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim git As New Frm_Menu
        git.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fetches the server's document list for the firm, period and user, then replaces every row of
    ''' the local TBL_YUKLEME table with one row per server row.
    ''' </summary>
    Private Sub yuklemefisleriniMerkezdenAl()
        Dim liste As New Data.DataTable("tablo")
        Try
            ' A session is opened before each group of service calls in this form.
            Frm_Menu.depo_webservis.OturumAc()
            liste = Frm_Menu.depo_webservis.pda_YuklemeFis_Liste_Getir(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, Frm_Menu.KullaniciAdi)
        Catch
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı Veya WebServis Kapalı Veya Servere Erişilemiyor!.", "Bağlantı Hatası!..")
            ' Leaving here when the service fails keeps the old local rows, because the delete
            ' below has not run yet.
            Exit Sub
        End Try


        ' The delete runs before the inserts so the table mirrors only the latest server list. A
        ' failed delete shows a message, but the inserts still run.
        Dim KomutSil As New SqlCeCommand

        KomutSil.CommandText = "DELETE FROM TBL_YUKLEME"
        KomutSil.Connection = Frm_Menu.baglantim

        Try
            KomutSil.ExecuteNonQuery()
        Catch
            KomutSil = Nothing
            MessageBox.Show("Hata Oluştu! Sistem Yöneticisine Bilgi Veriniz!.Hata Yeri Eski Yükleme Sil.", "Hata!.")
        Finally
            ' The Catch sets KomutSil to Nothing, so Dispose runs here only after a successful
            ' delete.
            If Not KomutSil Is Nothing Then KomutSil.Dispose()
            KomutSil = Nothing
        End Try



        ' Server row columns: 0 log reference, 1 number, 2 date, 3 type, 4 account name, 5
        ' address, 6 district, 7 description, 8 region, 9 amount, 10 kg, 11 shipping address, 12
        ' document description.
        Dim i As Integer = 0
        While i < liste.Rows.Count
            Dim fislogref As String = liste.Rows(i).Item(0).ToString ' Fişlogrefi
            Dim fistbl As New Data.DataTable
            ' fistbl is newly created and has no rows, so every server row takes the Else branch
            ' and is inserted.
            If fistbl.Rows.Count > 0 Then

            Else

                Dim fisno As String = ""
                ' Each field is read in its own Try, so a missing column leaves that value empty
                ' instead of dropping the whole row.
                Try
                    fisno = liste.Rows(i).Item(1).ToString ' fisno 
                Catch

                End Try

                Dim cariad As String = ""
                Try
                    cariad = liste.Rows(i).Item(4).ToString ' cariad 
                Catch

                End Try
                Dim cariilce As String = ""
                Try
                    cariilce = liste.Rows(i).Item(6).ToString ' cariilce 
                Catch

                End Try
                Dim aciklama As String = ""
                Try
                    aciklama = liste.Rows(i).Item(7).ToString ' aciklama 
                Catch

                End Try
                Dim adres As String = ""
                Try
                    adres = liste.Rows(i).Item(5).ToString ' adres 
                Catch

                End Try
                Dim fistur As String = ""
                Try
                    fistur = liste.Rows(i).Item(3).ToString ' fistur 
                Catch

                End Try
                Dim subeno As String = ""
                Try
                    subeno = liste.Rows(i).Item(8).ToString ' bolge
                Catch

                End Try


                Dim tarih As Date
                ' A date text that cannot be parsed, such as an empty string, falls back to
                ' today's date.
                Try
                    tarih = System.Convert.ToDateTime(liste.Rows(i).Item(2).ToString) ' tarihi
                Catch
                    tarih = Date.Today
                End Try
                Dim Tutar As Double = 0
                Try
                    Tutar = System.Convert.ToDouble(liste.Rows(i).Item(9).ToString) ' tutar
                Catch
                    Tutar = 0
                End Try
                Dim KG As Double = 0
                Try
                    KG = System.Convert.ToDouble(liste.Rows(i).Item(10).ToString)
                Catch
                    KG = 0
                End Try

                Dim sevkadresi As String = ""
                Try
                    sevkadresi = liste.Rows(i).Item(11).ToString ' sevk adresi 
                Catch

                End Try
                Dim belgeac As String = ""
                Try
                    belgeac = liste.Rows(i).Item(12).ToString ' belge aciklamasi 
                Catch

                End Try

                ' SQL Server CE binds @P1 to @P14 in the same order as the column list, so the
                ' column list and the parameter list must change together.
                Dim insertkomutu As New SqlCeCommand
                insertkomutu.Connection = Frm_Menu.baglantim
                insertkomutu.CommandText = "INSERT INTO TBL_YUKLEME (FISNO,CARIAD,CARIILCE,ACIKLAMA,ADRES,DURUM,FISTUR,FISLOGREF,BOLGE,TARIH,TL,KG,SUBE,SEVKADRES) " & _
                                                       "VALUES (@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11,@P12,@P13,@P14)"
                insertkomutu.Parameters.Add("@P1", SqlDbType.NVarChar).Value = fisno
                insertkomutu.Parameters.Add("@P2", SqlDbType.NVarChar).Value = cariad
                insertkomutu.Parameters.Add("@P3", SqlDbType.NVarChar).Value = cariilce
                insertkomutu.Parameters.Add("@P4", SqlDbType.NVarChar).Value = aciklama
                insertkomutu.Parameters.Add("@P5", SqlDbType.NVarChar).Value = adres
                ' New local rows always start with DURUM set to 0.
                insertkomutu.Parameters.Add("@P6", SqlDbType.NVarChar).Value = 0
                insertkomutu.Parameters.Add("@P7", SqlDbType.NVarChar).Value = fistur
                insertkomutu.Parameters.Add("@P8", SqlDbType.NVarChar).Value = fislogref
                insertkomutu.Parameters.Add("@P9", SqlDbType.NVarChar).Value = subeno
                insertkomutu.Parameters.Add("@P10", SqlDbType.DateTime).Value = tarih
                insertkomutu.Parameters.Add("@P11", SqlDbType.Decimal).Value = KG
                insertkomutu.Parameters.Add("@P12", SqlDbType.Decimal).Value = Tutar
                insertkomutu.Parameters.Add("@P13", SqlDbType.NVarChar).Value = sevkadresi
                insertkomutu.Parameters.Add("@P14", SqlDbType.NVarChar).Value = belgeac
                ' When one insert fails, the message is shown and the loop moves on to the next
                ' server row.
                Try
                    insertkomutu.ExecuteNonQuery()
                Catch ex As Exception
                    MessageBox.Show("Hata Oluştu:" & ex.Message)
                Finally
                    insertkomutu.Dispose()
                    insertkomutu = Nothing
                End Try
            End If
            i = i + 1
        End While


    End Sub


    ''' <summary>
    ''' Fills the lookup combos. An exception in the service block exits before the vehicle and
    ''' driver combos are filled.
    ''' </summary>
    Private Sub Frm_sayim_filtre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            Frm_Menu.depo_webservis.OturumAc()
            tabloarac = Frm_Menu.depo_webservis.pda_AracListesiGetir(Frm_Menu.FirmaNo)
            ' The mode chosen here decides what comboBoxoturumNo holds and what caption labelbolge
            ' shows.
            aracyuklemesekli = Frm_Menu.depo_webservis.pda_YuklemeSekliGetir()
            If aracyuklemesekli = 1 Then
                tabloyuklemeEmirleri = Frm_Menu.depo_webservis.pda_YuklemeEmirListesiGetir(Frm_Menu.FirmaNo, Frm_Menu.KullaniciAdi)
                labelbolge.Text = "Yük.Emir N."
                Dim i As Integer = 0
                While i < tabloyuklemeEmirleri.Rows.Count
                    Try
                        ' Each item is column 1 and column 2 joined by a hyphen. For example,
                        ' order 125 with column 2 "A" shows as "125-A".
                        comboBoxoturumNo.Items.Add(tabloyuklemeEmirleri.Rows(i).Item(1).ToString + "-" + tabloyuklemeEmirleri.Rows(i).Item(2).ToString)
                    Catch

                    End Try
                    i = i + 1
                End While

            Else
                If aracyuklemesekli = 0 Then
                    labelbolge.Text = "Bölge"
                    tablobolge = Frm_Menu.depo_webservis.pda_BolgeListesiGetir(Frm_Menu.FirmaNo)
                    Dim i As Integer = 0
                    While i < tablobolge.Rows.Count
                        Try
                            comboBoxoturumNo.Items.Add(tablobolge.Rows(i).Item(1).ToString)
                        Catch

                        End Try
                        i = i + 1

                    End While
                End If
            End If
            ' Refetched in every mode, so tablobolge rows match the comboBoxBolgeler items used in
            ' btnYukle.
            tablobolge = Frm_Menu.depo_webservis.pda_BolgeListesiGetir(Frm_Menu.FirmaNo)
            Dim kbolge As Integer = 0
            While kbolge < tablobolge.Rows.Count
                Try
                    comboBoxBolgeler.Items.Add(tablobolge.Rows(kbolge).Item(1).ToString)
                Catch

                End Try
                kbolge = kbolge + 1
            End While


            tablosofor = Frm_Menu.depo_webservis.pda_SoforListesiGetir(Frm_Menu.FirmaNo)
        Catch ex As Exception
            MessageBox.Show(" Bağlantı Hatası : " & ex.Message)
            Exit Sub
        End Try
        ' Vehicles are added in row order, which comboArac_SelectedIndexChanged relies on when it
        ' indexes tabloarac.
        Dim arac As Integer = 0
        While arac < tabloarac.Rows.Count
            Try
                comboArac.Items.Add(tabloarac.Rows(arac).Item(0).ToString)
            Catch

            End Try
            arac = arac + 1
        End While

        ' Driver names are added in row order, so comboBoxSofor.SelectedIndex points at the
        ' matching tablosofor row.
        Dim sira As Integer = 0
        While sira < tablosofor.Rows.Count
            Try
                comboBoxSofor.Items.Add(tablosofor.Rows(sira).Item(1).ToString)
            Catch

            End Try
            sira = sira + 1
        End While
    End Sub

    ''' <summary>
    ''' Checks that the driver, session, vehicle and region combos are filled. In mode 1 it takes
    ''' the order number from the selected order row. It then saves the vehicle, driver and region
    ''' to that order through the service.
    ''' </summary>
    Private Sub btnYukle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If comboBoxSofor.Text = "" Then
            MessageBox.Show("Dikkat Şöför Seçilmemiş.")
            Exit Sub
        End If
        If comboBoxoturumNo.Text = "" Then
            MessageBox.Show("Dikkat Bölge Seçilmemiş.")
            Exit Sub
        End If
        If comboArac.Text = "" Then
            MessageBox.Show("Dikkat Araç Seçilmemiş.")
            Exit Sub
        End If
        If comboBoxBolgeler.Text = "" Then
            MessageBox.Show("Dikkat Sevkiyat Yapılacak Bölge Seçilmemiş.")
            Exit Sub
        End If


        If aracyuklemesekli = 1 Then
            ' The combo text can be non-empty while no item is selected. This check stops the
            ' Rows(-1) lookup below.
            If comboBoxoturumNo.SelectedIndex < 0 Then
                MessageBox.Show("Dikkat Yükleme Emri Seçilmemiş.")
                Exit Sub
            End If
            YuklemeEmirno = tabloyuklemeEmirleri.Rows(comboBoxoturumNo.SelectedIndex).Item(1).ToString
        End If
        ' The region number comes from column 0 of the tablobolge row at the selected region
        ' index.
        Dim bolgeno As String = tablobolge.Rows(comboBoxBolgeler.SelectedIndex).Item(0).ToString


        Try

            ' The driver is sent as the code in textBoxSoforKod, which the driver combo handler
            ' fills, not as the displayed name.
            If Frm_Menu.depo_webservis.pda_YuklemeEmrine_Sofor_Arac_Kaydet(YuklemeEmirno.ToString, comboArac.Text, textBoxSoforKod.Text, bolgeno) = True Then


                ' On success the second tab opens, where documents are loaded onto the vehicle.
                tabControl1.SelectedIndex = 1
                Exit Sub
            Else
                MessageBox.Show("Şöför,Bölge ve Araç Kayıt Edilemedi!")
            End If

        Catch ex As Exception
            MessageBox.Show(" Bağlantı Hatası : " & ex.Message)
            Exit Sub
        End Try

    End Sub
    Private Sub Frm_Yukleme_filtre_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub

    ''' <summary>
    ''' Removes the focused loaded document from the shipment of the selected loading order, then
    ''' relists.
    ''' </summary>
    Private Sub buttonCikar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If listViewYuklenmisler.FocusedItem Is Nothing Then
            MessageBox.Show("Dikkat Yüklenmiş İptal Edilecek Kaydı Listeden Seçiniz!..")
            Exit Sub
        End If
        Dim fislogref As Integer = 0
        Try
            ' Subitem 7 holds the log reference in the lists built below. Text that cannot be
            ' parsed leaves it at 0.
            fislogref = System.Convert.ToInt32(listViewYuklenmisler.FocusedItem.SubItems(7).Text)
        Catch

        End Try

        ' Maps the type label back to its code, the reverse of the mapping used when the lists are
        ' built. Unknown labels keep "1".
        Dim fistur As String = "1"
        If listViewYuklenmisler.FocusedItem.SubItems(2).Text = "Fatura" Then
            fistur = "1"
        ElseIf listViewYuklenmisler.FocusedItem.SubItems(2).Text = "Sipariş" Then
            fistur = "2"
        ElseIf listViewYuklenmisler.FocusedItem.SubItems(2).Text = "Alım İade" Then
            fistur = "3"
        ElseIf listViewYuklenmisler.FocusedItem.SubItems(2).Text = "İrsaliye" Then
            fistur = "4"
        ElseIf listViewYuklenmisler.FocusedItem.SubItems(2).Text = "Emanet Sevkiyatı" Then
            fistur = "7"
        End If
        If MessageBox.Show("Dikkat Yükleme Kaydı İptal Edilecek Eminmisiniz!", "Dikkat", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The shipment number is column 6 of the selected order row. With no order selected, or in
        ' mode 0 where the order table was never filled, this lookup throws and the handler stops.
        Dim SevkiyatNo As Integer = 0
        Try
            SevkiyatNo = System.Convert.ToInt32(tabloyuklemeEmirleri.Rows(comboBoxoturumNo.SelectedIndex).Item(6).ToString)
        Catch
            MessageBox.Show("Yükleme Emiri Seçilmemiş!")
            Exit Sub
        End Try

        Try
            Frm_Menu.depo_webservis.OturumAc()

            ' After the service call both lists are rebuilt. YuklenmisleriListele runs last, so
            ' its rows are what stay in listViewYuklenmisler.
            Frm_Menu.depo_webservis.pda_SevkiyatDetayiCikar(SevkiyatNo, fislogref, Frm_Menu.FirmaNo)
            If aracyuklemesekli = 0 Then
                YuklenmemisleriListeleBolge(comboBoxoturumNo.Text)
            ElseIf aracyuklemesekli = 1 Then
                YuklenmisleriListeleFaturaNumarasinaGore(textBoxArananFaturano.Text)
            End If

            YuklenmisleriListele(YuklemeEmirno)

        Catch ex As Exception
            MessageBox.Show("Hata oluştu  : Bağlantı Hatası " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Checks the selection and the setup values. When one is missing it sends the user back to tab
    ''' 0. It then opens the upload dialog for the focused unloaded document.
    ''' </summary>
    Private Sub buttonEkle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If listv_Yuklenmemisler.FocusedItem Is Nothing Then
            MessageBox.Show("Dikkat Yüklenecek Kaydı Listeden Seçiniz!..")
            Exit Sub
        End If

        ' In Visual Basic an unset string compares equal to "", so a YuklemeEmirno that was never
        ' assigned is caught here too.
        If YuklemeEmirno = "" Then
            MessageBox.Show("Yükleme Emir Bilgileri Seçilmemiş!", "Dikkat!")
            tabControl1.SelectedIndex = 0
            Exit Sub
        End If
        If comboArac.Text = "" Then
            MessageBox.Show("Yükleme Aracı Seçilmemiş!", "Dikkat!")
            tabControl1.SelectedIndex = 0
            Exit Sub
        End If
        If comboBoxSofor.Text = "" Then
            MessageBox.Show("Yükleme Araç Şöförü Seçilmemiş!", "Dikkat!")
            tabControl1.SelectedIndex = 0
            Exit Sub
        End If


        ' Subitem 7 is the log reference, placed there by YuklenmemisleriListeleBolge.
        Dim gelen_fislogref As String = ""
        gelen_fislogref = listv_Yuklenmemisler.FocusedItem.SubItems(7).Text
        Dim fistur As String = "1"
        ' Uses the same label to code mapping as buttonCikar_Click.
        If listv_Yuklenmemisler.FocusedItem.SubItems(2).Text = "Fatura" Then
            fistur = "1"
        ElseIf listv_Yuklenmemisler.FocusedItem.SubItems(2).Text = "Sipariş" Then
            fistur = "2"
        ElseIf listv_Yuklenmemisler.FocusedItem.SubItems(2).Text = "Alım İade" Then
            fistur = "3"
        ElseIf listv_Yuklenmemisler.FocusedItem.SubItems(2).Text = "İrsaliye" Then
            fistur = "4"
        ElseIf listv_Yuklenmemisler.FocusedItem.SubItems(2).Text = "Emanet Sevkiyatı" Then
            fistur = "7"
        End If

        Try

            ' The values are assigned through the Frm_AracaYukleme_KontYeni type name before the
            ' dialog instance is created, so they must all be set before ShowDialog.
            Frm_AracaYukleme_KontYeni.gelen_fislogref = gelen_fislogref
            Frm_AracaYukleme_KontYeni.gelen_no = listv_Yuklenmemisler.FocusedItem.Text
            ' If subitem 1 is not a parseable date, the exception is caught below and the dialog
            ' does not open.
            Frm_AracaYukleme_KontYeni.gelen_tarih = System.Convert.ToDateTime(listv_Yuklenmemisler.FocusedItem.SubItems(1).Text)
            Frm_AracaYukleme_KontYeni.gelen_cari = listv_Yuklenmemisler.FocusedItem.SubItems(3).Text
            Frm_AracaYukleme_KontYeni.gelen_adres = listv_Yuklenmemisler.FocusedItem.SubItems(4).Text
            Frm_AracaYukleme_KontYeni.gelen_ililce = listv_Yuklenmemisler.FocusedItem.SubItems(5).Text
            Frm_AracaYukleme_KontYeni.gelen_aciklama = listv_Yuklenmemisler.FocusedItem.SubItems(6).Text
            Frm_AracaYukleme_KontYeni.gelen_tur = fistur
            Frm_AracaYukleme_KontYeni.gelenPlaka = comboArac.Text
            Frm_AracaYukleme_KontYeni.gelenSoforKod = textBoxSoforKod.Text
            Frm_AracaYukleme_KontYeni.gelenYuklemeNo = YuklemeEmirno.ToString
            ' Gives the dialog this form, so it can call yenile after an upload.
            Frm_AracaYukleme_KontYeni.gelenaracyuklemeoturum = Me


            ' ShowDialog is modal, so this handler waits until the dialog closes.
            Dim yene As New Frm_AracaYukleme_KontYeni
            yene.ShowDialog()
        Catch
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı!", "Bağlantı Hatası!")
        End Try

    End Sub

    ''' <summary>
    ''' Fills the vehicle code and the capacity boxes from the tabloarac row at the selected index.
    ''' </summary>
    Private Sub comboArac_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If comboArac.Text <> "" Then
            Dim BrutKapasite As Double = 0
            Dim HacimKapasite As Double = 0
            Try
                ' A capacity that cannot be parsed stays 0 and is shown as 0 with two decimals.
                BrutKapasite = System.Convert.ToDouble(tabloarac.Rows(comboArac.SelectedIndex).Item(3).ToString)
            Catch

            End Try
            Try
                HacimKapasite = System.Convert.ToDouble(tabloarac.Rows(comboArac.SelectedIndex).Item(2).ToString)
            Catch

            End Try
            Try
                textBoxArackod.Text = tabloarac.Rows(comboArac.SelectedIndex).Item(1).ToString
            Catch

            End Try

            ' N2 formats with the current culture. For example, 12500 shows as "12,500.00" under
            ' an English culture.
            textBoxBrutArakKgKapasite.Text = BrutKapasite.ToString("N2")
            textBoxHacimKapasiteArac.Text = HacimKapasite.ToString("N2")
        End If
    End Sub

    ''' <summary>
    ''' Copies the selected driver's code from column 0, which btnYukle and buttonEkle then send.
    ''' </summary>
    Private Sub comboBoxSofor_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If comboBoxSofor.Text <> "" Then
            Try
                textBoxSoforKod.Text = tablosofor.Rows(comboBoxSofor.SelectedIndex).Item(0).ToString
            Catch

            End Try

        End If

    End Sub

    Private Sub comboBoxYuklemeNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub


    ''' <summary>
    ''' Runs when the session changes. It lists the matching unloaded documents, then in mode 1
    ''' loads the order's stored vehicle and driver.
    ''' </summary>
    Private Sub comboBolge_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


        ' Mode 0 lists unloaded documents by region. Mode 1 lists the chosen loading order's
        ' unloaded documents and the loaded ones by the invoice number box.
        If aracyuklemesekli = 0 Then

            YuklenmemisleriListeleBolge(comboBoxoturumNo.Text)
        ElseIf aracyuklemesekli = 1 Then
            ' With no order selected, the Rows lookup below would use -1, so the handler stops
            ' here.
            If comboBoxoturumNo.SelectedIndex < 0 Then Exit Sub
            YuklenmemisleriListeleBolge("", tabloyuklemeEmirleri.Rows(comboBoxoturumNo.SelectedIndex).Item(1).ToString)
            YuklenmisleriListeleFaturaNumarasinaGore(textBoxArananFaturano.Text)
        End If


        ' In mode 0 the order table was never filled, so this lookup throws and the vehicle and
        ' driver lookups are skipped.
        Try
            YuklemeEmirno = tabloyuklemeEmirleri.Rows(comboBoxoturumNo.SelectedIndex).Item(1).ToString
        Catch
            Exit Sub
        End Try
        Try
            ' The service returns the order's plate. The loop finds the row with that plate and
            ' shows its code, and if no row matches the code box stays unchanged.
            comboArac.Text = Frm_Menu.depo_webservis.pda_YuklemeEmirAracigetir(YuklemeEmirno)
            Dim sira As Integer = 0
            While sira < tabloarac.Rows.Count
                If tabloarac.Rows(sira).Item(0).ToString = comboArac.Text Then
                    textBoxArackod.Text = tabloarac.Rows(sira).Item(1).ToString
                    Exit While
                End If
                sira += 1
            End While
        Catch ex As Exception
            MessageBox.Show(" Bağlantı Hatası : " & ex.Message)
        End Try
        Try
            ' Setting comboBoxSofor.SelectedIndex below raises the driver handler, which writes
            ' the same code back into textBoxSoforKod.
            textBoxSoforKod.Text = Frm_Menu.depo_webservis.pda_YuklemeEmirSoforugetir(YuklemeEmirno)
            Dim sira As Integer = 0
            While sira < tablosofor.Rows.Count
                If tablosofor.Rows(sira).Item(0).ToString = textBoxSoforKod.Text Then
                    comboBoxSofor.SelectedIndex = sira
                    Exit While
                End If
                sira += 1
            End While
        Catch ex As Exception
            MessageBox.Show(" Bağlantı Hatası : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Fills listv_Yuklenmemisler from the service and shows the summed gross kg and volume of the
    ''' listed documents.
    ''' </summary>
    Private Sub YuklenmemisleriListeleBolge(ByVal bolgeno As String, Optional ByVal yuklemeemirno As String = "")
        Dim Tablo As Data.DataTable
        Dim KG As Double = 0
        Dim Hacim As Double = 0
        Try
            Frm_Menu.depo_webservis.OturumAc()
            ' In region mode bolgeno is the displayed text of comboBoxoturumNo, taken from column
            ' 1 of the region table. In loading order mode it is empty and yuklemeemirno narrows
            ' the list to that order.
            Tablo = Frm_Menu.depo_webservis.pda_AracYuklemeFisListeGetir(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, False, "", 0, bolgeno, "", yuklemeemirno, Frm_Menu.KullaniciAdi)
            ' The list is cleared first. If an exception happens partway through, the rows added
            ' so far stay on screen.
            listv_Yuklenmemisler.Items.Clear()
            Dim k As Integer = 0
            While k < Tablo.Rows.Count
                Dim NetKg As Double = 0
                Dim BelgeTutari As Double = 0
                Dim BrutKg As Double = 0
                Dim ToplamHacim As Double = 0

                Try
                    ' Columns 9 to 12 are net kg, amount, gross kg and volume. Each one falls back
                    ' to 0 on its own.
                    NetKg = System.Convert.ToDouble(Tablo.Rows(k).Item(9).ToString)
                Catch
                    NetKg = 0
                End Try
                Try
                    BelgeTutari = System.Convert.ToDouble(Tablo.Rows(k).Item(10).ToString)
                Catch
                    BelgeTutari = 0
                End Try
                Try
                    BrutKg = System.Convert.ToDouble(Tablo.Rows(k).Item(11).ToString)
                Catch

                    BrutKg = 0
                End Try
                Try
                    ToplamHacim = System.Convert.ToDouble(Tablo.Rows(k).Item(12).ToString)
                Catch

                    ToplamHacim = 0
                End Try
                ' Only gross kg and volume are summed. For example, rows of 100.5 and 200 kg give
                ' "300.50".
                KG = KG + BrutKg
                Hacim = Hacim + ToplamHacim


                Dim Tur As String = "Diğer"

                ' Type codes 1, 2, 3, 4 and 7 get labels, and every other code shows as "Diğer".
                If Tablo.Rows(k).Item(3).ToString = "1" Then
                    Tur = "Fatura"
                ElseIf Tablo.Rows(k).Item(3).ToString = "2" Then
                    Tur = "Sipariş"
                ElseIf Tablo.Rows(k).Item(3).ToString = "3" Then
                    Tur = "Alım İade"
                ElseIf Tablo.Rows(k).Item(3).ToString = "4" Then
                    Tur = "İrsaliye"
                ElseIf Tablo.Rows(k).Item(3).ToString = "7" Then
                    Tur = "Emanet Sevkiyatı"
                Else
                    Tur = "Diğer"
                End If

                Dim YeniKayit As New ListViewItem
                YeniKayit.Text = Tablo.Rows(k).Item(1).ToString 'Fisno
                YeniKayit.SubItems.Add(Tablo.Rows(k).Item(2).ToString) 'Tarihi
                YeniKayit.SubItems.Add(Tur) 'Fistur
                YeniKayit.SubItems.Add(Tablo.Rows(k).Item(4).ToString) 'cariad
                YeniKayit.SubItems.Add(Tablo.Rows(k).Item(5).ToString) 'adres
                YeniKayit.SubItems.Add(Tablo.Rows(k).Item(6).ToString) 'cariilce
                YeniKayit.SubItems.Add(Tablo.Rows(k).Item(7).ToString) 'aciklamasi

                ' The subitem order fixes the indexes other handlers read: 1 date, 2 type label, 3
                ' to 6 text fields, 7 log reference.
                YeniKayit.SubItems.Add(Tablo.Rows(k).Item(0).ToString) ' fislogref
                YeniKayit.SubItems.Add(NetKg.ToString("N2"))
                ' "C" formats the amount as currency in the current culture.
                YeniKayit.SubItems.Add(BelgeTutari.ToString("C"))
                YeniKayit.SubItems.Add(BrutKg.ToString("N2")) 'Brut KG
                YeniKayit.SubItems.Add(ToplamHacim.ToString("N2")) 'Hacim

                ' Columns 15 and 16 are added last, after the volume subitem.
                YeniKayit.SubItems.Add(Tablo.Rows(k).Item(15).ToString)
                YeniKayit.SubItems.Add(Tablo.Rows(k).Item(16).ToString) 'sevk adresi
                listv_Yuklenmemisler.Items.Add(YeniKayit)
                k = k + 1
            End While

            textBoxBolgeYuklenmemisBrutKg.Text = KG.ToString("N2")
            textBoxBolgeYuklenmemisHacim.Text = Hacim.ToString("N2")
        Catch ex As Exception
            MessageBox.Show(" Bağlantı Hatası : " & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Lists the documents already assigned to the given loading order, using the same column
    ''' layout. It also shows their summed gross kg and volume.
    ''' </summary>
    Private Sub YuklenmisleriListele(ByVal yuklemeemirno As String)

        Try
            Frm_Menu.depo_webservis.OturumAc()

            Dim Tablo As Data.DataTable = Frm_Menu.depo_webservis.pda_SevkEdilecekFisListesiGetir(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, yuklemeemirno)
            ' Cleared before filling, so the totals below cover only this order's rows.
            listViewYuklenmisler.Items.Clear()
            Dim ToplamHacim As Double = 0
            Dim ToplamKG As Double = 0

            Dim k As Integer = 0
            While k < Tablo.Rows.Count

                Dim NetKg As Double = 0
                Dim BelgeTutari As Double = 0
                Dim BrutKg As Double = 0
                Dim Hacim As Double = 0

                Try
                    NetKg = System.Convert.ToDouble(Tablo.Rows(k).Item(9).ToString)
                Catch
                    NetKg = 0
                End Try
                Try
                    BelgeTutari = System.Convert.ToDouble(Tablo.Rows(k).Item(10).ToString)
                Catch
                    BelgeTutari = 0
                End Try
                Try
                    BrutKg = System.Convert.ToDouble(Tablo.Rows(k).Item(11).ToString)
                Catch

                    BrutKg = 0
                End Try
                Try
                    Hacim = System.Convert.ToDouble(Tablo.Rows(k).Item(12).ToString)
                Catch

                    Hacim = 0
                End Try
                ' The volume and gross kg of each row are added to the totals, which are shown
                ' after the loop.
                ToplamHacim = ToplamHacim + Hacim
                ToplamKG = ToplamKG + BrutKg
                Dim Tur As String = "Diğer"

                If Tablo.Rows(k).Item(3).ToString = "1" Then
                    Tur = "Fatura"
                ElseIf Tablo.Rows(k).Item(3).ToString = "2" Then
                    Tur = "Sipariş"
                ElseIf Tablo.Rows(k).Item(3).ToString = "3" Then
                    Tur = "Alım İade"
                ElseIf Tablo.Rows(k).Item(3).ToString = "4" Then
                    Tur = "İrsaliye"
                ElseIf Tablo.Rows(k).Item(3).ToString = "7" Then
                    Tur = "Emanet Sevkiyatı"
                Else
                    Tur = "Diğer"
                End If

                Dim YeniKayit As New ListViewItem
                YeniKayit.Text = Tablo.Rows(k).Item(1).ToString 'Fisno
                YeniKayit.SubItems.Add(Tablo.Rows(k).Item(2).ToString) 'Tarihi
                YeniKayit.SubItems.Add(Tur) 'Fistur
                YeniKayit.SubItems.Add(Tablo.Rows(k).Item(4).ToString) 'cariad
                YeniKayit.SubItems.Add(Tablo.Rows(k).Item(5).ToString) 'adres
                YeniKayit.SubItems.Add(Tablo.Rows(k).Item(6).ToString) 'cariilce
                YeniKayit.SubItems.Add(Tablo.Rows(k).Item(7).ToString) 'aciklamasi

                YeniKayit.SubItems.Add(Tablo.Rows(k).Item(0).ToString) ' fislogref
                YeniKayit.SubItems.Add(NetKg.ToString("N2"))
                YeniKayit.SubItems.Add(BelgeTutari.ToString("C"))
                YeniKayit.SubItems.Add(BrutKg.ToString("N2")) 'Brut KG
                YeniKayit.SubItems.Add(Hacim.ToString("N2")) 'Hacim
                ' These items stop at the volume subitem, and buttonCikar_Click reads subitems 7
                ' and 2 from them.
                listViewYuklenmisler.Items.Add(YeniKayit)
                k = k + 1

            End While
            textBoxAracYuklenenBrutKg.Text = ToplamKG.ToString("N2")
            textBoxHacimYuklenenArac.Text = ToplamHacim.ToString("N2")
        Catch ex As Exception
            MessageBox.Show(" Bağlantı Hatası : " & ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Fills listViewYuklenmisler with loaded documents. When checkBox1 is checked, it searches by
    ''' invoice number with no shipment filter. Otherwise it filters by the selected order's
    ''' shipment number.
    ''' </summary>
    Private Sub YuklenmisleriListeleFaturaNumarasinaGore(ByVal faturano As String)
        If checkBox1.Checked = True Then
            ' When the search is on and the number is empty, the user is asked for a number and no
            ' service call is made.
            If faturano = "" Then
                MessageBox.Show("Lütfen Fatura Numarası Giriniz!")
                Exit Sub
            End If

        End If

        Try
            Frm_Menu.depo_webservis.OturumAc()
            Dim Tablo As Data.DataTable
            If checkBox1.Checked = True Then
                Tablo = Frm_Menu.depo_webservis.pda_AracYuklemeFisListeGetirBagimsizSatisFatura(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, faturano, "")
            Else
                ' In this branch the text box is disabled and emptied, so usually only the
                ' shipment number from column 6 filters. With no order selected the lookup throws
                ' and the error message is shown.
                Tablo = Frm_Menu.depo_webservis.pda_AracYuklemeFisListeGetirBagimsizSatisFatura(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, faturano, tabloyuklemeEmirleri.Rows(comboBoxoturumNo.SelectedIndex).Item(6).ToString)
            End If
            ' The list is rebuilt from scratch each time, replacing whatever YuklenmisleriListele
            ' showed.
            listViewYuklenmisler.Items.Clear()
            Dim ToplamHacim As Double = 0
            Dim ToplamKG As Double = 0

            Dim k As Integer = 0
            While k < Tablo.Rows.Count

                Dim NetKg As Double = 0
                Dim BelgeTutari As Double = 0
                Dim BrutKg As Double = 0
                Dim Hacim As Double = 0

                Try
                    NetKg = System.Convert.ToDouble(Tablo.Rows(k).Item(9).ToString)
                Catch
                    NetKg = 0

                End Try
                Try
                    BelgeTutari = System.Convert.ToDouble(Tablo.Rows(k).Item(10).ToString)
                Catch
                    BelgeTutari = 0
                End Try
                Try
                    BrutKg = System.Convert.ToDouble(Tablo.Rows(k).Item(11).ToString)
                Catch
                    BrutKg = 0
                End Try
                Try
                    Hacim = System.Convert.ToDouble(Tablo.Rows(k).Item(12).ToString)
                Catch
                    Hacim = 0
                End Try
                ' Totals are built the same way as in the other list methods.
                ToplamHacim = Hacim + ToplamHacim
                ToplamKG = BrutKg + ToplamKG
                Dim Tur As String = "Diğer"

                If Tablo.Rows(k).Item(3).ToString = "1" Then
                    Tur = "Fatura"
                ElseIf Tablo.Rows(k).Item(3).ToString = "2" Then
                    Tur = "Sipariş"
                ElseIf Tablo.Rows(k).Item(3).ToString = "3" Then
                    Tur = "Alım İade"
                ElseIf Tablo.Rows(k).Item(3).ToString = "4" Then
                    Tur = "İrsaliye"
                ElseIf Tablo.Rows(k).Item(3).ToString = "7" Then
                    Tur = "Emanet Sevkiyatı"
                Else
                    Tur = "Diğer"
                End If

                Dim YeniKayit As New ListViewItem
                YeniKayit.Text = Tablo.Rows(k).Item(1).ToString 'Fisno
                YeniKayit.SubItems.Add(Tablo.Rows(k).Item(2).ToString) 'Tarihi
                YeniKayit.SubItems.Add(Tur) 'Fistur
                YeniKayit.SubItems.Add(Tablo.Rows(k).Item(4).ToString) 'cariad
                YeniKayit.SubItems.Add(Tablo.Rows(k).Item(5).ToString) 'adres
                YeniKayit.SubItems.Add(Tablo.Rows(k).Item(6).ToString) 'cariilce
                YeniKayit.SubItems.Add(Tablo.Rows(k).Item(7).ToString) 'aciklamasi

                YeniKayit.SubItems.Add(Tablo.Rows(k).Item(0).ToString) ' fislogref
                YeniKayit.SubItems.Add(NetKg.ToString("N2"))
                YeniKayit.SubItems.Add(BelgeTutari.ToString("C"))
                YeniKayit.SubItems.Add(BrutKg.ToString("N2")) 'Brut KG
                YeniKayit.SubItems.Add(Hacim.ToString("N2")) 'Hacim
                listViewYuklenmisler.Items.Add(YeniKayit)
                k = k + 1

            End While
            ' Overwrites the loaded weight and volume boxes that YuklenmisleriListele also fills.
            textBoxAracYuklenenBrutKg.Text = ToplamKG.ToString("N2")
            textBoxHacimYuklenenArac.Text = ToplamHacim.ToString("N2")
        Catch ex As Exception
            MessageBox.Show(" Bağlantı Hatası : " & ex.Message)
        End Try

    End Sub

    Private Sub buttonGuncelle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' In loading order mode the order's unloaded documents are listed again first. Both calls
    ''' after it fill listViewYuklenmisler and the loaded weight and volume boxes. The second
    ''' call, by loading order number, runs last, so its result is what stays on screen.
    ''' Frm_AracaYukleme_KontYeni calls it after an upload.
    ''' </summary>
    Public Sub yenile()
        If aracyuklemesekli = 1 Then YuklenmemisleriListeleBolge("", YuklemeEmirno)
        YuklenmisleriListeleFaturaNumarasinaGore(textBoxArananFaturano.Text)
        YuklenmisleriListele(YuklemeEmirno)
    End Sub

    Private Sub buttonGuncelle_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Refreshes both lists on request.
        yenile()
    End Sub

    Private Sub textBoxArananFaturano_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Pressing Enter in the invoice number box runs the search.
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            YuklenmisleriListeleFaturaNumarasinaGore(textBoxArananFaturano.Text)

        End If
    End Sub

    Private Sub textBoxArananFaturano_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Leaving the box runs the search only when a number was typed, so an empty box does not
        ' trigger the missing number prompt.
        If textBoxArananFaturano.Text <> "" Then
            YuklenmisleriListeleFaturaNumarasinaGore(textBoxArananFaturano.Text)
        End If

    End Sub

    Private Sub label9_ParentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Unchecking clears and disables the box, so the unchecked path always passes an empty invoice
    ''' number.
    ''' </summary>
    Private Sub checkBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If checkBox1.Checked = True Then
            textBoxArananFaturano.Enabled = True
        Else

            textBoxArananFaturano.Text = ""
            textBoxArananFaturano.Enabled = False
        End If
    End Sub
End Class
