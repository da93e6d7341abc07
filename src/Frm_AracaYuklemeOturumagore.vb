' Runs a vehicle-loading screen that gets its data from a central web service and from a local SQL
' Server CE table. On load it reads the vehicles, the drivers and a loading mode from the server.
' Mode 0 fills the second combo with regions and mode 1 fills it with loading orders. The chosen
' entry decides which unloaded documents are listed. In order mode, the order number kept in
' YuklemeEmirno also drives the loaded list, the lookup of the vehicle and driver saved on the
' order, and the vehicle-driver registration. Adding a document opens Frm_AracaYukleme_KontYeni
' for the focused row, and removing one cancels its loading on the server; both then rebuild the
' lists. DataTable row positions must match combo indexes, and list column positions are read back
' by number, so the list builders and their readers have to change together.
Imports System.Data.SqlServerCe

Public Class Frm_AracaYuklemeOturumagore

#Region "Global Değişkenler Alanı"
    ' Global Değişkenler Alanı
    Dim tabloarac As DataTable
    ''' <summary>
    ''' Filled only in mode 0; column 1 of each row becomes the combo text, and that text is what
    ''' gets sent as the region filter.
    ''' </summary>
    Dim tablobolge As DataTable
    ''' <summary>
    ''' Driver rows in the same order as comboBoxSofor items: column 0 is the driver code copied to
    ''' textBoxSoforKod, and column 1 is the name shown in the combo.
    ''' </summary>
    Dim tablosofor As DataTable
    Dim tabloyuklemeno As DataTable
    ''' <summary>
    ''' Filled only in mode 1; row N is combo entry N. Column 1 is the order number used throughout
    ''' the form, and column 2 is only appended to the combo label.
    ''' </summary>
    Dim tabloyuklemeEmirleri As DataTable
    ''' <summary>
    ''' Set only in mode 1, from column 1 of the selected order row, by btnYukle_Click and
    ''' comboBolge_SelectedIndexChanged. In mode 0 nothing here assigns it, so it stays Nothing.
    ''' </summary>
    Dim YuklemeEmirno As String
    ''' <summary>
    ''' Server-supplied mode: 0 means region lists and 1 means order lists. It is 0 until the load
    ''' handler reads it. Any other value fills the region/order combo with nothing, and every mode
    ''' branch in this form then falls through.
    ''' </summary>
    Dim aracyuklemesekli As Int32



#End Region

#Region "Form Kapatma"

    Public Sub New()
        MyBase.New()

        'Bu çağrı Windows Formları Tasarımcısı tarafından gereklidir.
        InitializeComponent()

    End Sub


    ''' <summary>
    ''' Shows a fresh menu form before closing this one.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim _frmMenu As New Frm_Menu()
        _frmMenu.Show()
        Me.Close()
    End Sub
#End Region


#Region "Formu Veri ile Doldurma Alanı"
    ' Formu veri ile doldurma alanı

    Private Sub yuklemefisleriniMerkezdenAl()
        ' Replaces the local TBL_YUKLEME contents with the server's loading-document list for the
        ' current firm, period and user. The download happens first and the local delete second,
        ' so a failed download leaves the old local rows untouched.
        Dim yuklemefisleritablosu As New DataTable("tablo")
        Try
            ' A session is opened before the list request; any exception from either call ends the
            ' method.
            Frm_Menu.depo_webservis.OturumAc()
            yuklemefisleritablosu = Frm_Menu.depo_webservis.pda_YuklemeFis_Liste_Getir(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, Frm_Menu.KullaniciAdi)
        Catch ex As Exception
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı Veya WebServis Kapalı Veya Servere Erişilemiyor!.", "Bağlantı Hatası!..")
            ' Leaving here skips the DELETE, so the local table keeps its previous rows when the
            ' server cannot be reached.
            Exit Sub
        End Try

        ' Eski verileri SİL
        Dim veritabaniKomutuSil As New SqlCeCommand
        ' Clears every row, not only this user's, so the table holds just the server's current
        ' list once the inserts finish.
        veritabaniKomutuSil.CommandText = "DELETE FROM TBL_YUKLEME"
        veritabaniKomutuSil.Connection = Frm_Menu.baglantim
        Try
            veritabaniKomutuSil.ExecuteNonQuery()
        Catch
            ' The failure is only reported: the loop below still runs and inserts the new rows
            ' alongside whatever the delete left behind.
            MessageBox.Show("Hata Oluştu! Sistem Yöneticisine Bilgi Veriniz!.Hata Yeri Eski Yükleme Sil.", "Hata!.")
        Finally
            veritabaniKomutuSil.Dispose()
            veritabaniKomutuSil = Nothing
        End Try


        ' Yenileri Tabloya Ekle

        For I As Integer = 0 To yuklemefisleritablosu.Rows.Count - 1
            ' Bir üst fis kanalını bul
            Dim ustfisKanali As String = yuklemefisleritablosu.Rows(I).Item(0).ToString
            Dim KayitVarMikontrol As New DataTable
            If KayitVarMikontrol.Rows.Count > 0 Then
                ' daha önce eklenmiş kayıt zaten olduğu için bu kayıt eklenmedi.

            Else
                ' Yeni eklenecek kayıt olduğundan dolayı kayıtı ekle
                Dim Fisno As String = ""
                ' Each field has its own Try, so a row with fewer columns still inserts. A missing
                ' column leaves "" for text fields, and DBNull turns into "" through ToString.
                Try
                    Fisno = yuklemefisleritablosu.Rows(I).Item(1).ToString
                Catch
                End Try

                Dim CariKAd As String = ""
                Try
                    CariKAd = yuklemefisleritablosu.Rows(I).Item(4).ToString
                Catch
                End Try
                Dim CariIlce As String = ""
                Try
                    CariIlce = yuklemefisleritablosu.Rows(I).Item(6).ToString
                Catch
                End Try
                Dim aciklama As String = ""
                Try
                    aciklama = yuklemefisleritablosu.Rows(I).Item(7).ToString
                Catch
                End Try
                Dim c_adres As String = ""
                Try
                    c_adres = yuklemefisleritablosu.Rows(I).Item(5).ToString
                Catch
                End Try

                Dim fis_tur As String = ""
                Try
                    fis_tur = yuklemefisleritablosu.Rows(I).Item(3).ToString
                Catch
                End Try

                Dim sevkadres As String = ""
                Try
                    sevkadres = yuklemefisleritablosu.Rows(I).Item(8).ToString
                Catch
                End Try

                Dim tarih As Date
                Try
                    ' Convert.ToDateTime parses the text with the device's current culture; an
                    ' empty or unparsable value falls back to today's date.
                    tarih = Convert.ToDateTime(yuklemefisleritablosu.Rows(I).Item(2).ToString)
                Catch
                    tarih = Date.Today
                End Try
                Dim NetTutarTL As Double = 0
                Try
                    NetTutarTL = Convert.ToDouble(yuklemefisleritablosu.Rows(I).Item(9).ToString)
                Catch
                    NetTutarTL = 0
                End Try
                Dim NetAgirlikKg As Double = 0
                Try
                    NetAgirlikKg = Convert.ToDouble(yuklemefisleritablosu.Rows(I).Item(10).ToString)
                Catch
                    NetAgirlikKg = 0
                End Try

                Dim subekod As String = ""
                Try
                    subekod = yuklemefisleritablosu.Rows(I).Item(11).ToString
                Catch
                End Try

                Dim subead As String = ""
                Try
                    subead = yuklemefisleritablosu.Rows(I).Item(12).ToString
                Catch
                End Try

                Dim veritabaniKomutu As New SqlCeCommand
                veritabaniKomutu.Connection = Frm_Menu.baglantim
                ' The fourteen parameters bind by position to the column list in this text, so
                ' adding or reordering a column requires moving the matching Parameters.Add line
                ' too.
                veritabaniKomutu.CommandText = "INSERT INTO TBL_YUKLEME (FISNO,CARIAD,CARIILCE,ACIKLAMA,ADRES,DURUM,FISTUR,FISLOGREF,BOLGE,TARIH,TL,KG,SUBE,SEVKADRES) VALUES (@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11,@P12,@P13,@P14)"
                veritabaniKomutu.Parameters.Add("@P1", SqlDbType.NVarChar).Value = Fisno
                veritabaniKomutu.Parameters.Add("@P2", SqlDbType.NVarChar).Value = CariKAd
                veritabaniKomutu.Parameters.Add("@P3", SqlDbType.NVarChar).Value = CariIlce
                veritabaniKomutu.Parameters.Add("@P4", SqlDbType.NVarChar).Value = aciklama
                veritabaniKomutu.Parameters.Add("@P5", SqlDbType.NVarChar).Value = c_adres
                ' Every freshly downloaded row starts with DURUM 0.
                veritabaniKomutu.Parameters.Add("@P6", SqlDbType.NVarChar).Value = 0
                veritabaniKomutu.Parameters.Add("@P7", SqlDbType.NVarChar).Value = fis_tur
                veritabaniKomutu.Parameters.Add("@P8", SqlDbType.NVarChar).Value = ustfisKanali
                veritabaniKomutu.Parameters.Add("@P9", SqlDbType.NVarChar).Value = sevkadres
                veritabaniKomutu.Parameters.Add("@P10", SqlDbType.DateTime).Value = tarih
                veritabaniKomutu.Parameters.Add("@P11", SqlDbType.Decimal).Value = NetAgirlikKg
                veritabaniKomutu.Parameters.Add("@P12", SqlDbType.Decimal).Value = NetTutarTL

                veritabaniKomutu.Parameters.Add("@P13", SqlDbType.NVarChar).Value = subekod
                veritabaniKomutu.Parameters.Add("@P14", SqlDbType.NVarChar).Value = subead

                Try
                    ' A failed insert shows its message and the loop continues with the next row,
                    ' so one bad row does not stop the rest.
                    veritabaniKomutu.ExecuteNonQuery()
                Catch ex As Exception

                    MessageBox.Show("Hata Oluştu:" + ex.Message)

                Finally
                    ' A new command is built and disposed on every iteration, while the shared
                    ' connection from Frm_Menu stays open for the next row.
                    veritabaniKomutu.Dispose()
                    veritabaniKomutu = Nothing
                End Try
            End If
        Next

    End Sub

#End Region

#Region "Formun Yüklenme Yeri"
    ' formun yüklenme yeri
    Private Sub Frm_sayim_filtre_Load(ByVal sender As Object, ByVal e As System.EventArgs)

        ' All server reads for the form happen inside one Try. If any of them fails, the handler
        ' exits before the vehicle and driver combos are filled, leaving both combos empty.
        Try
            Frm_Menu.depo_webservis.OturumAc()

            tabloarac = Frm_Menu.depo_webservis.pda_AracListesiGetir(Frm_Menu.FirmaNo)
            ' The mode read here decides which list fills comboBoxBolgeveoturumlar, and later
            ' which list helper and which subitem offsets the other handlers use.
            aracyuklemesekli = Frm_Menu.depo_webservis.pda_YuklemeSekliGetir()
            If aracyuklemesekli = 1 Then

                tabloyuklemeEmirleri = Frm_Menu.depo_webservis.pda_YuklemeEmirListesiGetir(Frm_Menu.FirmaNo, Frm_Menu.KullaniciAdi)
                labelbolge.Text = "Yükleme Emri"
                For j As Integer = 0 To tabloyuklemeEmirleri.Rows.Count - 1
                    Try
                        ' Entries are added in row order, so combo index N is row N of
                        ' tabloyuklemeEmirleri. For example, an order "1001" whose column 2 is "A"
                        ' shows as "1001-A".
                        comboBoxBolgeveoturumlar.Items.Add(tabloyuklemeEmirleri.Rows(j).Item(1).ToString + "-" + tabloyuklemeEmirleri.Rows(j).Item(2).ToString)
                    Catch
                    End Try

                Next

            ElseIf aracyuklemesekli = 0 Then
                labelbolge.Text = "Bölge"
                ' In region mode the combo holds region names only, and
                ' comboBolge_SelectedIndexChanged passes that text straight to the server as the
                ' region filter.
                tablobolge = Frm_Menu.depo_webservis.pda_BolgeListesiGetir(Frm_Menu.FirmaNo)

                For j As Integer = 0 To tablobolge.Rows.Count - 1
                    Try
                        comboBoxBolgeveoturumlar.Items.Add(tablobolge.Rows(j).Item(1).ToString)
                    Catch
                    End Try

                Next
            End If
            ' Drivers are requested only after the mode branch, so a failure in the order or
            ' region request also leaves tablosofor unloaded.
            tablosofor = Frm_Menu.depo_webservis.pda_SoforListesiGetir(Frm_Menu.FirmaNo)

        Catch ex As Exception
            MessageBox.Show(" Bağlantı Hatası : " & ex.Message)
            Exit Sub
        End Try

        ' Araçları araç için combo box a ekle
        For I As Integer = 0 To tabloarac.Rows.Count - 1
            ' Rows are added in table order, which keeps comboArac.SelectedIndex usable as a row
            ' index into tabloarac. Column 0 is the shown text, column 1 is the vehicle code,
            ' column 2 feeds the volume box and column 3 the kg box.
            Try
                comboArac.Items.Add(tabloarac.Rows(I).Item(0).ToString)
            Catch
            End Try
        Next

        ' Same index alignment as the vehicles: comboBoxSofor position N is tablosofor row N.
        For I As Integer = 0 To tablosofor.Rows.Count - 1
            Try
                comboBoxSofor.Items.Add(tablosofor.Rows(I).Item(1).ToString)
            Catch
            End Try

        Next
    End Sub
#End Region

#Region "Araç Seçildikten Sonra Yapıalcak Esas İşlem"

    ''' <summary>
    ''' Checks the driver, the region/order and the vehicle. In mode 1 it takes the order number
    ''' from the selected row, then registers the vehicle and driver code on that order at the
    ''' server. On success it moves to the second tab.
    ''' </summary>
    Private Sub btnYukle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' şöför seçildi mi diye bak
        If comboBoxSofor.Text = "" Then
            MessageBox.Show("Dikkat Şöför Seçilmemiş.")
            Exit Sub
        End If

        ' bölge seçildi mi diye bak
        If comboBoxBolgeveoturumlar.Text = "" Then
            MessageBox.Show("Dikkat Bölge Seçilmemiş.")
            Exit Sub
        End If

        ' araç seçildi mi diye bak  - araç kodu olacak
        If comboArac.Text = "" Then
            MessageBox.Show("Dikkat Araç Seçilmemiş.")
            Exit Sub
        End If


        ' araç seçildi mi diye bak  - araç kodu olacak
        If comboArac.Text = "" Then
            MessageBox.Show("Dikkat Yükleme No Seçilmemiş.")
            Exit Sub
        End If
        If aracyuklemesekli = 1 Then
            ' Typed text can leave SelectedIndex at -1 even when the combo text is not empty, and
            ' the row lookup below needs a real index.
            If comboBoxBolgeveoturumlar.SelectedIndex < 0 Then
                MessageBox.Show("Dikkat Yükleme Emri Seçilmemiş.")
                Exit Sub
            End If
            YuklemeEmirno = tabloyuklemeEmirleri.Rows(comboBoxBolgeveoturumlar.SelectedIndex).Item(1).ToString
        End If
        ' Yüklemeye başla denilince 
        ' Aracı bölgeye bağla
        Try
            ' Sends the vehicle combo text (not the code in textBoxArackod) and the driver code
            ' from textBoxSoforKod. A False return shows a message and keeps the first tab; an
            ' exception is reported as a connection error.
            If Frm_Menu.depo_webservis.pda_YuklemeEmrine_Sofor_Arac_Kaydet(YuklemeEmirno.ToString, comboArac.Text, textBoxSoforKod.Text, "") Then
                ' Form'u yüklemeye başla eşali ile aç

                tabControl1.SelectedIndex = 1

            Else
                MessageBox.Show("Şöför ve Araç Kayıt Edilemedi!")


            End If
        Catch ex As Exception
            MessageBox.Show(" Bağlantı Hatası : " & ex.Message)

        End Try

    End Sub


