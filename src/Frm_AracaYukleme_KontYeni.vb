' Runs the vehicle-loading check for one loading slip on a handheld scanner by comparing scanned
' products against the slip's lines. On load it pulls the slip detail from the central web service
' into the local SQL CE table TBL_YUKLEMEDETAY, or resumes an earlier local copy. It then lists
' those lines and the separately fetched not-collected items in two grids. Each scan or grid
' selection goes through urun_bul, which fills the entry fields and stores the matched line in
' kontrolEdilenId and kontrolEdilenCarpan; buttonKaydet_Click then writes the entered quantity
' back and marks the line loaded. Completing the loading sends the local lines to the server and
' deletes them, while the cancel menus notify the server instead; the shared gelen_* fields must
' be set before the form loads, because the queries and service calls read them.
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.VisualBasic



Public Class Frm_AracaYukleme_KontYeni
        Inherits System.Windows.Forms.Form
        ''' <summary>
        ''' Created in the constructor and disposed when the form closes. It stays Nothing if
        ''' creating the reader throws.
        ''' </summary>
        Private brc As Intermec.DataCollection.BarcodeReader
        ''' <summary>
        ''' The gelen_* fields are Shared, so they hold the slip chosen by whichever form opened
        ''' this one and must be assigned before this form is shown. A new instance sees the values
        ''' the last opener wrote.
        ''' </summary>
        Public Shared gelen_no As String
        Public Shared gelen_tarih As Date
        Public Shared gelen_cari As String
     
        Public Shared gelen_adres As String
        Public Shared gelen_ililce As String
        Public Shared gelen_aciklama As String

        Public Shared gelen_tur As String
        ''' <summary>
        ''' Server key of the slip. Local TBL_YUKLEMEDETAY queries filter by it, and the delete
        ''' statements and transfer calls also match gelen_tur.
        ''' </summary>
        Public Shared gelen_fislogref As String
        ''' <summary>
        ''' gelenYuklemeNo, gelenPlaka and gelenSoforKod are only passed through to the server in
        ''' merkeze_aktar.
        ''' </summary>
        Public Shared gelenYuklemeNo As String
        Public Shared gelenPlaka As String
        Public Shared gelenSoforKod As String

        ''' <summary>
        ''' The session form that opened this one (Frm_AracaYuklemeOturumagore or
        ''' Frm_AracaYuklemeOturumagoreUrun_KontrolYok, both with a public yenile).
        ''' </summary>
        Public Shared gelenaracyuklemeoturum As Object

        ''' <summary>
        ''' Number of lines the server returned for the slip. It stays 0 if that fetch fails, and
        ''' then the completion check in menuItem4_Click counts no missing lines.
        ''' </summary>
        Private yuklenecekkalemsayisi As Int32
        ''' <summary>
        ''' ID of the line last matched by urun_bul. buttonKaydet_Click uses it to choose the row to
        ''' update, and "" means no line is selected.
        ''' </summary>
        Private kontrolEdilenId As String
        ''' <summary>
        ''' Box multiplier of the matched line. buttonKaydet_Click multiplies the box field by it to
        ''' turn boxes back into units, and it falls back to 1 when no line is matched or CARPAN
        ''' cannot be read.
        ''' </summary>
        Private kontrolEdilenCarpan As Double
        ''' <summary>
        ''' Items the server reports as not collected or wrongly collected. merkezden_yukleme_al
        ''' fills it, listeleToplanmayanlar shows it, and menuItem4_Click counts it again before
        ''' completion. It stays empty if that service call fails.
        ''' </summary>
        Dim tabloToplanmayanlar As New DataTable

        Public Sub New()
            InitializeComponent()
            Try
                ' If creating the reader throws, the empty catch still lets the form open, and
                ' products can then be searched by typing into textBox_barkod and pressing
                ' button3.
                brc = New Intermec.DataCollection.BarcodeReader()
                If brc IsNot Nothing Then
                    AddHandler brc.BarcodeRead, AddressOf brc_BarcodeReadEvent
                    ' Turns on threaded reading, so scans arrive through the BarcodeRead handler
                    ' wired on the line above.
                    brc.ThreadedRead(True)
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' The order matters. merkezden_yukleme_al must fill the local table before listele reads
        ''' it, and listele(True) is the call that fills blank barcodes for display and warns about
        ''' lines that have none.
        ''' </summary>
        Private Sub Frm_sayim_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.kontrolEdilenId = ""
            Me.kontrolEdilenCarpan = 1
            ' Saving stays disabled until urun_bul matches a line, so no update runs before a line
            ' is selected.
            buttonKaydet.Enabled = False
            Me.merkezden_yukleme_al()
            textBox_bilgicari.Text = gelen_cari
            dateTime_bilgitarih.Value = gelen_tarih
            textBox_bilgiaciklama.Text = gelen_aciklama
            text_bilgino.Text = gelen_no
            textBox_bilgiililce.Text = gelen_ililce
            Me.listele(True)
         
            Me.listeleToplanmayanlar()
        End Sub
        Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        End Sub
        Private Sub menuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.Close()
        End Sub

        ''' <summary>
        ''' Shadows the Visual Basic IsNumeric inside this class and accepts only what Integer.Parse
        ''' accepts. "12" gives True, while "1.5", "" and "3000000000" (beyond Int32) give False.
        ''' </summary>
        Public Function IsNumeric(ByVal strDeger As String) As Boolean
            Try
                Dim Deger As Integer = Integer.Parse(strDeger)
            Catch
                Return False
            End Try
            Return True
        End Function
        Private Sub text_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Shows the on-screen keyboard while a text field has focus. text_LostFocus hides it
            ' again.
            ınputPanel1.Enabled = True
        End Sub

        Private Sub text_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
            ınputPanel1.Enabled = False
        End Sub
        Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' Unchecking the filter raises CheckStateChanged, which relists all lines. The
            ' missing-count loop below then sees loaded and unloaded lines, not only the unloaded
            ' ones.
            checkBoxToplnmamislar.Checked = False
            ' First gate: the user is warned about items the server listed as not collected and
            ' can stop here.
            If tabloToplanmayanlar.Rows.Count > 0 Then

                If MessageBox.Show(tabloToplanmayanlar.Rows.Count.ToString() + " Adet Toplanmayan Ürün Var Toplanmayan Listesini İncelediniz mi? Devam Edilsin mi?", "Dikkat.", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = _
           DialogResult.No Then
                    Return
                End If

            End If
            ' Second gate: the user must confirm completion before anything is counted or sent.
            If MessageBox.Show("Yükleme Tamamlanacak.Onaylıyormusunuz?", "Dikkat.", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = _
            DialogResult.Yes Then


                Dim eksikler As Int32 = 0

                ' Counts rows whose first grid column, DURUM, still reads "0"; loaded lines show
                ' "Yüklendi." after listele. The bound is the smaller of the server line count and
                ' the grid row count. With 10 server lines and 8 grid rows only 8 are checked, and
                ' a failed server fetch (count 0) checks none.
                For x As Int32 = 0 To Math.Min(Me.yuklenecekkalemsayisi, CType(dataGrid_URUN.DataSource, DataTable).Rows.Count) - 1
                    If Me.dataGrid_URUN(x, 0).ToString() = "0" Then
                        eksikler += 1
                    End If

                Next

                If eksikler > 0 Then
                    If MessageBox.Show(eksikler.ToString() + " Kalem Yüklenmeyen Ürünler Var.Yüklensinmi", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                        Return
                    End If
                End If
                ' Reached only after both confirmations and, if lines are missing, a third Yes.
                Me.merkeze_aktar()

            End If
        End Sub

        ''' <summary>
        ''' Reads the loaded quantity and state of each local line of this slip and sends them, with
        ''' the slip and session identifiers, to the server. Only when the server returns True are
        ''' the local header and detail rows deleted, the opening form refreshed and this form
        ''' closed.
        ''' </summary>
        Private Sub merkeze_aktar()
            Dim tablom As New DataTable("tablom")
            Dim myAdapter As New SqlCeDataAdapter("SELECT LINE_LOGREF,DURUM,YUKLENENMIKTAR,MIKTAR FROM TBL_YUKLEMEDETAY WHERE FISLOGREF LIKE @FISLOGREF AND TUR LIKE @TUR ", Frm_Menu.baglantim)
            myAdapter.SelectCommand.Parameters.Add("@FISLOGREF", SqlDbType.NVarChar).Value = gelen_fislogref & ""
            myAdapter.SelectCommand.Parameters.Add("@TUR", SqlDbType.NVarChar).Value = gelen_tur & ""
            Try
                ' A failed read shows the error and stops before anything is sent.
                myAdapter.Fill(tablom)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            Finally
                myAdapter.SelectCommand.Dispose()
                myAdapter.Dispose()
            End Try
            Try
                Frm_Menu.depo_webservis.OturumAc()
                ' tablom carries LINE_LOGREF, DURUM, YUKLENENMIKTAR and MIKTAR for each line, so
                ' the server receives both the ordered and the loaded amounts.
                If Frm_Menu.depo_webservis.pda_yukleme_bilgi_al(tablom, gelen_tur, gelen_fislogref, Frm_Menu.TerminalAdi, Frm_Menu.KullaniciAdi, Frm_Menu.FirmaNo, Frm_Menu.DonemNo, gelenPlaka, gelenYuklemeNo, gelenSoforKod, Frm_Menu.Logo) Then
                    Dim komutSil As New SqlCeCommand
                    komutSil.Connection = Frm_Menu.baglantim
                    ' Deletes the local header of the slip once the server has accepted the data.
                    ' The detail rows are removed in the Finally below.
                    komutSil.CommandText = "DELETE FROM TBL_YUKLEME WHERE FISLOGREF LIKE @FISLOGREF AND FISTUR LIKE @TUR  "
                    komutSil.Parameters.Add("@FISLOGREF", SqlDbType.NVarChar).Value = gelen_fislogref & ""
                    komutSil.Parameters.Add("@TUR", SqlDbType.NVarChar).Value = gelen_tur & ""

                    Try


                        komutSil.ExecuteNonQuery()

                    Finally
                        ' The nested Finally blocks run the detail delete even if the header
                        ' delete throws, and run the refresh and Close even if the detail delete
                        ' throws. Such an exception then reaches the outer catch and is shown as a
                        ' connection message.
                        komutSil.Dispose()
                        'BURADA SİLİNİR
                        Dim komutSil2 As New SqlCeCommand
                        komutSil2.Connection = Frm_Menu.baglantim

                        komutSil2.CommandText = "DELETE FROM TBL_YUKLEMEDETAY WHERE FISLOGREF LIKE @FISLOGREF AND TUR LIKE @TUR  "
                        komutSil2.Parameters.Add("@FISLOGREF", SqlDbType.NVarChar).Value = gelen_fislogref & ""
                        komutSil2.Parameters.Add("@TUR", SqlDbType.NVarChar).Value = gelen_tur & ""

                        Try


                            komutSil2.ExecuteNonQuery()
                        Finally
                            komutSil2.Dispose()
                            ' Refreshes the opening session form through its public yenile, so the
                            ' completed slip shows there as done.
                            gelenaracyuklemeoturum.yenile()
                            Me.Close()
                        End Try

                    End Try


                Else
                    ' When the server returns False, the local rows are kept, so the transfer can
                    ' be tried again.
                    MessageBox.Show("Dikkat Merkeze Aktarımda Hata!!!")
                End If
            Catch ex As Exception
                ' Any exception from the session, the service call or the deletes ends here,
                ' including the full exception text.
                MessageBox.Show("Merkez İle Bağlantı Kurulamadı! " + ex.ToString, "Dikkat!")
            End Try
            

        End Sub

        ''' <summary>
        ''' Loads the slip's lines and its not-collected list from the server, then reconciles them
        ''' with any local copy. With no local rows, every server line is inserted with DURUM 0.
        ''' With local rows, it warns when their count differs and lets the user resume or rebuild
        ''' the copy from the server.
        ''' </summary>
        Private Sub merkezden_yukleme_al()
            Dim dt As DataTable
            dt = New DataTable
            Try
                Frm_Menu.depo_webservis.OturumAc()
                ' If this call throws, the method returns before touching the local table. The
                ' grid then shows whatever rows are already stored locally, and
                ' yuklenecekkalemsayisi stays 0.
                dt = Frm_Menu.depo_webservis.pda_AracaYuklemeFisDetayiGetir(gelen_tur, gelen_fislogref, Frm_Menu.FirmaNo)
            Catch
                MessageBox.Show("Merkez İle Bağlantı Kurulamadı!", "Bağlantı Hatası!")
                Return
            End Try

            Try
                ' A failure here only warns. Loading continues with the previous, normally empty,
                ' table, so the completion warning about not-collected items does not appear.
                tabloToplanmayanlar = Frm_Menu.depo_webservis.pda_AracaYuklemeFisDetayiGetirToplanmayanlar(gelen_tur, gelen_fislogref, Frm_Menu.FirmaNo)
            Catch
                MessageBox.Show("Merkez İle Bağlantı Kurulamadı Toplanmayan Ürünlerin Kontrolu Alınamdı!", "Bağlantı Hatası!")

            End Try


            ' Taken from the server result before any local work, so the completion check compares
            ' against the server's count.
            Me.yuklenecekkalemsayisi = dt.Rows.Count
            ' This check matches only FISLOGREF, not TUR, when looking for an earlier local copy.
            Dim komutSorKontrol As New SqlCeDataAdapter("SELECT URUNAD,MIKTAR,CARPAN,BARKOD1,BARKOD2,ID,DURUM,MIKTAR/CARPAN AS [KOLI],BRM1,BRM2 FROM TBL_YUKLEMEDETAY WHERE FISLOGREF LIKE @FISLOGREF ", Frm_Menu.baglantim)
            komutSorKontrol.SelectCommand.Parameters.Add("@FISLOGREF", SqlDbType.NVarChar).Value = gelen_fislogref & ""
            Dim dt2 As DataTable
            dt2 = New DataTable
            Try
                komutSorKontrol.Fill(dt2)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                komutSorKontrol.SelectCommand.Dispose()
                komutSorKontrol.Dispose()
            End Try
            Dim kaydedilmiskontrolvar As Boolean = False
            If dt2.Rows.Count > 0 Then
                kaydedilmiskontrolvar = True
            End If
            If kaydedilmiskontrolvar Then

                ' An equal count is treated as unchanged. Any difference warns, but the user may
                ' still resume: 12 local rows against 13 server lines gives the warning.
                If dt2.Rows.Count = dt.Rows.Count Then

                Else
                    MessageBox.Show("Bu Yüklemenin Önceki Kaydından Sonra İçinde Değişiklikler Yapılmış! " & vbLf & _
                                    " Yüklemeyi Yeniden Yapınız! Kayıttan Devam Etmeniz Yüklemede Eksik Veya Fazla Ürün Yüklenmesine Sebep Olabilir.", "Dikkat!")
                End If

            End If

            If kaydedilmiskontrolvar Then


                ' No discards local progress by deleting the rows and rebuilding them from the
                ' server with DURUM 0. Yes keeps them as they are, including saved quantities and
                ' loaded states.
                If MessageBox.Show("Bu Yükleme Önceden Kayıt Edilmiş Devam Etmek İstiyormusunuz?", "Dikkat", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = _
                DialogResult.No Then


                    Dim komutSil2 As New SqlCeCommand
                    komutSil2.Connection = Frm_Menu.baglantim
                    komutSil2.CommandText = "DELETE FROM TBL_YUKLEMEDETAY WHERE FISLOGREF LIKE @FISLOGREF AND TUR LIKE @TUR  "
                    komutSil2.Parameters.Add("@FISLOGREF", SqlDbType.NVarChar).Value = gelen_fislogref & ""
                    komutSil2.Parameters.Add("@TUR", SqlDbType.NVarChar).Value = gelen_tur & ""
                    Try
                        komutSil2.ExecuteNonQuery()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    Finally
                        komutSil2.Dispose()

                    End Try

                    ' Rebuilds the local copy line by line from the server result in server order.
                    For s As Int32 = 0 To dt.Rows.Count - 1

                        'BURADA YENİSİ EKLENİR
                        Dim bilgilinelogref As String = ""
                        Dim bilgiurunkod As String = ""
                        Dim bilgiurunad As String = ""
                        Dim bilgibarkod1 As String = ""
                        Dim bilgibarkod2 As String = ""
                        ' Numeric fields default to 1 and text fields to "". Each read sits in its
                        ' own Try, so a missing or non-numeric value keeps its default instead of
                        ' skipping the row.
                        Dim bilgimiktar As Double = 1
                        Dim bilgicarpan As Double = 1
                        Dim bilgikoliadedi As Double = 1
                        Dim bilgibrm1 As String = ""
                        Dim bilgibrm2 As String = ""
                        Dim bilgibarkod3 As String = ""

                        Try
                            bilgilinelogref = dt.Rows(s).Item(0).ToString()

                        Catch

                        End Try

                        Try
                            bilgiurunkod = dt.Rows(s).Item(1).ToString()

                        Catch

                        End Try

                        Try
                            bilgiurunad = dt.Rows(s).Item(2).ToString()

                        Catch

                        End Try

                        Try
                            bilgibarkod1 = dt.Rows(s).Item(3).ToString()

                        Catch
                        End Try
                        Try
                            bilgibarkod2 = dt.Rows(s).Item(4).ToString()

                        Catch
                        End Try
                        Try
                            bilgimiktar = Convert.ToDouble(dt.Rows(s).Item(5).ToString())

                        Catch
                        End Try
                        Try
                            bilgicarpan = Convert.ToDouble(dt.Rows(s).Item(6).ToString())

                        Catch
                        End Try
                        ' Columns 7 and 8 are read without a Try, so the server table must have at
                        ' least nine columns. Otherwise the exception is not caught in this
                        ' method.
                        bilgibrm1 = dt.Rows(s).Item(7).ToString()
                        bilgibrm2 = dt.Rows(s).Item(8).ToString()
                        Try
                            ' Column 10 feeds KOLICARPAN and column 11 feeds BARKOD3; column 9 is
                            ' not read.
                            bilgikoliadedi = Convert.ToDouble(dt.Rows(s).Item(10).ToString())

                        Catch

                        End Try
                        Try
                            bilgibarkod3 = dt.Rows(s).Item(11).ToString()
                        Catch
                        End Try

                        Dim komutekle2 As New SqlCeCommand
                        komutekle2.Connection = Frm_Menu.baglantim
                        komutekle2.CommandText = "INSERT INTO TBL_YUKLEMEDETAY (FISLOGREF,MIKTAR,URUNKOD,URUNAD,BARKOD1,BARKOD2,DURUM,CARPAN,LINE_LOGREF,TUR,BRM1,BRM2,KOLICARPAN,BARKOD3) VALUES (@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11,@P12,@P13,@P14)"


                        komutekle2.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_fislogref
                        komutekle2.Parameters.Add("@P2", SqlDbType.Decimal).Value = bilgimiktar
                        komutekle2.Parameters.Add("@P3", SqlDbType.NVarChar).Value = bilgiurunkod
                        komutekle2.Parameters.Add("@P4", SqlDbType.NVarChar).Value = bilgiurunad
                        komutekle2.Parameters.Add("@P5", SqlDbType.NVarChar).Value = bilgibarkod1
                        komutekle2.Parameters.Add("@P6", SqlDbType.NVarChar).Value = bilgibarkod2
                        ' Each inserted line starts with DURUM 0, meaning not yet loaded, which is
                        ' what urun_bul searches for.
                        komutekle2.Parameters.Add("@P7", SqlDbType.NVarChar).Value = 0
                        komutekle2.Parameters.Add("@P8", SqlDbType.Decimal).Value = bilgicarpan
                        komutekle2.Parameters.Add("@P9", SqlDbType.NVarChar).Value = bilgilinelogref
                        komutekle2.Parameters.Add("@P10", SqlDbType.NVarChar).Value = gelen_tur
                        komutekle2.Parameters.Add("@P11", SqlDbType.NVarChar).Value = bilgibrm1
                        komutekle2.Parameters.Add("@P12", SqlDbType.NVarChar).Value = bilgibrm2
                        komutekle2.Parameters.Add("@P13", SqlDbType.Decimal).Value = bilgikoliadedi
                        komutekle2.Parameters.Add("@P14", SqlDbType.NVarChar).Value = bilgibarkod3
                        Try
                            ' A failed insert is reported. The row-count comparison on the
                            ' next opening is where the gap shows.
                            komutekle2.ExecuteNonQuery()
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        Finally
                            komutekle2.Dispose()
                            komutekle2 = Nothing
                        End Try

                    Next
                Else
                    'HİÇBİR İŞLEM YAPMA KALDIĞI YERDEN DEVAM EDİLİR 
                End If
            Else
                'BURADA YENİSİ EKLENİR
                For s As Int32 = 0 To dt.Rows.Count - 1

                    'BURADA YENİSİ EKLENİR
                    Dim bilgilinelogref As String = ""
                    Dim bilgiurunkod As String = ""
                    Dim bilgiurunad As String = ""
                    Dim bilgibarkod1 As String = ""
                    Dim bilgibarkod2 As String = ""
                    Dim bilgimiktar As Double = 1
                    Dim bilgicarpan As Double = 1
                    Dim bilgibrm1 As String = ""
                    Dim bilgibrm2 As String = ""
                    Dim bilgikoliadedi As Double = 1
                    Dim bilgibarkod3 As String = ""

                    Try
                        bilgilinelogref = dt.Rows(s).Item(0).ToString()

                    Catch

                    End Try

                    Try
                        bilgiurunkod = dt.Rows(s).Item(1).ToString()

                    Catch

                    End Try

                    Try
                        bilgiurunad = dt.Rows(s).Item(2).ToString()

                    Catch

                    End Try

                    Try
                        bilgibarkod1 = dt.Rows(s).Item(3).ToString()

                    Catch
                    End Try
                    Try
                        bilgibarkod2 = dt.Rows(s).Item(4).ToString()

                    Catch
                    End Try
                    Try
                        bilgimiktar = Convert.ToDouble(dt.Rows(s).Item(5).ToString())

                    Catch
                    End Try
                    Try
                        bilgicarpan = Convert.ToDouble(dt.Rows(s).Item(6).ToString())

                    Catch
                    End Try
                    bilgibrm1 = dt.Rows(s).Item(7).ToString()
                    bilgibrm2 = dt.Rows(s).Item(8).ToString()
                    Try
                        bilgikoliadedi = Convert.ToDouble(dt.Rows(s).Item(10).ToString())

                    Catch

                    End Try
                    Try
                        bilgibarkod3 = dt.Rows(s).Item(11).ToString()
                    Catch
                    End Try
                    Dim komutekle2 As New SqlCeCommand
                    komutekle2.Connection = Frm_Menu.baglantim
                    komutekle2.CommandText = "INSERT INTO TBL_YUKLEMEDETAY (FISLOGREF,MIKTAR,URUNKOD,URUNAD,BARKOD1,BARKOD2,DURUM,CARPAN,LINE_LOGREF,TUR,BRM1,BRM2,KOLICARPAN,BARKOD3) VALUES (@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11,@P12,@P13,@P14)"


                    komutekle2.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_fislogref
                    komutekle2.Parameters.Add("@P2", SqlDbType.Decimal).Value = bilgimiktar
                    komutekle2.Parameters.Add("@P3", SqlDbType.NVarChar).Value = bilgiurunkod
                    komutekle2.Parameters.Add("@P4", SqlDbType.NVarChar).Value = bilgiurunad
                    komutekle2.Parameters.Add("@P5", SqlDbType.NVarChar).Value = bilgibarkod1
                    komutekle2.Parameters.Add("@P6", SqlDbType.NVarChar).Value = bilgibarkod2
                    komutekle2.Parameters.Add("@P7", SqlDbType.NVarChar).Value = 0
                    komutekle2.Parameters.Add("@P8", SqlDbType.Decimal).Value = bilgicarpan
                    komutekle2.Parameters.Add("@P9", SqlDbType.NVarChar).Value = bilgilinelogref
                    komutekle2.Parameters.Add("@P10", SqlDbType.NVarChar).Value = gelen_tur
                    komutekle2.Parameters.Add("@P11", SqlDbType.NVarChar).Value = bilgibrm1
                    komutekle2.Parameters.Add("@P12", SqlDbType.NVarChar).Value = bilgibrm2
                    komutekle2.Parameters.Add("@P13", SqlDbType.Decimal).Value = bilgikoliadedi
                    komutekle2.Parameters.Add("@P14", SqlDbType.NVarChar).Value = bilgibarkod3
                    Try
                        komutekle2.ExecuteNonQuery()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    Finally
                        komutekle2.Dispose()
                        komutekle2 = Nothing
                    End Try

                Next
            End If

        End Sub
        ''' <summary>
        ''' Binds dataGrid_URUN to the slip's local lines and rebuilds its column styles. With
        ''' ilklistele True it also repairs blank barcodes for display and counts lines with no
        ''' barcode.
        ''' </summary>
        Private Sub listele(ByVal ilklistele As Boolean)


            Dim sorgu As String = "SELECT "
            ' With Frm_Menu.Logo set, the 2.Brm column divides MIKTAR by KOLICARPAN, otherwise by
            ' CARPAN. For example, MIKTAR 24 with a divisor of 12 shows 2.00.
            If Frm_Menu.Logo Then

                sorgu += "URUNAD,MIKTAR,CARPAN,BARKOD1,BARKOD2,ID,DURUM,MIKTAR/KOLICARPAN AS [KOLI],BRM1,BRM2 FROM TBL_YUKLEMEDETAY "
            Else

                sorgu += "URUNAD,MIKTAR,CARPAN,BARKOD1,BARKOD2,ID,DURUM,MIKTAR/CARPAN AS [KOLI],BRM1,BRM2 FROM TBL_YUKLEMEDETAY "
            End If
            sorgu += "WHERE FISLOGREF LIKE @FISLOGREF  "
            
            sorgu = sorgu & ""
            ' The checkbox limits the grid to lines not yet loaded.
            If Me.checkBoxToplnmamislar.Checked Then


                sorgu = sorgu & " AND DURUM=0"

            End If
            ' ORDER BY ID keeps rows in insertion order across relistings, so the grid does not
            ' reshuffle after each save.
            sorgu += " ORDER BY ID"
            Dim myAdapter As New SqlCeDataAdapter(sorgu, Frm_Menu.baglantim)
            myAdapter.SelectCommand.Parameters.Add("@FISLOGREF", SqlDbType.NVarChar).Value = gelen_fislogref & ""
            Dim tablo As New DataTable
            Try
                myAdapter.Fill(tablo)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                myAdapter.SelectCommand.Dispose()
                myAdapter.Dispose()
            End Try
            
            dataGrid_URUN.DataSource = tablo

            Dim TS1 As New DataGridTableStyle
            ' Styles are cleared and rebuilt on each call, so repeated listings do not stack
            ' duplicate styles.
            dataGrid_URUN.TableStyles.Clear()

            ' DURUM is added first, which makes it grid column 0, the column menuItem4_Click
            ' reads.
            Dim durumColStyle As New DataGridTextBoxColumn
            durumColStyle.MappingName = "DURUM"
            durumColStyle.Width = 45
            durumColStyle.HeaderText = "Durum"
            TS1.GridColumnStyles.Add(durumColStyle)


            Dim col101 As New DataGridTextBoxColumn
            col101.MappingName = "URUNAD"
            col101.HeaderText = "Ürün Adı"
            col101.Width = 280
            TS1.GridColumnStyles.Add(col101)
            Dim col3 As New DataGridTextBoxColumn
            col3.MappingName = "MIKTAR"
            col3.HeaderText = "1.Brm"
            col3.Width = 50
            col3.Format = "N0"
            TS1.GridColumnStyles.Add(col3)
            Dim col4 As New DataGridTextBoxColumn
            col4.MappingName = "KOLI"
            col4.Width = 50
            col4.HeaderText = "2.Brm"
            col4.Format = "N2"
            TS1.GridColumnStyles.Add(col4)

            Dim col5 As New DataGridTextBoxColumn
            col5.MappingName = "BARKOD1"
            col5.Width = 75
            col5.HeaderText = "Barkod"
            TS1.GridColumnStyles.Add(col5)

            Dim col6 As New DataGridTextBoxColumn
            col6.MappingName = "ID"
            ' ID is almost hidden but is grid column 5, which buttonSeciliKontrol_Click and
            ' buttonKontrolIptali_Click_1 read as the line ID.
            col6.Width = 5
            col6.HeaderText = "Ürün İd"
            TS1.GridColumnStyles.Add(col6)
            Dim col7 As New DataGridTextBoxColumn
            col7.MappingName = "BRM1"
            col7.Width = 5
            col7.HeaderText = "Birim1"
            ' The second width assignment overrides the first, so the unit columns are hidden but
            ' still in the style order.
            col7.Width = 0
            TS1.GridColumnStyles.Add(col7)
            Dim col8 As New DataGridTextBoxColumn
            col8.MappingName = "BRM2"
            col8.Width = 5
            col8.HeaderText = "Birim2"
            col8.Width = 0
            TS1.GridColumnStyles.Add(col8)
           
            dataGrid_URUN.TableStyles.Add(TS1)

            Dim count As Int32 = 0
            Dim bulundu As Boolean = False
            ' Replaces DURUM "1" with "Yüklendi." in the in-memory table only. The database keeps
            ' 1, so urun_bul's DURUM=0 filter is unaffected.
            For x As Int32 = 0 To tablo.Rows.Count - 1
                If tablo.Rows(x).Item(6).ToString().Trim() = "1" Then
                    tablo.Rows(x).Item(6) = "Yüklendi."
                End If

            Next
            ' Done only on the first listing, so relists after a save do not repeat the barcode
            ' warning.
            If ilklistele Then
                For s As Int32 = 0 To tablo.Rows.Count - 1

                    ' An empty BARKOD1 is filled from BARKOD2 for display; the database row is not
                    ' changed. A line with neither is counted, so 3 such lines give "3 Adet
                    ' Barkodu Bulunmayan Ürün Var!".
                    If tablo.Rows(s).Item(3).ToString().Trim() = "" Then
                        If Not tablo.Rows(s).Item(4).ToString().Trim() = "" Then
                            tablo.Rows(s).Item(3) = tablo.Rows(s).Item(4)
                        Else
                            count = count + 1
                            bulundu = True
                        End If

                    End If

                Next

                If (bulundu) Then
                    MessageBox.Show(count.ToString() + " Adet Barkodu Bulunmayan Ürün Var!")
                End If
            End If
          

        End Sub
        ''' <summary>
        ''' Builds and shows the not-collected grid from tabloToplanmayanlar, warns when it has
        ''' rows, and returns its row count.
        ''' </summary>
        Private Function listeleToplanmayanlar() As Int32

            Dim tablo As New DataTable
            tablo.Columns.Add("DURUM")
            tablo.Columns.Add("URUNAD")
            tablo.Columns.Add("MIKTAR")
            tablo.Columns.Add("BARKOD1")
            tablo.Columns.Add("KALEMBRM")
            tablo.Columns.Add("URUNKOD")
            ' Copies six named columns into a new table of string columns. The server table must
            ' carry all six names, or the name lookup throws.
            For sayac As Int32 = 0 To Me.tabloToplanmayanlar.Rows.Count - 1
                tablo.Rows.Add()
                tablo.Rows(sayac)("DURUM") = Me.tabloToplanmayanlar.Rows(sayac)("DURUM")
                tablo.Rows(sayac)("URUNAD") = Me.tabloToplanmayanlar.Rows(sayac)("URUNAD")
                tablo.Rows(sayac)("MIKTAR") = Me.tabloToplanmayanlar.Rows(sayac)("MIKTAR")
                tablo.Rows(sayac)("BARKOD1") = Me.tabloToplanmayanlar.Rows(sayac)("BARKOD1")
                tablo.Rows(sayac)("KALEMBRM") = Me.tabloToplanmayanlar.Rows(sayac)("KALEMBRM")
                tablo.Rows(sayac)("URUNKOD") = Me.tabloToplanmayanlar.Rows(sayac)("URUNKOD")
            Next

            ' Column order here makes URUNKOD grid column 5, which button1_Click reads.
            dataGridToplanmayan.DataSource = tablo

            Dim TS1 As New DataGridTableStyle
            dataGridToplanmayan.TableStyles.Clear()

            Dim durumColStyle As New DataGridTextBoxColumn
            durumColStyle.MappingName = "DURUM"
            durumColStyle.Width = 45
            durumColStyle.HeaderText = "Durum"
            TS1.GridColumnStyles.Add(durumColStyle)


            Dim col101 As New DataGridTextBoxColumn
            col101.MappingName = "URUNAD"
            col101.HeaderText = "Ürün Adı"
            col101.Width = 300
            TS1.GridColumnStyles.Add(col101)
            Dim col3 As New DataGridTextBoxColumn
            col3.MappingName = "MIKTAR"
            col3.HeaderText = "1.Brm"
            col3.Width = 50
            col3.Format = "N0"
            TS1.GridColumnStyles.Add(col3)
            Dim col5 As New DataGridTextBoxColumn
            col5.MappingName = "BARKOD1"
            col5.Width = 75
            col5.HeaderText = "Barkod"
            TS1.GridColumnStyles.Add(col5)
            Dim col6 As New DataGridTextBoxColumn
            col6.MappingName = "KALEMBRM"
            col6.Width = 5
            col6.HeaderText = "Birim1"
            col6.Width = 0
            TS1.GridColumnStyles.Add(col6)
            Dim col7 As New DataGridTextBoxColumn
            col7.MappingName = "URUNKOD"
            col7.Width = 10
            col7.HeaderText = "Urun Kodu"
            col7.Width = 0
            TS1.GridColumnStyles.Add(col7)
            dataGridToplanmayan.TableStyles.Add(TS1)
            ' Zero rows means no warning, including when the service call in merkezden_yukleme_al
            ' failed.
            If Me.tabloToplanmayanlar.Rows.Count > 0 Then
                MessageBox.Show(Me.tabloToplanmayanlar.Rows.Count.ToString() + " Adet Toplanmayan Veya Hatalı Toplanan Ürün Var!")
            End If
            Return Me.tabloToplanmayanlar.Rows.Count
        End Function
        ''' <summary>
        ''' Finds one unloaded line of the slip, either by its ID or by the scanned text in
        ''' textBox_barkod, and fills the entry fields from it. Only DURUM=0 rows are searched, so a
        ''' line that is already saved cannot be matched again until it is reset.
        ''' </summary>
        Private Sub urun_bul(ByVal id As String, ByVal idyegorebul As Boolean)


            ' Opens the shared connection only when its state is Closed and leaves any other state
            ' alone.
            If Not Frm_Menu.baglantim.State.ToString() = "Closed" Then
            Else
                Frm_Menu.baglantim.Open()
            End If

            Dim dt As New DataTable
            Dim sorgukisim As String
            If idyegorebul Then
                sorgukisim = "ID LIKE @ID"
            Else
                ' In barcode mode the scanned text is matched as a substring of any barcode or the
                ' product code. Scanning "123" also matches BARKOD1 "8690123".
                sorgukisim = " BARKOD1  LIKE @BARKOD1 OR BARKOD2  LIKE @BARKOD2 OR BARKOD3  LIKE @BARKOD3  OR URUNKOD LIKE @URUNKOD  "
            End If
            Dim myAdapter As New SqlCeDataAdapter("SELECT  URUNKOD,URUNAD,MIKTAR,CARPAN,DURUM,ID,BRM1,BRM2,KOLICARPAN FROM TBL_YUKLEMEDETAY  WHERE FISLOGREF LIKE @FISLOGREF AND DURUM=0 AND(" + sorgukisim + " ) ", Frm_Menu.baglantim)
            myAdapter.SelectCommand.Parameters.Add("@FISLOGREF", SqlDbType.NVarChar, 4000).Value = gelen_fislogref & ""
            If idyegorebul Then
                ' In ID mode the ID is passed without wildcards, so LIKE compares it as a whole
                ' pattern.
                myAdapter.SelectCommand.Parameters.Add("@ID", SqlDbType.NVarChar, 4000).Value = id & ""
            Else
                myAdapter.SelectCommand.Parameters.Add("@BARKOD1", SqlDbType.NVarChar, 4000).Value = "%" & textBox_barkod.Text & "%"
                myAdapter.SelectCommand.Parameters.Add("@BARKOD2", SqlDbType.NVarChar, 4000).Value = "%" & textBox_barkod.Text & "%"
                myAdapter.SelectCommand.Parameters.Add("@BARKOD3", SqlDbType.NVarChar, 4000).Value = "%" & textBox_barkod.Text & "%"
                myAdapter.SelectCommand.Parameters.Add("@URUNKOD", SqlDbType.NVarChar, 4000).Value = "%" & textBox_barkod.Text & "%"
            End If
            ' The query is prepared after all parameters are added, because the parameter set
            ' depends on the mode.
            myAdapter.SelectCommand.Prepare()
            Try
                ' There is no Catch, so a query failure leaves this method after the adapter is
                ' disposed.
                myAdapter.Fill(dt)
            Finally
                myAdapter.SelectCommand.Dispose()
                myAdapter.Dispose()
            End Try

            ' With no match, the fields are zeroed, the name turns red, and the stored ID and
            ' multiplier are cleared.
            If dt.Rows.Count < 1 Then
                textBox_adet.Text = "0"
                Me.textBox_koli.Text = "0"
                Me.textBox_adi.Text = "Bu Ürün Sevk Edilecek Listesinde Yok!!!"
                Me.textBox_adi.BackColor = Color.Red
                Me.textBox_adi.ForeColor = Color.White
                Me.kontrolEdilenId = ""
                Me.kontrolEdilenCarpan = 1
                Return
            Else
                ' With several matching lines it warns twice and uses the first. Because a saved
                ' line drops out of the DURUM=0 filter, scanning again after saving reaches the
                ' next matching line.
                If dt.Rows.Count > 1 Then
                    MessageBox.Show("Dikkat Fişte Bu Barkodlu Üründen Birden Fazla Satırda Var.", "Dikkat Önemli!!!")
                    MessageBox.Show("Kontrol Et.Bedelsiz Satırı Var İse Kalan Kısmı 2.Kez Okut.", "Dikkat Önemli!!!")
                End If
            End If
            buttonKaydet.Enabled = True

            Dim miktar As Decimal = 0I
            Dim carpan As Decimal
            Dim koliici As Decimal = 1I
            Me.textBox_adi.BackColor = Color.White
            Me.textBox_adi.ForeColor = Color.Black
            Me.textBox_adi.Text = dt.Rows(0).Item(1).ToString()
            ' The ID and multiplier stored here are what buttonKaydet_Click uses for the update.
            Me.kontrolEdilenId = dt.Rows(0).Item(5).ToString()
            Me.textBox_Kodu.Text = dt.Rows(0).Item(0).ToString()
            labelbrm1.Text = dt.Rows(0).Item(6).ToString()
            labelbrm2.Text = dt.Rows(0).Item(7).ToString()
            Try
                ' An unreadable MIKTAR leaves 0, which shows as zero boxes and zero units.
                miktar = Convert.ToDecimal(dt.Rows(0).Item(2).ToString())
            Catch

            End Try
            ' An unreadable CARPAN sets 1 for both the display split and the later save, so the
            ' whole quantity then counts as single units.
            Try
                carpan = Convert.ToDecimal(dt.Rows(0).Item(3).ToString())
                Me.kontrolEdilenCarpan = Convert.ToDouble(dt.Rows(0).Item(3).ToString())
            Catch
                Me.kontrolEdilenCarpan = 1
                carpan = 1
            End Try


            Try
                ' Reads KOLICARPAN for the box-content fields; an unreadable value keeps 1.
                koliici = Convert.ToDecimal(dt.Rows(0).Item(8).ToString())
            Catch
            End Try
            Me.textBoxKoliIci.Text = koliici.ToString("N0")
            ' For example, miktar 25 with koliici 12 shows "2.08". A zero koliici shows "0"
            ' instead of dividing.
            If koliici <> 0 Then
                Me.textBoxKolimiktar.Text = CDec(miktar / koliici).ToString("N2")
            Else
                Me.textBoxKolimiktar.Text = "0"
            End If
            Dim koliadedi As Decimal
            Dim kalan As String
            Try
                koliadedi = Convert.ToDecimal(miktar / carpan)
                ' A negative quantity shows zeros in both fields.
                Dim miktarPozitif As Boolean = miktar >= 0
                If miktarPozitif Then
                    textBox_koli.Text = Decimal.Floor(koliadedi).ToString()
                    ' The quantity is split into whole boxes plus loose units. For example, miktar
                    ' 25 and carpan 12 give koliadedi 2.0833, so 2 goes in the box field and
                    ' round(0.0833 × 12) = 1 goes in the unit field. A zero carpan throws on the
                    ' division, and the catch shows the whole quantity as units.
                    kalan = Decimal.Round(((koliadedi - Decimal.Floor(koliadedi)) * carpan), 0).ToString()
                    textBox_adet.Text = kalan
                Else
                    textBox_adet.Text = "0"
                    Me.textBox_koli.Text = "0"
                End If


            Catch
                textBox_koli.Text = "0"
                textBox_adet.Text = miktar.ToString()
            End Try
         End Sub
        ''' <summary>
        ''' For each scan, copies the data into the barcode box, searches by barcode, and switches
        ''' to the first tab where the entry fields are.
        ''' </summary>
        Private Sub brc_BarcodeReadEvent(ByVal sender As Object, ByVal bre As Intermec.DataCollection.BarcodeReadEventArgs)

            textBox_barkod.Text = bre.strDataBuffer
            urun_bul("", False)
            tabControl1.SelectedIndex = 0
        End Sub

        Private Sub Frm_UrunKabul_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

            Try
                ' brc is Nothing if creating the reader failed in New, and the empty catch absorbs
                ' that case.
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
        ''' Rebuilds a unit total from the box and unit fields and saves it on the matched line. For
        ''' example, box 2 × multiplier 12 + units 1 = 25, which reverses urun_bul's split. A field
        ''' that does not parse adds 0.
        ''' </summary>
        Private Sub buttonKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

            Dim toplanan As Double = 0.0
            Try
                toplanan = toplanan + (Convert.ToDouble(textBox_koli.Text) * Me.kontrolEdilenCarpan)
            Catch

            End Try
            Try
                toplanan = toplanan + Convert.ToDouble(textBox_adet.Text)
            Catch

            End Try

            Dim komutEkle As New SqlCeCommand
            komutEkle.Connection = Frm_Menu.baglantim
            ' Setting DURUM to 1 removes the line from urun_bul's search and from the unloaded
            ' filter.
            komutEkle.CommandText = "UPDATE TBL_YUKLEMEDETAY SET YUKLENENMIKTAR=@P1,DURUM=1 WHERE ID LIKE @ID "


            komutEkle.Parameters.Add("@P1", SqlDbType.Decimal).Value = toplanan
            komutEkle.Parameters.Add("@ID", SqlDbType.NVarChar).Value = Me.kontrolEdilenId & ""

            ' A failed update shows no message. The relisted grid then still shows the line as not
            ' loaded.
            Try
                komutEkle.ExecuteNonQuery()
            Catch

                komutEkle = Nothing


            Finally
                If komutEkle IsNot Nothing Then komutEkle.Dispose()
                komutEkle = Nothing
                ' Relists with the current filter, disables saving until the next match, and moves
                ' to the list tab when the grid has visible rows.
                Me.listele(False)
                buttonKaydet.Enabled = False
                If dataGrid_URUN.VisibleRowCount > 0 Then
                    tabControl1.SelectedIndex = 1
                End If
            End Try
        End Sub

        Private Sub listView_urunler_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        End Sub

        ''' <summary>
        ''' Cancels after confirmation by telling the server, then opening a new session list form.
        ''' Local rows of the slip are kept.
        ''' </summary>
        Private Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If MessageBox.Show("Yüklemeyi İptal Etmek İstiyormusunuz?", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = _
            DialogResult.Yes Then
                MerkezeYuklemeyiIptalEttiBilgisiVer()
                Dim frmtasima As New Frm_AracaYuklemeOturumagore
                frmtasima.Show()
                Me.Close()
            End If
        End Sub

        Private Sub buttonSeciliKontrol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' Grid column 5 is the line ID. It is looked up in ID mode, so a line already marked
            ' loaded is not found.
            Dim satirid As Int32 = dataGrid_URUN.CurrentCell.RowNumber
            Dim bulunan_sirano As Boolean = False
            Dim sira_no As String
            sira_no = dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 5).ToString()
            urun_bul(sira_no, True)
            tabControl1.SelectedIndex = 0
        End Sub
        ''' <summary>
        ''' Asks the server to put the slip back to not-loaded. A False result or an exception only
        ''' shows a message, and the callers continue either way.
        ''' </summary>
        Private Sub MerkezeYuklemeyiIptalEttiBilgisiVer()
            Try
                Frm_Menu.depo_webservis.OturumAc()
                If Not Frm_Menu.depo_webservis.pda_Yuklemeyi_Yuklenmedi_KonumaAl(Frm_AracaYukleme_KontYeni.gelen_tur, Frm_AracaYukleme_KontYeni.gelen_fislogref, Frm_Menu.FirmaNo) Then
                    MessageBox.Show("Hata Oluştu :" + Frm_AracaYukleme_KontYeni.gelen_no + " Nolu Belgeyi ")
                End If
            Catch

                MessageBox.Show("Hata Oluştu : Bağlantı Hatası !")
        
            End Try

        End Sub
        ''' <summary>
        ''' Cancels after confirmation, tells the server, and deletes the slip's local lines. Close
        ''' runs in the Finally even if the delete throws.
        ''' </summary>
        Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If MessageBox.Show("Yüklemeyi İptal Etmek İstiyormusunuz?", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = _
             DialogResult.Yes Then
                MerkezeYuklemeyiIptalEttiBilgisiVer()
                Dim komutSil2 As New SqlCeCommand
                komutSil2.Connection = Frm_Menu.baglantim
                komutSil2.CommandText = "DELETE FROM TBL_YUKLEMEDETAY WHERE FISLOGREF LIKE @FISLOGREF AND TUR LIKE @TUR  "
                komutSil2.Parameters.Add("@FISLOGREF", SqlDbType.NVarChar).Value = gelen_fislogref & ""
                komutSil2.Parameters.Add("@TUR", SqlDbType.NVarChar).Value = gelen_tur & ""
                Try
                    komutSil2.ExecuteNonQuery()
                Finally
                    komutSil2.Dispose()
                    Me.Close()
                End Try
            Else
                Return
            End If

        End Sub

        ''' <summary>
        ''' Same as menuItem5_Click but without the confirmation prompt.
        ''' </summary>
        Private Sub menuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
            MerkezeYuklemeyiIptalEttiBilgisiVer()
            Dim frmtasima As New Frm_AracaYuklemeOturumagore
            frmtasima.Show()
            Me.Close()
        End Sub

        Private Sub textBox_barkod_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        End Sub

        Private Sub buttonKontrolIptali_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        End Sub

        Private Sub checkBox1_CheckStateChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

        End Sub

        ''' <summary>
        ''' Relists on every check change without the barcode repair or warning.
        ''' </summary>
        Private Sub checkBoxToplnmamislar_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.listele(False)
        End Sub

        ''' <summary>
        ''' Resets the selected line to quantity 0 and DURUM 0, so urun_bul can match and save it
        ''' again.
        ''' </summary>
        Private Sub buttonKontrolIptali_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim satirid As Int32 = dataGrid_URUN.CurrentCell.RowNumber
            Dim bulunan_sirano As Boolean = False
            Dim sira_no As String
            sira_no = dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 5).ToString()
            Dim komutEkle As New SqlCeCommand
            komutEkle.Connection = Frm_Menu.baglantim
            komutEkle.CommandText = "UPDATE TBL_YUKLEMEDETAY SET YUKLENENMIKTAR=0,DURUM=0 WHERE ID LIKE @ID "
            komutEkle.Parameters.Add("@ID", SqlDbType.NVarChar).Value = sira_no & ""
            
            Try
                komutEkle.ExecuteNonQuery()
            Catch
                komutEkle = Nothing
            Finally
                If komutEkle IsNot Nothing Then komutEkle.Dispose()
            End Try
            Me.listele(False)
        End Sub
        ''' <summary>
        ''' Queries current stock at warehouse Frm_Menu.ambar1 for the selected not-collected item.
        ''' Grid column 5 is its URUNKOD.
        ''' </summary>
        Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim satirid As Int32 = dataGridToplanmayan.CurrentCell.RowNumber
            Dim bulunan_sirano As Boolean = False
            Dim sira_no As String
            sira_no = dataGridToplanmayan(dataGridToplanmayan.CurrentCell.RowNumber, 5).ToString()
            Try
                Frm_Menu.depo_webservis.OturumAc()
                Dim dt As New DataTable
                dt = Frm_Menu.depo_webservis.pda_GuncelStokSorgulama(Frm_Menu.ambar1, sira_no, Frm_Menu.Logo, Frm_Menu.FirmaNo)
                ' An empty result leaves both stock fields unchanged.
                Dim stokyok As Boolean = dt.Rows.Count <= 0
                If Not stokyok Then
                    Dim sorulabilirstok_muhasebe As Double = 0
                    Try
                        sorulabilirstok_muhasebe = Convert.ToDouble(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    textBoxTicari.Text = sorulabilirstok_muhasebe.ToString("N0")
                    Dim stokdurum_fark As Double = 0
                    Try
                        stokdurum_fark = Convert.ToDouble(dt.Rows(0).Item(1).ToString())
                    Catch
                    End Try


                    ' Shows column 0 minus column 1, followed by column 2's text. For example, 100
                    ' and 30 give "70" followed by that text.
                    textBoxStokDurumuToplanmayan.Text = (sorulabilirstok_muhasebe - stokdurum_fark).ToString("N0") & dt.Rows(0).Item(2).ToString()

                End If
            Catch ex As Exception
                MessageBox.Show("Hata Oluştu : Bağlantı Hatası ! Hata Detayları : " & ex.ToString())

            End Try
        End Sub
    End Class
