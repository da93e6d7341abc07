''' <summary>
''' Sends locally stored counting data and product-update records from the SQL Server CE database to
''' a central web service, then marks or removes what was sent. Pressing the button clears the log
''' and runs aktarimyap. It reads each table through the shared connection Frm_Menu.baglantim and
''' calls the matching method on Frm_Menu.depo_webservis. On a True reply it calls one of the four
''' helpers below to flag rows with AKTARIM=1 or delete them. Progress is written to listBox1 and
''' progressBar1, and the connection is opened when closed but not closed here.
''' </summary>
Public Class Frm_Bilgi_Gonder

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Returns to the menu by showing a new Frm_Menu before this form closes.
    ''' </summary>
    Private Sub menuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1.Click
        Dim FrmMenu As New Frm_Menu
        FrmMenu.Show()
        Me.Close()
    End Sub

    Private Sub btn_bilgial_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_bilgial.Click
        ' Clears messages from any earlier run, so the list shows only this transfer.
        Me.listBox1.Items.Clear()
        aktarimyap()
    End Sub

    ''' <summary>
    ''' Runs four send steps in a fixed order: open counts, product updates, period-end counts and
    ''' lot-based period-end counts. A failing web call in one step is logged and the later steps
    ''' still run. A failing local read or depot lookup is not caught, so its exception ends the
    ''' method.
    ''' </summary>
    Private Sub aktarimyap()

        Dim SayimDetayTablosu As DataTable = New DataTable("sayimtablo")
        Dim UrunDetayTablosu As DataTable = New DataTable("uruntablo")

        ' The state is compared as text, and the shared connection is opened only when it is
        ' closed.
        If Frm_Menu.baglantim.State.ToString() = "Closed" Then
            Frm_Menu.baglantim.Open()
        End If
        Me.listBox1.Items.Add("SqlCe Bağlanıldı..")
        Me.progressBar1.Value = 5

        'AMBARLARI ÇEK---------------------------------------
        Dim da_ambar As New SqlServerCe.SqlCeDataAdapter("SELECT KOD FROM TBL_AMBAR ORDER BY KOD ", Frm_Menu.baglantim)
        ' Depot codes in ascending KOD order; the DEPO column of count rows points to a position
        ' in this table.
        Dim tab_ambar As DataTable = New DataTable("tablom")
        Try
            da_ambar.Fill(tab_ambar)
        Finally
            ' Disposing in Finally releases the command and adapter even when Fill throws, and the
            ' exception still propagates.
            da_ambar.SelectCommand.Dispose()
            da_ambar.Dispose()
        End Try
        '----------------------------------------------------
        Me.listBox1.Items.Add("Ambarlar Listeleniyor...")
        Me.progressBar1.Value = 10
        '------------------


        Dim da_sayim As New SqlServerCe.SqlCeDataAdapter("SELECT URUN_LOGREF,DEPO,SAYIM_ANABRM_TOP,SAYIM_KL1,SAYIM_KL2,SAYIM_KL3,SAYIM_KL4,SAYIM_KL5,SAYIM_AD1,SAYIM_AD2,SAYIM_AD3,SAYIM_AD4,SAYIM_AD5,KATEGORI FROM TBL_SAYIM WHERE AKTARIM=0 ", Frm_Menu.baglantim)
        ' Only rows with AKTARIM=0, not yet sent, are read; column 1 is DEPO.
        Try
            da_sayim.Fill(SayimDetayTablosu)
        Finally
            da_sayim.SelectCommand.Dispose()
            da_sayim.Dispose()
        End Try
        Me.progressBar1.Value = 25

        Dim siraver As Integer

        ' Replaces each row's numeric DEPO with the matching depot code before the rows are sent.
        For siraver = 0 To SayimDetayTablosu.Rows.Count - 1 Step 1

            Dim AmbarSira As Integer = 0
            ' DEPO is used as a 1-based position in tab_ambar: a value of 3 becomes index 2, the
            ' third code in KOD order. A value of 0, or one above the depot count, gives an index
            ' outside the table. The loop has no Try, so that exception escapes.
            AmbarSira = System.Convert.ToInt32(SayimDetayTablosu.Rows(siraver).Item(1).ToString())
            '*************************
            'Eski ambar kayıtlarının
            'tabloda işaretlenmemesinin önüne geçmek için.
            AmbarSira -= 1
            '--------------------------
            SayimDetayTablosu.Rows(siraver).Item(1) = tab_ambar.Rows(AmbarSira).Item(0)
            '*************************
        Next
        Me.progressBar1.Value = 45
        Me.listBox1.Items.Add(SayimDetayTablosu.Rows.Count.ToString + " Adet Kalem Sayımı Hazırlandı.")

        ' Each send step is inside its own Try. Its error is written to the list and the run goes on to
        ' product updates.
        Try
            'Sayımı webservise ataktar
            'sonrada sayımın aktarım değerini ataktar deyecek şekilde update et.
            Me.listBox1.Items.Add("Sayım Merkeze Aktarılıyor...")


            ' Each send step calls OturumAc on the shared service object before its own request.
            Frm_Menu.depo_webservis.OturumAc()

            ' Sends the terminal name, company number and current time with the rows. Only a True
            ' reply marks them as sent; otherwise they stay at AKTARIM=0 and are read again on the
            ' next run.
            If Frm_Menu.depo_webservis.pda_sayim_bilgisi_al(SayimDetayTablosu, Frm_Menu.TerminalAdi, Frm_Menu.FirmaNo, Date.Now) = True Then
                Me.listBox1.Items.Add("Sayım Merkeze Aktarıldı...")
                Me.progressBar1.Value = 50
                '*****************************
                'Sayım tablosunu (sayımın ele alındığı değeri) güncelle.
                Me.listBox1.Items.Add("Sayım Aktarım Durumu Değişiyor.")
                sayimlari_aktarildiyap()
                '*********************
            End If
        Catch ex As Exception
            Me.listBox1.Items.Add("Merkeze Aktarılamadı!!!...")
            Me.listBox1.Items.Add(ex.Message)

        End Try
        '--------------------------------------------------

        If Frm_Menu.baglantim.State.ToString() = "Closed" Then
            Frm_Menu.baglantim.Open()
        End If
        ' Reads unsent product changes (AKTARIM=0) in the same way as the count query.
        Dim da_BarkodDegistir As New SqlServerCe.SqlCeDataAdapter("SELECT URUN_LOGREF,YENIAD,YENIBARKOD1,YENIBARKOD2,YENICARPAN,NOT_,EN,BOY,YUKSEKLIK,KOLIAGIRLIK FROM TBL_URUNGUNCELBILGI WHERE AKTARIM=0 ", Frm_Menu.baglantim)
        Try
            da_BarkodDegistir.Fill(UrunDetayTablosu)
        Finally
            da_BarkodDegistir.SelectCommand.Dispose()
            da_BarkodDegistir.Dispose()
        End Try
        Me.progressBar1.Value = 60
        Me.listBox1.Items.Add(UrunDetayTablosu.Rows.Count.ToString + " Adet Ürün Güncelleme Hazırlandı.")

        Me.listBox1.Items.Add("Ürün Bilgi Güncellemeleri Merkeze Aktarılıyor...")


        Try
        Frm_Menu.depo_webservis.OturumAc()

        ' This step sends the host name from System.Net.Dns where the count step sent TerminalAdi.
        If Frm_Menu.depo_webservis.pda_malzeme_guncel_bilgi_al(UrunDetayTablosu, System.Net.Dns.GetHostName, Frm_Menu.FirmaNo, Date.Now) = True Then
            Me.listBox1.Items.Add("Ürün Bilgi Güncellemeleri Merkeze Aktarıldı...")
            Me.progressBar1.Value = 70
            Me.listBox1.Items.Add("Ürün Bilgi Güncellemeleri Aktarım Durumu Değişiyor.")
            urun_guncellemelerini_aktarildiyap()

        End If
        Catch ex As Exception
            Me.listBox1.Items.Add("Merkeze Aktarılamadı!!!...")
            Me.listBox1.Items.Add(ex.Message)
        End Try


        Dim DonemSonuSayimTablosu As New DataTable("dsonusayim")
        If Frm_Menu.baglantim.State.ToString() = "Closed" Then
            Frm_Menu.baglantim.Open()
        End If
        ' No AKTARIM filter applies here: every row of TBL_DSONUSAYIM is read, and after a True
        ' reply the table is emptied instead of flagged.
        Dim daDonemSonuSayim As New SqlServerCe.SqlCeDataAdapter("SELECT SAYIMNO,DEPO,URUN_LOGREF,URUNKOD,URUNAD,KATEGORI,CARPAN,SAYIM_ANABRM_TOP  FROM TBL_DSONUSAYIM  ", Frm_Menu.baglantim)

        Try
            daDonemSonuSayim.Fill(DonemSonuSayimTablosu)
        Finally
            daDonemSonuSayim.SelectCommand.Dispose()
            daDonemSonuSayim.Dispose()
        End Try
        Me.progressBar1.Value = 80
        Me.listBox1.Items.Add(DonemSonuSayimTablosu.Rows.Count.ToString + " Kalem Ürünü İçin Dönem Sonu Sayim Hazırlandı.")

        Me.listBox1.Items.Add("Dönem Sonu Sayim Bilgileri Merkeze Aktarılıyor...")


        Try
        Frm_Menu.depo_webservis.OturumAc()

        ' Sends KullaniciAdi and no date, unlike the two steps above.
        If Frm_Menu.depo_webservis.pda_DonemSonusayim_bilgisi_al(DonemSonuSayimTablosu, Frm_Menu.KullaniciAdi, Frm_Menu.FirmaNo) = True Then
            Me.listBox1.Items.Add("Dönem Sonu Sayim Bilgileri Merkeze Aktarıldı...")
            Me.progressBar1.Value = 90
            Me.listBox1.Items.Add("Aktarılan Dönem Sonu Sayim Bilgileri Veritabanınızdan Siliniyor...")
            DonemSonuSayimSil()

        End If
        Catch ex As Exception
            Me.listBox1.Items.Add("Merkeze Aktarılamadı!!!...")
            Me.listBox1.Items.Add(ex.Message)
        End Try

        '---------------------- Lotlu ürünler icin
        Dim DonemSonuSayimDetayTablosu As New DataTable("dsonusayim")
        If Frm_Menu.baglantim.State.ToString() = "Closed" Then
            Frm_Menu.baglantim.Open()
        End If
        ' An empty string fills the sixth column, where the non-lot query has KATEGORI; LOTNO and
        ' ADRES follow as extra columns.
        Dim daDonemSonuSayimDetay As New SqlServerCe.SqlCeDataAdapter("SELECT SAYIMNO,DEPO,URUN_LOGREF,URUNKOD,URUNAD,'',CARPAN,SAYIM_ANABRM_TOP,LOTNO,ADRES  FROM TBL_DSONUSAYIMDETAY  ", Frm_Menu.baglantim)

        Try
            daDonemSonuSayimDetay.Fill(DonemSonuSayimDetayTablosu)
        Finally
            daDonemSonuSayimDetay.SelectCommand.Dispose()
            daDonemSonuSayimDetay.Dispose()
        End Try
        Me.progressBar1.Value = 80
        Me.listBox1.Items.Add(DonemSonuSayimDetayTablosu.Rows.Count.ToString + " Kalem Ürünü İçin Dönem Sonu Sayim Lotlu Hazırlandı.")

        Me.listBox1.Items.Add("Dönem Sonu Sayim Lotlu Bilgileri Merkeze Aktarılıyor...")


        Try
        Frm_Menu.depo_webservis.OturumAc()

        If Frm_Menu.depo_webservis.pda_DonemSonusayim_bilgisi_alLotlu(DonemSonuSayimDetayTablosu, Frm_Menu.KullaniciAdi, Frm_Menu.FirmaNo) = True Then
            Me.listBox1.Items.Add("Dönem Sonu Sayim Lotlu Bilgileri Merkeze Aktarıldı...")
            Me.progressBar1.Value = 90
            Me.listBox1.Items.Add("Aktarılan Dönem Sonu Sayim Lotlu Bilgileri Veritabanınızdan Siliniyor...")
            DonemSonuSayimSilLotlu()

        End If
        Catch ex As Exception
            Me.listBox1.Items.Add("Merkeze Aktarılamadı!!!...")
            Me.listBox1.Items.Add(ex.Message)
        End Try



        ' Reached whenever the local reads succeed, even if every web call failed, so this message
        ' does not confirm that data arrived.
        Me.listBox1.Items.Add("Bilgi Gönderimi Tamamlandı.")
        Me.progressBar1.Value = 100
        MessageBox.Show("Aktarım Tamamlandı.")
    End Sub

    ''' <summary>
    ''' The UPDATE has no WHERE clause, so every TBL_SAYIM row gets AKTARIM=1 and drops out of the
    ''' AKTARIM=0 read on later runs.
    ''' </summary>
    Private Sub sayimlari_aktarildiyap()
        'SAYIM TABLOSU DURUMLARINI DEĞİŞTİR

        If Frm_Menu.baglantim.State.ToString() = "Closed" Then
            Frm_Menu.baglantim.Open()
        End If
        Dim bisey As New SqlServerCe.SqlCeCommand
        bisey.Connection = Frm_Menu.baglantim
        bisey.CommandText = "UPDATE  TBL_SAYIM SET AKTARIM=1 "
        bisey.ExecuteNonQuery()
        bisey.Dispose()
    End Sub

    ''' <summary>
    ''' Flags every TBL_URUNGUNCELBILGI row as sent in the same way.
    ''' </summary>
    Private Sub urun_guncellemelerini_aktarildiyap()
        'ÜRÜN GÜNCELLEME TABLOSU DURUMLARINI DEĞİŞTİR

        If Frm_Menu.baglantim.State.ToString() = "Closed" Then
            Frm_Menu.baglantim.Open()
        End If
        Dim bisey As New SqlServerCe.SqlCeCommand
        bisey.Connection = Frm_Menu.baglantim
        bisey.CommandText = "UPDATE  TBL_URUNGUNCELBILGI SET AKTARIM=1 "
        bisey.ExecuteNonQuery()
        bisey.Dispose()
    End Sub

    'Dönem Sonu sayımı merkeze aktarılan kayıtlar silinir.
    Private Sub DonemSonuSayimSil()


        If Frm_Menu.baglantim.State.ToString() = "Closed" Then
            Frm_Menu.baglantim.Open()
        End If
        Dim bisey As New SqlServerCe.SqlCeCommand
        bisey.Connection = Frm_Menu.baglantim
        bisey.CommandText = "DELETE  FROM TBL_DSONUSAYIM "
        bisey.ExecuteNonQuery()
        bisey.Dispose()

    End Sub

    ''' <summary>
    ''' Empties TBL_DSONUSAYIMDETAY after the lot-based step reports success.
    ''' </summary>
    Private Sub DonemSonuSayimSilLotlu()


        If Frm_Menu.baglantim.State.ToString() = "Closed" Then
            Frm_Menu.baglantim.Open()
        End If
        Dim bisey As New SqlServerCe.SqlCeCommand
        bisey.Connection = Frm_Menu.baglantim
        bisey.CommandText = "DELETE  FROM TBL_DSONUSAYIMDETAY "
        bisey.ExecuteNonQuery()
        bisey.Dispose()

    End Sub



    Private Sub Frm_Bilgi_Gonder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub
    Private Sub Frm_Bilgi_Gonder_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

    End Sub

End Class