#End Region

#Region "Formun Çıkış Yeri"
    Private Sub Frm_Yukleme_filtre_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub
#End Region


#Region "Buton Çıkartma"

    ''' <summary>
    ''' Cancels the loading of the focused row in the loaded list, after a Yes/No confirmation. It
    ''' then rebuilds the unloaded list for the current mode and the loaded list for YuklemeEmirno.
    ''' </summary>
    Private Sub buttonCikar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If listViewYuklenmisler.FocusedItem Is Nothing Then
            MessageBox.Show("Dikkat Yüklenmiş İptal Edilecek Kaydı Listeden Seçiniz!..")
            Exit Sub
        End If

        ' In the layout built by YuklenmisleriListele, subitem 7 holds column 0 of the server row,
        ' the document reference sent to the cancel call.
        Dim gelenfislo As String = listViewYuklenmisler.FocusedItem.SubItems(7).Text
        Dim geltur As String = "1"

        ' Reverses the type labels written by the list builders. Those strings must stay identical
        ' to the ones below, or the type falls back to "1"; "Diğer" also maps back to "1".
        If listViewYuklenmisler.FocusedItem.SubItems(2).Text = "Fatura" Then
            geltur = "1"
        ElseIf listViewYuklenmisler.FocusedItem.SubItems(2).Text = "Sipariş" Then
            geltur = "2"
        ElseIf listViewYuklenmisler.FocusedItem.SubItems(2).Text = "Alım İade" Then
            geltur = "3"
        ElseIf listViewYuklenmisler.FocusedItem.SubItems(2).Text = "İrsaliye" Then
            geltur = "4"
        ElseIf listViewYuklenmisler.FocusedItem.SubItems(2).Text = "Emanet Sevkiyatı" Then
            geltur = "7"
        End If


        ' Choosing No ends the handler before any server call.
        If MessageBox.Show("Dikkat Yükleme Kaydı İptal Edilecek Eminmisiniz!", "Dikkat", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Try
            Frm_Menu.depo_webservis.OturumAc()
            ' gelen fislogrefine ait içindeki malzemeleri sevkiyata ekliyoruz
            Frm_Menu.depo_webservis.pda_Yuklemeyi_AracaVeSoforesilAracayuklemeiptal(geltur, gelenfislo, Frm_Menu.FirmaNo)
            ' The unloaded list is rebuilt with the same helper the current mode uses. In mode 1
            ' it is keyed by YuklemeEmirno, not by the current combo row.
            If aracyuklemesekli = 0 Then
                YuklenmemisleriListeleBolge(comboBoxBolgeveoturumlar.Text)
            ElseIf aracyuklemesekli = 1 Then
                YuklenmemisleriListeleEmiregore(YuklemeEmirno)
            End If
            ' The loaded list is always keyed by YuklemeEmirno, even in mode 0.
            YuklenmisleriListele(YuklemeEmirno)
        Catch ex As Exception
            MessageBox.Show("Hata oluştu  : Bağlantı Hatası " + ex.Message)
        End Try

    End Sub
#End Region

#Region "Buton Ekleme"
    ''' <summary>
    ''' Gathers the focused unloaded row, with its offset for the current mode, plus the selected
    ''' vehicle and driver. It hands these to Frm_AracaYukleme_KontYeni and shows that form modally.
    ''' </summary>
    Private Sub buttonEkle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If listv_Yuklenmemisler.FocusedItem Is Nothing Then
            MessageBox.Show("Dikkat Yüklenecek Kaydı Listeden Seçiniz!..")
            Exit Sub
        End If

        ' In Visual Basic a Nothing string compares equal to "", so an order number that was never
        ' assigned also stops here and returns to the first tab.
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

        ' YuklenmemisleriListeleEmiregore puts a leading sequence column before No, while
        ' YuklenmemisleriListeleBolge does not, so the indexes below are shifted by the mode.
        Dim kaydir As Integer = 0
        If aracyuklemesekli = 1 Then kaydir = 1
        ' Index 7 + kaydir is the hidden Fislogref column.
        Dim gelenfislo As String = listv_Yuklenmemisler.FocusedItem.SubItems(7 + kaydir).Text


        Dim geltur As String = "1"

        ' Same label-to-code mapping as buttonCikar_Click, shifted by kaydir so it reads the type
        ' column in either layout.
        If listv_Yuklenmemisler.FocusedItem.SubItems(2 + kaydir).Text = "Fatura" Then
            geltur = "1"
        ElseIf listv_Yuklenmemisler.FocusedItem.SubItems(2 + kaydir).Text = "Sipariş" Then
            geltur = "2"
        ElseIf listv_Yuklenmemisler.FocusedItem.SubItems(2 + kaydir).Text = "Alım İade" Then
            geltur = "3"
        ElseIf listv_Yuklenmemisler.FocusedItem.SubItems(2 + kaydir).Text = "İrsaliye" Then
            geltur = "4"
        ElseIf listv_Yuklenmemisler.FocusedItem.SubItems(2 + kaydir).Text = "Emanet Sevkiyatı" Then
            geltur = "7"
        End If

        Try
            ' gelen fislogrefine ait içindeki malzemeleri sevkiyata ekliyoruz
            Frm_AracaYukleme_KontYeni.gelen_fislogref = gelenfislo
            ' All values are assigned through the Frm_AracaYukleme_KontYeni type name before the
            ' new instance is created, so they are in place when the dialog starts.
            Frm_AracaYukleme_KontYeni.gelen_no = listv_Yuklenmemisler.FocusedItem.SubItems(kaydir).Text
            ' The date text comes from the list exactly as the server sent it; if
            ' Convert.ToDateTime cannot parse it, control jumps to the catch and the connection
            ' message is shown.
            Frm_AracaYukleme_KontYeni.gelen_tarih = Convert.ToDateTime(listv_Yuklenmemisler.FocusedItem.SubItems(1 + kaydir).Text)
            Frm_AracaYukleme_KontYeni.gelen_cari = listv_Yuklenmemisler.FocusedItem.SubItems(3 + kaydir).Text
            Frm_AracaYukleme_KontYeni.gelen_adres = listv_Yuklenmemisler.FocusedItem.SubItems(4 + kaydir).Text
            Frm_AracaYukleme_KontYeni.gelen_ililce = listv_Yuklenmemisler.FocusedItem.SubItems(5 + kaydir).Text
            Frm_AracaYukleme_KontYeni.gelen_aciklama = listv_Yuklenmemisler.FocusedItem.SubItems(6 + kaydir).Text
            Frm_AracaYukleme_KontYeni.gelen_tur = geltur

            Frm_AracaYukleme_KontYeni.gelenPlaka = comboArac.Text
            Frm_AracaYukleme_KontYeni.gelenSoforKod = textBoxSoforKod.Text
            Frm_AracaYukleme_KontYeni.gelenYuklemeNo = YuklemeEmirno.ToString
            ' Passes this form itself. Its public yenile method is the member that rebuilds both
            ' lists.
            Frm_AracaYukleme_KontYeni.gelenaracyuklemeoturum = Me
            Dim form As New Frm_AracaYukleme_KontYeni
            ' ShowDialog blocks this handler until the loading form is closed.
            form.ShowDialog()

        Catch
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı!", "Bağlantı Hatası!")
        End Try

    End Sub
#End Region

#Region "Araç Seçildikten Sonra Combo Box Değişikliğine Göre Görüntülenecek Bilgiler"
    ''' <summary>
    ''' Shows the selected vehicle's code and its two capacities, looked up by combo index in
    ''' tabloarac. When the index is -1, for example after typed text, the lookups throw and are
    ''' swallowed. Both capacities then show 0.00 and the code box keeps its previous value.
    ''' </summary>
    Private Sub comboArac_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If comboArac.Text <> "" Then
            Dim araccap As Double = 0
            Dim arachacim As Double = 0
            Try
                ' Column 3 feeds the kg capacity box and column 2 the volume box; non-numeric text
                ' leaves 0.
                araccap = Convert.ToDouble(tabloarac.Rows(comboArac.SelectedIndex).Item(3).ToString)
            Catch
            End Try

            Try
                arachacim = Convert.ToDouble(tabloarac.Rows(comboArac.SelectedIndex).Item(2).ToString)
            Catch

            End Try
            Try
                textBoxArackod.Text = tabloarac.Rows(comboArac.SelectedIndex).Item(1).ToString
            Catch

            End Try


            ' N2 gives two decimals with culture grouping, for example 12500 shows as 12,500.00
            ' under an English culture.
            textBoxBrutArakKgKapasite.Text = araccap.ToString("N2")
            textBoxHacimKapasiteArac.Text = arachacim.ToString("N2")


        End If


    End Sub
#End Region

#Region "Şöför Seçildikten Sonra Combo Box Değişikliğine Göre Görüntülenecek Bilgiler"
    ''' <summary>
    ''' Copies the selected driver's code (column 0) into textBoxSoforKod. Registration and the
    ''' loading form read the code from that box, not from the combo text.
    ''' </summary>
    Private Sub comboBoxSofor_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If comboBoxSofor.Text <> "" Then

            Try
                ' A -1 index makes the row lookup throw, and the empty Catch then keeps the
                ' previous driver code.
                textBoxSoforKod.Text = tablosofor.Rows(comboBoxSofor.SelectedIndex).Item(0).ToString

            Catch

            End Try

        End If

    End Sub
#End Region

    Private Sub comboBoxYuklemeNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Rebuilds the unloaded list for the chosen region or order. In mode 1 it stores the order
    ''' number, then fills the vehicle and driver that the server has already saved for
    ''' YuklemeEmirno.
    ''' </summary>
    Private Sub comboBolge_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


        If aracyuklemesekli = 0 Then
            YuklenmemisleriListeleBolge(comboBoxBolgeveoturumlar.Text)
        ElseIf aracyuklemesekli = 1 Then
            ' Reads the order row by SelectedIndex directly, with no -1 check.
            YuklenmemisleriListeleEmiregore(tabloyuklemeEmirleri.Rows(comboBoxBolgeveoturumlar.SelectedIndex).Item(1).ToString)
        End If

        If aracyuklemesekli = 1 Then
            ' Assigned before the two server lookups below, which both read YuklemeEmirno.
            YuklemeEmirno = tabloyuklemeEmirleri.Rows(comboBoxBolgeveoturumlar.SelectedIndex).Item(1).ToString
        End If

        ' The saved vehicle is written into comboArac as text. The matching tabloarac row,
        ' compared on column 0, then supplies the vehicle code. If no row matches, the code box
        ' keeps its old value.
        Try
            ' daha önceden kayıt edilmiş aracı bul
            comboArac.Text = Frm_Menu.depo_webservis.pda_YuklemeEmirAracigetir(YuklemeEmirno)
            ' Daha önceden seçilmiş olan araca göre araç koduna seç
            For I As Integer = 0 To tabloarac.Rows.Count - 1
                If (tabloarac.Rows(I).Item(0).ToString = comboArac.Text) Then
                    textBoxArackod.Text = tabloarac.Rows(I).Item(1).ToString
                    Exit For
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(" Bağlantı Hatası : " & ex.Message)
        End Try

        Try
            ' daha önceden kayıt edilmiş şöförü bul
            textBoxSoforKod.Text = Frm_Menu.depo_webservis.pda_YuklemeEmirSoforugetir(YuklemeEmirno)
            ' Şöför koduna göre şöförü seç
            For I As Integer = 0 To tablosofor.Rows.Count - 1
                ' Matching is on driver code (column 0). Setting SelectedIndex selects the combo
                ' entry, and the returned code stays in textBoxSoforKod even when no row matches.
                If (tablosofor.Rows(I).Item(0).ToString = textBoxSoforKod.Text) Then
                    comboBoxSofor.SelectedIndex = I
                    Exit For
                End If
            Next


        Catch ex As Exception
            MessageBox.Show(" Bağlantı Hatası : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the unloaded documents for one region (the False flag, with the region name in the
    ''' sixth argument). It rebuilds listv_Yuklenmemisler with fourteen columns and no leading
    ''' column, and shows two column totals.
    ''' </summary>
    Private Sub YuklenmemisleriListeleBolge(ByVal bolgeno As String)

        ' Merkeze sorup istediği bölgeye ait araç bilgilerini liste olarak al

        Dim yuklenmemislisteleri As DataTable
        Dim hacimtoplam As Double = 0
        Dim nettoplam As Double = 0

        Try
            ' Any failure from this call on, including while building rows, shows one message and
            ' leaves the list in whatever state it reached.
            Frm_Menu.depo_webservis.OturumAc()
            ' sadece kendi bilgilerimi bana getir
            yuklenmemislisteleri = Frm_Menu.depo_webservis.pda_AracYuklemeFisListeGetir(Frm_Menu.FirmaNo, _
            Frm_Menu.DonemNo, _
            False, _
            "", _
            0, _
            bolgeno, _
            "", _
            "", Frm_Menu.KullaniciAdi)

            ' Cleared only after the server answers, so a failed request keeps the previous rows
            ' on screen.
            listv_Yuklenmemisler.Items.Clear()

            For J As Integer = 0 To yuklenmemislisteleri.Rows.Count - 1

                Dim bnetKg As Double = 0
                Dim btutar As Double = 0
                Dim bhacim As Double = 0
                Dim bkgbrut As Double = 0

                Try
                    ' Columns 9 to 12 are parsed one by one. Unparsable text counts as 0, so it
                    ' still adds a row and only lowers the totals.
                    bnetKg = Convert.ToDouble(yuklenmemislisteleri.Rows(J).Item(9).ToString)
                Catch
                    bnetKg = 0
                End Try

                Try
                    btutar = Convert.ToDouble(yuklenmemislisteleri.Rows(J).Item(10).ToString)
                Catch
                    btutar = 0
                End Try

                Try
                    bhacim = Convert.ToDouble(yuklenmemislisteleri.Rows(J).Item(11).ToString)
                Catch

                End Try

                Try
                    bkgbrut = Convert.ToDouble(yuklenmemislisteleri.Rows(J).Item(12).ToString)
                Catch

                End Try

                ' toplam kg ------
                nettoplam = nettoplam + bhacim
                ' nettoplam sums column 11 and hacimtoplam sums column 12. For two rows whose
                ' column 11 values are 1.5 and 2.25, nettoplam becomes 3.75.
                hacimtoplam = hacimtoplam + bkgbrut

                Dim fistur As String = "Diğer"
                ' The server's type codes 1, 2, 3, 4 and 7 become labels; any other code shows
                ' "Diğer". buttonEkle_Click and buttonCikar_Click turn these labels back into
                ' codes.
                If yuklenmemislisteleri.Rows(J).Item(3).ToString = "1" Then
                    fistur = "Fatura"

                ElseIf yuklenmemislisteleri.Rows(J).Item(3).ToString = "2" Then
                    fistur = "Sipariş"

                ElseIf yuklenmemislisteleri.Rows(J).Item(3).ToString = "3" Then
                    fistur = "Alım İade"

                ElseIf yuklenmemislisteleri.Rows(J).Item(3).ToString = "4" Then

                    fistur = "İrsaliye"

                ElseIf yuklenmemislisteleri.Rows(J).Item(3).ToString = "7" Then
                    fistur = "Emanet Sevkiyatı"
                End If

                Dim liitem As New ListViewItem
                ' Layout read back by buttonEkle_Click with kaydir 0. The subitems in order are
                ' column 1, column 2, type label, columns 4 to 7, column 0 (the reference at
                ' subitem 7), then four formatted numbers and columns 15 and 16.
                liitem.Text = yuklenmemislisteleri.Rows(J).Item(1).ToString
                liitem.SubItems.Add(yuklenmemislisteleri.Rows(J).Item(2).ToString)
                liitem.SubItems.Add(fistur)
                liitem.SubItems.Add(yuklenmemislisteleri.Rows(J).Item(4).ToString)
                liitem.SubItems.Add(yuklenmemislisteleri.Rows(J).Item(5).ToString)
                liitem.SubItems.Add(yuklenmemislisteleri.Rows(J).Item(6).ToString)
                liitem.SubItems.Add(yuklenmemislisteleri.Rows(J).Item(7).ToString)
                liitem.SubItems.Add(yuklenmemislisteleri.Rows(J).Item(0).ToString)
                liitem.SubItems.Add(bnetKg.ToString("N2"))
                ' The amount uses the currency format of the device's current culture.
                liitem.SubItems.Add(btutar.ToString("C"))
                liitem.SubItems.Add(bhacim.ToString("N2"))
                liitem.SubItems.Add(bkgbrut.ToString("N2"))
                liitem.SubItems.Add(yuklenmemislisteleri.Rows(J).Item(15).ToString)
                liitem.SubItems.Add(yuklenmemislisteleri.Rows(J).Item(16).ToString)
                listv_Yuklenmemisler.Items.Add(liitem)

            Next

            ' The kg box shows the column 11 total and the volume box the column 12 total, both to
            ' two decimals.
            textBoxBolgeYuklenmemisBrutKg.Text = nettoplam.ToString("N2")
            textBoxBolgeYuklenmemisHacim.Text = hacimtoplam.ToString("N2")

        Catch ex As Exception
            MessageBox.Show(" Bağlantı Hatası : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Same as the region version, but asks the Yeni service method for one loading order. Each row
    ''' gets a leading subitem from column 17, which moves every other column right by one.
    ''' </summary>
    Private Sub YuklenmemisleriListeleEmiregore(ByVal yuklemeemirno As String)

        ' Merkeze sorup istediği bölgeye ait araç bilgilerini liste olarak al

        Dim yuklenmemislisteleri As DataTable
        Dim hacimtoplam As Double = 0
        Dim nettoplam As Double = 0

        Try
            ' The flag stays False, and only the order number filter is filled.
            Frm_Menu.depo_webservis.OturumAc()
            ' sadece kendi bilgilerimi bana getir
            yuklenmemislisteleri = Frm_Menu.depo_webservis.pda_AracYuklemeFisListeGetirYeni(Frm_Menu.FirmaNo, _
            Frm_Menu.DonemNo, _
            False, _
            "", _
            "", _
            "", _
            yuklemeemirno, Frm_Menu.KullaniciAdi)

            listv_Yuklenmemisler.Items.Clear()

            For J As Integer = 0 To yuklenmemislisteleri.Rows.Count - 1

                Dim bnetKg As Double = 0
                Dim btutar As Double = 0
                Dim bhacim As Double = 0
                Dim bkgbrut As Double = 0

                Try
                    bnetKg = Convert.ToDouble(yuklenmemislisteleri.Rows(J).Item(9).ToString)
                Catch
                    bnetKg = 0
                End Try

                Try
                    btutar = Convert.ToDouble(yuklenmemislisteleri.Rows(J).Item(10).ToString)
                Catch
                    btutar = 0
                End Try

                Try
                    bhacim = Convert.ToDouble(yuklenmemislisteleri.Rows(J).Item(11).ToString)
                Catch

                End Try

                Try
                    bkgbrut = Convert.ToDouble(yuklenmemislisteleri.Rows(J).Item(12).ToString)
                Catch

                End Try

                ' toplam kg ------
                nettoplam = nettoplam + bhacim
                hacimtoplam = hacimtoplam + bkgbrut

                Dim fistur As String = "Diğer"
                If yuklenmemislisteleri.Rows(J).Item(3).ToString = "1" Then
                    fistur = "Fatura"

                ElseIf yuklenmemislisteleri.Rows(J).Item(3).ToString = "2" Then
                    fistur = "Sipariş"

                ElseIf yuklenmemislisteleri.Rows(J).Item(3).ToString = "3" Then
                    fistur = "Alım İade"

                ElseIf yuklenmemislisteleri.Rows(J).Item(3).ToString = "4" Then

                    fistur = "İrsaliye"

                ElseIf yuklenmemislisteleri.Rows(J).Item(3).ToString = "7" Then
                    fistur = "Emanet Sevkiyatı"
                End If

                Dim liitem As New ListViewItem
                ' This extra first column is why buttonEkle_Click adds kaydir = 1 in mode 1.
                ' Without it, the reference would be read from the wrong subitem.
                liitem.Text = yuklenmemislisteleri.Rows(J).Item(17).ToString
                liitem.SubItems.Add(yuklenmemislisteleri.Rows(J).Item(1).ToString)
                liitem.SubItems.Add(yuklenmemislisteleri.Rows(J).Item(2).ToString)
                liitem.SubItems.Add(fistur)
                liitem.SubItems.Add(yuklenmemislisteleri.Rows(J).Item(4).ToString)
                liitem.SubItems.Add(yuklenmemislisteleri.Rows(J).Item(5).ToString)
                liitem.SubItems.Add(yuklenmemislisteleri.Rows(J).Item(6).ToString)
                liitem.SubItems.Add(yuklenmemislisteleri.Rows(J).Item(7).ToString)
                liitem.SubItems.Add(yuklenmemislisteleri.Rows(J).Item(0).ToString)
                liitem.SubItems.Add(bnetKg.ToString("N2"))
                liitem.SubItems.Add(btutar.ToString("C"))
                liitem.SubItems.Add(bhacim.ToString("N2"))
                liitem.SubItems.Add(bkgbrut.ToString("N2"))
                liitem.SubItems.Add(yuklenmemislisteleri.Rows(J).Item(15).ToString)
                liitem.SubItems.Add(yuklenmemislisteleri.Rows(J).Item(16).ToString)
                listv_Yuklenmemisler.Items.Add(liitem)

            Next

            ' Totals follow the same rule as the region list: column 11 goes to the kg box and
            ' column 12 to the volume box.
            textBoxBolgeYuklenmemisBrutKg.Text = nettoplam.ToString("N2")
            textBoxBolgeYuklenmemisHacim.Text = hacimtoplam.ToString("N2")

        Catch ex As Exception
            MessageBox.Show(" Bağlantı Hatası : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Lists the documents already loaded for one order, using the same Yeni method with the flag
    ''' True. It fills listViewYuklenmisler with twelve subitems and no leading column, and shows
    ''' the loaded totals.
    ''' </summary>
    Private Sub YuklenmisleriListele(ByVal yuklemeemirno As String)

        ' Merkeze sorup istediği bölgeye ait araç bilgilerini liste olarak al
        Try
            Frm_Menu.depo_webservis.OturumAc()
            ' sadece kendi bilgilerimi bana getir
            ' Yüklenmişleri göster
            Dim yuklenenlisteleri As DataTable
            ' Passing Nothing, which happens when no order has been chosen, goes to the server as
            ' the order filter unchanged.
            yuklenenlisteleri = Frm_Menu.depo_webservis.pda_AracYuklemeFisListeGetirYeni(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, _
              True, _
              "", _
              "", _
              "", _
              yuklemeemirno, Frm_Menu.KullaniciAdi)

            ' Cleared only after the server answers, so a failed request keeps the old loaded
            ' rows.
            listViewYuklenmisler.Items.Clear()

            ' Yüklenmişlerin toplam değerlerini göster
            Dim yuklenentoplamhacim As Double = 0
            Dim yuklenentoplamkg As Double = 0
            For J As Integer = 0 To yuklenenlisteleri.Rows.Count - 1

                Dim bnetKg As Double = 0
                Dim btutar As Double = 0
                Dim bhacim As Double = 0
                Dim bkgbrut As Double = 0

                Try
                    bnetKg = Convert.ToDouble(yuklenenlisteleri.Rows(J).Item(9).ToString)
                Catch
                    bnetKg = 0
                End Try


                Try
                    btutar = Convert.ToDouble(yuklenenlisteleri.Rows(J).Item(10).ToString)
                Catch
                    btutar = 0
                End Try


                Try
                    bhacim = Convert.ToDouble(yuklenenlisteleri.Rows(J).Item(11).ToString)
                Catch

                End Try

                Try
                    bkgbrut = Convert.ToDouble(yuklenenlisteleri.Rows(J).Item(12).ToString)
                Catch

                End Try
                ' toplam kg ------
                yuklenentoplamhacim = yuklenentoplamhacim + bkgbrut
                ' As in the unloaded lists, column 12 is summed for volume and column 11 for kg.
                yuklenentoplamkg = yuklenentoplamkg + bhacim

                Dim fistur As String = "Diğer"
                If yuklenenlisteleri.Rows(J).Item(3).ToString = "1" Then
                    fistur = "Fatura"

                ElseIf yuklenenlisteleri.Rows(J).Item(3).ToString = "2" Then
                    fistur = "Sipariş"

                ElseIf yuklenenlisteleri.Rows(J).Item(3).ToString = "3" Then
                    fistur = "Alım İade"

                ElseIf yuklenenlisteleri.Rows(J).Item(3).ToString = "4" Then

                    fistur = "İrsaliye"

                ElseIf yuklenenlisteleri.Rows(J).Item(3).ToString = "7" Then
                    fistur = "Emanet Sevkiyatı"
                End If

                Dim liitem As New ListViewItem
                ' Subitem 7 gets column 0, the reference that buttonCikar_Click sends to the
                ' cancel call, and subitem 2 gets the type label it maps back to a code.
                liitem.Text = yuklenenlisteleri.Rows(J).Item(1).ToString
                liitem.SubItems.Add(yuklenenlisteleri.Rows(J).Item(2).ToString)
                liitem.SubItems.Add(fistur)
                liitem.SubItems.Add(yuklenenlisteleri.Rows(J).Item(4).ToString)
                liitem.SubItems.Add(yuklenenlisteleri.Rows(J).Item(5).ToString)
                liitem.SubItems.Add(yuklenenlisteleri.Rows(J).Item(6).ToString)
                liitem.SubItems.Add(yuklenenlisteleri.Rows(J).Item(7).ToString)
                liitem.SubItems.Add(yuklenenlisteleri.Rows(J).Item(0).ToString)
                liitem.SubItems.Add(bnetKg.ToString("N2"))
                liitem.SubItems.Add(btutar.ToString("C"))
                liitem.SubItems.Add(bhacim.ToString("N2"))
                liitem.SubItems.Add(bkgbrut.ToString("N2"))
                listViewYuklenmisler.Items.Add(liitem)

            Next

            ' These boxes use the same column-to-box rule as the unloaded totals.
            textBoxAracYuklenenBrutKg.Text = yuklenentoplamkg.ToString("N2")
            textBoxHacimYuklenenArac.Text = yuklenentoplamhacim.ToString("N2")


        Catch ex As Exception
            MessageBox.Show(" Bağlantı Hatası : " & ex.Message)
        End Try

    End Sub

#Region "Butun Güncelleme Yeri"
    Private Sub buttonGuncelle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
#End Region

#Region "Yeniden Dolsurma Yeri"
    ''' <summary>
    ''' Rebuilds the unloaded list for the current mode, then the loaded list for YuklemeEmirno.
    ''' </summary>
    Public Sub yenile()
        If aracyuklemesekli = 0 Then
            YuklenmemisleriListeleBolge(comboBoxBolgeveoturumlar.Text)
        ElseIf aracyuklemesekli = 1 Then
            ' With no order selected it returns before either list is refreshed, since the row
            ' lookup needs a real index.
            If comboBoxBolgeveoturumlar.SelectedIndex < 0 Then Exit Sub
            YuklenmemisleriListeleEmiregore(tabloyuklemeEmirleri.Rows(comboBoxBolgeveoturumlar.SelectedIndex).Item(1).ToString)
        End If
        ' Uses the stored YuklemeEmirno, so in mode 1 the loaded list follows the last order
        ' stored there, not necessarily the combo's current row.
        YuklenmisleriListele(YuklemeEmirno)
    End Sub
    Private Sub buttonGuncelle_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Just runs yenile, so the button refreshes both lists from the server.
        yenile()
    End Sub

    ''' <summary>
    ''' Filters the unloaded list in place by a substring of subitem 1. An empty search instead
    ''' reloads everything from the server, which is also the only way back from a filtered view.
    ''' </summary>
    Private Sub buttonBul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim aranan As String = textBoxArananno.Text

        If aranan = "" Then
            yenile()
            Exit Sub
        End If

        For i As Int32 = 0 To listv_Yuklenmemisler.Items.Count - 1
            ' Subitem 1 holds column 1 in the order-mode layout and column 2 in the region layout,
            ' because only the order-mode list has the leading column.
            If Not listv_Yuklenmemisler.Items(i).SubItems(1).Text.Contains(aranan) Then

            Else

                ' Each match is selected, and focus ends on the last matching row. That row is the
                ' one buttonEkle_Click reads through FocusedItem.
                listv_Yuklenmemisler.Items(i).Selected = True
                listv_Yuklenmemisler.Items(i).Focused = True

            End If
        Next

        ' Walks backwards so RemoveAt does not shift indexes not yet visited. Only rows whose No
        ' contains the search text stay; the rest are dropped from the view only, not
        ' from the server.
        For i As Int32 = listv_Yuklenmemisler.Items.Count - 1 To 0 Step -1

            ' Any exception while checking or removing a row is swallowed, and the loop moves on
            ' to the next lower index.
            Try
                If Not listv_Yuklenmemisler.Items(i).SubItems(1).Text.Contains(aranan) Then
                    listv_Yuklenmemisler.Items.RemoveAt(i)

                End If
            Catch

            End Try


        Next

    End Sub
#End Region

End Class
