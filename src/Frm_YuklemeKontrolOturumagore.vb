''' <summary>
''' Lets a user pick a loading order or a region, a vehicle and a driver, and then move documents
''' between an unloaded list and a loaded list. The web service on Frm_Menu does the work, using the
''' shared FirmaNo, DonemNo and KullaniciAdi, and OturumAc is called before each batch of service
''' calls. A mode read from the service during Load decides whether the selection combo holds
''' regions or loading orders, and every refresh path branches on that mode. Combo indexes are used
''' directly as row indexes into the tables fetched during Load, so combo items must stay in table
''' row order. Adding a document passes the selected row's fields, and this form, to
''' Frm_YuklemeKontrol_KontYeni through its shared members, while removing one cancels it through
''' the service and re-lists both lists.
''' </summary>
Public Class Frm_YuklemeKontrolOturumagore

    ''' <summary>
    ''' Vehicle rows from the service. Column 0 is the plate shown in comboArac, column 1 the
    ''' vehicle code, column 2 the volume capacity and column 3 the gross kg capacity.
    ''' </summary>
    Dim tabloarac As DataTable
    ''' <summary>
    ''' Region rows, filled only in mode 0. Column 1 is the text added to the selection combo.
    ''' </summary>
    Dim tablobolge As DataTable
    ''' <summary>
    ''' Driver rows. Column 0 is the driver code and column 1 the name shown in comboBoxSofor.
    ''' </summary>
    Dim tablosofor As DataTable
    Dim tabloyuklemeno As DataTable
    ''' <summary>
    ''' Loading order rows, filled only in mode 1. Column 1 is the order number and column 2 the
    ''' text shown after it in the combo.
    ''' </summary>
    Dim tabloyuklemeEmirleri As DataTable
    ''' <summary>
    ''' Currently selected loading order number. Only mode 1 assigns it, from column 1 of the
    ''' selected order row. Saving, adding, removing and refreshing all read it.
    ''' </summary>
    Dim YuklemeEmirno As String
    ''' <summary>
    ''' Loading mode returned by pda_YuklemeSekliGetir: 0 lists by region and 1 lists by loading
    ''' order. For any other value, every If/ElseIf on it skips both branches.
    ''' </summary>
    Dim aracyuklemesekli As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Opens a new menu form before closing this one, so the application still has a visible form.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1.Click
        Dim frm As New Frm_Menu
        frm.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Replaces the local TBL_YUKLEME contents with the server's document list. If the fetch fails,
    ''' the method returns before the DELETE runs, so old local rows are kept. If the DELETE fails,
    ''' a message is shown but the insert loop still runs.
    ''' </summary>
    Private Sub yuklemefisleriniMerkezdenAl()
        Dim tablo As New DataTable("tablo")
        Try
            Call Frm_Menu.depo_webservis.OturumAc()
            tablo = Frm_Menu.depo_webservis.pda_YuklemeKontrolFis_Liste_Getir(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, Frm_Menu.KullaniciAdi)
        Catch

            MessageBox.Show("Merkez İle Bağlantı Kurulamadı Veya WebServis Kapalı Veya Servere Erişilemiyor!.", "Bağlantı Hatası!..")
            Exit Sub
        End Try
        Dim sorgu As New SqlServerCe.SqlCeCommand

        sorgu.CommandText = "DELETE FROM TBL_YUKLEME"
        sorgu.Connection = Frm_Menu.baglantim
        Try
            sorgu.ExecuteNonQuery()
        Catch
            sorgu = Nothing
            MessageBox.Show("Hata Oluştu! Sistem Yöneticisine Bilgi Veriniz!.Hata Yeri Eski Yükleme Sil.", "Hata!.")

        Finally
            If sorgu IsNot Nothing Then sorgu.Dispose()
            sorgu = Nothing
        End Try
        Dim m As Integer
        ' Each server row becomes one local insert. Per-field Try blocks leave a missing or
        ' unreadable column as an empty string, today's date or 0, so one bad field does not drop
        ' the row.
        For m = 0 To tablo.Rows.Count - 1

            Dim fislogref As String = tablo.Rows(m).Item(0).ToString
            Dim fisdonem As New DataTable
            ' fisdonem is a newly created, empty table, so Rows.Count is 0 and the Else branch
            ' runs for every row.
            With fisdonem
                If .Rows.Count > 0 Then
                Else
                    Dim fisno As String = ""
                    Try
                        fisno = tablo.Rows(m).Item(1).ToString
                    Catch

                    End Try

                    Dim cariad As String = ""
                    Try
                        cariad = tablo.Rows(m).Item(4).ToString
                    Catch

                    End Try

                    Dim cariilce As String = ""
                    Try
                        cariilce = tablo.Rows(m).Item(6).ToString
                    Catch

                    End Try


                    Dim aciklama As String = ""
                    Try
                        aciklama = tablo.Rows(m).Item(7).ToString
                    Catch

                    End Try
                    Dim adres As String = ""
                    Try
                        adres = tablo.Rows(m).Item(5).ToString
                    Catch

                    End Try
                    Dim fistur As String = ""
                    Try
                        fistur = tablo.Rows(m).Item(3).ToString
                    Catch

                    End Try
                    Dim bolge As String = ""
                    Try
                        bolge = tablo.Rows(m).Item(8).ToString
                    Catch

                    End Try
                    Dim TARIH As DateTime
                    Try
                        ' Parsed with the device's current culture. Any failure, including an
                        ' empty string, falls back to today's date.
                        TARIH = Convert.ToDateTime(tablo.Rows(m).Item(2).ToString)
                    Catch
                        TARIH = DateTime.Today
                    End Try
                    Dim TL As Double = 0
                    Try
                        TL = Convert.ToDouble(tablo.Rows(m).Item(9).ToString)

                    Catch
                        TL = 0
                    End Try
                    Dim kg As Double = 0
                    Try
                        kg = Convert.ToDouble(tablo.Rows(m).Item(10).ToString)
                    Catch
                        kg = 0
                    End Try
                    Dim sube As String = ""
                    Try
                        sube = tablo.Rows(m).Item(11).ToString
                    Catch

                    End Try
                    Dim sevkadres As String = ""
                    Try
                        sevkadres = tablo.Rows(m).Item(12).ToString
                    Catch

                    End Try
                    Dim sonsorgu As New SqlServerCe.SqlCeCommand
                    sonsorgu.Connection = Frm_Menu.baglantim
                    sonsorgu.CommandText = "INSERT INTO TBL_YUKLEME (FISNO,CARIAD,CARIILCE,ACIKLAMA,ADRES,DURUM,FISTUR,FISLOGREF,BOLGE,TARIH,TL,KG,SUBE,SEVKADRES) VALUES (@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11,@P12,@P13,@P14)"
                    sonsorgu.Parameters.Add("@P1", SqlDbType.NVarChar).Value = fisno
                    sonsorgu.Parameters.Add("@P2", SqlDbType.NVarChar).Value = cariad
                    sonsorgu.Parameters.Add("@P3", SqlDbType.NVarChar).Value = cariilce
                    sonsorgu.Parameters.Add("@P4", SqlDbType.NVarChar).Value = aciklama
                    sonsorgu.Parameters.Add("@P5", SqlDbType.NVarChar).Value = adres
                    ' DURUM is always written as 0 for a freshly copied document.
                    sonsorgu.Parameters.Add("@P6", SqlDbType.NVarChar).Value = 0
                    sonsorgu.Parameters.Add("@P7", SqlDbType.NVarChar).Value = fistur
                    sonsorgu.Parameters.Add("@P8", SqlDbType.NVarChar).Value = fislogref
                    sonsorgu.Parameters.Add("@P9", SqlDbType.NVarChar).Value = bolge
                    sonsorgu.Parameters.Add("@P10", SqlDbType.DateTime).Value = TARIH
                    sonsorgu.Parameters.Add("@P11", SqlDbType.Decimal).Value = kg
                    sonsorgu.Parameters.Add("@P12", SqlDbType.Decimal).Value = TL
                    sonsorgu.Parameters.Add("@P13", SqlDbType.NVarChar).Value = sube
                    sonsorgu.Parameters.Add("@P14", SqlDbType.NVarChar).Value = sevkadres
                    ' An insert failure shows the message and moves on to the next row, so one
                    ' rejected row does not stop the rest.
                    Try
                        sonsorgu.ExecuteNonQuery()
                    Catch ex As Exception
                        MessageBox.Show("Hata Oluştu:" & ex.Message)
                    Finally
                        sonsorgu.Dispose()
                        sonsorgu = Nothing
                    End Try

                End If
            End With

        Next
    End Sub

    ''' <summary>
    ''' Opens a session, then fetches vehicles, the loading mode, either orders or regions for that
    ''' mode, and drivers, in that order. One Try covers all of these calls, so a failure partway
    ''' leaves the later tables Nothing. The vehicle and driver combos are then filled only from
    ''' tables that arrived.
    ''' </summary>
    Private Sub Frm_sayim_filtre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        Try
            Call Frm_Menu.depo_webservis.OturumAc()
            tabloarac = Frm_Menu.depo_webservis.pda_AracListesiGetir(Frm_Menu.FirmaNo)
            aracyuklemesekli = Frm_Menu.depo_webservis.pda_YuklemeSekliGetir()

            ' In mode 1 each combo item reads "number-text" from order columns 1 and 2. Later
            ' handlers use SelectedIndex to find the order row, which relies on items being added
            ' in row order.
            If aracyuklemesekli = 1 Then
                tabloyuklemeEmirleri = Frm_Menu.depo_webservis.pda_YuklemeEmirListesiGetir(Frm_Menu.FirmaNo, Frm_Menu.KullaniciAdi)
                labelbolge.Text = "Yükleme Emri"
                For i = 0 To tabloyuklemeEmirleri.Rows.Count - 1
                    ' An Add that throws is skipped, which would shift later combo indexes against
                    ' table rows.
                    Try
                        comboBoxBolgeveoturumlar.Items.Add(tabloyuklemeEmirleri.Rows(i).Item(1).ToString + "-" + tabloyuklemeEmirleri.Rows(i).Item(2).ToString)
                    Catch
                    End Try
                Next
            ElseIf aracyuklemesekli = 0 Then
                ' Mode 0 shows region names from column 1. The region text itself, not an index,
                ' is later passed as the filter.
                labelbolge.Text = "Bölge"
                tablobolge = Frm_Menu.depo_webservis.pda_BolgeListesiGetir(Frm_Menu.FirmaNo)
                For i = 0 To tablobolge.Rows.Count - 1
                    Try
                        comboBoxBolgeveoturumlar.Items.Add(tablobolge.Rows(i).Item(1).ToString)
                    Catch
                    End Try
                Next
            End If


            tablosofor = Frm_Menu.depo_webservis.pda_SoforListesiGetir(Frm_Menu.FirmaNo)
        Catch ex As Exception
            MessageBox.Show(" Bağlantı Hatası : " & ex.Message)
        End Try

        ' Items are added in row order, so comboArac.SelectedIndex and comboBoxSofor.SelectedIndex
        ' map back to rows of tabloarac and tablosofor.
        If tabloarac IsNot Nothing Then
            For i = 0 To tabloarac.Rows.Count - 1
                Try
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

    ''' <summary>
    ''' Checks driver, region or order, and vehicle in that order and stops at the first empty one.
    ''' It then asks the service to attach the vehicle plate and driver code to the selected loading
    ''' order.
    ''' </summary>
    Private Sub btnYukle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAracaYukle.Click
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
        ' In mode 1 the order number is re-read from the selected row here, so the value saved
        ' matches the current combo selection.
        If aracyuklemesekli = 1 Then YuklemeEmirno = tabloyuklemeEmirleri.Rows(comboBoxBolgeveoturumlar.SelectedIndex).Item(1).ToString
        Try
            ' Sends the plate text from comboArac and the driver code that
            ' comboBoxSofor_SelectedIndexChanged_1 put in textBoxSoforKod. The last argument is
            ' passed empty.
            Dim garesonuc As Boolean = Frm_Menu.depo_webservis.pda_YuklemeEmrine_Sofor_Arac_Kaydet(YuklemeEmirno.ToString, comboArac.Text, textBoxSoforKod.Text, "")
            If garesonuc = True Then
                ' On success the view switches to the second tab, where documents are added to the
                ' vehicle.
                tabControl1.SelectedIndex = 1
            Else
                MessageBox.Show("Şöför ve Araç Kayıt Edilemedi!")
            End If
        Catch ex As Exception
            MessageBox.Show(" Bağlantı Hatası : " & ex.Message)

        End Try
    End Sub

    Private Sub Frm_Yukleme_filtre_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing


    End Sub

    ''' <summary>
    ''' Cancels the focused document in the loaded list, then refreshes the unloaded list for the
    ''' current mode and the loaded list for the current order.
    ''' </summary>
    Private Sub buttonCikar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCikar.Click

        If listViewYuklenmisler.FocusedItem Is Nothing Then
            MessageBox.Show("Dikkat Yüklenmiş İptal Edilecek Kaydı Listeden Seçiniz!..")
            Exit Sub
        End If

        ' The loaded list puts server column 0 at SubItems(7) and the type label at SubItems(2).
        ' See YuklenmisleriListele.
        Dim fisnumarasi As String = listViewYuklenmisler.FocusedItem.SubItems(7).Text
        ' Turns the displayed label back into the numeric type code. The label "Diğer" and any
        ' unknown label keep the default "1".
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

        ' Answering No returns before any service call. Only an explicit Yes continues.
        If MessageBox.Show("Dikkat Yükleme Kontrol Kaydı İptal Edilecek Eminmisiniz!", "Dikkat", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            Exit Sub
        End If
        Try
            Call Frm_Menu.depo_webservis.OturumAc()
            Call Frm_Menu.depo_webservis.pda_YuklemeKontrol_AracaVeSoforesilAracayuklemeiptal(fistur, fisnumarasi, Frm_Menu.FirmaNo)
            If aracyuklemesekli = 0 Then
                YuklenmemisleriListeleBolge(comboBoxBolgeveoturumlar.Text)
            ElseIf aracyuklemesekli = 1 Then
                YuklenmemisleriListeleEmiregore(YuklemeEmirno)
            End If


            YuklenmisleriListele(YuklemeEmirno)
        Catch ex As Exception
            MessageBox.Show("Hata oluştu  : Bağlantı Hatası " & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Checks that an unloaded document is focused and that an order, vehicle and driver are set.
    ''' If any is missing, it returns to the first tab so the user can fill it in.
    ''' </summary>
    Private Sub buttonEkle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonEkle.Click
        If listv_Yuklenmemisler.FocusedItem Is Nothing Then
            MessageBox.Show("Dikkat Yüklenecek Kaydı Listeden Seçiniz!..")
            Exit Sub
        End If
        If YuklemeEmirno = "" Then
            MessageBox.Show("Yükleme Emir Bilgileri Seçilmemiş!", "Dikkat!")
            tabControl1.SelectedIndex = 0
            Exit Sub
        End If

        If comboArac.Text = "" Then
            MessageBox.Show("Yükleme Kontrol Aracı Seçilmemiş!", "Dikkat!")
            tabControl1.SelectedIndex = 0
            Exit Sub
        End If
        If comboBoxSofor.Text = "" Then
            MessageBox.Show("Yükleme Kontrol Araç Şöförü Seçilmemiş!", "Dikkat!")
            tabControl1.SelectedIndex = 0
            Exit Sub
        End If
        ' These indexes follow the layout built by YuklenmemisleriListeleEmiregore, which puts
        ' column 17 first and moves every other column one place right. So SubItems(8) is server
        ' column 0 and SubItems(3) is the type label.
        Dim fisnumarasi As String = listv_Yuklenmemisler.FocusedItem.SubItems(8).Text
        Dim fistur As String = "1"


        If listv_Yuklenmemisler.FocusedItem.SubItems(3).Text = "Fatura" Then
            fistur = "1"
        ElseIf listv_Yuklenmemisler.FocusedItem.SubItems(3).Text = "Sipariş" Then
            fistur = "2"
        ElseIf listv_Yuklenmemisler.FocusedItem.SubItems(3).Text = "Alım İade" Then
            fistur = "3"
        ElseIf listv_Yuklenmemisler.FocusedItem.SubItems(3).Text = "İrsaliye" Then
            fistur = "4"
        ElseIf listv_Yuklenmemisler.FocusedItem.SubItems(3).Text = "Emanet Sevkiyatı" Then
            fistur = "7"
        End If

        Try
            ' The values are assigned to shared members of Frm_YuklemeKontrol_KontYeni before the
            ' instance is created. The dialog is opened modally, so this form waits until it
            ' closes.
            Frm_YuklemeKontrol_KontYeni.gelen_fislogref = fisnumarasi
            Frm_YuklemeKontrol_KontYeni.gelen_no = listv_Yuklenmemisler.FocusedItem.SubItems(1).Text
            ' The date text is converted with the current culture. A conversion failure lands in
            ' the Catch below and shows the connection message.
            Frm_YuklemeKontrol_KontYeni.gelen_tarih = Convert.ToDateTime(listv_Yuklenmemisler.FocusedItem.SubItems(2).Text)

            Frm_YuklemeKontrol_KontYeni.gelen_cari = listv_Yuklenmemisler.FocusedItem.SubItems(4).Text
            Frm_YuklemeKontrol_KontYeni.gelen_adres = listv_Yuklenmemisler.FocusedItem.SubItems(5).Text
            Frm_YuklemeKontrol_KontYeni.gelen_ililce = listv_Yuklenmemisler.FocusedItem.SubItems(6).Text
            Frm_YuklemeKontrol_KontYeni.gelen_aciklama = listv_Yuklenmemisler.FocusedItem.SubItems(7).Text
            Frm_YuklemeKontrol_KontYeni.gelen_tur = fistur
            Frm_YuklemeKontrol_KontYeni.gelenPlaka = comboArac.Text
            Frm_YuklemeKontrol_KontYeni.gelenSoforKod = comboBoxSofor.Text
            Frm_YuklemeKontrol_KontYeni.gelenYuklemeNo = YuklemeEmirno.ToString
            ' The form passes itself, and yenile is Public, so code holding this reference can
            ' refresh both lists.
            Frm_YuklemeKontrol_KontYeni.gelenaracyuklemeoturum = Me
            Dim frm As New Frm_YuklemeKontrol_KontYeni()

            frm.ShowDialog()
        Catch
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı!", "Bağlantı Hatası!")
        End Try

    End Sub
    ''' <summary>
    ''' Fills the vehicle code and capacity boxes from the tabloarac row at the combo's index. A
    ''' value that cannot be parsed stays 0, and both capacities are shown with "N2". For example,
    ''' 12500 is shown as 12,500.00 under an en-US culture.
    ''' </summary>
    Private Sub comboArac_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboArac.SelectedIndexChanged
        If comboArac.Text = "" Then
            Exit Sub
        End If
        Dim hacimmaxkapasitearac As Double = 0.0
        Dim brutkgmaxkapasitearac As Double = 0.0
        Try
            brutkgmaxkapasitearac = Convert.ToDouble(tabloarac.Rows(comboArac.SelectedIndex).Item(3).ToString)
        Catch
        End Try
        Try
            hacimmaxkapasitearac = Convert.ToDouble(tabloarac.Rows(comboArac.SelectedIndex).Item(2).ToString)
        Catch
        End Try


        Try
            textBoxArackod.Text = tabloarac.Rows(comboArac.SelectedIndex).Item(1).ToString
        Catch
        End Try
        textBoxBrutArakKgKapasite.Text = brutkgmaxkapasitearac.ToString("N2")
        textBoxHacimKapasiteArac.Text = hacimmaxkapasitearac.ToString("N2")
    End Sub

    ''' <summary>
    ''' Copies the driver code from column 0 of the matching tablosofor row. btnYukle_Click sends
    ''' this code rather than the displayed name.
    ''' </summary>
    Private Sub comboBoxSofor_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboBoxSofor.SelectedIndexChanged
        If comboBoxSofor.Text = "" Then
            Exit Sub
        End If

        Try
            textBoxSoforKod.Text = tablosofor.Rows(comboBoxSofor.SelectedIndex).Item(0).ToString
        Catch
        End Try

    End Sub

    Private Sub comboBoxYuklemeNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)




    End Sub

    ''' <summary>
    ''' Reloads the unloaded list for the new selection, then asks the service which vehicle and
    ''' driver are already assigned to the current order number and shows them.
    ''' </summary>
    Private Sub comboBolge_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboBoxBolgeveoturumlar.SelectedIndexChanged
        If aracyuklemesekli = 0 Then
            YuklenmemisleriListeleBolge(comboBoxBolgeveoturumlar.Text)
        ElseIf aracyuklemesekli = 1 Then
            YuklenmemisleriListeleEmiregore(tabloyuklemeEmirleri.Rows(comboBoxBolgeveoturumlar.SelectedIndex).Item(1).ToString)
        End If
        ' Runs after the listing call, and only mode 1 updates the order number here. In mode 0
        ' the vehicle and driver lookups below use whatever YuklemeEmirno already holds.
        If aracyuklemesekli = 1 Then YuklemeEmirno = tabloyuklemeEmirleri.Rows(comboBoxBolgeveoturumlar.SelectedIndex).Item(1).ToString
        Dim i As Integer
        Try
            comboArac.Text = Frm_Menu.depo_webservis.pda_YuklemeEmirAracigetir(YuklemeEmirno)
            ' Looks up the vehicle code by plate in column 0. If no row matches, textBoxArackod
            ' keeps its previous text.
            For i = 0 To tabloarac.Rows.Count - 1
                If tabloarac.Rows(i).Item(0).ToString = comboArac.Text Then
                    textBoxArackod.Text = tabloarac.Rows(i).Item(1).ToString
                    Exit For
                End If
            Next i
        Catch ex As Exception
            MessageBox.Show(" Bağlantı Hatası : " & ex.Message)
        End Try
        Try
            textBoxSoforKod.Text = Frm_Menu.depo_webservis.pda_YuklemeEmirSoforugetir(YuklemeEmirno)
            ' Selecting the driver row by index also fires comboBoxSofor_SelectedIndexChanged_1,
            ' which writes the same code back from column 0.
            For i = 0 To tablosofor.Rows.Count - 1
                If tablosofor.Rows(i).Item(0).ToString = textBoxSoforKod.Text Then
                    comboBoxSofor.SelectedIndex = i
                    Exit For
                End If
            Next i
        Catch ex As Exception
            MessageBox.Show(" Bağlantı Hatası : " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Lists documents for one region into listv_Yuklenmemisler and totals their gross kg and
    ''' volume. The three listing methods make the same service call and differ only in the Boolean
    ''' flag and in which filter argument is filled.
    ''' </summary>
    Private Sub YuklenmemisleriListeleBolge(ByVal bolgeno As String)
        Dim i As Integer
        Dim toplamhacim As Double = 0.0
        Dim toplambrutkg As Double = 0.0
        Dim table As DataTable
        Try
            Call Frm_Menu.depo_webservis.OturumAc()
            ' False with the region in the fifth argument. YuklenmemisleriListeleEmiregore puts
            ' the order number in the seventh argument instead.
            table = Frm_Menu.depo_webservis.pda_AracYuklemeKontrolFisListeGetirYeni(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, False, "", bolgeno, "", "", Frm_Menu.KullaniciAdi)
            listv_Yuklenmemisler.Items.Clear()

            ' Unparsable amounts count as 0 in both the row and the totals. For example, gross kg
            ' values "100.5", "200" and "" give a total of 300.50.
            For i = 0 To table.Rows().Count - 1
                Dim kg As Double = 0.0
                Dim tl As Double = 0.0
                Dim brutkg As Double = 0.0
                Dim hacim As Double = 0.0

                Try
                    kg = Convert.ToDouble(table.Rows(i).Item(9).ToString)
                Catch
                    kg = 0.0
                End Try
                Try
                    tl = Convert.ToDouble(table.Rows(i).Item(10).ToString)
                Catch
                    tl = 0.0
                End Try
                Try
                    brutkg = Convert.ToDouble(table.Rows(i).Item(11).ToString)
                Catch
                    brutkg = 0.0
                End Try
                Try
                    hacim = Convert.ToDouble(table.Rows(i).Item(12).ToString)
                Catch
                    hacim = 0.0
                End Try



                toplambrutkg += brutkg
                toplamhacim += hacim

                Dim fistur As String = "Diğer"
                ' The numeric type code in column 3 becomes a label. Codes other than 1, 2, 3, 4
                ' and 7 show "Diğer".
                If table.Rows(i).Item(3).ToString = "1" Then
                    fistur = "Fatura"
                ElseIf table.Rows(i).Item(3).ToString = "2" Then
                    fistur = "Sipariş"
                ElseIf table.Rows(i).Item(3).ToString = "3" Then
                    fistur = "Alım İade"
                ElseIf table.Rows(i).Item(3).ToString = "4" Then
                    fistur = "İrsaliye"
                ElseIf table.Rows(i).Item(3).ToString = "7" Then
                    fistur = "Emanet Sevkiyatı"
                End If

                ' Layout: Text is column 1, then column 2, the type label, columns 4 to 7, column
                ' 0, kg, amount, gross kg, volume, and columns 15 and 16.
                Dim listitem As New ListViewItem
                listitem.Text = table.Rows(i).Item(1).ToString
                listitem.SubItems.Add(table.Rows(i).Item(2).ToString)
                listitem.SubItems.Add(fistur)
                listitem.SubItems.Add(table.Rows(i).Item(4).ToString)
                listitem.SubItems.Add(table.Rows(i).Item(5).ToString)
                listitem.SubItems.Add(table.Rows(i).Item(6).ToString)
                listitem.SubItems.Add(table.Rows(i).Item(7).ToString)
                listitem.SubItems.Add(table.Rows(i).Item(0).ToString)
                listitem.SubItems.Add(kg.ToString("N2"))
                ' "C" formats the amount as currency in the current culture, so the symbol and
                ' separators follow the device's settings.
                listitem.SubItems.Add(tl.ToString("C"))
                listitem.SubItems.Add(brutkg.ToString("N2"))
                listitem.SubItems.Add(hacim.ToString("N2"))
                listitem.SubItems.Add(table.Rows(i).Item(15).ToString)
                listitem.SubItems.Add(table.Rows(i).Item(16).ToString)

                listv_Yuklenmemisler.Items.Add(listitem)

            Next
            textBoxBolgeYuklenmemisBrutKg.Text = toplambrutkg.ToString("N2")
            textBoxBolgeYuklenmemisHacim.Text = toplamhacim.ToString("N2")
        Catch ex As Exception
            MessageBox.Show(" Bağlantı Hatası : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Lists documents for one loading order. It matches YuklenmemisleriListeleBolge except for the
    ''' filter argument and the column layout.
    ''' </summary>
    Private Sub YuklenmemisleriListeleEmiregore(ByVal yuklemeemirno As String)
        Dim i As Integer
        Dim toplamhacim As Double = 0.0
        Dim toplambrutkg As Double = 0.0
        Dim table As DataTable
        Try
            Call Frm_Menu.depo_webservis.OturumAc()
            table = Frm_Menu.depo_webservis.pda_AracYuklemeKontrolFisListeGetirYeni(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, False, "", "", "", yuklemeemirno, Frm_Menu.KullaniciAdi)
            listv_Yuklenmemisler.Items.Clear()

            For i = 0 To table.Rows().Count - 1
                Dim kg As Double = 0.0
                Dim tl As Double = 0.0
                Dim brutkg As Double = 0.0
                Dim hacim As Double = 0.0

                Try
                    kg = Convert.ToDouble(table.Rows(i).Item(9).ToString)
                Catch
                    kg = 0.0
                End Try
                Try
                    tl = Convert.ToDouble(table.Rows(i).Item(10).ToString)
                Catch
                    tl = 0.0
                End Try
                Try
                    brutkg = Convert.ToDouble(table.Rows(i).Item(11).ToString)
                Catch
                    brutkg = 0.0
                End Try
                Try
                    hacim = Convert.ToDouble(table.Rows(i).Item(12).ToString)
                Catch
                    hacim = 0.0
                End Try

                toplambrutkg += brutkg
                toplamhacim += hacim

                Dim fistur As String = "Diğer"
                If table.Rows(i).Item(3).ToString = "1" Then
                    fistur = "Fatura"
                ElseIf table.Rows(i).Item(3).ToString = "2" Then
                    fistur = "Sipariş"
                ElseIf table.Rows(i).Item(3).ToString = "3" Then
                    fistur = "Alım İade"
                ElseIf table.Rows(i).Item(3).ToString = "4" Then
                    fistur = "İrsaliye"
                ElseIf table.Rows(i).Item(3).ToString = "7" Then
                    fistur = "Emanet Sevkiyatı"
                End If

                Dim listitem As New ListViewItem
                ' Column 17 comes first, so every later column sits one index to the right of the
                ' region layout. buttonEkle_Click reads its SubItems by this layout.
                listitem.Text = table.Rows(i).Item(17).ToString
                listitem.SubItems.Add(table.Rows(i).Item(1).ToString)
                listitem.SubItems.Add(table.Rows(i).Item(2).ToString)
                listitem.SubItems.Add(fistur)
                listitem.SubItems.Add(table.Rows(i).Item(4).ToString)
                listitem.SubItems.Add(table.Rows(i).Item(5).ToString)
                listitem.SubItems.Add(table.Rows(i).Item(6).ToString)
                listitem.SubItems.Add(table.Rows(i).Item(7).ToString)
                listitem.SubItems.Add(table.Rows(i).Item(0).ToString)
                listitem.SubItems.Add(kg.ToString("N2"))
                listitem.SubItems.Add(tl.ToString("C"))
                listitem.SubItems.Add(brutkg.ToString("N2"))
                listitem.SubItems.Add(hacim.ToString("N2"))
                listitem.SubItems.Add(table.Rows(i).Item(15).ToString)
                listitem.SubItems.Add(table.Rows(i).Item(16).ToString)
                listv_Yuklenmemisler.Items.Add(listitem)

            Next
            textBoxBolgeYuklenmemisBrutKg.Text = toplambrutkg.ToString("N2")
            textBoxBolgeYuklenmemisHacim.Text = toplamhacim.ToString("N2")
        Catch ex As Exception
            MessageBox.Show(" Bağlantı Hatası : " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Passes True with the order number to fill listViewYuklenmisler. The totals go to the
    ''' vehicle's loaded kg and volume boxes, next to the capacity boxes filled from tabloarac.
    ''' </summary>
    Private Sub YuklenmisleriListele(ByVal yuklemeemirno As String)
        Dim i As Integer
        Dim table As DataTable
        Try
            Call Frm_Menu.depo_webservis.OturumAc()
            table = Frm_Menu.depo_webservis.pda_AracYuklemeKontrolFisListeGetirYeni(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, True, "", "", "", yuklemeemirno, Frm_Menu.KullaniciAdi)
            listViewYuklenmisler.Items.Clear()
            Dim toplamhacim As Double = 0.0
            Dim toplambrutkg As Double = 0.0
            For i = 0 To table.Rows().Count - 1
                Dim kg As Double = 0.0
                Dim tl As Double = 0.0
                Dim brutkg As Double = 0.0
                Dim hacim As Double = 0.0

                Try
                    kg = Convert.ToDouble(table.Rows(i).Item(9).ToString)
                Catch
                    kg = 0.0
                End Try
                Try
                    tl = Convert.ToDouble(table.Rows(i).Item(10).ToString)
                Catch
                    tl = 0.0
                End Try
                Try
                    brutkg = Convert.ToDouble(table.Rows(i).Item(11).ToString)
                Catch
                    brutkg = 0.0
                End Try
                Try
                    hacim = Convert.ToDouble(table.Rows(i).Item(12).ToString)
                Catch
                    hacim = 0.0
                End Try
                toplamhacim += hacim
                toplambrutkg += brutkg

                Dim fistur As String = "Diğer"
                If table.Rows(i).Item(3).ToString = "1" Then
                    fistur = "Fatura"
                ElseIf table.Rows(i).Item(3).ToString = "2" Then
                    fistur = "Sipariş"
                ElseIf table.Rows(i).Item(3).ToString = "3" Then
                    fistur = "Alım İade"
                ElseIf table.Rows(i).Item(3).ToString = "4" Then
                    fistur = "İrsaliye"
                ElseIf table.Rows(i).Item(3).ToString = "7" Then
                    fistur = "Emanet Sevkiyatı"
                End If

                Dim listitem As New ListViewItem
                ' Same layout as the region list but without columns 15 and 16, which is why
                ' buttonCikar_Click reads the document number from SubItems(7) and the type from
                ' SubItems(2).
                listitem.Text = table.Rows(i).Item(1).ToString
                listitem.SubItems.Add(table.Rows(i).Item(2).ToString)
                listitem.SubItems.Add(fistur)
                listitem.SubItems.Add(table.Rows(i).Item(4).ToString)
                listitem.SubItems.Add(table.Rows(i).Item(5).ToString)
                listitem.SubItems.Add(table.Rows(i).Item(6).ToString)
                listitem.SubItems.Add(table.Rows(i).Item(7).ToString)
                listitem.SubItems.Add(table.Rows(i).Item(0).ToString)
                listitem.SubItems.Add(kg.ToString("N2"))
                listitem.SubItems.Add(tl.ToString("C"))
                listitem.SubItems.Add(brutkg.ToString("N2"))
                listitem.SubItems.Add(hacim.ToString("N2"))

                listViewYuklenmisler.Items.Add(listitem)
            Next
            textBoxAracYuklenenBrutKg.Text = toplambrutkg.ToString("N2")
            textBoxHacimYuklenenArac.Text = toplamhacim.ToString("N2")

        Catch ex As Exception
            MessageBox.Show(" Bağlantı Hatası : " & ex.Message)
        End Try

    End Sub

    Private Sub buttonGuncelle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Refreshes both lists for the current mode and selection.
    ''' </summary>
    Public Sub yenile()
        If aracyuklemesekli = 0 Then
            YuklenmemisleriListeleBolge(comboBoxBolgeveoturumlar.Text)
        ElseIf aracyuklemesekli = 1 Then
            ' Without a selected order, SelectedIndex is -1, which is not a valid row index.
            ' Returning here also skips the loaded-list refresh.
            If comboBoxBolgeveoturumlar.SelectedIndex < 0 Then Exit Sub
            YuklenmemisleriListeleEmiregore(tabloyuklemeEmirleri.Rows(comboBoxBolgeveoturumlar.SelectedIndex).Item(1).ToString)
        End If
        YuklenmisleriListele(YuklemeEmirno)
    End Sub

    Private Sub buttonGuncelle_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonGuncelle.Click
        yenile()
    End Sub

    ''' <summary>
    ''' Empty search text reloads the full lists. Otherwise the unloaded list is narrowed to items
    ''' whose SubItems(1) contains the text, and the only way to restore the rest is another reload.
    ''' </summary>
    Private Sub buttonBul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonBul.Click
        Dim fisno As String = textBoxArananno.Text
        If fisno = "" Then
            yenile()
        Else
            Dim i As Integer
            Dim y As Integer
            ' Selects and focuses every match, so the last match ends up focused. buttonEkle_Click
            ' acts on that focused item. Contains is case-sensitive, so "12" keeps "A-0012" and
            ' "120" but not "A-0013".
            For i = 0 To Me.listv_Yuklenmemisler.Items.Count - 1


                If Me.listv_Yuklenmemisler.Items(i).SubItems(1).Text.Contains(fisno) = False Then
                Else

                    Me.listv_Yuklenmemisler.Items(i).Selected = True
                    Me.listv_Yuklenmemisler.Items(i).Focused = True
                End If
            Next
            ' Walks backwards so that RemoveAt does not shift the items still to be checked. Only
            ' items whose number contains the search text stay in the list.
            For y = Me.listv_Yuklenmemisler.Items.Count - 1 To 0 Step -1
                Try
                    If Me.listv_Yuklenmemisler.Items(y).SubItems(1).Text.Contains(fisno) = False Then
                        Me.listv_Yuklenmemisler.Items.RemoveAt(y)
                    End If

                Catch
                End Try

            Next
        End If

    End Sub

End Class
