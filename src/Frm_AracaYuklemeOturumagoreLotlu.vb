' Lets the user assign a vehicle and a driver to a loading run and move slips between a "not
' loaded" list and a "loaded" list, with every list coming from the central web service behind
' Frm_Menu.depo_webservis. On load the form reads the loading mode (aracyuklemesekli) and fills
' the region-or-order combo, the vehicle combo and the driver combo. Choosing a region or order
' fills the unloaded list and pulls that order's vehicle and driver. btnYukle then saves the
' vehicle and driver to the order. buttonEkle opens Frm_AracaYukleme_KontYeniLotlu for one slip,
' buttonCikar cancels a loaded slip, and yenile reloads both lists. The combos are filled in the
' same row order as tabloarac, tablosofor and tabloyuklemeEmirleri, so a combo's SelectedIndex is
' used directly as a row index into its table.
Imports System.Data.SqlServerCe

Public Class Frm_AracaYuklemeOturumagoreLotlu

    ''' <summary>
    ''' Vehicle rows from pda_AracListesiGetir: column 0 is shown in comboArac and sent as the
    ''' plate, column 1 goes to textBoxArackod, column 2 is volume capacity and column 3 is gross kg
    ''' capacity.
    ''' </summary>
    Private tabloarac As DataTable
    Private tablobolge As DataTable
    ''' <summary>
    ''' Driver rows: column 0 is the driver code copied to textBoxSoforKod, and column 1 is the name
    ''' shown in comboBoxSofor.
    ''' </summary>
    Private tablosofor As DataTable
    Private tabloyuklemeno As DataTable
    ''' <summary>
    ''' Loading-order rows, filled only in mode 1; column 1 is the order number used by every
    ''' order-based call.
    ''' </summary>
    Private tabloyuklemeEmirleri As DataTable
    ''' <summary>
    ''' The current loading-order number. Only mode 1 sets it, in btnYukle and
    ''' comboBolge_SelectedIndexChanged. buttonEkle refuses to continue while it is empty, and the
    ''' loaded list is always fetched by this value.
    ''' </summary>
    Private YuklemeEmirno As String

    ''' <summary>
    ''' Read from the server in the Load handler; any value other than 0 or 1 leaves the
    ''' region/order combo empty and makes the list refreshes do nothing.
    ''' </summary>
    Private aracyuklemesekli As Integer '0 bolge 1 yukleme emri

    Sub New()
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Opens a new main menu before closing this form, so the application still has a visible form
    ''' afterwards.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim menu As New Frm_Menu
        menu.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Replaces the local TBL_YUKLEME table with the slip list for the current company, period and
    ''' user from the server. It works in three steps: fetch, delete every local row, then insert
    ''' one row per fetched slip.
    ''' </summary>
    Private Sub yuklemefisleriniMerkezdenAl()
        Dim tablofis As New DataTable("tablo")

        ' If the fetch fails the method returns before the delete, so a connection failure leaves
        ' the existing local rows untouched.
        Try
            Frm_Menu.depo_webservis.OturumAc()
            tablofis = Frm_Menu.depo_webservis.pda_YuklemeFis_Liste_Getir(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, Frm_Menu.KullaniciAdi)
        Catch
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı Veya WebServis Kapalı Veya Servere Erişilemiyor!.", "Bağlantı Hatası!..")
            Exit Sub
        End Try

        ' A failed delete only shows a message; the inserts below still run, so old and new rows
        ' can sit together in the table.
        Dim komut As New SqlCeCommand

        komut.CommandText = "DELETE FROM TBL_YUKLEME"
        komut.Connection = Frm_Menu.baglantim

        Try
            komut.ExecuteNonQuery()

        Catch
            komut = Nothing
            MessageBox.Show("Hata Oluştu! Sistem Yöneticisine Bilgi Veriniz!.Hata Yeri Eski Yükleme Sil.", "Hata!.")

        Finally
            If komut IsNot Nothing Then
                komut.Dispose()
            End If

            komut = Nothing

        End Try

        Dim sayac As Integer = 0

        ' Rows are processed one at a time, and an insert failure for one row shows a message and
        ' moves on to the next.
        While sayac < tablofis.Rows.Count

            ' Column 0 is written to FISLOGREF (@P8) and column 1 to FISNO (@P1); the variable
            ' names do not follow this mapping.
            Dim fisno As String = tablofis.Rows(sayac).Item(0).ToString
            Dim dtFirmaBosMu As New DataTable

            ' dtFirmaBosMu is created empty just above, so its Count is 0 and the Else branch runs
            ' for every row.
            If dtFirmaBosMu.Rows.Count > 0 Then

            Else
                ' Each text column is read in its own Try, so a missing column leaves only that
                ' value as an empty string and the row is still inserted.
                Dim sube As String = ""

                Try
                    sube = tablofis.Rows(sayac).Item(1).ToString

                Catch

                End Try

                Dim sevk As String = ""

                Try
                    sevk = tablofis.Rows(sayac).Item(4).ToString
                Catch

                End Try

                Dim sevktan As String = ""

                Try
                    sevktan = tablofis.Rows(sayac).Item(6).ToString
                Catch

                End Try

                Dim sevkilce As String = ""

                Try
                    sevkilce = tablofis.Rows(sayac).Item(7).ToString
                Catch

                End Try

                Dim sevkadres As String = ""

                Try
                    sevkadres = tablofis.Rows(sayac).Item(5).ToString
                Catch

                End Try

                Dim tur As String = ""

                Try
                    tur = tablofis.Rows(sayac).Item(3).ToString

                Catch

                End Try

                Dim bolge As String = ""

                Try
                    bolge = tablofis.Rows(sayac).Item(8).ToString
                Catch

                End Try

                Dim tarih As Date

                Try
                    ' A DBNull cell turns into "" here, Convert.ToDateTime("") throws, and the
                    ' date falls back to today.
                    tarih = Convert.ToDateTime(tablofis.Rows(sayac).Item(2).ToString())
                Catch
                    tarih = Date.Today
                End Try

                Dim tl As Double = 0

                Try
                    ' Parsing uses the device's current culture; a DBNull or blank cell gives "",
                    ' which throws FormatException and leaves 0.
                    tl = Convert.ToDouble(tablofis.Rows(sayac).Item(9).ToString)
                Catch
                    tl = 0
                End Try

                Dim kg As Double = 0
                Try
                    kg = Convert.ToDouble(tablofis.Rows(sayac).Item(10).ToString)
                Catch
                    kg = 0
                End Try

                Dim tinput1 As String = ""

                Try
                    tinput1 = tablofis.Rows(sayac).Item(11).ToString
                Catch

                End Try

                Dim tinput2 As String = ""

                Try
                    tinput2 = tablofis.Rows(sayac).Item(12).ToString
                Catch

                End Try

                Dim komutkaydet As New SqlCeCommand

                komutkaydet.Connection = Frm_Menu.baglantim

                ' Each value is sent as a parameter, so text from the server is never spliced into
                ' the SQL string.
                komutkaydet.CommandText = "INSERT INTO TBL_YUKLEME (FISNO,CARIAD,CARIILCE,ACIKLAMA,ADRES,DURUM,FISTUR,FISLOGREF,BOLGE,TARIH,TL,KG,SUBE,SEVKADRES) VALUES (@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11,@P12,@P13,@P14)"

                ' The parameter list maps columns to fields: 1 to FISNO, 4 to CARIAD, 6 to
                ' CARIILCE, 7 to ACIKLAMA, 5 to ADRES, 3 to FISTUR, 0 to FISLOGREF, 8 to BOLGE, 2
                ' to TARIH, 11 to SUBE and 12 to SEVKADRES.
                komutkaydet.Parameters.Add("@P1", SqlDbType.NVarChar).Value = sube
                komutkaydet.Parameters.Add("@P2", SqlDbType.NVarChar).Value = sevk
                komutkaydet.Parameters.Add("@P3", SqlDbType.NVarChar).Value = sevktan
                komutkaydet.Parameters.Add("@P4", SqlDbType.NVarChar).Value = sevkilce
                komutkaydet.Parameters.Add("@P5", SqlDbType.NVarChar).Value = sevkadres
                ' Every inserted slip starts with DURUM set to 0.
                komutkaydet.Parameters.Add("@P6", SqlDbType.NVarChar).Value = 0
                komutkaydet.Parameters.Add("@P7", SqlDbType.NVarChar).Value = tur
                komutkaydet.Parameters.Add("@P8", SqlDbType.NVarChar).Value = fisno
                komutkaydet.Parameters.Add("@P9", SqlDbType.NVarChar).Value = bolge
                komutkaydet.Parameters.Add("@P10", SqlDbType.DateTime).Value = tarih
                ' TL (@P11) receives the value parsed from column 10, and KG (@P12) receives the
                ' value from column 9.
                komutkaydet.Parameters.Add("@P11", SqlDbType.Decimal).Value = kg
                komutkaydet.Parameters.Add("@P12", SqlDbType.Decimal).Value = tl
                komutkaydet.Parameters.Add("@P13", SqlDbType.NVarChar).Value = tinput1
                komutkaydet.Parameters.Add("@P14", SqlDbType.NVarChar).Value = tinput2


                Try
                    komutkaydet.ExecuteNonQuery()
                Catch exp As Exception
                    MessageBox.Show("Hata Oluştu:" + exp.Message)
                Finally
                    komutkaydet.Dispose()
                    komutkaydet = Nothing
                End Try

            End If

            sayac = sayac + 1

        End While

    End Sub

    ''' <summary>
    ''' Fills the combos in one pass of service calls. Everything sits in one Try, so a failure part
    ''' way stops the later fetches; for example, a failed order list also leaves the driver table
    ''' unfilled.
    ''' </summary>
    Private Sub Frm_sayim_filtre_Load(ByVal sender As Object, ByVal e As EventArgs)

        Dim sayac As Integer

        Try
            Frm_Menu.depo_webservis.OturumAc()
            tabloarac = Frm_Menu.depo_webservis.pda_AracListesiGetir(Frm_Menu.FirmaNo)

            aracyuklemesekli = Frm_Menu.depo_webservis.pda_YuklemeSekliGetir()

            ' Mode 1 lists loading orders as "number-column 2" and mode 0 lists region names from
            ' column 1; only the label text and the data source differ.
            If aracyuklemesekli = 1 Then

                tabloyuklemeEmirleri = Frm_Menu.depo_webservis.pda_YuklemeEmirListesiGetir(Frm_Menu.FirmaNo, Frm_Menu.KullaniciAdi)
                labelbolge.Text = "Yükleme Emri"
                sayac = 0

                ' Items are added in row order, which is what lets later handlers read
                ' tabloyuklemeEmirleri.Rows(SelectedIndex).
                While sayac < tabloyuklemeEmirleri.Rows.Count

                    Try
                        comboBoxBolgeveoturumlar.Items.Add(tabloyuklemeEmirleri.Rows(sayac).Item(1).ToString & "-" & tabloyuklemeEmirleri.Rows(sayac).Item(2).ToString)
                    Catch

                    End Try

                    sayac = sayac + 1
                End While

            ElseIf aracyuklemesekli = 0 Then

                labelbolge.Text = "Bölge"
                tablobolge = Frm_Menu.depo_webservis.pda_BolgeListesiGetir(Frm_Menu.FirmaNo)
                sayac = 0
                While sayac < tablobolge.Rows.Count

                    Try
                        comboBoxBolgeveoturumlar.Items.Add(tablobolge.Rows(sayac).Item(1).ToString)
                    Catch
                    End Try

                    sayac = sayac + 1
                End While


            End If

            ' Drivers are fetched last, so any earlier service failure leaves tablosofor as
            ' Nothing.
            tablosofor = Frm_Menu.depo_webservis.pda_SoforListesiGetir(Frm_Menu.FirmaNo)

        Catch exp As Exception
            MessageBox.Show(" Bağlantı Hatası : " & exp.Message)
        End Try

        sayac = 0

        ' The Nothing checks let whichever tables did load fill their combos even when the Try
        ' above failed.
        While tabloarac IsNot Nothing AndAlso sayac < tabloarac.Rows.Count

            Try
                comboArac.Items.Add(tabloarac.Rows(sayac).Item(0).ToString)

            Catch

            End Try

            sayac = sayac + 1

        End While

        sayac = 0

        While tablosofor IsNot Nothing AndAlso sayac < tablosofor.Rows.Count

            Try
                comboBoxSofor.Items.Add(tablosofor.Rows(sayac).Item(1).ToString)

            Catch

            End Try

            sayac = sayac + 1

        End While

    End Sub

    ''' <summary>
    ''' Checks that a driver, a region/order and a vehicle are chosen, then saves the vehicle plate
    ''' and driver code to the loading order on the server.
    ''' </summary>
    Private Sub btnYukle_Click(ByVal sender As Object, ByVal e As EventArgs)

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


        ' In mode 1 the order number is read again from the selected row, so it always matches the
        ' current combo choice; in mode 0 YuklemeEmirno keeps whatever value it already had.
        If aracyuklemesekli = 1 Then
            If comboBoxBolgeveoturumlar.SelectedIndex < 0 Then
                MessageBox.Show("Dikkat Yükleme Emri Seçilmemiş.")
                Exit Sub
            End If
            YuklemeEmirno = tabloyuklemeEmirleri.Rows(comboBoxBolgeveoturumlar.SelectedIndex).Item(1).ToString
        End If


        Try

            ' The call returns a Boolean: True means it was saved, and False shows a message while
            ' staying on the current tab.
            If Frm_Menu.depo_webservis.pda_YuklemeEmrine_Sofor_Arac_Kaydet(YuklemeEmirno.ToString, comboArac.Text, textBoxSoforKod.Text, "") Then

                ' Moves to the second tab, where the slip lists are.
                tabControl1.SelectedIndex = 1

            Else
                MessageBox.Show("Şöför ve Araç Kayıt Edilemedi!")
            End If

        Catch exp As Exception
            MessageBox.Show(" Bağlantı Hatası : " & exp.Message)
        End Try

    End Sub

    Private Sub Frm_Yukleme_filtre_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub

    ''' <summary>
    ''' Cancels the loading of the focused row in the loaded list and then reloads both lists, so
    ''' the slip moves back to the unloaded list.
    ''' </summary>
    Private Sub buttonCikar_Click(ByVal sender As Object, ByVal e As EventArgs)

        Try
            If listViewYuklenmisler.FocusedItem Is Nothing Then

                MessageBox.Show("Dikkat Yüklenmiş İptal Edilecek Kaydı Listeden Seçiniz!..")
                Exit Sub
            End If

            ' In the layout built by YuklenmisleriListele, SubItems(7) holds column 0 (the slip
            ' reference) and SubItems(2) holds the type text.
            Dim fisno As String = listViewYuklenmisler.FocusedItem.SubItems(7).Text
            Dim iptalfistur As String = "1"

            ' Turns the display text back into the numeric type code, the reverse of the mapping
            ' in the list methods. "Diğer" or any unknown text keeps "1"; for example, "İrsaliye"
            ' gives "4".
            If listViewYuklenmisler.FocusedItem.SubItems(2).Text = "Fatura" Then

                iptalfistur = "1"

            ElseIf listViewYuklenmisler.FocusedItem.SubItems(2).Text = "Sipariş" Then

                iptalfistur = "2"

            ElseIf listViewYuklenmisler.FocusedItem.SubItems(2).Text = "Alım İade" Then

                iptalfistur = "3"

            ElseIf listViewYuklenmisler.FocusedItem.SubItems(2).Text = "İrsaliye" Then

                iptalfistur = "4"

            ElseIf listViewYuklenmisler.FocusedItem.SubItems(2).Text = "Ambar Fisi" OrElse listViewYuklenmisler.FocusedItem.SubItems(2).Text = "Ambar Fişi" Then

                iptalfistur = "5"

            ElseIf listViewYuklenmisler.FocusedItem.SubItems(2).Text = "Emanet Sevkiyatı" Then

                iptalfistur = "7"

            End If

            ' Button1 (Yes) is the default, so only an explicit No stops the cancellation.
            If MessageBox.Show("Dikkat Yükleme Kaydı İptal Edilecek Eminmisiniz!", "Dikkat", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                Exit Sub
            End If

            Frm_Menu.depo_webservis.OturumAc()
            Frm_Menu.depo_webservis.pda_Yuklemeyi_AracaVeSoforesilAracayuklemeiptal(iptalfistur, fisno, Frm_Menu.FirmaNo)

            ' The unloaded list is reloaded the same way it was first filled: by region text in
            ' mode 0 and by order number in mode 1.
            If aracyuklemesekli = 0 Then
                YuklenmemisleriListeleBolge(comboBoxBolgeveoturumlar.Text)

            ElseIf aracyuklemesekli = 1 Then

                YuklenmemisleriListeleEmiregore(YuklemeEmirno)
            End If


            ' The loaded list is always fetched by YuklemeEmirno, whatever the mode.
            YuklenmisleriListele(YuklemeEmirno)

        Catch exp As Exception
            MessageBox.Show("Hata oluştu  : Bağlantı Hatası " & exp.ToString())
        End Try

    End Sub

    ''' <summary>
    ''' Hands the focused unloaded slip and the current vehicle, driver and order to
    ''' Frm_AracaYukleme_KontYeniLotlu and shows it modally.
    ''' </summary>
    Private Sub buttonEkle_Click(ByVal sender As Object, ByVal e As EventArgs)

        If listv_Yuklenmemisler.FocusedItem Is Nothing Then

            MessageBox.Show("Dikkat Yüklenecek Kaydı Listeden Seçiniz!..")
            Return

        End If
        ' The three checks send the user back to the first tab, where the order, vehicle and
        ' driver are chosen.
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

        ' These indexes follow the layout built by YuklenmemisleriListeleEmiregore, where
        ' SubItems(8) is column 0 and SubItems(3) is the type text; the region layout puts other
        ' columns at these positions.
        Dim fisno As String = listv_Yuklenmemisler.FocusedItem.SubItems(8).Text
        Dim kontrolfistur As String = "1"

        ' Uses the same text-to-code mapping as buttonCikar, with "1" as the fallback.
        If listv_Yuklenmemisler.FocusedItem.SubItems(3).Text = "Fatura" Then

            kontrolfistur = "1"

        ElseIf listv_Yuklenmemisler.FocusedItem.SubItems(3).Text = "Sipariş" Then

            kontrolfistur = "2"

        ElseIf listv_Yuklenmemisler.FocusedItem.SubItems(3).Text = "Alım İade" Then

            kontrolfistur = "3"

        ElseIf listv_Yuklenmemisler.FocusedItem.SubItems(3).Text = "İrsaliye" Then

            kontrolfistur = "4"

        ElseIf listv_Yuklenmemisler.FocusedItem.SubItems(3).Text = "Ambar Fisi" OrElse listv_Yuklenmemisler.FocusedItem.SubItems(3).Text = "Ambar Fişi" Then

            kontrolfistur = "5"

        ElseIf listv_Yuklenmemisler.FocusedItem.SubItems(3).Text = "Emanet Sevkiyatı" Then

            kontrolfistur = "7"

        End If

        Try

            ' All values are assigned through the Frm_AracaYukleme_KontYeniLotlu name before the
            ' dialog is created, so they must be set before ShowDialog is called.
            Frm_AracaYukleme_KontYeniLotlu.gelen_fislogref = fisno
            Frm_AracaYukleme_KontYeniLotlu.gelen_no = listv_Yuklenmemisler.FocusedItem.SubItems(1).Text

            Try
                ' A date that fails to parse leaves gelen_tarih at the value it already had.
                Frm_AracaYukleme_KontYeniLotlu.gelen_tarih = Convert.ToDateTime(listv_Yuklenmemisler.FocusedItem.SubItems(4).Text)
            Catch

            End Try



            Frm_AracaYukleme_KontYeniLotlu.gelen_cari = listv_Yuklenmemisler.FocusedItem.SubItems(2).Text
            Frm_AracaYukleme_KontYeniLotlu.gelen_adres = listv_Yuklenmemisler.FocusedItem.SubItems(5).Text
            Frm_AracaYukleme_KontYeniLotlu.gelen_ililce = listv_Yuklenmemisler.FocusedItem.SubItems(6).Text
            Frm_AracaYukleme_KontYeniLotlu.gelen_aciklama = listv_Yuklenmemisler.FocusedItem.SubItems(7).Text
            Frm_AracaYukleme_KontYeniLotlu.gelen_tur = kontrolfistur

            Frm_AracaYukleme_KontYeniLotlu.gelenPlaka = comboArac.Text
            Frm_AracaYukleme_KontYeniLotlu.gelenSoforKod = textBoxSoforKod.Text
            Frm_AracaYukleme_KontYeniLotlu.gelenYuklemeNo = YuklemeEmirno.ToString
            ' Passes this form to the dialog, which gives it a way to call the public yenile
            ' method.
            Frm_AracaYukleme_KontYeniLotlu.gelenaracyuklemeoturumlotlu = Me

            ' ShowDialog blocks until the dialog closes; any exception in this block, including
            ' one from inside the dialog, is reported as a connection error.
            Dim fisListe As New Frm_AracaYukleme_KontYeniLotlu
            fisListe.ShowDialog()

        Catch
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı!", "Bağlantı Hatası!")
        End Try


    End Sub

    ''' <summary>
    ''' Shows the chosen vehicle's code and capacities, read from the tabloarac row with the same
    ''' index as the combo selection.
    ''' </summary>
    Private Sub comboArac_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)

        If comboArac.Text = "" Then
            Exit Sub
        End If

        Dim brutkgkapasite As Double = 0
        Dim hacimkapasite As Double = 0

        Try
            ' A capacity that cannot be read stays 0; for example, a blank cell shows "0.00" under
            ' en-US.
            brutkgkapasite = Convert.ToDouble(tabloarac.Rows(comboArac.SelectedIndex).Item(3).ToString)
        Catch
        End Try

        Try
            hacimkapasite = Convert.ToDouble(tabloarac.Rows(comboArac.SelectedIndex).Item(2).ToString)
        Catch
        End Try

        Try

            textBoxArackod.Text = tabloarac.Rows(comboArac.SelectedIndex).Item(1).ToString

        Catch

        End Try

        ' N2 uses the current culture; for example, 3500 shows as "3,500.00" under en-US.
        textBoxBrutArakKgKapasite.Text = brutkgkapasite.ToString("N2")
        textBoxHacimKapasiteArac.Text = hacimkapasite.ToString("N2")

    End Sub

    ''' <summary>
    ''' Copies the driver code (column 0) of the row matching the combo index; btnYukle and
    ''' buttonEkle send this code, not the displayed name.
    ''' </summary>
    Private Sub comboBoxSofor_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As EventArgs)

        If comboBoxSofor.Text = "" Then
            Exit Sub
        End If

        Try

            ' If the row cannot be read, the old code stays in the box.
            textBoxSoforKod.Text = tablosofor.Rows(comboBoxSofor.SelectedIndex).Item(0).ToString

        Catch

        End Try

    End Sub

    Private Sub comboBoxYuklemeNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Fills the unloaded list for the new region or order, then asks the server for the order's
    ''' vehicle and driver and selects them on the form.
    ''' </summary>
    Private Sub comboBolge_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)

        ' In mode 1 the order number comes from column 1 of the selected order row, not from the
        ' combo text (which is "number-column 2").
        If aracyuklemesekli = 0 Then
            YuklenmemisleriListeleBolge(comboBoxBolgeveoturumlar.Text)
        ElseIf aracyuklemesekli = 1 Then

            YuklenmemisleriListeleEmiregore(tabloyuklemeEmirleri.Rows(comboBoxBolgeveoturumlar.SelectedIndex).Item(1).ToString)

        End If

        ' YuklemeEmirno is updated only in mode 1; the vehicle and driver lookups below use it in
        ' both modes.
        If aracyuklemesekli = 1 Then YuklemeEmirno = tabloyuklemeEmirleri.Rows(comboBoxBolgeveoturumlar.SelectedIndex).Item(1).ToString

        Try

            ' The plate from the server is written straight into the combo text; the loop then
            ' looks it up in column 0 to fill the vehicle code. If nothing matches, the old code
            ' stays.
            comboArac.Text = Frm_Menu.depo_webservis.pda_YuklemeEmirAracigetir(YuklemeEmirno)

            Dim sayac As Integer = 0

            ' The vehicle and driver lookups are in separate Try blocks, so a vehicle failure does
            ' not stop the driver lookup.
            While sayac < tabloarac.Rows.Count
                If tabloarac.Rows(sayac).Item(0).ToString = comboArac.Text Then
                    textBoxArackod.Text = tabloarac.Rows(sayac).Item(1).ToString
                    Exit While
                End If
                sayac = sayac + 1
            End While

        Catch exp As Exception
            MessageBox.Show(" Bağlantı Hatası : " & exp.Message)
        End Try

        'Şöför Kod Getir

        Try
            ' The code from the server is matched against column 0, and the combo is then moved to
            ' that row so the name shown matches the code.
            textBoxSoforKod.Text = Frm_Menu.depo_webservis.pda_YuklemeEmirSoforugetir(YuklemeEmirno)
            Dim sayac As Integer = 0
            While sayac < tablosofor.Rows.Count
                If tablosofor.Rows(sayac).Item(0).ToString = textBoxSoforKod.Text Then
                    comboBoxSofor.SelectedIndex = sayac
                    Exit While
                End If
                sayac = sayac + 1

            End While

        Catch exp As Exception
            MessageBox.Show(" Bağlantı Hatası : " & exp.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Fills the unloaded list for one region (mode 0) and totals the gross kg and volume of the
    ''' rows shown.
    ''' </summary>
    Private Sub YuklenmemisleriListeleBolge(ByVal bolgeno As String)
        Dim tabloyuklenmemis As DataTable

        Dim toplamHacim As Double = 0
        Dim toplamKg As Double = 0

        Try

            Frm_Menu.depo_webservis.OturumAc()
            ' The False argument asks for slips that are not yet loaded; the region is the only
            ' filter given.
            tabloyuklenmemis = Frm_Menu.depo_webservis.pda_AracYuklemeFisListeGetir(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, False, "", 0, bolgeno, "", "", Frm_Menu.KullaniciAdi)
            listv_Yuklenmemisler.Items.Clear()
            Dim sayac As Integer = 0
            ' Each numeric cell is parsed in its own Try, so one bad cell counts as 0 without
            ' dropping the row.
            While sayac < tabloyuklenmemis.Rows.Count
                Dim kg As Double = 0
                Dim tutar As Double = 0
                Dim satirbrutkg As Double = 0
                Dim hacim As Double = 0

                Try
                    kg = Convert.ToDouble(tabloyuklenmemis.Rows(sayac).Item(9).ToString)
                Catch
                    kg = 0.0
                End Try

                Try
                    tutar = Convert.ToDouble(tabloyuklenmemis.Rows(sayac).Item(10).ToString)
                Catch
                    tutar = 0.0
                End Try

                Try
                    satirbrutkg = Convert.ToDouble(tabloyuklenmemis.Rows(sayac).Item(11).ToString)
                Catch
                    satirbrutkg = 0.0
                End Try

                Try
                    hacim = Convert.ToDouble(tabloyuklenmemis.Rows(sayac).Item(12).ToString)
                Catch
                    hacim = 0.0
                End Try
                ' The totals add up gross kg (column 11), not net kg; for example, rows with 100
                ' and 250.5 give "350.50".
                toplamKg = toplamKg + satirbrutkg
                toplamHacim = toplamHacim + hacim

                ' Type codes 1 to 5 and 7 map to names; any other code, including 6, shows as
                ' "Diğer".
                Dim tur As String = "Diğer"

                If tabloyuklenmemis.Rows(sayac).Item(3).ToString = "1" Then
                    tur = "Fatura"
                ElseIf tabloyuklenmemis.Rows(sayac).Item(3).ToString = "2" Then
                    tur = "Sipariş"
                ElseIf tabloyuklenmemis.Rows(sayac).Item(3).ToString = "3" Then
                    tur = "Alım İade"
                ElseIf tabloyuklenmemis.Rows(sayac).Item(3).ToString = "4" Then
                    tur = "İrsaliye"
                ElseIf tabloyuklenmemis.Rows(sayac).Item(3).ToString = "5" Then
                    tur = "Ambar Fişi"
                ElseIf tabloyuklenmemis.Rows(sayac).Item(3).ToString = "7" Then
                    tur = "Emanet Sevkiyatı"
                End If

                ' Region layout: column 1 as the item text, then column 4, the type name, column
                ' 2, columns 5 to 7, column 0, then the formatted net kg, amount, gross kg and
                ' volume, and finally columns 15, 16 and 18.
                Dim secenek As New ListViewItem
                secenek.Text = tabloyuklenmemis.Rows(sayac).Item(1).ToString
                secenek.SubItems.Add(tabloyuklenmemis.Rows(sayac).Item(4).ToString)
                secenek.SubItems.Add(tur)
                secenek.SubItems.Add(tabloyuklenmemis.Rows(sayac).Item(2).ToString)
                secenek.SubItems.Add(tabloyuklenmemis.Rows(sayac).Item(5).ToString)
                secenek.SubItems.Add(tabloyuklenmemis.Rows(sayac).Item(6).ToString)
                secenek.SubItems.Add(tabloyuklenmemis.Rows(sayac).Item(7).ToString)
                secenek.SubItems.Add(tabloyuklenmemis.Rows(sayac).Item(0).ToString)
                secenek.SubItems.Add(kg.ToString("N2")) 'Net Kg
                secenek.SubItems.Add(tutar.ToString("C")) 'Bel Tutsr
                secenek.SubItems.Add(satirbrutkg.ToString("N2"))
                secenek.SubItems.Add(hacim.ToString("N2"))
                secenek.SubItems.Add(tabloyuklenmemis.Rows(sayac).Item(15).ToString())
                secenek.SubItems.Add(tabloyuklenmemis.Rows(sayac).Item(16).ToString())
                secenek.SubItems.Add(tabloyuklenmemis.Rows(sayac).Item(18).ToString())

                listv_Yuklenmemisler.Items.Add(secenek)
                sayac = sayac + 1
            End While

            ' An exception part way through leaves a partly filled list and skips the total
            ' update.
            textBoxBolgeYuklenmemisBrutKg.Text = toplamKg.ToString("N2")
            textBoxBolgeYuklenmemisHacim.Text = toplamHacim.ToString("N2")

        Catch exp As Exception
            MessageBox.Show(" Bağlantı Hatası : " & exp.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Same as YuklenmemisleriListeleBolge, but it calls the order-based service method and uses a
    ''' different column layout.
    ''' </summary>
    Private Sub YuklenmemisleriListeleEmiregore(ByVal yuklemeemirno As String)

        Dim tabloyuklenmemis As DataTable

        Dim toplamHacim As Double = 0
        Dim toplamKg As Double = 0

        Try

            Frm_Menu.depo_webservis.OturumAc()
            ' The order number is passed as its own argument, and the region arguments are left
            ' empty.
            tabloyuklenmemis = Frm_Menu.depo_webservis.pda_AracYuklemeFisListeGetirYeni(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, False, "", "", "", yuklemeemirno, Frm_Menu.KullaniciAdi)
            listv_Yuklenmemisler.Items.Clear()
            Dim sayac As Integer = 0
            While sayac < tabloyuklenmemis.Rows.Count
                Dim kg As Double = 0
                Dim tutar As Double = 0
                Dim satirbrutkg As Double = 0
                Dim hacim As Double = 0

                Try
                    kg = Convert.ToDouble(tabloyuklenmemis.Rows(sayac).Item(9).ToString)
                Catch
                    kg = 0.0
                End Try

                Try
                    tutar = Convert.ToDouble(tabloyuklenmemis.Rows(sayac).Item(10).ToString)
                Catch
                    tutar = 0.0
                End Try

                Try
                    satirbrutkg = Convert.ToDouble(tabloyuklenmemis.Rows(sayac).Item(11).ToString)
                Catch
                    satirbrutkg = 0.0
                End Try

                Try
                    hacim = Convert.ToDouble(tabloyuklenmemis.Rows(sayac).Item(12).ToString)
                Catch
                    hacim = 0.0
                End Try
                toplamKg = toplamKg + satirbrutkg
                toplamHacim = toplamHacim + hacim

                Dim tur As String = "Diğer"

                If tabloyuklenmemis.Rows(sayac).Item(3).ToString = "1" Then
                    tur = "Fatura"
                ElseIf tabloyuklenmemis.Rows(sayac).Item(3).ToString = "2" Then
                    tur = "Sipariş"
                ElseIf tabloyuklenmemis.Rows(sayac).Item(3).ToString = "3" Then
                    tur = "Alım İade"
                ElseIf tabloyuklenmemis.Rows(sayac).Item(3).ToString = "4" Then
                    tur = "İrsaliye"
                ElseIf tabloyuklenmemis.Rows(sayac).Item(3).ToString = "5" Then
                    tur = "Ambar Fişi"
                ElseIf tabloyuklenmemis.Rows(sayac).Item(3).ToString = "7" Then
                    tur = "Emanet Sevkiyatı"
                End If

                Dim secenek As New ListViewItem
                ' Column 17 leads, so columns 1, 4, the type name and the rest each sit one
                ' position further right than in the region layout. Column 18 is still the last
                ' subitem, which is what buttonBul searches.
                secenek.Text = tabloyuklenmemis.Rows(sayac).Item(17).ToString
                secenek.SubItems.Add(tabloyuklenmemis.Rows(sayac).Item(1).ToString)
                secenek.SubItems.Add(tabloyuklenmemis.Rows(sayac).Item(4).ToString)
                secenek.SubItems.Add(tur)
                secenek.SubItems.Add(tabloyuklenmemis.Rows(sayac).Item(2).ToString)
                secenek.SubItems.Add(tabloyuklenmemis.Rows(sayac).Item(5).ToString)
                secenek.SubItems.Add(tabloyuklenmemis.Rows(sayac).Item(6).ToString)
                secenek.SubItems.Add(tabloyuklenmemis.Rows(sayac).Item(7).ToString)
                secenek.SubItems.Add(tabloyuklenmemis.Rows(sayac).Item(0).ToString)
                secenek.SubItems.Add(kg.ToString("N2")) 'Net Kg
                secenek.SubItems.Add(tutar.ToString("C")) 'Bel Tutsr
                secenek.SubItems.Add(satirbrutkg.ToString("N2"))
                secenek.SubItems.Add(hacim.ToString("N2"))
                secenek.SubItems.Add(tabloyuklenmemis.Rows(sayac).Item(15).ToString())
                secenek.SubItems.Add(tabloyuklenmemis.Rows(sayac).Item(16).ToString())
                secenek.SubItems.Add(tabloyuklenmemis.Rows(sayac).Item(18).ToString())

                listv_Yuklenmemisler.Items.Add(secenek)
                sayac = sayac + 1
            End While

            textBoxBolgeYuklenmemisBrutKg.Text = toplamKg.ToString("N2")
            textBoxBolgeYuklenmemisHacim.Text = toplamHacim.ToString("N2")

        Catch exp As Exception
            MessageBox.Show(" Bağlantı Hatası : " & exp.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the loaded list for one order and shows its gross kg and volume totals in the vehicle
    ''' boxes.
    ''' </summary>
    Private Sub YuklenmisleriListele(ByVal yuklemeemirno As String)

        Dim tabloyuklenmis As DataTable

        Try

            Frm_Menu.depo_webservis.OturumAc()
            ' Same method as YuklenmemisleriListeleEmiregore, but with True to ask for slips that
            ' are already loaded.
            tabloyuklenmis = Frm_Menu.depo_webservis.pda_AracYuklemeFisListeGetirYeni(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, True, "", "", "", yuklemeemirno, Frm_Menu.KullaniciAdi)
            listViewYuklenmisler.Items.Clear()

            Dim toplamHacim As Double = 0
            Dim toplamKg As Double = 0

            Dim sayac As Integer = 0

            ' The parsing and type naming are the same as in the unloaded lists; only the column
            ' order and the target boxes differ.
            While sayac < tabloyuklenmis.Rows.Count

                Dim kg As Double = 0
                Dim tutar As Double = 0
                Dim satirbrutkg As Double = 0
                Dim hacim As Double = 0


                Try
                    kg = Convert.ToDouble(tabloyuklenmis.Rows(sayac).Item(9).ToString)
                Catch
                    kg = 0.0
                End Try

                Try
                    tutar = Convert.ToDouble(tabloyuklenmis.Rows(sayac).Item(10).ToString)
                Catch
                    tutar = 0.0
                End Try

                Try
                    satirbrutkg = Convert.ToDouble(tabloyuklenmis.Rows(sayac).Item(11).ToString)
                Catch
                    satirbrutkg = 0.0
                End Try

                Try
                    hacim = Convert.ToDouble(tabloyuklenmis.Rows(sayac).Item(12).ToString)
                Catch
                    hacim = 0.0
                End Try

                toplamHacim = toplamHacim + hacim
                toplamKg = toplamKg + satirbrutkg


                Dim tur As String = "Diğer"

                If tabloyuklenmis.Rows(sayac).Item(3).ToString = "1" Then
                    tur = "Fatura"
                ElseIf tabloyuklenmis.Rows(sayac).Item(3).ToString = "2" Then
                    tur = "Sipariş"
                ElseIf tabloyuklenmis.Rows(sayac).Item(3).ToString = "3" Then
                    tur = "Alım İade"
                ElseIf tabloyuklenmis.Rows(sayac).Item(3).ToString = "4" Then
                    tur = "İrsaliye"
                ElseIf tabloyuklenmis.Rows(sayac).Item(3).ToString = "5" Then
                    tur = "Ambar Fişi"
                ElseIf tabloyuklenmis.Rows(sayac).Item(3).ToString = "7" Then
                    tur = "Emanet Sevkiyatı"
                End If

                ' Loaded layout: column 1, column 2, the type name, column 4, columns 5 to 7, then
                ' column 0 at SubItems(7), followed by the four numbers. buttonCikar relies on
                ' these positions.
                Dim secenek As New ListViewItem
                secenek.Text = tabloyuklenmis.Rows(sayac).Item(1).ToString
                secenek.SubItems.Add(tabloyuklenmis.Rows(sayac).Item(2).ToString)
                secenek.SubItems.Add(tur)
                secenek.SubItems.Add(tabloyuklenmis.Rows(sayac).Item(4).ToString)
                secenek.SubItems.Add(tabloyuklenmis.Rows(sayac).Item(5).ToString)
                secenek.SubItems.Add(tabloyuklenmis.Rows(sayac).Item(6).ToString)
                secenek.SubItems.Add(tabloyuklenmis.Rows(sayac).Item(7).ToString)
                secenek.SubItems.Add(tabloyuklenmis.Rows(sayac).Item(0).ToString)
                secenek.SubItems.Add(kg.ToString("N2")) 'Net Kg
                secenek.SubItems.Add(tutar.ToString("C")) 'Bel Tutsr
                secenek.SubItems.Add(satirbrutkg.ToString("N2"))
                secenek.SubItems.Add(hacim.ToString("N2"))

                listViewYuklenmisler.Items.Add(secenek)
                sayac = sayac + 1
            End While

            ' These totals describe what is already on the vehicle and can be compared with the
            ' capacity boxes filled by comboArac_SelectedIndexChanged.
            textBoxAracYuklenenBrutKg.Text = toplamKg.ToString("N2")
            textBoxHacimYuklenenArac.Text = toplamHacim.ToString("N2")

        Catch exp As Exception
            MessageBox.Show(" Bağlantı Hatası : " & exp.Message)
        End Try


    End Sub

    Private Sub buttonGuncelle_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub


    ''' <summary>
    ''' Reloads both lists for the current mode and selection; it is Public so it can be called from
    ''' outside this form.
    ''' </summary>
    Public Sub yenile()

        If aracyuklemesekli = 0 Then
            YuklenmemisleriListeleBolge(comboBoxBolgeveoturumlar.Text)
        ElseIf aracyuklemesekli = 1 Then
            ' In mode 1 with no order selected the method returns here, so the loaded list is not
            ' reloaded either.
            If comboBoxBolgeveoturumlar.SelectedIndex < 0 Then Exit Sub

            YuklenmemisleriListeleEmiregore(tabloyuklemeEmirleri.Rows(comboBoxBolgeveoturumlar.SelectedIndex).Item(1).ToString)

        End If


        ' Runs in mode 0 too, where the loaded list is fetched by whatever YuklemeEmirno holds.
        YuklenmisleriListele(YuklemeEmirno)
    End Sub

    ''' <summary>
    ''' Lets the user reload both lists by hand, for example after Frm_AracaYukleme_KontYeniLotlu
    ''' closes.
    ''' </summary>
    Private Sub buttonGuncelle_Click_1(ByVal sender As Object, ByVal e As EventArgs)
        yenile()
    End Sub

    ''' <summary>
    ''' Search keeps matching rows and drops the rest. It matches against the last column (field 18
    ''' in both layouts) and column 1. An empty search box reloads both lists through yenile, which
    ''' brings back rows removed by an earlier search.
    ''' </summary>
    Private Sub buttonBul_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim sayac As Integer
        ' String.Contains is case-sensitive and ordinal; for example, "12" matches "A120" but "a"
        ' does not match "A".
        Dim sirano As String = textBoxArananno.Text

        If sirano = "" Then
            yenile()
            Exit Sub
        End If
        sayac = 0
        ' Every match is selected and focused in turn, so the last match ends up focused. That row
        ' is the one buttonEkle will act on after a search.
        While sayac < listv_Yuklenmemisler.Items.Count
            If listv_Yuklenmemisler.Items(sayac).SubItems(listv_Yuklenmemisler.Items(sayac).SubItems.Count - 1).Text.Contains(sirano) = True Then
                listv_Yuklenmemisler.Items(sayac).Selected = True
                listv_Yuklenmemisler.Items(sayac).Focused = True
            End If

            If listv_Yuklenmemisler.Items(sayac).SubItems(1).Text.Contains(sirano) = True Then
                listv_Yuklenmemisler.Items(sayac).Selected = True
                listv_Yuklenmemisler.Items(sayac).Focused = True
            End If

            sayac = sayac + 1
        End While

        ' Walks backwards so RemoveAt does not shift the rows still to be checked. Rows that
        ' match in neither searched column are removed.
        sayac = listv_Yuklenmemisler.Items.Count - 1
        While sayac >= 0
            Try
                If Not (listv_Yuklenmemisler.Items(sayac).SubItems(listv_Yuklenmemisler.Items(sayac).SubItems.Count - 1).Text.Contains(sirano) OrElse listv_Yuklenmemisler.Items(sayac).SubItems(1).Text.Contains(sirano)) Then
                    listv_Yuklenmemisler.Items.RemoveAt(sayac)
                End If
            Catch
            End Try
            sayac = sayac - 1
        End While
    End Sub

End Class
