''' <summary>
''' Serves as the main menu and as a shared holder for session state that other forms read: the
''' local database connection, user, terminal, firm, period and up to five warehouse codes with
''' their on/off flags. On load it builds the list view, each entry carrying a string Tag, and reads
''' warehouse codes from the local TBL_AMBAR into the warehouse fields whose flag is already True.
''' Activating an entry sends its Tag through Menusec, which opens the matching form and closes the
''' menu. Menu actions download user and warehouse parameters from the web service into local tables
''' with up to three attempts, start the updater, or apply a fixed set of schema changes. baglantim
''' and the warehouse flags must be assigned before the form loads, since loading reads both.
''' </summary>
Public Class Frm_Menu
    ''' <summary>
    ''' Shared web service instances, so every form that refers to Frm_Menu uses the same proxy
    ''' objects; paremetre_indir calls OturumAc on depo_webservis before each data request.
    ''' </summary>
    Public Shared service_web_login As New depowebservice.logindurum
    Public Shared depo_webservis As New depowebservice.Service1
    Public Shared versiyon As String
    ''' <summary>
    ''' Shared local connection. Code here opens it only when its state is Closed and never closes
    ''' it, so it stays open for other forms after the first use.
    ''' </summary>
    Public Shared baglantim As SqlServerCe.SqlCeConnection
    Public Shared KullaniciAdi As String
    ''' <summary>
    ''' Set during load from the device host name. paremetre_indir sends the same host name to the
    ''' service to find this terminal's parameters.
    ''' </summary>
    Public Shared TerminalAdi As String
    Public Shared FirmaNo As String
    Public Shared DonemNo As String
    ''' <summary>
    ''' Warehouse codes ambar1 to ambar5 are filled in load from TBL_AMBAR rows 0 to 4, but only for
    ''' slots whose matching flag is True. Otherwise they keep whatever value they had.
    ''' </summary>
    Public Shared ambar1 As String
    Public Shared ambar2 As String
    Public Shared ambar3 As String
    Public Shared ambar4 As String
    Public Shared ambar5 As String
    ''' <summary>
    ''' Flags read in load to decide which warehouse slots to fill. Nothing in this class sets them,
    ''' so they must be set before the menu loads.
    ''' </summary>
    Public Shared ambar1kul As Boolean
    Public Shared ambar2kul As Boolean
    Public Shared ambar3kul As Boolean
    Public Shared ambar4kul As Boolean
    Public Shared ambar5kul As Boolean
    Public Shared Logo As Boolean
    ''' <summary>
    ''' Set to True on every load of the menu, whatever value it had before.
    ''' </summary>
    Public Shared LotAktif As Boolean

    'Form, Windows Form Tasarımcısı için gereklidir.
    Public Sub New()
        MyBase.New()

        'Bu çağrı Windows Form Tasarımcısı için gereklidir.
        InitializeComponent()

    End Sub

    Private Sub menuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

        Catch
        End Try

        ' Exit is requested before Close. Any exception from Close is swallowed, so this handler
        ' never shows an error.
        Application.Exit()

        Try

            Me.Close()
        Catch

        End Try

    End Sub
    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Opens the product form and leaves the menu open. Menusec, in contrast, closes the menu
        ' after showing a form.
        Dim frm1 As New Frm_Urun
        frm1.Show()

    End Sub
    Private Sub Frm_Menu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LotAktif = True
        ' Clearing first means a repeated load rebuilds the list instead of appending a second set
        ' of 24 entries.
        listView1.Items.Clear()
        Dim item1 As New ListViewItem
        Dim item2 As New ListViewItem
        Dim item3 As New ListViewItem
        Dim item4 As New ListViewItem
        Dim item5 As New ListViewItem
        Dim item6 As New ListViewItem
        Dim item7 As New ListViewItem
        Dim item8 As New ListViewItem
        Dim item9 As New ListViewItem
        Dim item10 As New ListViewItem
        Dim item11 As New ListViewItem
        Dim item12 As New ListViewItem
        Dim item13 As New ListViewItem
        Dim item14 As New ListViewItem
        Dim item15 As New ListViewItem
        Dim item16 As New ListViewItem
        Dim item17 As New ListViewItem
        Dim item18 As New ListViewItem
        Dim item19 As New ListViewItem
        Dim item20 As New ListViewItem
        Dim item21 As New ListViewItem
        Dim item22 As New ListViewItem
        Dim item23 As New ListViewItem
        Dim item24 As New ListViewItem


        ' The Tag, not the position in the list, chooses the form. For example, item2 is shown
        ' second but carries "6", which Menusec maps to Frm_Bilgi_Al. ImageIndex picks an image
        ' from the list view's image list.
        item1.Tag = "1"
        item1.Text = "Ürünler"
        item1.ImageIndex = 5

        item2.ImageIndex = 7
        item2.Tag = "6"
        item2.Text = "Bilgi Alma"


        item3.ImageIndex = 8
        item3.Tag = "7"
        item3.Text = "Bilgi Gönderme"


        item4.ImageIndex = 13
        item4.Tag = "9"
        item4.Text = "Verilen Siparişler"


        item5.ImageIndex = 14
        item5.Tag = "11"
        item5.Text = "Sayım (Dönem Sonu Stoksuz)"


        item6.ImageIndex = 19
        item6.Tag = "18"
        item6.Text = "Mal Kabul Online"

        item7.ImageIndex = 2
        item7.Tag = "2"
        item7.Text = "Sayım İçin Seçim Yapınız"

        item8.ImageIndex = 3
        item8.Tag = "3"
        item8.Text = "Mal Kabul Fişleri"

        item9.ImageIndex = 4
        item9.Tag = "4"
        item9.Text = "Ürün Toplama Ve Kontrol"

        item10.ImageIndex = 8
        item10.Tag = "8"
        item10.Text = "Onaylama"

        item11.ImageIndex = 10
        item11.Tag = "10"
        item11.Text = "Ürün Borç Fişleri"

        item12.ImageIndex = 12
        item12.Tag = "12"
        item12.Text = "Sevkiyattan Dönen Fatura Bul"

        item13.ImageIndex = 13
        item13.Tag = "13"
        item13.Text = "Araca Yükleme"

        item14.ImageIndex = 14
        item14.Tag = "14"
        item14.Text = "Toplu Araca Yükleme"

        item15.ImageIndex = 15
        item15.Tag = "15"
        ' The text matches item13's, but the tag is "15", so this entry opens
        ' Frm_AracaYuklemeOturumagoreUrun_KontrolYok rather than Frm_AracaYuklemeOturumagore.
        item15.Text = "Araca Yükleme"

        item16.ImageIndex = 16
        item16.Tag = "16"
        item16.Text = "Ürün Lotlama Ve Yerleştirme"

        item17.ImageIndex = 17
        item17.Tag = "17"
        item17.Text = "Üretim İşlemleri"

        item18.ImageIndex = 19
        item18.Tag = "19"
        item18.Text = "Faturalar"

        item19.ImageIndex = 20
        item19.Tag = "20"
        item19.Text = "Üretim Lotlama Ve Yerleştirme"

        item20.ImageIndex = 21
        item20.Tag = "21"
        item20.Text = "Araca Yükleme Lotlu"

        item21.ImageIndex = 22
        item21.Tag = "22"
        item21.Text = "Paletli Sayımlar"

        item22.ImageIndex = 0
        item22.Tag = "23"
        item22.Text = "Üretim Lotlama Siparişe Göre"

        item23.ImageIndex = 1
        item23.Tag = "24"
        item23.Text = "Araca Yükleme Kontrolü"

        item24.ImageIndex = 2
        item24.Tag = "25"
        item24.Text = "Toplama Fişleri"

        ' Entries are shown in the order they are added, item1 through item24. Tags run 1, 6, 7,
        ' 9, 11, 18, 2, ... down the list, so list position never equals the tag.
        listView1.Items.Add(item1)

        listView1.Items.Add(item2)

        listView1.Items.Add(item3)

        listView1.Items.Add(item4)

        listView1.Items.Add(item5)

        listView1.Items.Add(item6)
        listView1.Items.Add(item7)
        listView1.Items.Add(item8)
        listView1.Items.Add(item9)
        listView1.Items.Add(item10)
        listView1.Items.Add(item11)
        listView1.Items.Add(item12)
        listView1.Items.Add(item13)
        listView1.Items.Add(item14)
        listView1.Items.Add(item15)
        listView1.Items.Add(item16)
        listView1.Items.Add(item17)
        listView1.Items.Add(item18)
        listView1.Items.Add(item19)
        listView1.Items.Add(item20)
        listView1.Items.Add(item21)
        listView1.Items.Add(item22)
        listView1.Items.Add(item23)
        listView1.Items.Add(item24)


        Try
            ' The host name becomes the terminal name for the whole session.
            TerminalAdi = System.Net.Dns.GetHostName()
            ' The query has no ORDER BY, so which row ends up in each slot depends on the order
            ' the engine returns the rows. Slot n takes row n-1.
            Dim komut2 As New System.Data.SqlServerCe.SqlCeDataAdapter("SELECT KOD FROM TBL_AMBAR ", baglantim)
            Dim i1 As DataTable
            ' The connection state is compared by its enum name as text, so the connection is
            ' opened only when it reports exactly Closed.
            If baglantim.State.ToString = "Closed" Then baglantim.Open()
            i1 = New DataTable
            Try
                ' A failed Fill is swallowed and leaves i1 with no rows. Each flagged slot's row
                ' lookup then throws, and the inner handler catches it.
                komut2.Fill(i1)

            Catch
            Finally
                komut2.SelectCommand.Dispose()
                komut2.Dispose()
            End Try

            Try

                ' All five slots share one Try, so the first missing row stops the rest. For
                ' example, with 3 rows in TBL_AMBAR and ambar4kul True, Rows(3) throws, and ambar4
                ' and ambar5 keep their previous values even if ambar5kul is True.
                If ambar1kul = True Then
                    ambar1 = i1.Rows(0).Item(0).ToString
                End If

                If ambar2kul = True Then
                    ambar2 = i1.Rows(1).Item(0).ToString
                End If

                If ambar3kul = True Then
                    ambar3 = i1.Rows(2).Item(0).ToString
                End If

                If ambar4kul = True Then
                    ambar4 = i1.Rows(3).Item(0).ToString
                End If

                If ambar5kul = True Then
                    ambar5 = i1.Rows(4).Item(0).ToString
                End If
            Catch

            End Try

        Catch hata As Exception
            ' Reached when getting the host name, building the adapter or opening the connection
            ' fails, for example when baglantim was never assigned. Loading then ends after the
            ' message, with the list already built.
            MessageBox.Show(hata.Message)
        End Try
    End Sub

    Private Sub btn_bilgial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opens the form without closing the menu.
        Dim frm2 As New Frm_Bilgi_Al
        frm2.Show()
    End Sub

    Private Sub menuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)



    End Sub

    Private Sub btn_sayim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Opens the count filter form and keeps the menu open.
        Dim Frm2 As New Frm_sayim_filtre
        Frm2.Show()
    End Sub


    Private Sub btn_bilgigonder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Opens the send form and keeps the menu open.
        Dim frm4 As New Frm_Bilgi_Gonder
        frm4.Show()
    End Sub

    Private Sub btn_satis_siparis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btn_urun_kabul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub listView1_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
    End Sub

    Private Sub listView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Maps the focused item's Tag to a form. Each branch creates a new instance, shows it without
    ''' waiting, and then closes the menu. Tags "0" and "5" only show a message and keep the menu
    ''' open. A Tag that matches no branch does nothing.
    ''' </summary>
    Private Sub Menusec()
        ' Uses FocusedItem rather than the selection. With nothing focused, it returns before
        ' reading any Tag.
        If listView1.FocusedItem Is Nothing Then
            Exit Sub
        End If
        ' 1 Ürün kontrolü
        If listView1.FocusedItem.Tag.ToString = "0" Then
            MessageBox.Show("Cari Hesaplar")

        ElseIf listView1.FocusedItem.Tag.ToString = "1" Then
            Dim frm1 As New Frm_Urun
            frm1.Show()
            ' Show does not block, so the new form is already displayed when the menu closes.
            Me.Close()
            ' Sayım kontrolü
        ElseIf listView1.FocusedItem.Tag.ToString = "2" Then
            Dim Frm2 As New Frm_sayim_filtre
            Frm2.Show()
            Me.Close()

        ElseIf listView1.FocusedItem.Tag.ToString = "3" Then
            Dim frm3 As New Frm_UrunKabul_filtre
            frm3.Show()
            Me.Close()
            ' toplama kontrolü
        ElseIf listView1.FocusedItem.Tag.ToString = "4" Then
            Dim frm4 As New Frm_ToplamaOturumagoreYeni
            frm4.Show()
            Me.Close()
            ' Sipariş Takibi ekranı
        ElseIf listView1.FocusedItem.Tag.ToString = "5" Then
            MessageBox.Show("Sipariş İşlemleri")
            ' bilgi alma ekranı
        ElseIf listView1.FocusedItem.Tag.ToString = "6" Then
            Dim frm5 As New Frm_Bilgi_Al
            frm5.Show()
            Me.Close()
            ' Bilgi gönderme ekranı
        ElseIf listView1.FocusedItem.Tag.ToString = "7" Then
            Dim frm6 As New Frm_Bilgi_Gonder
            frm6.Show()
            Me.Close()
            ' Satıs siparişi onaylama ekranı
        ElseIf listView1.FocusedItem.Tag.ToString = "8" Then
            Dim frm7 As New Frm_Onaylama
            frm7.Show()
            Me.Close()

            ' satıs siparişi oluşturma  ekranı
        ElseIf listView1.FocusedItem.Tag.ToString = "9" Then

            Dim frm8 As New Frm_VerilenSiparis
            frm8.Show()
            Me.Close()

        ElseIf listView1.FocusedItem.Tag.ToString = "10" Then
            Dim frmliste As New Frm_BorcListe
            frmliste.Show()
            Me.Close()

        ElseIf listView1.FocusedItem.Tag.ToString = "11" Then

            Dim frm10 As New Frm_DonemSayimFis
            frm10.Show()
            Me.Close()

        ElseIf listView1.FocusedItem.Tag.ToString = "12" Then

            ' The name frm4 is reused across branches. Each Dim is local to its own ElseIf block,
            ' so the names do not clash.
            Dim frm4 As New Frm_SevkiyattanDonen_Filtre
            frm4.Show()
            Me.Close()
        ElseIf listView1.FocusedItem.Tag.ToString = "13" Then

            Dim frm0 As New Frm_AracaYuklemeOturumagore
            frm0.Show()
            Me.Close()
        ElseIf listView1.FocusedItem.Tag.ToString = "14" Then

            Dim frm01 As New Frm_AracaYuklemeOturumagoreToplu
            frm01.Show()
            Me.Close()
        ElseIf listView1.FocusedItem.Tag.ToString = "15" Then
            Dim frm02 As New Frm_AracaYuklemeOturumagoreUrun_KontrolYok
            frm02.Show()
            Me.Close()

        ElseIf listView1.FocusedItem.Tag.ToString = "16" Then
            ' Each frm02 declaration lives only inside its own branch, so repeating the name
            ' across branches is allowed.
            Dim frm02 As New Frm_LotIslemleri
            frm02.Show()
            Me.Close()
        ElseIf listView1.FocusedItem.Tag.ToString = "17" Then
            Dim frm02 As New Frm_Uretim
            frm02.Show()
            Me.Close()
        ElseIf listView1.FocusedItem.Tag.ToString = "18" Then
            Dim frm02 As New Frm_Irsaliyeler
            frm02.Show()
            Me.Close()
        ElseIf listView1.FocusedItem.Tag.ToString = "19" Then
            Dim frm02 As New Frm_Faturalar
            frm02.Show()
            Me.Close()
        ElseIf listView1.FocusedItem.Tag.ToString = "20" Then
            Dim frm02 As New Frm_UretimLotIslemleri
            frm02.Show()
            Me.Close()
        ElseIf listView1.FocusedItem.Tag.ToString = "21" Then
            Dim frm02 As New Frm_AracaYuklemeOturumagoreLotlu
            frm02.Show()
            Me.Close()

        ElseIf listView1.FocusedItem.Tag.ToString = "22" Then
            Dim frm002 As New Frm_PaletSayimFis
            frm002.Show()
            Me.Close()
        ElseIf listView1.FocusedItem.Tag.ToString = "23" Then
            Dim frm02 As New Frm_UretimLotIslemleriSiparisten
            frm02.Show()
            Me.Close()

        ElseIf listView1.FocusedItem.Tag.ToString = "24" Then
            Dim frm24 As New Frm_YuklemeKontrolOturumagore
            frm24.Show()
            Me.Close()
        ElseIf listView1.FocusedItem.Tag.ToString = "25" Then
            Dim frm25 As New Frm_Toplama_Filtre
            frm25.Show()
            Me.Close()
        End If


    End Sub

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Yes is the default button here, while the parameter download defaults to No.
        If MessageBox.Show("Yeni Versiyon Kontrolu Yapılacak Onaylıyormusunuz?", "Dikkat!..", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            Dim sPath As String
            ' CodeBase gives this assembly's path as a file: URI (LocalPath makes it a path), so
            ' Guncelle.exe is expected in the program's own folder. The app exits right after starting it, without waiting for it.
            sPath = System.IO.Path.GetDirectoryName(New Uri( _
                  System.Reflection.Assembly.GetExecutingAssembly().GetName().CodeBase).LocalPath)
            System.Diagnostics.Process.Start(sPath & _
                "\Guncelle.exe", "")
            System.Windows.Forms.Application.Exit()
        End If
    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Settings open without closing the menu.
        Dim frmayar As New Frm_Ayar
        frmayar.Show()

    End Sub

    Private Sub Frm_Menu_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
    End Sub

    Private Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Button2, that is No, is the default, so pressing Enter does not start a download that
        ' empties the local user and warehouse tables.
        If MessageBox.Show("Dikkat Bu İşlemi Yapmadan Önce Sistem Yöneticisine Bilgi Veriniz!! İşleme Devam Etmek İstiyormusunuz???", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

            paremetre_indir()
        End If
    End Sub
    ''' <summary>
    ''' Order of work: open a service session, fetch this terminal's parameters, replace
    ''' TBL_KULLANICI with the first returned row, fetch the warehouse list for the downloaded firm
    ''' number, replace TBL_AMBAR with it, then exit. Any exception that reaches the outer handler
    ''' restarts everything from the session call. Tracing the counter: the first failure sets it to
    ''' 1 and retries, the second sets it to 2 and retries, the third sets it to 3 and shows the
    ''' error. That makes three attempts in total.
    ''' </summary>
    Private Sub paremetre_indir()
        ' Declared before the label so that jumping back with GoTo keeps the count.
        Dim deneme As Integer = 0
deneme11:
        Try
            Dim Tb1 As New DataTable
            depo_webservis.OturumAc()
            Tb1 = depo_webservis.pda_kullanici_paremetre_getir(System.Net.Dns.GetHostName())
            ' An unknown terminal returns before any local table is touched, and this early return
            ' is not counted as a failure.
            If Tb1.Rows.Count = 0 Then
                MessageBox.Show(" Terminaliniz Merkeze Tanımlanmamış!")
                Exit Sub
            End If
            If baglantim.State.ToString = "Closed" Then baglantim.Open()

            Dim komut As New SqlServerCe.SqlCeCommand
            komut.Connection = baglantim
            komut.CommandText = "DELETE FROM TBL_KULLANICI "
            Try

                ' A failed delete is only reported. The transfer goes on and the insert still
                ' runs.
                komut.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Merkezden Paremetre Aktarım Sonrası Kayıt!")
            Finally
                komut.Dispose()
            End Try

            Dim komut2 As New SqlServerCe.SqlCeCommand
            komut2.Connection = baglantim
            komut2.CommandText = "INSERT INTO TBL_KULLANICI (ADI,TERMINAL,PAROLA,FIRMNR,DONEMNO) VALUES(@P1,@P2,@P3,@P4,@P5) "
            ' Only the first returned row is used. Columns 0 to 4 go by position to ADI, TERMINAL,
            ' PAROLA, FIRMNR and DONEMNO, each converted with ToString and sent as NVarChar.
            komut2.Parameters.Add("@P1", SqlDbType.NVarChar).Value = Tb1.Rows(0).Item(0).ToString
            komut2.Parameters.Add("@P2", SqlDbType.NVarChar).Value = Tb1.Rows(0).Item(1).ToString
            komut2.Parameters.Add("@P3", SqlDbType.NVarChar).Value = Tb1.Rows(0).Item(2).ToString
            komut2.Parameters.Add("@P4", SqlDbType.NVarChar).Value = Tb1.Rows(0).Item(3).ToString
            komut2.Parameters.Add("@P5", SqlDbType.NVarChar).Value = Tb1.Rows(0).Item(4).ToString
            Try

                komut2.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Merkezden Kullanıcı Paremetre Aktarım Sonrası Kayıt!")
                ' The user table is already empty, so the transfer is not reported as done: the
                ' outer handler retries it.
                Throw
            Finally
                komut2.Dispose()
            End Try
            Dim ta As New DataTable
            Dim komut3 As New SqlServerCe.SqlCeCommand

            ' The connection is checked again before the warehouse step, using the same test on
            ' the state's text.
            If baglantim.State.ToString = "Closed" Then baglantim.Open()
            Try
                '---------------Ambarları da Otomatik Çekelimm----
                depo_webservis.OturumAc()
                ' The warehouse list is fetched before TBL_AMBAR is emptied. If the service call
                ' throws, the old rows stay and ta stays an empty table, so the insert loop below
                ' does nothing. The lookup uses the firm number just downloaded in Tb1.
                ta = depo_webservis.pda_ambar_listesi_getiryenivers(Tb1.Rows(0).Item(3).ToString)
                komut3.Parameters.Clear()
                komut3.CommandText = "DELETE FROM TBL_AMBAR "
                komut3.Connection = baglantim
                Try
                    ' If the delete fails after the list was fetched, the new rows are still
                    ' inserted below.
                    komut3.ExecuteNonQuery()

                Catch ex As Exception
                    MessageBox.Show("Aktarımda Hata Ambarlar Silinemedi!!! Hata Detayı " & ex.Message)
                Finally
                    komut3.Dispose()
                    komut3 = Nothing
                End Try
            Catch ex As Exception

                ' Warehouse errors from the service or command setup are reported here and not
                ' rethrown, so the user parameters already saved stay in place and no retry
                ' happens.
                MessageBox.Show("Merkeze Bağlantıda Sorun : Ambar Aktarılamadı!..." & ex.Message)
            End Try


            ' Each row is inserted with its own command, columns 0 and 1 going to KOD and ADI. An
            ' insert failure is not caught here, so it restarts the whole procedure. For example,
            ' if the third of five rows fails, a retry that fetches the list again empties
            ' TBL_AMBAR before inserting all five again, so the first two are not duplicated.
            Dim index As Integer = 0
            While index < ta.Rows.Count
                '----------Ambarlar ekleniyor-----------
                Dim komut4 As New SqlServerCe.SqlCeCommand
                komut4.Connection = baglantim
                komut4.CommandText = "INSERT TBL_AMBAR (KOD,ADI) VALUES (@P1,@P2)"
                komut4.Parameters.Add("@P1", SqlDbType.NVarChar).Value = ta.Rows(index).Item(0).ToString
                komut4.Parameters.Add("@P2", SqlDbType.NVarChar).Value = ta.Rows(index).Item(1).ToString
                Try
                    komut4.ExecuteNonQuery()
                Finally
                    komut4.Dispose()
                End Try
                index = index + 1
            End While
            '3 parametrenin hepsinden sonra.............
            MessageBox.Show("Merkezden Paremetre Aktarımları Tamamlandı.Lütfen Programı Yeniden Başlatınız.")
            ' The program exits after success, as the message asks, so the new parameters take
            ' effect on the next start.
            Application.Exit()
        Catch ex As Exception
            deneme = deneme + 1
            If deneme < 3 Then
                GoTo deneme11
            Else
                MessageBox.Show(ex.Message, "Merkezden Parametre Aktarım Hatası!")

            End If
        End Try

    End Sub
    Private Sub menuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Frm_Menu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Arrow and Enter keys are tested but trigger nothing here. Opening an entry goes through
        ' listView1_ItemActivate.
        If e.KeyCode = Keys.Up Then

        End If
        If e.KeyCode = Keys.Down Then

        End If
        If e.KeyCode = Keys.Left Then

        End If
        If e.KeyCode = Keys.Right Then

        End If
        If e.KeyCode = Keys.Enter Then

        End If
    End Sub



    Private Sub menuItem1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The status bar call is made while the application is still running, before Exit is
        ' requested.
        ShowHide.ShowTopStatusbar(True)
        Application.Exit()


    End Sub

    Private Sub menuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A single ALTER adds four text columns at once. Each schema statement is sent in its own
        ' call, in this order.
        Dim sorguCumlesi As String = "ALTER TABLE  TBL_URUNGUNCELBILGI ADD COLUMN EN nvarchar(100),BOY nvarchar(100),YUKSEKLIK nvarchar(100),KOLIAGIRLIK nvarchar(100) "
        kutuphanem.SqlceKomutCalistir(sorguCumlesi, False)
        Dim sorguCumlesi2 As String = "ALTER TABLE  TBL_YUKLEMEDETAY ADD COLUMN KOLICARPAN numeric(18,2) "
        kutuphanem.SqlceKomutCalistir(sorguCumlesi2, False)
        Dim sorguCumlesi3 As String = "ALTER TABLE  TBL_TOPLAMADETAY ADD COLUMN KOLICARPAN numeric(18,2) "
        kutuphanem.SqlceKomutCalistir(sorguCumlesi3, False)

        Dim sorguCumlesi4 As String = "ALTER TABLE  TBL_YUKLEME ADD COLUMN SUBE nvarchar(300),SEVKADRES  nvarchar(500) "
        kutuphanem.SqlceKomutCalistir(sorguCumlesi4, False)
        Dim sorguCumlesi5 As String = "ALTER TABLE  TBL_YUKLEMEDETAY ADD COLUMN BARKOD3 nvarchar(50) "
        kutuphanem.SqlceKomutCalistir(sorguCumlesi5, False)
        Dim sorguCumlesi6 As String = "ALTER TABLE  TBL_URUN ADD COLUMN BARKODU3 nvarchar(100)"
        kutuphanem.SqlceKomutCalistir(sorguCumlesi6, False)
        Dim sorguCumlesi7 As String = "CREATE TABLE TBL_DSONUSAYIMDETAY (ID int IDENTITY(1,1) NOT NULL,SAYIMNO int,SAYIM_ANABRM_TOP numeric(18,2),URUN_LOGREF nvarchar(100),URUNKOD nvarchar(100),URUNAD nvarchar(400),SAYIM_ADET numeric(18,2),SAYIM_KOLI numeric(18,2),LOTNO nvarchar(100),ADRES nvarchar(100),AKTARIM int,CARPAN numeric(18,2),DEPO nvarchar(100))"
        kutuphanem.SqlceKomutCalistir(sorguCumlesi7, False)
        ' numeric(18,8) allows 18 digits with 8 after the decimal point, which leaves 10 before
        ' it, so the largest value is 9999999999.99999999.
        Dim sorguCumlesi8 As String = "ALTER TABLE  TBL_YUKLEMEDETAY ALTER COLUMN MIKTAR numeric(18,8)"
        kutuphanem.SqlceKomutCalistir(sorguCumlesi8, False)
        Dim sorguCumlesi9 As String = "ALTER TABLE  TBL_YUKLEMEDETAY ALTER COLUMN YUKLENENMIKTAR numeric(18,8) "
        kutuphanem.SqlceKomutCalistir(sorguCumlesi9, False)
        Dim sorguCumlesi10 As String = "ALTER TABLE  TBL_TOPLAMADETAY ALTER COLUMN YUKLENENMIKTAR numeric(18,8) "
        kutuphanem.SqlceKomutCalistir(sorguCumlesi10, False)
        Dim sorguCumlesi11 As String = "ALTER TABLE  TBL_TOPLAMADETAY ALTER COLUMN MIKTAR numeric(18,8) "
        kutuphanem.SqlceKomutCalistir(sorguCumlesi11, False)
        ' Both pallet tables are created by this action, the detail table first and then the
        ' header table.
        Dim sorguCumlesi12 As String = "CREATE TABLE TBL_PALETSAYIMDETAY (ID int IDENTITY(1,1) NOT NULL,PALETNO int,SAYIM_ANABRM_TOP numeric(18,2),SAYIM_ADET numeric(18,2),SAYIM_KOLI numeric(18,2),URUN_LOGREF nvarchar(100),URUNKOD nvarchar(100),URUNAD nvarchar(400),CARPAN numeric(18,0),DEPO nvarchar(100),AKTARIM smallint,KATEGORI nvarchar(100)) "
        kutuphanem.SqlceKomutCalistir(sorguCumlesi12, False)
        Dim sorguCumlesi13 As String = "CREATE TABLE TBL_PALETSAYIMFIS (ID int IDENTITY(1,1) NOT NULL,PALETNO int,DEPO nvarchar(100),AKTARIM smallint,KATEGORI nvarchar(100),ACIKLAMA nvarchar(100),TARIH nvarchar(100) ) "
        kutuphanem.SqlceKomutCalistir(sorguCumlesi13, False)
        ' The message appears once all thirteen calls have been made. Nothing returned by those
        ' calls is checked here.
        MessageBox.Show("Veri Tabanı Güncellendi.")

    End Sub

    Private Sub listView1_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Activation is handled by Menusec, which reads FocusedItem rather than the event
        ' arguments.
        Menusec()
    End Sub


End Class
