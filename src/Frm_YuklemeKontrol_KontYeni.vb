' Verifies a vehicle loading slip on a handheld terminal. It pulls the slip's lines from the
' central web service and copies them into the local SQL CE table TBL_YUKLEMEDETAY. It then marks
' each line as loaded (DURUM=1 with YUKLENENMIKTAR) as items are scanned or picked from the grid.
' The shared gelen_fislogref and gelen_tur values, set by the caller before the form opens, key
' every local query and service call. On load, merkezden_yukleme_al fills or reuses the local
' rows, then listele and listeleToplanmayanlar fill the two grids. A scan runs urun_bul, which
' fills the entry boxes and enables buttonKaydet; saving updates that row and relists. Completing
' runs merkeze_aktar, which sends the rows to the centre and deletes the local copies.
Imports Microsoft.WindowsCE.Forms
Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Drawing
Imports System.Windows.Forms
Imports System.ComponentModel
Imports Intermec.DataCollection 'Intermec barkod okuyucu
Imports Mobil_Depo_Otomasyon_Programı.Frm_Menu

Public Class Frm_YuklemeKontrol_KontYeni
    ''' <summary>
    ''' Scanner created in the constructor; its reads arrive through brc_BarcodeReadEvent, and it is
    ''' disposed in the closing handler.
    ''' </summary>
    Dim brc As Intermec.DataCollection.BarcodeReader
    ''' <summary>
    ''' Shared header values set by the opening form before this form is shown; because they are
    ''' Shared they keep their values across form instances. gelen_fislogref and gelen_tur together
    ''' select the slip in every local SQL statement and service call, while gelen_no, gelen_tarih,
    ''' gelen_cari, gelen_ililce and gelen_aciklama only fill the header boxes on load.
    ''' </summary>
    Public Shared gelen_no As String
    Public Shared gelen_tarih As Date
    Public Shared gelen_cari As String
    Public Shared gelen_adres As String
    Public Shared gelen_ililce As String
    Public Shared gelen_aciklama As String
    Public Shared gelen_tur As String
    Public Shared gelen_fislogref As String

    ''' <summary>
    ''' These are passed along only to pda_yuklemekontrol_bilgi_al when the check is completed.
    ''' </summary>
    Public Shared gelenYuklemeNo As String
    Public Shared gelenPlaka As String
    Public Shared gelenSoforKod As String
    ''' <summary>
    ''' Calling session form; merkeze_aktar calls its yenile after a successful transfer, so it must
    ''' be set before completion.
    ''' </summary>
    Public Shared gelenaracyuklemeoturum As Frm_YuklemeKontrolOturumagore
    ''' <summary>
    ''' Number of lines the centre returned for this slip; menuItem4 uses it as an upper bound when
    ''' counting unchecked grid rows.
    ''' </summary>
    Private yuklenecekkalemsayisi As Integer

    ''' <summary>
    ''' Lines the centre reports as not picked or wrongly picked. It starts as an empty table, so
    ''' its row count is 0 if the service call fails on the first load.
    ''' </summary>
    Dim tabloToplanmayanlar As New System.Data.DataTable
    
    Public Sub New()
        InitializeComponent()
        ' Any failure creating the reader is swallowed so the form still opens without a scanner;
        ' typing into textBox_barkod and pressing button3 still searches. ThreadedRead(True) makes
        ' the reader deliver reads through the BarcodeRead event.
        Try
            brc = New BarcodeReader()
            If brc IsNot Nothing Then
                AddHandler brc.BarcodeRead, New BarcodeReadEventHandler(AddressOf brc_BarcodeReadEvent)
                brc.ThreadedRead(True)
            End If
        Catch
        End Try
       
    End Sub
    ''' <summary>
    ''' ID and CARPAN of the row last found by urun_bul. buttonKaydet_Click writes to that ID and
    ''' multiplies the carton count by the carpan to get units; both reset to "" and 1 when a search
    ''' finds nothing.
    ''' </summary>
    Dim kontrolEdilenId As String
    Dim kontrolEdilenCarpan As Double
    ''' <summary>
    ''' The order matters: merkezden_yukleme_al must fill the local table before listele reads it,
    ''' and listeleToplanmayanlar reads tabloToplanmayanlar that the same call replaced. Saving
    ''' stays disabled until urun_bul finds a row.
    ''' </summary>
    Private Sub Frm_sayim_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        kontrolEdilenId = ""
        kontrolEdilenCarpan = 1

        buttonKaydet.Enabled = False
        merkezden_yukleme_al()

        textBox_bilgicari.Text = gelen_cari
        dateTime_bilgitarih.Value = gelen_tarih
        textBox_bilgiaciklama.Text = gelen_aciklama
        text_bilgino.Text = gelen_no
        textBox_bilgiililce.Text = gelen_ililce

        listele(True)
        listeleToplanmayanlar()
    End Sub

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Closes without contacting the centre or deleting local rows, so reopening the same slip
    ''' offers to continue from the stored rows.
    ''' </summary>
    Private Sub menuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Accepts only text Integer.Parse can read: "12" gives True, while "1.5", "" or a value beyond
    ''' Integer range give False.
    ''' </summary>
    Function IsNumeric(ByVal strDeger As String) As Boolean
        Try
            Integer.Parse(strDeger)
        Catch
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Shows the soft keyboard while a text box has focus; the matching LostFocus handler hides it
    ''' again.
    ''' </summary>
    Private Sub text_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ınputPanel1.Enabled = True
    End Sub

    Private Sub text_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ınputPanel1.Enabled = False
    End Sub
    ''' <summary>
    ''' Completes the check in stages: an unpicked-lines warning from the centre's list, a
    ''' confirmation, then a count of unchecked grid rows, and only then the transfer. Answering No
    ''' at any prompt leaves everything as it was.
    ''' </summary>
    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Clearing the filter fires CheckStateChanged, which reloads the grid with every line. The
        ' loop below then reads the listed rows, at most yuklenecekkalemsayisi, rather than only
        ' the unchecked ones.
        checkBoxToplnmamislar.Checked = False

        If tabloToplanmayanlar.Rows.Count > 0 Then

            If MessageBox.Show(tabloToplanmayanlar.Rows.Count.ToString + " Adet Toplanmayan Ürün Var Toplanmayan Listesini İncelediniz mi? Devam Edilsin mi?", "Dikkat.", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

        End If

        ' Column 0 of the grid is DURUM under the style set by listele. listele rewrites loaded
        ' rows to "Yüklendi.", so only unchecked rows still read "0". For example, with 10 lines
        ' of which 7 are loaded, the count is 3.
        If MessageBox.Show("Yükleme Kontrolü Tamamlanacak.Onaylıyormusunuz?", "Dikkat.", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

            Dim satır18566 As Integer = 0
            ' Math.Min keeps the index inside both the grid's rows and the line count received
            ' from the centre.
            For row As Integer = 0 To Math.Min(yuklenecekkalemsayisi, CType(dataGrid_URUN.DataSource, DataTable).Rows.Count) - 1
                Dim kontroledilmis18566 As String = dataGrid_URUN.Item(row, 0).ToString
                If kontroledilmis18566 = "0" Then satır18566 = satır18566 + 1
            Next
            If satır18566 > 0 Then
                If MessageBox.Show(satır18566.ToString + " Kalem Kontrol Edilmeyen Ürünler Var.Kontrol Tamamlansın mı", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If

            merkeze_aktar()
        End If

    End Sub
    ''' <summary>
    ''' Reads the slip's local rows (line ref, state, loaded and ordered amounts) and sends them
    ''' with the header values to pda_yuklemekontrol_bilgi_al. Only when that returns True are the
    ''' local header (TBL_YUKLEME, matched on FISTUR) and detail rows deleted, the session form
    ''' refreshed and this form closed. On False or an exception the local data stays, so the
    ''' transfer can be repeated.
    ''' </summary>
    Private Sub merkeze_aktar()
        ''verileri terminalden firmaya aktar

        Dim table As New System.Data.DataTable("tablom")

        'terminaldeki verileri bir tabloya al.
        Dim adapter As SqlCeDataAdapter = New SqlCeDataAdapter("SELECT LINE_LOGREF,DURUM,YUKLENENMIKTAR,MIKTAR FROM TBL_YUKLEMEDETAY WHERE FISLOGREF LIKE @P1 AND TUR LIKE @P2 ", baglantim)
        adapter.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_fislogref
        adapter.SelectCommand.Parameters.Add("@P2", SqlDbType.NVarChar).Value = gelen_tur
        Try
            adapter.Fill(table)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' If the local read fails, nothing is sent to the centre.
            Exit Sub
        Finally
            CType(adapter.SelectCommand, IDisposable).Dispose()
            CType(adapter, IDisposable).Dispose()
        End Try

        'terminal tablosunu merkeze aktar.
        Try
            ' A session is opened before each service call throughout this form.
            depo_webservis.OturumAc()
            If depo_webservis.pda_yuklemekontrol_bilgi_al(table, gelen_tur, gelen_fislogref, TerminalAdi, KullaniciAdi, FirmaNo, DonemNo, gelenPlaka, gelenYuklemeNo, gelenSoforKod, logo) = True Then

                'terminaldeki verileri sil
                Dim SILKOMUT As New SqlCeCommand
                SILKOMUT.Connection = baglantim
                SILKOMUT.CommandText = "DELETE FROM TBL_YUKLEME WHERE FISLOGREF LIKE @P1 AND FISTUR LIKE @P2  "
                SILKOMUT.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_fislogref
                SILKOMUT.Parameters.Add("@P2", SqlDbType.NVarChar).Value = gelen_tur
                ' The second delete, the refresh and Me.Close sit in Finally blocks, so they run
                ' even if the first delete throws; that exception then reaches the outer Catch and
                ' is shown as a connection message.
                Try
                    SILKOMUT.ExecuteNonQuery()
                Finally
                    SILKOMUT.Dispose()
                    Dim SILKOMUT2 As New SqlCeCommand
                    SILKOMUT2.Connection = baglantim
                    SILKOMUT2.CommandText = "DELETE FROM TBL_YUKLEMEDETAY WHERE FISLOGREF LIKE @P1 AND TUR LIKE @P2  "
                    SILKOMUT2.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_fislogref
                    SILKOMUT2.Parameters.Add("@P2", SqlDbType.NVarChar).Value = gelen_tur
                    Try
                        SILKOMUT2.ExecuteNonQuery()
                    Finally
                        SILKOMUT2.Dispose()


                        gelenaracyuklemeoturum.yenile()
                        Me.Close()
                    End Try
                End Try
            Else
                MessageBox.Show("Dikkat Merkeze Aktarımda Hata!!!")
            End If
        Catch ex As Exception
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı! " & ex.ToString, "Dikkat!")
        End Try

    End Sub
    ''' <summary>
    ''' Fetches the slip's lines and the unpicked list from the centre, then looks for local rows of
    ''' the same slip. With no local rows, every line is inserted with DURUM 0. With local rows, the
    ''' user may keep them and their check state (Yes), or delete and reload them from the centre
    ''' (No). If the first fetch fails the method returns at once, so the grid shows whatever is
    ''' stored locally.
    ''' </summary>
    Private Sub merkezden_yukleme_al()

        Dim dtUruns As New System.Data.DataTable
        Try
            depo_webservis.OturumAc()
            dtUruns = depo_webservis.pda_AracaYuklemeKontrolFisDetayiGetir(gelen_tur, gelen_fislogref, FirmaNo)
        Catch
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı!", "Bağlantı Hatası!")
            Exit Sub
        End Try

        Try
            ' A failure here only warns; tabloToplanmayanlar keeps its previous contents and the
            ' load continues.
            tabloToplanmayanlar = depo_webservis.pda_AracaYuklemeFisDetayiGetirToplanmayanlar(gelen_tur, gelen_fislogref, FirmaNo)
        Catch
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı Toplanmayan Ürünlerin Kontrolu Alınamdı!", "Bağlantı Hatası!")
        End Try
        ' Set even when dtUruns is the empty table left by a failed fetch, in which case it is 0.
        yuklenecekkalemsayisi = dtUruns.Rows.Count
        Dim tablokontrol As New System.Data.DataTable
        ' The existing-rows check matches FISLOGREF and TUR, as the delete below does.
        Dim adapter As SqlCeDataAdapter = New SqlCeDataAdapter("SELECT URUNAD,MIKTAR,CARPAN,BARKOD1,BARKOD2,ID,DURUM,MIKTAR/CARPAN AS [KOLI],BRM1,BRM2 FROM TBL_YUKLEMEDETAY WHERE FISLOGREF LIKE @P1 AND TUR LIKE @P2 ", baglantim)
        adapter.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_fislogref
        adapter.SelectCommand.Parameters.Add("@P2", SqlDbType.NVarChar).Value = gelen_tur
        Try
            adapter.Fill(tablokontrol)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            CType(adapter.SelectCommand, IDisposable).Dispose()
            CType(adapter, IDisposable).Dispose()
        End Try
        Dim yuklemesayisi As Boolean = False
        If tablokontrol.Rows.Count > 0 Then
            yuklemesayisi = True
        End If

        If yuklemesayisi = True Then
            ' Rows are compared by count only. For example, 12 stored lines against 14 from the
            ' centre gives this warning, and the user can still choose to continue.
            If tablokontrol.Rows.Count <> dtUruns.Rows.Count Then
                MessageBox.Show("Bu Yüklemenin Önceki Kaydından Sonra İçinde Değişiklikler Yapılmış! " & vbLf & _
                 " Yüklemeyi Yeniden Yapınız! Kayıttan Devam Etmeniz Yüklemede Eksik Veya Fazla Ürün Yüklenmesine Sebep Olabilir.", "Dikkat!")
            End If
        End If

        If yuklemesayisi = True Then
            ' Choosing No discards all check progress for this slip and rebuilds the rows from the
            ' centre's list.
            If MessageBox.Show("Bu Yükleme Önceden Kayıt Edilmiş Devam Etmek İstiyormusunuz?", "Dikkat", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Dim SILKOMUT As New SqlCeCommand
                SILKOMUT.Connection = baglantim
                SILKOMUT.CommandText = "DELETE FROM TBL_YUKLEMEDETAY WHERE FISLOGREF LIKE @P1 AND TUR LIKE @P2  "
                SILKOMUT.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_fislogref
                SILKOMUT.Parameters.Add("@P2", SqlDbType.NVarChar).Value = gelen_tur
                Try
                    SILKOMUT.ExecuteNonQuery()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                    SILKOMUT.Dispose()
                End Try

                ' Column positions in the centre's table are 0 line ref, 1 product code, 2 name, 3
                ' and 4 barcodes, 5 quantity, 6 multiplier, 7 and 8 units, 10 carton multiplier
                ' and 11 a third barcode; index 9 is not read. Each guarded read keeps its default
                ' ("" or 1) when the value is missing or unparsable, so a quantity of "abc" is
                ' stored as 1. The unit reads at 7 and 8 are unguarded and throw out of the method
                ' if those columns are absent.
                For i As Integer = 0 To dtUruns.Rows.Count - 1
                    Dim urun_kodu As String = ""
                    Dim urun_ismi As String = ""
                    Dim urun_barkod1 As String = ""
                    Dim urun_barkod2 As String = ""
                    Dim urun_miktar As Double = 1
                    Dim urun_carpan As Double = 1
                    Dim urun_line_logref As String = ""
                    Dim urun_kontrolmiktari As Double = 1
                    Dim brm1 As String = ""
                    Dim brm2 As String = ""
                    Dim urun_barkod3_ As String = ""

                    Try
                        urun_line_logref = dtUruns.Rows(i).Item(0).ToString
                    Catch
                    End Try
                    Try
                        urun_kodu = dtUruns.Rows(i).Item(1).ToString
                    Catch
                    End Try
                    Try
                        urun_ismi = dtUruns.Rows(i).Item(2).ToString
                    Catch
                    End Try


                    Try
                        urun_miktar = Convert.ToDouble(dtUruns.Rows(i).Item(5).ToString)
                    Catch
                    End Try
                    Try
                        urun_carpan = Convert.ToDouble(dtUruns.Rows(i).Item(6).ToString)
                    Catch
                    End Try
                    brm1 = dtUruns.Rows(i).Item(7).ToString
                    brm2 = dtUruns.Rows(i).Item(8).ToString
                    Try
                        urun_kontrolmiktari = Convert.ToDouble(dtUruns.Rows(i).Item(10).ToString)
                    Catch
                    End Try

                    Try
                        urun_barkod1 = dtUruns.Rows(i).Item(3).ToString
                    Catch
                    End Try
                    Try
                        urun_barkod2 = dtUruns.Rows(i).Item(4).ToString
                    Catch
                    End Try
                    Try
                        urun_barkod3_ = dtUruns.Rows(i).Item(11).ToString
                    Catch
                    End Try

                    Dim sonkomut As New SqlCeCommand

                    sonkomut.Connection = baglantim
                    ' DURUM is inserted as 0, which is the state urun_bul searches for and listele
                    ' shows as unchecked.
                    sonkomut.CommandText = "INSERT INTO TBL_YUKLEMEDETAY (FISLOGREF,MIKTAR,URUNKOD,URUNAD,BARKOD1,BARKOD2,DURUM,CARPAN,LINE_LOGREF,TUR,BRM1,BRM2,KOLICARPAN,BARKOD3) " & _
                        "VALUES (@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11,@P12,@P13,@P14)"

                    sonkomut.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_fislogref
                    sonkomut.Parameters.Add("@P2", SqlDbType.Float).Value = urun_miktar
                    sonkomut.Parameters.Add("@P3", SqlDbType.NVarChar).Value = urun_kodu
                    sonkomut.Parameters.Add("@P4", SqlDbType.NVarChar).Value = urun_ismi
                    sonkomut.Parameters.Add("@P5", SqlDbType.NVarChar).Value = urun_barkod1
                    sonkomut.Parameters.Add("@P6", SqlDbType.NVarChar).Value = urun_barkod2
                    sonkomut.Parameters.Add("@P7", SqlDbType.NVarChar).Value = 0
                    sonkomut.Parameters.Add("@P8", SqlDbType.Float).Value = urun_carpan
                    sonkomut.Parameters.Add("@P9", SqlDbType.NVarChar).Value = urun_line_logref
                    sonkomut.Parameters.Add("@P10", SqlDbType.NVarChar).Value = gelen_tur
                    sonkomut.Parameters.Add("@P11", SqlDbType.NVarChar).Value = brm1
                    sonkomut.Parameters.Add("@P12", SqlDbType.NVarChar).Value = brm2
                    sonkomut.Parameters.Add("@P13", SqlDbType.Float).Value = urun_kontrolmiktari
                    sonkomut.Parameters.Add("@P14", SqlDbType.NVarChar).Value = urun_barkod3_

                    ' Insert errors are shown to the user, so a line that fails to insert is
                    ' reported.
                    Try
                        sonkomut.ExecuteNonQuery()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    Finally
                        sonkomut.Dispose()
                        sonkomut = Nothing
                    End Try
                Next
            End If
        Else
            ' Same column mapping and defaults as the reload branch above, used when no local rows
            ' exist yet.
            For i As Integer = 0 To dtUruns.Rows.Count - 1
                Dim urun_kodu As String = ""
                Dim urun_ismi As String = ""
                Dim urun_barkod1 As String = ""
                Dim urun_barkod2 As String = ""
                Dim urun_miktar As Double = 1
                Dim urun_carpan As Double = 1
                Dim brm1 As String = ""
                Dim brm2 As String = ""
                Dim urun_line_logref As String = ""
                Dim urun_kontrolmiktari As Double = 1
                Dim urun_barkod3_ As String = ""
                Try
                    urun_line_logref = dtUruns.Rows(i).Item(0).ToString
                Catch
                End Try
                Try
                    urun_kodu = dtUruns.Rows(i).Item(1).ToString
                Catch
                End Try
                Try
                    urun_ismi = dtUruns.Rows(i).Item(2).ToString
                Catch
                End Try


                Try
                    urun_miktar = Convert.ToDouble(dtUruns.Rows(i).Item(5).ToString)
                Catch
                End Try
                Try
                    urun_carpan = Convert.ToDouble(dtUruns.Rows(i).Item(6).ToString)
                Catch
                End Try
                brm1 = dtUruns.Rows(i).Item(7).ToString
                brm2 = dtUruns.Rows(i).Item(8).ToString
                Try
                    urun_kontrolmiktari = Convert.ToDouble(dtUruns.Rows(i).Item(10).ToString)
                Catch
                End Try
                Try
                    urun_barkod3_ = dtUruns.Rows(i).Item(11).ToString
                Catch
                End Try
                Try
                    urun_barkod1 = dtUruns.Rows(i).Item(3).ToString
                Catch
                End Try
                Try
                    urun_barkod2 = dtUruns.Rows(i).Item(4).ToString
                Catch
                End Try

                Dim sonkomut As New SqlCeCommand

                sonkomut.Connection = baglantim
                sonkomut.CommandText = "INSERT INTO TBL_YUKLEMEDETAY (FISLOGREF,MIKTAR,URUNKOD,URUNAD,BARKOD1,BARKOD2,DURUM,CARPAN,LINE_LOGREF,TUR,BRM1,BRM2,KOLICARPAN,BARKOD3) " & _
                    "VALUES (@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11,@P12,@P13,@P14)"

                sonkomut.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_fislogref
                sonkomut.Parameters.Add("@P2", SqlDbType.Float).Value = urun_miktar
                sonkomut.Parameters.Add("@P3", SqlDbType.NVarChar).Value = urun_kodu
                sonkomut.Parameters.Add("@P4", SqlDbType.NVarChar).Value = urun_ismi
                sonkomut.Parameters.Add("@P5", SqlDbType.NVarChar).Value = urun_barkod1
                sonkomut.Parameters.Add("@P6", SqlDbType.NVarChar).Value = urun_barkod2
                sonkomut.Parameters.Add("@P7", SqlDbType.NVarChar).Value = 0
                sonkomut.Parameters.Add("@P8", SqlDbType.Float).Value = urun_carpan
                sonkomut.Parameters.Add("@P9", SqlDbType.NVarChar).Value = urun_line_logref
                sonkomut.Parameters.Add("@P10", SqlDbType.NVarChar).Value = gelen_tur
                sonkomut.Parameters.Add("@P11", SqlDbType.NVarChar).Value = brm1
                sonkomut.Parameters.Add("@P12", SqlDbType.NVarChar).Value = brm2
                sonkomut.Parameters.Add("@P13", SqlDbType.Float).Value = urun_kontrolmiktari
                sonkomut.Parameters.Add("@P14", SqlDbType.NVarChar).Value = urun_barkod3_

                Try
                    sonkomut.ExecuteNonQuery()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                    sonkomut.Dispose()
                    sonkomut = Nothing
                End Try
            Next

        End If

    End Sub
    ''' <summary>
    ''' Builds the grid query for this slip. When logo is True the second-unit column KOLI divides
    ''' MIKTAR by KOLICARPAN, otherwise by CARPAN; for example, MIKTAR 48 with a divisor of 12 shows
    ''' 4.00. With the filter box checked only DURUM=0 rows are listed, and ORDER BY ID keeps the
    ''' row order stable between refreshes.
    ''' </summary>
    Private Sub listele(ByVal ilklistele As Boolean)
        Dim listeleKomut As String = "SELECT "
        If logo = True Then
            listeleKomut = listeleKomut & "URUNAD,MIKTAR,CARPAN,BARKOD1,BARKOD2,ID,DURUM,MIKTAR/KOLICARPAN AS [KOLI],BRM1,BRM2 FROM TBL_YUKLEMEDETAY "
        Else
            listeleKomut = listeleKomut & "URUNAD,MIKTAR,CARPAN,BARKOD1,BARKOD2,ID,DURUM,MIKTAR/CARPAN AS [KOLI],BRM1,BRM2 FROM TBL_YUKLEMEDETAY "
        End If

        listeleKomut = listeleKomut & "WHERE FISLOGREF LIKE @P1 AND TUR LIKE @P2  "
        listeleKomut = listeleKomut + ""

        If checkBoxToplnmamislar.Checked = True Then listeleKomut = listeleKomut + " AND DURUM=0"
        listeleKomut = listeleKomut + " ORDER BY ID"

        Dim adapter As SqlCeDataAdapter = New SqlCeDataAdapter(listeleKomut, baglantim)
        adapter.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_fislogref
        adapter.SelectCommand.Parameters.Add("@P2", SqlDbType.NVarChar).Value = gelen_tur
        Dim tablo1 As New DataTable
        Try
            adapter.Fill(tablo1)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            CType(adapter.SelectCommand, IDisposable).Dispose()
            CType(adapter, IDisposable).Dispose()
        End Try

        ' Only styled columns are shown, in the order DURUM, URUNAD, MIKTAR, KOLI, BARKOD1, ID,
        ' BRM1, BRM2. buttonSeciliKontrol and buttonKontrolIptali read the ID at grid column 5, so
        ' this order must be kept. BRM1 and BRM2 end up with width 0, which hides them.
        dataGrid_URUN.DataSource = tablo1
        Dim aTableStyle As New System.Windows.Forms.DataGridTableStyle
        dataGrid_URUN.TableStyles.Clear()
        Dim column As New DataGridTextBoxColumn
        With column
            .MappingName = "DURUM"
            .Width = 45 ' gridin genişligine ayarla
            .HeaderText = "Durum"
            aTableStyle.GridColumnStyles.Add(column)
        End With
        Dim column1 As New DataGridTextBoxColumn
        With column1
            .MappingName = "URUNAD"
            .HeaderText = "Ürün Adı"
            .Width = 280
            aTableStyle.GridColumnStyles.Add(column1)
        End With
        Dim column2 As New DataGridTextBoxColumn
        With column2
            .MappingName = "MIKTAR"
            .HeaderText = "1.Brm"
            .Width = 50
            .Format = "N0"
            aTableStyle.GridColumnStyles.Add(column2)
        End With
        Dim column3 As New DataGridTextBoxColumn
        With column3
            .MappingName = "KOLI"
            .Width = 50
            .HeaderText = "2.Brm"
            .Format = "N2"
            aTableStyle.GridColumnStyles.Add(column3)
        End With
        Dim column4 As New DataGridTextBoxColumn
        With column4
            .MappingName = "BARKOD1"
            .Width = 75
            .HeaderText = "Barkod"
            aTableStyle.GridColumnStyles.Add(column4)
        End With

        Dim column5 As New DataGridTextBoxColumn
        With column5
            .MappingName = "ID"
            .Width = 5
            .HeaderText = "Ürün İd"
            aTableStyle.GridColumnStyles.Add(column5)
        End With
        Dim column6 As New DataGridTextBoxColumn
        With column6
            .MappingName = "BRM1"
            .Width = 5
            .HeaderText = "Birim1"
            .Width = 0
            aTableStyle.GridColumnStyles.Add(column6)
        End With
        Dim column7 As New DataGridTextBoxColumn
        With column7
            .MappingName = "BRM2"
            .Width = 5
            .HeaderText = "Birim2"
            .Width = 0
            aTableStyle.GridColumnStyles.Add(column7)
        End With
        dataGrid_URUN.TableStyles.Add(aTableStyle)

        'durumu 1 olan urunleri yüklendi olarak göster
        Dim barkodsuzlarsayisi As Integer = 0

        Dim barkodsuzlarvar As Boolean = False
        ' Index 6 of the query result is DURUM; the "Yüklendi." text changes only the grid's copy,
        ' not the stored value.
        For i As Integer = 0 To tablo1.Rows.Count - 1
            If tablo1.Rows(i).Item(6).ToString.Trim = "1" Then tablo1.Rows(i).Item(6) = "Yüklendi."
        Next

        ' On the first listing only, an empty BARKOD1 is filled from BARKOD2 in the grid copy, and
        ' rows with neither barcode are counted for a single warning.
        If ilklistele = True Then
            For i As Integer = 0 To tablo1.Rows.Count - 1

                If tablo1.Rows(i).Item(3).ToString.Trim = "" Then
                    If tablo1.Rows(i).Item(4).ToString.Trim = "" Then
                        barkodsuzlarsayisi = barkodsuzlarsayisi + 1
                        barkodsuzlarvar = True

                    Else
                        tablo1.Rows(i).Item(3) = tablo1.Rows(i).Item(4)
                    End If
                End If
            Next
            If barkodsuzlarvar = True Then
                MessageBox.Show(barkodsuzlarsayisi.ToString + " Adet Barkodu Bulunmayan Ürün Var!")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies six named columns of tabloToplanmayanlar into a fresh table for the second grid;
    ''' those column names must exist whenever the table has rows. Column 5 is URUNKOD, which
    ''' button1 reads. Returns the unpicked count after warning the user when it is above zero.
    ''' </summary>
    Private Function listeleToplanmayanlar() As Integer
        Dim tablo1 As New DataTable
        tablo1.Columns.Add("DURUM")
        tablo1.Columns.Add("URUNAD")
        tablo1.Columns.Add("MIKTAR")
        tablo1.Columns.Add("BARKOD1")
        tablo1.Columns.Add("KALEMBRM")
        tablo1.Columns.Add("URUNKOD")

        For i As Integer = 0 To tabloToplanmayanlar.Rows.Count - 1
            tablo1.Rows.Add()
            tablo1.Rows(i).Item("DURUM") = tabloToplanmayanlar.Rows(i).Item("DURUM")
            tablo1.Rows(i).Item("URUNAD") = tabloToplanmayanlar.Rows(i).Item("URUNAD")
            tablo1.Rows(i).Item("MIKTAR") = tabloToplanmayanlar.Rows(i).Item("MIKTAR")
            tablo1.Rows(i).Item("BARKOD1") = tabloToplanmayanlar.Rows(i).Item("BARKOD1")
            tablo1.Rows(i).Item("KALEMBRM") = tabloToplanmayanlar.Rows(i).Item("KALEMBRM")
            tablo1.Rows(i).Item("URUNKOD") = tabloToplanmayanlar.Rows(i).Item("URUNKOD")

        Next

      
        dataGridToplanmayan.DataSource = tablo1
        Dim aTableStyle As New System.Windows.Forms.DataGridTableStyle
        dataGridToplanmayan.TableStyles.Clear()
        Dim column As New DataGridTextBoxColumn
        With column
            .MappingName = "DURUM"
            .Width = 45 ' gridin genişligine ayarla
            .HeaderText = "Durum"
            aTableStyle.GridColumnStyles.Add(column)
        End With
        Dim column1 As New DataGridTextBoxColumn
        With column1
            .MappingName = "URUNAD"
            .HeaderText = "Ürün Adı"
            .Width = 300
            aTableStyle.GridColumnStyles.Add(column1)
        End With
        Dim column2 As New DataGridTextBoxColumn
        With column2
            .MappingName = "MIKTAR"
            .HeaderText = "1.Brm"
            .Width = 50
            .Format = "N0"
            aTableStyle.GridColumnStyles.Add(column2)
        End With
       
        Dim column4 As New DataGridTextBoxColumn
        With column4
            .MappingName = "BARKOD1"
            .Width = 75
            .HeaderText = "Barkod"
            aTableStyle.GridColumnStyles.Add(column4)
        End With

        Dim column6 As New DataGridTextBoxColumn
        With column6
            .MappingName = "KALEMBRM"
            .Width = 5
            .HeaderText = "Birim1"
            .Width = 0
            aTableStyle.GridColumnStyles.Add(column6)
        End With
        Dim column7 As New DataGridTextBoxColumn
        With column7
            .MappingName = "URUNKOD"
            .Width = 10
            .HeaderText = "Urun Kodu"
            .Width = 0
            aTableStyle.GridColumnStyles.Add(column7)
        End With
        dataGridToplanmayan.TableStyles.Add(aTableStyle)

        If tabloToplanmayanlar.Rows.Count > 0 Then
            MessageBox.Show(tabloToplanmayanlar.Rows.Count.ToString + " Adet Toplanmayan Veya Hatalı Toplanan Ürün Var!")
        End If
        Return tabloToplanmayanlar.Rows.Count
    End Function
    ''' <summary>
    ''' With idyegorebul True it matches the given ID; otherwise it ignores id and wraps
    ''' textBox_barkod in % wildcards against the three barcodes and the product code, so "123" also
    ''' matches "0012345". Only DURUM=0 rows of this slip are searched, so an already loaded line is
    ''' reported as not on the list.
    ''' </summary>
    Private Sub urun_bul(ByVal id As String, ByVal idyegorebul As Boolean)

        ' Opens the shared connection if it is closed; the other methods here use it without
        ' checking.
        If Frm_Menu.baglantim.State.ToString = "Closed" Then
            Frm_Menu.baglantim.Open()
        End If
        Dim ARASTABLO As New DataTable
        Dim halihazirda_bagliyim As String

        If idyegorebul = True Then
            halihazirda_bagliyim = "ID LIKE @P2"
        Else
            halihazirda_bagliyim = " BARKOD1  LIKE @P2 OR BARKOD2  LIKE @P3 OR BARKOD3  LIKE @P4  OR URUNKOD LIKE @P5  "
        End If
        Dim ARASADAPTER As SqlCeDataAdapter = New SqlCeDataAdapter("SELECT  URUNKOD,URUNAD,MIKTAR,CARPAN,DURUM,ID,BRM1,BRM2,KOLICARPAN FROM TBL_YUKLEMEDETAY  " & _
                                                                   "WHERE FISLOGREF LIKE @P1 AND TUR LIKE @P6 AND DURUM=0 AND(" + halihazirda_bagliyim + " ) ", baglantim)
        ARASADAPTER.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar, 4000).Value = gelen_fislogref
        ARASADAPTER.SelectCommand.Parameters.Add("@P6", SqlDbType.NVarChar, 4000).Value = gelen_tur
        If idyegorebul = True Then
            ARASADAPTER.SelectCommand.Parameters.Add("@P2", SqlDbType.NVarChar, 4000).Value = id
        Else
            Dim aranan As String = "%" + textBox_barkod.Text + "%"
            ARASADAPTER.SelectCommand.Parameters.Add("@P2", SqlDbType.NVarChar, 4000).Value = aranan
            ARASADAPTER.SelectCommand.Parameters.Add("@P3", SqlDbType.NVarChar, 4000).Value = aranan
            ARASADAPTER.SelectCommand.Parameters.Add("@P4", SqlDbType.NVarChar, 4000).Value = aranan
            ARASADAPTER.SelectCommand.Parameters.Add("@P5", SqlDbType.NVarChar, 4000).Value = aranan
        End If
        ARASADAPTER.SelectCommand.Prepare()

        Try
            ARASADAPTER.Fill(ARASTABLO)
        Finally
            CType(ARASADAPTER.SelectCommand, IDisposable).Dispose()
            CType(ARASADAPTER, IDisposable).Dispose()
        End Try

        ' No match clears the entry and resets the saved ID, so a later save cannot update a
        ' previously found row by mistake.
        If ARASTABLO.Rows.Count < 1 Then
            textBox_adet.Text = "0"
            textBox_koli.Text = "0"
            textBox_adi.Text = "Bu Ürün Sevk Edilecek Listesinde Yok!!!"
            textBox_adi.BackColor = Color.Red
            textBox_adi.ForeColor = Color.White
            kontrolEdilenId = ""
            kontrolEdilenCarpan = 1
            Exit Sub
        End If

        ' The first matching row is used. After it is saved its DURUM becomes 1, so scanning the
        ' same barcode again finds the next matching line.
        If ARASTABLO.Rows.Count > 1 Then
            MessageBox.Show("Dikkat Fişte Bu Barkodlu Üründen Birden Fazla Satırda Var.", "Dikkat Önemli!!!")
            MessageBox.Show("Kontrol Et.Bedelsiz Satırı Var İse Kalan Kısmı 2.Kez Okut.", "Dikkat Önemli!!!")
        End If


        buttonKaydet.Enabled = True
        Dim toplamstokmik As Decimal = 0
        textBox_adi.BackColor = Color.White
        textBox_adi.ForeColor = Color.Black
        textBox_adi.Text = ARASTABLO.Rows(0).Item(1).ToString
        kontrolEdilenId = ARASTABLO.Rows(0).Item(5).ToString
        textBox_Kodu.Text = ARASTABLO.Rows(0).Item(0).ToString
        labelbrm1.Text = ARASTABLO.Rows(0).Item(6).ToString
        labelbrm2.Text = ARASTABLO.Rows(0).Item(7).ToString
        Try
            toplamstokmik = Convert.ToDecimal(ARASTABLO.Rows(0).Item(2).ToString)
        Catch
        End Try

        Dim carpan As Decimal
        Try
            carpan = Convert.ToDecimal(ARASTABLO.Rows(0).Item(3).ToString)
            kontrolEdilenCarpan = Convert.ToDouble(ARASTABLO.Rows(0).Item(3).ToString)
        Catch
            kontrolEdilenCarpan = 1
            carpan = 1
        End Try


        Dim kolicarpani As Decimal = 1

        Try
            kolicarpani = Convert.ToDecimal(ARASTABLO.Rows(0).Item(8).ToString)
        Catch
        End Try

        ' A carton multiplier of 0 leaves the carton amount blank instead of dividing by zero.
        textBoxKoliIci.Text = kolicarpani.ToString("N0")
        If kolicarpani <> 0 Then
            textBoxKolimiktar.Text = (toplamstokmik / kolicarpani).ToString("N2")
        Else
            textBoxKolimiktar.Text = ""
        End If

        ' Splits the total into whole cartons and leftover units. For example, MIKTAR 50 with
        ' CARPAN 12 gives 4.1666…, so the cartons box shows 4 and the units box
        ' round(0.1666…×12)=2. A CARPAN of 0 makes the division throw, and the Catch then shows 0
        ' cartons and the full total as units; a negative total shows 0 in both.
        Try
            Dim toplamkoli As Decimal = Convert.ToDecimal(toplamstokmik / carpan)
            If toplamstokmik < 0 Then
                textBox_adet.Text = "0"
                textBox_koli.Text = "0"
            Else
                textBox_koli.Text = Decimal.Floor(toplamkoli).ToString  'tam kısmını al
                Dim sede As String = Decimal.Round((toplamkoli - Decimal.Floor(toplamkoli)) * carpan, 0).ToString ' kalan kolideki adedi al içinde paket olsa bile.
                textBox_adet.Text = sede
            End If
        Catch
            textBox_koli.Text = "0"
            textBox_adet.Text = toplamstokmik.ToString()
        End Try

      
    End Sub

    ''' <summary>
    ''' Each scan replaces the search text, searches by barcode and switches to the entry tab.
    ''' </summary>
    Private Sub brc_BarcodeReadEvent(ByVal sender As Object, ByVal bre As Intermec.DataCollection.BarcodeReadEventArgs)
        textBox_barkod.Text = bre.strDataBuffer
        urun_bul("", False)
        tabControl1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Releases the scanner when the form closes; errors, such as brc already being Nothing, are
    ''' ignored.
    ''' </summary>
    Private Sub Frm_UrunKabul_Closing(ByVal sender As Object, _
    ByVal e As CancelEventArgs)
        Try
            brc.Dispose()
            brc = Nothing
        Catch
        End Try
       
    End Sub

    Private Sub button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        urun_bul("", False)
    End Sub

    Private Sub listView_Urunler_alim_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Turns the entry boxes back into units: cartons × kontrolEdilenCarpan + units, so 4 cartons
    ''' of 12 plus 2 gives 50. A box that does not parse adds nothing. The row with kontrolEdilenId
    ''' is then marked DURUM=1 with that amount.
    ''' </summary>
    Private Sub buttonKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim toplamyuklenenmiktar As Double = 0
        Try
            toplamyuklenenmiktar = toplamyuklenenmiktar + Convert.ToDouble(textBox_koli.Text) * kontrolEdilenCarpan
        Catch
        End Try
        Try
            toplamyuklenenmiktar = toplamyuklenenmiktar + Convert.ToDouble(textBox_adet.Text)
        Catch
        End Try

        Dim KAYNAKYAZ As New SqlCeCommand
        KAYNAKYAZ.Connection = baglantim
        KAYNAKYAZ.CommandText = "UPDATE TBL_YUKLEMEDETAY SET YUKLENENMIKTAR=@P1,DURUM=1 WHERE ID LIKE @P2 "
        KAYNAKYAZ.Parameters.Add("@P1", SqlDbType.Float).Value = toplamyuklenenmiktar
        KAYNAKYAZ.Parameters.Add("@P2", SqlDbType.NVarChar).Value = kontrolEdilenId

        ' If the update throws, the command is dropped without a message. The Finally still
        ' relists, disables saving until the next search, and moves to the list tab when rows are
        ' visible.
        Try
            KAYNAKYAZ.ExecuteNonQuery()
        Catch
            KAYNAKYAZ = Nothing
        Finally
            If KAYNAKYAZ IsNot Nothing Then KAYNAKYAZ.Dispose()
            KAYNAKYAZ = Nothing
          
            listele(False)
            buttonKaydet.Enabled = False
            If dataGrid_URUN.VisibleRowCount > 0 Then
                tabControl1.SelectedIndex = 1
            End If
        End Try
    End Sub


    Private Sub listView_urunler_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Reports the cancellation to the centre, reopens the session list and closes, while the local
    ''' rows stay in place. menuItem1 is the variant that also deletes them.
    ''' </summary>
    Private Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ''kontrolü iptal et
        If MessageBox.Show("Yükleme Kontrolünü İptal Etmek İstiyormusunuz?", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            MerkezeYuklemeyiIptalEttiBilgisiVer()
            Dim yenikontrol As New Frm_YuklemeKontrolOturumagore
            yenikontrol.Show()
            Me.Close()

        End If
    End Sub

    ''' <summary>
    ''' Reads the ID from grid column 5 of the current row and searches by that ID. Because urun_bul
    ''' only finds DURUM=0 rows, a loaded row shows the not-on-list message.
    ''' </summary>
    Private Sub buttonSeciliKontrol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim aktifsatirsayisi = dataGrid_URUN.CurrentCell.RowNumber
        Dim aktifsatislogrefi As String

        aktifsatislogrefi = dataGrid_URUN.Item(aktifsatirsayisi, 5).ToString
        urun_bul(aktifsatislogrefi, True)
        tabControl1.SelectedIndex = 0

    End Sub


    ''' <summary>
    ''' Reports the cancellation through pda_YuklemeKontrolu_Yuklenmedi_KonumaAl. A False result or
    ''' an exception only shows a message, and the callers carry on regardless.
    ''' </summary>
    Private Sub MerkezeYuklemeyiIptalEttiBilgisiVer()
        Try
            depo_webservis.OturumAc()
            If depo_webservis.pda_YuklemeKontrolu_Yuklenmedi_KonumaAl(gelen_tur, gelen_fislogref, FirmaNo) = False Then
                MessageBox.Show("Hata Oluştu :" & gelen_no & " Nolu Belgeyi ")
            End If
        Catch
            MessageBox.Show("Hata Oluştu : Bağlantı Hatası !")
        End Try
    End Sub
    ''' <summary>
    ''' After reporting to the centre, deletes this slip's local detail rows, leaving TBL_YUKLEME
    ''' untouched. The Finally closes the form even if the delete throws.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ''yükleme Görevini iptal et
        If MessageBox.Show("Yüklemeyi İptal Etmek İstiyormusunuz?", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

            MerkezeYuklemeyiIptalEttiBilgisiVer()

            Dim SILKOMUT As New SqlCeCommand
            SILKOMUT.Connection = baglantim
            SILKOMUT.CommandText = "DELETE FROM TBL_YUKLEMEDETAY WHERE FISLOGREF LIKE @P1 AND TUR LIKE @P2  "
            SILKOMUT.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_fislogref
            SILKOMUT.Parameters.Add("@P2", SqlDbType.NVarChar).Value = gelen_tur
            Try
                SILKOMUT.ExecuteNonQuery()
            Finally
                SILKOMUT.Dispose()
                Me.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same as menuItem5 but without a confirmation prompt: it reports the cancellation, reopens
    ''' the session list and keeps the local rows.
    ''' </summary>
    Private Sub menuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MerkezeYuklemeyiIptalEttiBilgisiVer()
        Dim yenifis As New Frm_YuklemeKontrolOturumagore
        yenifis.Show()
        Me.Close()
    End Sub

    Private Sub textBox_barkod_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub buttonKontrolIptali_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub checkBox1_CheckStateChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Any change to the filter box reloads the grid. With the filter on, grid row numbers refer to
    ''' unchecked rows only.
    ''' </summary>
    Private Sub checkBoxToplnmamislar_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        listele(False)
    End Sub

    ''' <summary>
    ''' Undoes a check by resetting the current row's amount and DURUM to 0, so urun_bul can find it
    ''' again. An update error is dropped without a message, and the grid is relisted either way.
    ''' </summary>
    Private Sub buttonKontrolIptali_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim aktifsatirsayisi = dataGrid_URUN.CurrentCell.RowNumber
        Dim satirid As String

        satirid = dataGrid_URUN.Item(aktifsatirsayisi, 5).ToString


        Dim KAYNAKYAZ As New SqlCeCommand
        KAYNAKYAZ.Connection = baglantim
        KAYNAKYAZ.CommandText = "UPDATE TBL_YUKLEMEDETAY SET YUKLENENMIKTAR=0,DURUM=0 WHERE ID LIKE @P1 "
        KAYNAKYAZ.Parameters.Add("@P1", SqlDbType.NVarChar).Value = satirid

        Try
            KAYNAKYAZ.ExecuteNonQuery()
        Catch
            KAYNAKYAZ = Nothing
        Finally
            If KAYNAKYAZ IsNot Nothing Then KAYNAKYAZ.Dispose()
           
            listele(False)
 End Try
    End Sub

    ''' <summary>
    ''' Queries the centre for the stock of the product selected in the unpicked grid (URUNKOD at
    ''' column 5) in warehouse ambar1. Column 0 of the result is shown as is, and column 0 minus
    ''' column 1 is shown followed by the text in column 2; for example, 100 and 30 with "AD" show
    ''' "70AD". An empty result leaves both boxes unchanged.
    ''' </summary>
    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim aktifsatirsayisi = dataGridToplanmayan.CurrentCell.RowNumber
        Dim aktifsatisurunkodu As String

        Dim tablostok As DataTable
        aktifsatisurunkodu = dataGridToplanmayan.Item(aktifsatirsayisi, 5).ToString
        Try
            depo_webservis.OturumAc()
            tablostok = New DataTable
            tablostok = depo_webservis.pda_GuncelStokSorgulama(ambar1, aktifsatisurunkodu, logo, FirmaNo)
            If tablostok.Rows.Count <= 0 Then Exit Sub
            Dim ticaristok As Double = 0
            Try
                ticaristok = Convert.ToDouble(tablostok.Rows(0).Item(0).ToString())
            Catch
            End Try
            textBoxTicari.Text = ticaristok.ToString("N0")
            Dim hareketistok As Double = 0
            Try

                hareketistok = Convert.ToDouble(tablostok.Rows(0).Item(1).ToString())

            Catch
            End Try
            textBoxStokDurumuToplanmayan.Text = (ticaristok - hareketistok).ToString("N0") + tablostok.Rows(0).Item(2).ToString()
        Catch ex As Exception
            MessageBox.Show("Hata Oluştu : Bağlantı Hatası ! Hata Detayları : " + ex.ToString)
        End Try
    End Sub

  
  
End Class
