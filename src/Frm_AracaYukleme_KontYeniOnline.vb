' Drives loading one slip's lines onto a vehicle on a handheld scanner, using a local SQL CE table
' as the working copy. On load, merkezden_yukleme_al pulls the slip's lines from the central
' service into TBL_YUKLEMEDETAY, either fresh or alongside earlier local progress, and listele
' binds them to the grid. A barcode scan or a grid selection calls urun_bul, which finds a pending
' line (DURUM=0) and leaves its ID and multiplier in kontrolEdilenId and kontrolEdilenCarpan.
' buttonKaydet_Click reads those two fields to store the loaded quantity and set DURUM=1.
' Completing calls merkeze_aktar, which sends the lines to the central service and deletes the
' local rows only when the service returns True.
Imports System.Data.SqlServerCe

Public Class Frm_AracaYukleme_KontYeniOnline

    Private brc As Intermec.DataCollection.BarcodeReader
    ''' <summary>
    ''' Header fields the caller sets before the form loads; Load copies the display ones into text
    ''' boxes, while gelen_fislogref and gelen_tur select this slip's rows in every local query and
    ''' delete.
    ''' </summary>
    Public gelen_no As String
    Public gelen_tarih As DateTime
    Public gelen_cari As String
    Public gelen_adres As String
    Public gelen_ililce As String
    Public gelen_aciklama As String
    Public gelen_tur As String
    Public gelen_fislogref As String
    Public Shared gelenaracyuklemeoturum As Frm_AracaYuklemeOturumagore

    ''' <summary>
    ''' Holds the server line count from the last successful fetch in merkezden_yukleme_al.
    ''' </summary>
    Private yuklenecekkalemsayisi As Integer
    Private tabloToplanmayanlar As New DataTable
    ''' <summary>
    ''' ID of the line urun_bul last matched, or "" after a miss; buttonKaydet_Click updates the row
    ''' with this ID, so a lookup must come before saving.
    ''' </summary>
    Private kontrolEdilenId As String
    ''' <summary>
    ''' The CARPAN of the last matched line, reset to 1 on a miss or an unreadable value;
    ''' buttonKaydet_Click multiplies the entered box count by it.
    ''' </summary>
    Private kontrolEdilenCarpan As Double

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Scanner setup sits in a Try with an empty Catch, so on a device without the reader the
        ' form still opens and only the typed-barcode path works.
        Try
            brc = New Intermec.DataCollection.BarcodeReader
            If (Not brc Is Nothing) Then
                ' Each decoded scan is routed to brc_BarcodeReadEvent, which runs the same lookup
                ' as the manual search button.
                AddHandler brc.BarcodeRead, AddressOf brc_BarcodeReadEvent
                brc.ThreadedRead(True)

            End If

        Catch

        End Try


    End Sub


    Private Sub Frm_sayim_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Clears any match left from an earlier lookup, so saving stays disabled until urun_bul
        ' finds a line.
        kontrolEdilenId = ""
        kontrolEdilenCarpan = 1
        buttonKaydet.Enabled = False
        ' Local lines must be written before listele runs, or the grid would show stale or no
        ' rows; if the server call fails, this returns early and the grid shows whatever local
        ' rows already exist.
        merkezden_yukleme_al()
        textBox_bilgicari.Text = gelen_cari
        dateTime_bilgitarih.Value = gelen_tarih
        textBox_bilgiaciklama.Text = gelen_aciklama
        text_bilgino.Text = gelen_no
        textBox_bilgiililce.Text = gelen_ililce

        ' True makes listele also copy BARKOD2 into an empty BARKOD1 and count lines that have
        ' neither barcode.
        listele(True)

    End Sub

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub menuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()

    End Sub
    ''' <summary>
    ''' Returns True only for text that Int32.Parse accepts, so "12.5" or "" give False; inside this
    ''' class it takes the place of VB's own IsNumeric.
    ''' </summary>
    Public Function IsNumeric(ByVal strDeger As String) As Boolean
        Try
            ' Only the exception matters here; the parsed value is discarded.
            Int32.Parse(strDeger)
        Catch
            Return False
        End Try
        Return True
    End Function
    Private Sub text_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Shows the soft input panel while an edit box has focus and hides it again on LostFocus.
        ınputPanel1.Enabled = True


    End Sub
    Private Sub text_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        ınputPanel1.Enabled = False


    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Clearing the filter box runs its CheckStateChanged handler, which relists all lines, so
        ' the count below covers every line and not only the pending ones.
        checkBoxToplnmamislar.Checked = False
        ' The user can stop at any of up to three confirmations; only answering Yes or going past
        ' each one reaches merkeze_aktar.
        If (tabloToplanmayanlar.Rows.Count > 0) Then
            If (MessageBox.Show(tabloToplanmayanlar.Rows.Count.ToString + " Adet Toplanmayan Ürün Var Toplanmayan Listesini İncelediniz mi? Devam Edilsin mi?", "Dikkat.", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No) Then
                Exit Sub
            End If
        End If
        If (MessageBox.Show("Yükleme Tamamlanacak.Onaylıyormusunuz?", "Dikkat.", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> DialogResult.Yes) Then Return

        Dim yuklenmeyensayisi As Integer = 0
        Dim sayac As Integer = 0
        ' The loop runs over the rows bound to the grid, which are this slip's local lines.
        While sayac < CType(dataGrid_URUN.DataSource, DataTable).Rows.Count
            ' Grid column 0 is DURUM, per the table style in listele; saved lines show "Yüklendi."
            ' there, so only lines still at "0" are counted.
            If (dataGrid_URUN.Item(sayac, 0).ToString = "0") Then yuklenmeyensayisi += 1
            sayac += 1

        End While
        If (yuklenmeyensayisi > 0) Then
            If (MessageBox.Show(yuklenmeyensayisi.ToString + " Kalem Yüklenmeyen Ürünler Var.Yüklensinmi", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No) Then Exit Sub

        End If


        merkeze_aktar()
    End Sub
    Private Sub merkeze_aktar()
        ' The packed table holds each line's reference, status, loaded quantity and ordered
        ' quantity for this slip and type, and is passed whole to the service.
        Dim tabloyupaketle As New DataTable("tablom")
        Dim veriAdaptor As New SqlCeDataAdapter("SELECT LINE_LOGREF,DURUM,YUKLENENMIKTAR,MIKTAR FROM TBL_YUKLEMEDETAY WHERE FISLOGREF LIKE @P1 AND TUR LIKE @P2 ", Frm_Menu.baglantim)
        veriAdaptor.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_fislogref
        veriAdaptor.SelectCommand.Parameters.Add("@P2", SqlDbType.NVarChar).Value = gelen_tur
        Try
            veriAdaptor.Fill(tabloyupaketle)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' If the local read fails, nothing is sent to the server.
            Exit Sub
        Finally
            veriAdaptor.SelectCommand.Dispose()
            veriAdaptor.Dispose()
        End Try
        Try
            Frm_Menu.depo_webservis.OturumAc()
            ' The local rows are removed only when the service returns True; on False they stay,
            ' so the user can retry completing without rescanning.
            If (Frm_Menu.depo_webservis.Online_AracaYuklemeBilgi_al(tabloyupaketle, gelen_fislogref, Frm_Menu.TerminalAdi, Frm_Menu.KullaniciAdi, Frm_Menu.FirmaNo, Frm_Menu.DonemNo, Frm_Menu.Logo)) Then
                Dim veriGonderCommand As New SqlCeCommand
                veriGonderCommand.Connection = Frm_Menu.baglantim
                ' The header row lives in TBL_YUKLEME, keyed by FISTUR rather than TUR.
                veriGonderCommand.CommandText = "DELETE FROM TBL_YUKLEME WHERE FISLOGREF LIKE @P1 AND FISTUR LIKE @P2  "
                veriGonderCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_fislogref
                veriGonderCommand.Parameters.Add("@P2", SqlDbType.NVarChar).Value = gelen_tur
                Try
                    veriGonderCommand.ExecuteNonQuery()
                Finally
                    veriGonderCommand.Dispose()
                    Dim veriDetayCommand As New SqlCeCommand
                    veriDetayCommand.Connection = Frm_Menu.baglantim
                    veriDetayCommand.CommandText = "DELETE FROM TBL_YUKLEMEDETAY WHERE FISLOGREF LIKE @P1 AND TUR LIKE @P2  "
                    veriDetayCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_fislogref
                    veriDetayCommand.Parameters.Add("@P2", SqlDbType.NVarChar).Value = gelen_tur

                    Try
                        veriDetayCommand.ExecuteNonQuery()
                    Finally
                        veriDetayCommand.Dispose()
                        Me.Close()
                    End Try
                End Try
            Else
                MessageBox.Show("Dikkat Merkeze Aktarımda Hata!!!")
            End If
        Catch ex As Exception
            ' This Catch also takes exceptions from OturumAc and from the deletes, and shows the
            ' full exception text.
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı! " + ex.ToString, "Dikkat!")
        End Try
    End Sub

    Private Sub merkezden_yukleme_al()
        Dim gelen_YuklemeDetay As New DataTable
        Try
            Frm_Menu.depo_webservis.OturumAc()
            ' gelen_fislogref is passed both as the second and as the fifth argument.
            gelen_YuklemeDetay = Frm_Menu.depo_webservis.OnlineAracaYuklemeFisDetayiGetir(gelen_tur, gelen_fislogref, Frm_Menu.FirmaNo, Frm_Menu.DonemNo, gelen_fislogref)
        Catch
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı!", "Bağlantı Hatası!")
            ' On failure, nothing local is changed and the existing rows are listed as they are.
            Exit Sub
        End Try
        yuklenecekkalemsayisi = gelen_YuklemeDetay.Rows.Count
        ' Only the row count of this read is used; it filters by FISLOGREF alone, while the delete
        ' below also filters by TUR.
        Dim veriAdaptor As New SqlCeDataAdapter("SELECT URUNAD,MIKTAR,CARPAN,BARKOD1,BARKOD2,ID,DURUM,MIKTAR/CARPAN AS [KOLI],BRM1,BRM2 FROM TBL_YUKLEMEDETAY WHERE FISLOGREF LIKE @P1 ", Frm_Menu.baglantim)
        veriAdaptor.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_fislogref
        Dim tabloUrunler_yuklenen As New DataTable
        Try
            veriAdaptor.Fill(tabloUrunler_yuklenen)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            veriAdaptor.SelectCommand.Dispose()
            veriAdaptor.Dispose()
        End Try
        Dim kayit_var As Boolean = False
        If (tabloUrunler_yuklenen.Rows.Count > 0) Then
            kayit_var = True

        End If
        ' With no local rows, the Else branch further down inserts the server lines directly; with
        ' local rows whose count differs from the server's, the user is warned before being asked
        ' whether to continue.
        If (kayit_var = False) Then
        ElseIf (tabloUrunler_yuklenen.Rows.Count <> gelen_YuklemeDetay.Rows.Count) Then
            MessageBox.Show("Bu Yüklemenin Önceki Kaydından Sonra İçinde Değişiklikler Yapılmış! " + vbLf + " Yüklemeyi Yeniden Yapınız! Kayıttan Devam Etmeniz Yüklemede Eksik Veya Fazla Ürün Yüklenmesine Sebep Olabilir.", "Dikkat!")
        End If
        If kayit_var Then
            ' Any answer other than No keeps the local rows, and with them their DURUM and
            ' YUKLENENMIKTAR progress.
            If MessageBox.Show("Bu Yükleme Önceden Kayıt Edilmiş Devam Etmek İstiyormusunuz?", "Dikkat", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> DialogResult.No Then

            Else
                ' Answering No discards the local progress: this slip's lines are deleted and
                ' rebuilt from the server table, each with DURUM 0.
                Dim veriSilCommand As New SqlCeCommand
                veriSilCommand.Connection = Frm_Menu.baglantim
                veriSilCommand.CommandText = "DELETE FROM TBL_YUKLEMEDETAY WHERE FISLOGREF LIKE @P1 AND TUR LIKE @P2  "
                veriSilCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_fislogref
                veriSilCommand.Parameters.Add("@P2", SqlDbType.NVarChar).Value = gelen_tur
                Try
                    veriSilCommand.ExecuteNonQuery()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                    veriSilCommand.Dispose()

                End Try
                Dim sayac As Integer = 0
                While sayac < gelen_YuklemeDetay.Rows.Count
                    Dim line_logref As String = ""
                    Dim urunkod As String = ""
                    Dim urunad As String = ""
                    Dim urunbarkod1 As String = ""
                    Dim urunbarkod2 As String = ""
                    ' Defaults of 1 stay in place when a numeric column is missing or does not
                    ' parse, so a bad CARPAN becomes 1 rather than 0.
                    Dim miktar As Double = 1
                    Dim carpan As Double = 1
                    Dim kolicarpan As Double = 1
                    Dim brm1 As String = ""
                    Dim brm2 As String = ""
                    ' Each column has its own Try, so one bad value leaves only that field at its
                    ' default and the row is still inserted.
                    Try
                        line_logref = gelen_YuklemeDetay.Rows.Item(sayac).Item(0).ToString

                    Catch

                    End Try
                    Try
                        urunkod = gelen_YuklemeDetay.Rows.Item(sayac).Item(1).ToString
                    Catch

                    End Try
                    Try
                        urunad = gelen_YuklemeDetay.Rows.Item(sayac).Item(2).ToString
                    Catch

                    End Try
                    Try
                        urunbarkod1 = gelen_YuklemeDetay.Rows.Item(sayac).Item(3).ToString
                    Catch

                    End Try
                    Try
                        urunbarkod2 = gelen_YuklemeDetay.Rows.Item(sayac).Item(4).ToString
                    Catch

                    End Try
                    Try
                        miktar = Convert.ToDouble(gelen_YuklemeDetay.Rows.Item(sayac).Item(5).ToString)
                    Catch

                    End Try
                    Try
                        carpan = Convert.ToDouble(gelen_YuklemeDetay.Rows.Item(sayac).Item(6).ToString)
                    Catch

                    End Try
                    ' These two reads have no Try, so the server table must have at least nine
                    ' columns or the exception leaves this method.
                    brm1 = gelen_YuklemeDetay.Rows.Item(sayac).Item(7).ToString
                    brm2 = gelen_YuklemeDetay.Rows.Item(sayac).Item(8).ToString
                    Try
                        ' Column 9 of the server row is not read; column 10 is stored as
                        ' KOLICARPAN.
                        kolicarpan = Convert.ToDouble(gelen_YuklemeDetay.Rows.Item(sayac).Item(10).ToString)
                    Catch

                    End Try
                    Dim urunbarkod3 As String = ""
                    Try
                        urunbarkod3 = gelen_YuklemeDetay.Rows.Item(sayac).Item(11).ToString
                    Catch

                    End Try
                    Dim veriDetayCommand As New SqlCeCommand
                    veriDetayCommand.Connection = Frm_Menu.baglantim
                    veriDetayCommand.CommandText = "INSERT INTO TBL_YUKLEMEDETAY (FISLOGREF,MIKTAR,URUNKOD,URUNAD,BARKOD1,BARKOD2,DURUM,CARPAN,LINE_LOGREF,TUR,BRM1,BRM2,KOLICARPAN,BARKOD3) VALUES (@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11,@P12,@P13,@P14)"
                    veriDetayCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_fislogref
                    veriDetayCommand.Parameters.Add("@P2", SqlDbType.Float).Value = miktar
                    veriDetayCommand.Parameters.Add("@P3", SqlDbType.NVarChar).Value = urunkod
                    veriDetayCommand.Parameters.Add("@P4", SqlDbType.NVarChar).Value = urunad
                    veriDetayCommand.Parameters.Add("@P5", SqlDbType.NVarChar).Value = urunbarkod1
                    veriDetayCommand.Parameters.Add("@P6", SqlDbType.NVarChar).Value = urunbarkod2
                    ' DURUM 0 marks a line as not yet loaded; urun_bul searches only these rows,
                    ' and the completion check counts them.
                    veriDetayCommand.Parameters.Add("@P7", SqlDbType.NVarChar).Value = 0
                    veriDetayCommand.Parameters.Add("@P8", SqlDbType.Float).Value = carpan
                    veriDetayCommand.Parameters.Add("@P9", SqlDbType.NVarChar).Value = line_logref
                    veriDetayCommand.Parameters.Add("@P10", SqlDbType.NVarChar).Value = gelen_tur
                    veriDetayCommand.Parameters.Add("@P11", SqlDbType.NVarChar).Value = brm1
                    veriDetayCommand.Parameters.Add("@P12", SqlDbType.NVarChar).Value = brm2
                    veriDetayCommand.Parameters.Add("@P13", SqlDbType.Float).Value = kolicarpan
                    veriDetayCommand.Parameters.Add("@P14", SqlDbType.NVarChar).Value = urunbarkod3
                    ' A failing insert is reported and the loop moves on, so the local
                    ' line count can end up below the server count.
                    Try
                        veriDetayCommand.ExecuteNonQuery()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    Finally
                        veriDetayCommand.Dispose()
                        veriDetayCommand = Nothing
                    End Try
                    sayac = sayac + 1
                End While

            End If
        Else
            ' First load of this slip: the server lines are copied in the same way as in the
            ' reload branch, with the same defaults.
            Dim sayac As Integer = 0
            While sayac < gelen_YuklemeDetay.Rows.Count
                Dim line_logref As String = ""
                Dim urunkod As String = ""
                Dim urunad As String = ""
                Dim urunbarkod1 As String = ""
                Dim urunbarkod2 As String = ""
                Dim miktar As Double = 1
                Dim carpan As Double = 1
                Dim brm1 As String = ""
                Dim brm2 As String = ""
                Dim kolicarpan As Double = 1
                Dim line_tur As String = ""

                Try
                    line_logref = gelen_YuklemeDetay.Rows.Item(sayac).Item(0).ToString

                Catch

                End Try
                Try
                    urunkod = gelen_YuklemeDetay.Rows.Item(sayac).Item(1).ToString
                Catch

                End Try
                Try
                    urunad = gelen_YuklemeDetay.Rows.Item(sayac).Item(2).ToString
                Catch

                End Try
                Try
                    urunbarkod1 = gelen_YuklemeDetay.Rows.Item(sayac).Item(3).ToString
                Catch

                End Try
                Try
                    urunbarkod2 = gelen_YuklemeDetay.Rows.Item(sayac).Item(4).ToString
                Catch

                End Try
                Try
                    miktar = Convert.ToDouble(gelen_YuklemeDetay.Rows.Item(sayac).Item(5).ToString)
                Catch

                End Try
                Try
                    carpan = Convert.ToDouble(gelen_YuklemeDetay.Rows.Item(sayac).Item(6).ToString)
                Catch

                End Try
                brm1 = gelen_YuklemeDetay.Rows.Item(sayac).Item(7).ToString
                brm2 = gelen_YuklemeDetay.Rows.Item(sayac).Item(8).ToString
                Try
                    kolicarpan = Convert.ToDouble(gelen_YuklemeDetay.Rows.Item(sayac).Item(10).ToString)
                Catch

                End Try
                Try
                    ' Column 11 is stored as BARKOD3, which urun_bul also searches. The reload
                    ' branch above writes BARKOD3 as well.
                    line_tur = gelen_YuklemeDetay.Rows.Item(sayac).Item(11).ToString
                Catch

                End Try
                Dim veriDetayCommand As New SqlCeCommand
                veriDetayCommand.Connection = Frm_Menu.baglantim
                ' Same insert as in the reload branch; each row gets DURUM 0 and this slip's
                ' FISLOGREF and TUR.
                veriDetayCommand.CommandText = "INSERT INTO TBL_YUKLEMEDETAY (FISLOGREF,MIKTAR,URUNKOD,URUNAD,BARKOD1,BARKOD2,DURUM,CARPAN,LINE_LOGREF,TUR,BRM1,BRM2,KOLICARPAN,BARKOD3) VALUES (@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11,@P12,@P13,@P14)"
                veriDetayCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_fislogref
                veriDetayCommand.Parameters.Add("@P2", SqlDbType.Float).Value = miktar
                veriDetayCommand.Parameters.Add("@P3", SqlDbType.NVarChar).Value = urunkod
                veriDetayCommand.Parameters.Add("@P4", SqlDbType.NVarChar).Value = urunad
                veriDetayCommand.Parameters.Add("@P5", SqlDbType.NVarChar).Value = urunbarkod1
                veriDetayCommand.Parameters.Add("@P6", SqlDbType.NVarChar).Value = urunbarkod2
                veriDetayCommand.Parameters.Add("@P7", SqlDbType.NVarChar).Value = 0
                veriDetayCommand.Parameters.Add("@P8", SqlDbType.Float).Value = carpan
                veriDetayCommand.Parameters.Add("@P9", SqlDbType.NVarChar).Value = line_logref
                veriDetayCommand.Parameters.Add("@P10", SqlDbType.NVarChar).Value = gelen_tur
                veriDetayCommand.Parameters.Add("@P11", SqlDbType.NVarChar).Value = brm1
                veriDetayCommand.Parameters.Add("@P12", SqlDbType.NVarChar).Value = brm2
                veriDetayCommand.Parameters.Add("@P13", SqlDbType.Float).Value = kolicarpan
                veriDetayCommand.Parameters.Add("@P14", SqlDbType.NVarChar).Value = line_tur
                Try
                    veriDetayCommand.ExecuteNonQuery()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                    veriDetayCommand.Dispose()
                    veriDetayCommand = Nothing
                End Try
                sayac = sayac + 1
            End While
        End If
    End Sub
    Private Sub listele(ByVal ilklistele As Boolean)
        ' KOLI is computed per row as MIKTAR/CARPAN; for example, 25 with CARPAN 12 shows 2.08
        ' under the N2 format.
        Dim sorgu As String = "SELECT URUNAD,MIKTAR,CARPAN,BARKOD1,BARKOD2,ID,DURUM,MIKTAR/CARPAN AS [KOLI],BRM1,BRM2 FROM TBL_YUKLEMEDETAY "
        sorgu += "WHERE FISLOGREF LIKE @P1  "
        sorgu += "" + ""
        ' When the box is checked, only pending lines are listed, which is also what the
        ' completion handler clears before counting.
        If checkBoxToplnmamislar.Checked = True Then
            sorgu += " AND DURUM=0"
        End If
        ' Ordering by ID keeps the grid in insertion order, which is the server's line order.
        sorgu += " ORDER BY ID"
        Dim contactsDa As New SqlCeDataAdapter(sorgu, Frm_Menu.baglantim)
        contactsDa.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_fislogref
        Dim contactsDs As New DataTable
        Try
            ' If Fill fails, the empty table is still bound, so the grid clears instead of keeping
            ' old rows.
            contactsDa.Fill(contactsDs)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            contactsDa.SelectCommand.Dispose()
            contactsDa.Dispose()
        End Try

        dataGrid_URUN.DataSource = contactsDs
        Dim ts As New DataGridTableStyle
        ' The style is rebuilt on every call; column positions here are what
        ' dataGrid_URUN.Item(row, 0) and Item(row, 5) read elsewhere (DURUM and ID).
        dataGrid_URUN.TableStyles.Clear()

        Dim cr1 As New DataGridTextBoxColumn
        cr1.MappingName = "DURUM"
        cr1.Width = 45
        cr1.HeaderText = "Durum"
        ts.GridColumnStyles.Add(cr1)

        Dim cr2 As New DataGridTextBoxColumn

        cr2.MappingName = "URUNAD"

        cr2.HeaderText = "Ürün Adı"
        cr2.Width = 280
        ts.GridColumnStyles.Add(cr2)


        Dim cr3 As New DataGridTextBoxColumn
        cr3.MappingName = "MIKTAR"
        cr3.HeaderText = "1.Brm"
        cr3.Width = 50
        cr3.Format = "N0"
        ts.GridColumnStyles.Add(cr3)

        Dim cr8 As New DataGridTextBoxColumn
        cr8.MappingName = "KOLI"
        cr8.Width = 50
        cr8.HeaderText = "2.Brm"
        cr8.Format = "N2"
        ts.GridColumnStyles.Add(cr8)

        Dim cr4 As New DataGridTextBoxColumn
        cr4.MappingName = "BARKOD1"
        cr4.Width = 75
        cr4.HeaderText = "Barkod"
        ts.GridColumnStyles.Add(cr4)

        Dim cr5 As New DataGridTextBoxColumn
        cr5.MappingName = "ID"
        ' ID, BRM1 and BRM2 are mapped but shrunk to near or zero width, so handlers can read the
        ' ID from the grid while it stays out of sight.
        cr5.Width = 5
        cr5.HeaderText = "Ürün İd"
        ts.GridColumnStyles.Add(cr5)
        Dim cr6 As New DataGridTextBoxColumn
        cr6.MappingName = "BRM1"
        cr6.Width = 5
        cr6.HeaderText = "Birim1"
        cr6.Width = 0
        ts.GridColumnStyles.Add(cr6)
        Dim cr7 As New DataGridTextBoxColumn
        cr7.MappingName = "BRM2"
        cr7.Width = 5
        cr7.HeaderText = "Birim2"
        cr7.Width = 0
        ts.GridColumnStyles.Add(cr7)
        'Add the tablestyle to the DataGrid
        dataGrid_URUN.TableStyles.Add(ts)
        Dim toplamyuklenecekkalem As Integer = 0
        Dim barkodsuzlist_var_mi As Boolean = False
        Dim sayac As Integer = 0
        While sayac < contactsDs.Rows.Count
            ' The status text is swapped only in the bound DataTable for display; the database
            ' keeps 1.
            If contactsDs.Rows.Item(sayac).Item(6).ToString.Trim = "1" Then
                contactsDs.Rows.Item(sayac).Item(6) = "Yüklendi."
            End If
            sayac += 1
        End While
        ' Refreshes after a save or a filter change skip the barcode check, so its warning appears
        ' only once, at load.
        If ilklistele = False Then Exit Sub

        sayac = 0
        While sayac < contactsDs.Rows.Count
            ' An empty BARKOD1 is filled from BARKOD2 in memory only; lines with neither are
            ' counted, and the total is shown once after the loop.
            If contactsDs.Rows.Item(sayac).Item(3).ToString.Trim = "" Then
                If (contactsDs.Rows.Item(sayac).Item(4).ToString.Trim = "") Then
                    toplamyuklenecekkalem += 1
                    barkodsuzlist_var_mi = True
                Else
                    contactsDs.Rows.Item(sayac).Item(3) = contactsDs.Rows.Item(sayac).Item(4)
                End If
            End If
            sayac += 1


        End While
        If barkodsuzlist_var_mi = True Then
            MessageBox.Show(toplamyuklenecekkalem.ToString + " Adet Barkodu Bulunmayan Ürün Var!")
        End If

    End Sub
    ''' <summary>
    ''' Looks up a single pending line, by ID when idyegorebul is True or by the barcode text box
    ''' otherwise, and fills the entry fields and shared state from the first match.
    ''' </summary>
    Private Sub urun_bul(ByVal id As String, ByVal idyegorebul As Boolean)
        ' The connection state is compared as text; the connection is opened here only if it is
        ' closed.
        If (ConnectionState.Closed.ToString = Frm_Menu.baglantim.State.ToString) Then
            Frm_Menu.baglantim.Open()
        End If

        Dim tablo As New DataTable
        Dim adaptor As SqlCeDataAdapter
        Dim q As String


        ' Both branches also require DURUM=0, so a saved line cannot be found again until its
        ' check is cancelled.
        If idyegorebul = True Then
            q = "ID LIKE @ID"
        Else
            q = " BARKOD1  LIKE @B1 OR BARKOD2  LIKE @B2 OR BARKOD3  LIKE @B3  OR URUNKOD LIKE @B4  "
        End If
        adaptor = New SqlCeDataAdapter("SELECT  " + "URUNKOD,URUNAD,MIKTAR,CARPAN,DURUM,ID,BRM1,BRM2,KOLICARPAN FROM TBL_YUKLEMEDETAY " + " WHERE FISLOGREF LIKE @FIS AND DURUM=0 AND(" + q + " ) ", Frm_Menu.baglantim)
        adaptor.SelectCommand.Parameters.Add("@FIS", SqlDbType.NVarChar).Value = gelen_fislogref
        If idyegorebul = True Then
            adaptor.SelectCommand.Parameters.Add("@ID", SqlDbType.NVarChar).Value = id
        Else
            ' The typed or scanned text is wrapped in %, so it matches anywhere in any barcode
            ' column or the product code; "123" matches "A1234", and an empty box matches every
            ' pending line with a non-null value in one of those columns.
            Dim aranan As String = "%" + textBox_barkod.Text + "%"
            adaptor.SelectCommand.Parameters.Add("@B1", SqlDbType.NVarChar).Value = aranan
            adaptor.SelectCommand.Parameters.Add("@B2", SqlDbType.NVarChar).Value = aranan
            adaptor.SelectCommand.Parameters.Add("@B3", SqlDbType.NVarChar).Value = aranan
            adaptor.SelectCommand.Parameters.Add("@B4", SqlDbType.NVarChar).Value = aranan
        End If
        adaptor.SelectCommand.Prepare()
        ' There is no Catch, so a query failure reaches the caller, such as the scanner event or a
        ' button handler.
        Try
            adaptor.Fill(tablo)
        Finally
            adaptor.SelectCommand.Dispose()
            adaptor.Dispose()
        End Try
        ' On a miss, kontrolEdilenId is cleared, so a later save cannot update the previous line.
        If (tablo.Rows.Count < 1) Then
            textBox_adet.Text = "0"
            textBox_koli.Text = "0"
            textBox_adi.Text = "Bu Ürün Sevk Edilecek Listesinde Yok!!!"
            textBox_adi.BackColor = Color.Red
            textBox_adi.ForeColor = Color.White
            kontrolEdilenId = ""
            kontrolEdilenCarpan = 1
        Else
            ' With several matches, only row 0 is used; the warning tells the user to scan again
            ' for the remaining line once this one is saved and leaves the DURUM=0 set.
            If tablo.Rows.Count > 1 Then
                MessageBox.Show("Dikkat Fişte Bu Barkodlu Üründen Birden Fazla Satırda Var.", "Dikkat Önemli!!!")
                MessageBox.Show("Kontrol Et.Bedelsiz Satırı Var İse Kalan Kısmı 2.Kez Okut.", "Dikkat Önemli!!!")

            End If

            buttonKaydet.Enabled = True
            Dim qrcodecarpan As Decimal = 0
            textBox_adi.BackColor = Color.White
            textBox_adi.ForeColor = Color.Black
            textBox_adi.Text = tablo.Rows.Item(0).Item(1).ToString
            kontrolEdilenId = tablo.Rows.Item(0).Item(5).ToString
            textBox_Kodu.Text = tablo.Rows.Item(0).Item(0).ToString
            labelbrm1.Text = tablo.Rows.Item(0).Item(6).ToString
            labelbrm2.Text = tablo.Rows.Item(0).Item(7).ToString
            Dim kontrolcarpan As Decimal
            Try
                ' qrcodecarpan holds the line's ordered MIKTAR; if it is unreadable it stays 0.
                qrcodecarpan = Convert.ToDecimal(tablo.Rows.Item(0).Item(2).ToString)
            Catch
            End Try
            Try
                kontrolcarpan = Convert.ToDecimal(tablo.Rows.Item(0).Item(3).ToString)
                kontrolEdilenCarpan = Convert.ToDouble(tablo.Rows.Item(0).Item(3).ToString)
            Catch
                kontrolEdilenCarpan = 1
                kontrolcarpan = 1
            End Try
            Dim koli_carpan As Decimal = 1
            Try
                koli_carpan = Convert.ToDecimal(tablo.Rows.Item(0).Item(8).ToString)
            Catch
            End Try
            ' KOLICARPAN, if readable, replaces the default of 1 and is shown as the package size;
            ' textBoxKolimiktar is MIKTAR divided by it, for example 25/6 shows 4.17.
            textBoxKoliIci.Text = koli_carpan.ToString("N0")
            If koli_carpan <> 0 Then
                textBoxKolimiktar.Text = (qrcodecarpan / koli_carpan).ToString("N2")
            Else
                textBoxKolimiktar.Text = "0"
            End If
            Try

                ' MIKTAR is split into whole CARPAN units and a remainder: 25 with CARPAN 12 gives
                ' 2.0833, so textBox_koli gets 2 and textBox_adet gets round(0.0833*12) = 1.
                Dim uzunluktoplankalemmiktar As Decimal = Convert.ToDecimal(qrcodecarpan / kontrolcarpan)

                If qrcodecarpan >= 0 Then
                    textBox_koli.Text = Decimal.Floor(uzunluktoplankalemmiktar).ToString
                    Dim varsa_kalan As String = Decimal.Round((uzunluktoplankalemmiktar - Decimal.Floor(uzunluktoplankalemmiktar)) * kontrolcarpan, 0).ToString
                    textBox_adet.Text = varsa_kalan
                Else
                    textBox_adet.Text = "0"
                    textBox_koli.Text = "0"

                End If


            Catch

            End Try

        End If
    End Sub
    Private Sub brc_BarcodeReadEvent(ByVal sender As Object, ByVal bre As Intermec.DataCollection.BarcodeReadEventArgs)
        ' The decoded text goes into the barcode box first, because urun_bul reads the search text
        ' from there rather than from its id argument.
        textBox_barkod.Text = bre.strDataBuffer
        urun_bul("", False)
        ' Tab 0 is where the matched line's fields are shown.
        tabControl1.SelectedIndex = 0

    End Sub

    Private Sub Frm_UrunKabul_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            ' A reader that was never created makes Dispose throw, and the empty Catch absorbs
            ' that.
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
    ''' Saves the entered quantity on the line urun_bul last matched, marks it loaded, and refreshes
    ''' the grid.
    ''' </summary>
    Private Sub buttonKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim hesaplanankalemandtoplam As Double = 0
        Try
            ' The total in base units is koli × CARPAN + adet; with 2, 12 and 1 that is 25. A box
            ' that does not parse adds 0.
            hesaplanankalemandtoplam = hesaplanankalemandtoplam + (Convert.ToDouble(textBox_koli.Text) * kontrolEdilenCarpan)

        Catch

        End Try

        Try
            hesaplanankalemandtoplam = hesaplanankalemandtoplam + Convert.ToDouble(textBox_adet.Text)
        Catch

        End Try
        Dim veriDetayCommand As New SqlCeCommand
        veriDetayCommand.Connection = Frm_Menu.baglantim
        ' Setting DURUM=1 removes the line from future urun_bul searches and from the pending
        ' filter.
        veriDetayCommand.CommandText = "UPDATE TBL_YUKLEMEDETAY SET YUKLENENMIKTAR=@P1,DURUM=1 WHERE ID LIKE @P2 "
        veriDetayCommand.Parameters.Add("@P1", SqlDbType.Float).Value = hesaplanankalemandtoplam
        veriDetayCommand.Parameters.Add("@P2", SqlDbType.NVarChar).Value = kontrolEdilenId
        Try
            veriDetayCommand.ExecuteNonQuery()
        Catch

            veriDetayCommand.Dispose()
            veriDetayCommand = Nothing
        Finally
            If Not veriDetayCommand Is Nothing Then veriDetayCommand.Dispose()
            veriDetayCommand = Nothing
            ' The refresh, the disabling of the button and the tab switch run whether or not the
            ' update succeeded, and update errors are not shown.
            listele(False)
            buttonKaydet.Enabled = False
            ' The grid tab is shown only if there are visible rows left to pick from.
            If dataGrid_URUN.VisibleRowCount > 0 Then tabControl1.SelectedIndex = 1

        End Try


    End Sub

    Private Sub listView_urunler_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Cancels by opening a fresh session form and closing this one; the local lines are kept,
        ' so reopening this slip will offer to continue.
        If MessageBox.Show("Yüklemeyi İptal Etmek İstiyormusunuz?", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            Dim yeni_oturumagore_yukleme As New Frm_AracaYuklemeOturumagore
            yeni_oturumagore_yukleme.Show()
            Me.Close()

        End If
    End Sub


    Private Sub buttonSeciliKontrol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Grid column 5 is ID; urun_bul searches only pending lines, so selecting a line already
        ' saved shows the not-found message.
        Dim selectedindex As Integer = dataGrid_URUN.CurrentCell.RowNumber
        Dim seciliid As String = ""
        Dim yuklenmis_durumumu_kontol_et As Boolean = False
        seciliid = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 5).ToString
        urun_bul(seciliid, True)
        tabControl1.SelectedIndex = 0
    End Sub

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Unlike menuItem5, this cancel deletes the slip's local lines, so reopening it starts
        ' again from the server data.
        If MessageBox.Show("Yüklemeyi İptal Etmek İstiyormusunuz?", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            Dim veriDetayCommand As New SqlCeCommand
            veriDetayCommand.Connection = Frm_Menu.baglantim
            veriDetayCommand.CommandText = "DELETE FROM TBL_YUKLEMEDETAY WHERE FISLOGREF LIKE @P1 AND TUR LIKE @P2  "
            veriDetayCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_fislogref
            veriDetayCommand.Parameters.Add("@P2", SqlDbType.NVarChar).Value = gelen_tur

            Try
                veriDetayCommand.ExecuteNonQuery()
            Finally
                veriDetayCommand.Dispose()
                ' Close runs in Finally, so the form closes even if the delete throws; the
                ' exception still leaves the handler.
                Me.Close()
            End Try
        End If
    End Sub

    Private Sub menuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()

    End Sub

    Private Sub textBox_barkod_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub buttonKontrolIptali_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub checkBox1_CheckStateChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub checkBoxToplnmamislar_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Relisting with False keeps the barcode check from running again on each toggle.
        listele(False)
    End Sub

    ''' <summary>
    ''' Undoes a saved check on the selected grid line by setting DURUM and YUKLENENMIKTAR back to
    ''' 0, so urun_bul can find it again.
    ''' </summary>
    Private Sub buttonKontrolIptali_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim selectedindex As Integer = dataGrid_URUN.CurrentCell.RowNumber
        Dim seciliid As String = ""
        Dim yuklenmis_durumumu_kontol_et As Boolean = False
        seciliid = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 5).ToString
        Dim veriDetayCommand As New SqlCeCommand
        veriDetayCommand.Connection = Frm_Menu.baglantim
        veriDetayCommand.CommandText = "UPDATE TBL_YUKLEMEDETAY SET YUKLENENMIKTAR=0,DURUM=0 WHERE ID LIKE @P1 "
        veriDetayCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = seciliid

        ' A failed update is absorbed silently; the grid is refreshed in either case.
        Try
            veriDetayCommand.ExecuteNonQuery()
        Catch
            veriDetayCommand.Dispose()
            veriDetayCommand = Nothing
        Finally
            If Not veriDetayCommand Is Nothing Then veriDetayCommand.Dispose()

        End Try
        listele(False)
    End Sub
End Class
