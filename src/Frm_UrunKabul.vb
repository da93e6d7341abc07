' A receiving screen for one receipt number that records purchased goods (type "1") or returned
' goods (type "2") as rows of the local SQL CE table TBL_URUNKABUL and later sends them to the
' central web service. Load reads the shared gelen_* fields, keeps the tab that matches the type
' and, for an existing receipt, shows its rows through listele. A scan or search fills a product
' list from TBL_URUN via urun_bul_alim or urun_bul_iade; kaydet then takes the chosen list item
' and the box and unit fields, converts boxes to units with the pack size, and writes a row.
' merkeze_aktar sends the rows not yet transferred and marks them with AKTARIM=1. The edit flags
' satirDuzenle and satirDuzenlenecekId link button_duzenle_Click to the next kaydet call, and
' every query uses the connection held by Frm_Menu.
#Region "Imports"

Imports System.Data.SqlServerCe
Imports Mobil_Depo_Otomasyon_Programı.Frm_Menu

Imports System
Imports System.Data
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Microsoft.Win32

#End Region


''' <summary>
''' The shared gelen_* fields must hold the receipt's values before Load runs, because Load and
''' every save and transfer read them. They are Shared, so they keep their values from one instance
''' of the form to the next until they are set again.
''' </summary>
Public Class Frm_UrunKabul
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Created in the constructor and released in Frm_UrunKabul_Closing; it stays Nothing if
    ''' creating the reader throws, and the form then works only with typed barcodes.
    ''' </summary>
    Private brc As Intermec.DataCollection.BarcodeReader
    ''' <summary>
    ''' The receipt number, stored as FISNO; it selects the rows for the grid, for transfer and for
    ''' matching an existing product row, and it is written into every inserted row.
    ''' </summary>
    Public Shared gelen_no As String
    ''' <summary>
    ''' When False, Load lists the rows already saved under gelen_no; when True, the grid stays
    ''' empty until the first save refreshes it.
    ''' </summary>
    Public Shared gelen_yeni_kayit As Boolean
    Public Shared gelen_tarih As Date
    ''' <summary>
    ''' "1" selects the purchase path and "2" the return path in Load, kaydet, the barcode handler
    ''' and the edit button. With any other value Load keeps both tabs, and kaydet reads no product
    ''' or amount, so it ends with the "enter an amount" message.
    ''' </summary>
    Public Shared gelen_tur As String
    ''' <summary>
    ''' The warehouse code written to AMBAR and used to match an existing product row, while
    ''' gelen_ambar_adi below is only shown in the header.
    ''' </summary>
    Public Shared gelen_ambar As String
    Public Shared gelen_ambar_adi As String
    ''' <summary>
    ''' Written as NOT_ on each inserted row and passed as the note to both waybill calls in
    ''' merkeze_aktar.
    ''' </summary>
    Public Shared gelen_aciklama As String
    ''' <summary>
    ''' Product code of the item that kaydet last picked from a list; it is a field rather than a
    ''' local, so it keeps the previous value between calls.
    ''' </summary>
    Dim urun_kodu As String

    ''' <summary>
    ''' When True, the next kaydet overwrites the row whose ID is satirDuzenlenecekId instead of
    ''' adding to or inserting a row. button_duzenle_Click sets the pair, and kaydet or either
    ''' cancel button clears it.
    ''' </summary>
    Dim satirDuzenle As Boolean
    Dim satirDuzenlenecekId As String
    ''' <summary>
    ''' Track whether button5_Click or button6_Click has hidden the purchase or return product list;
    ''' each click flips the flag and the visibility together.
    ''' </summary>
    Dim kusurlugoster, kusurlugosteriade As Boolean

    ''' <summary>
    ''' Builds the form, switches it to full screen and attaches the barcode reader; a failure while
    ''' setting up the reader is swallowed, so the form still opens without scanning.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Bu çağrı Windows Formları Tasarımcısı için gereklidir.
        InitializeComponent()
        ' Paired with FullScreen.StopFullScreen in Frm_UrunKabul_Closing.
        FullScreen.StartFullScreen(Me, True)

        Try 'Barcode yazılımı işlemleri.
            brc = New Intermec.DataCollection.BarcodeReader
            If brc IsNot Nothing Then
                ' Each scan goes to brc_BarcodeReadEvent, which puts the data into the barcode box
                ' of the active tab and runs the product search.
                AddHandler brc.BarcodeRead, AddressOf Me.brc_BarcodeReadEvent
                ' Enable threaded read
                brc.ThreadedRead(True) ' True or False.
            End If
        Catch
        End Try

    End Sub


    ''' <summary>
    ''' Resets the edit state, copies the shared receipt values into the header fields and removes
    ''' the tab that does not match gelen_tur, so only one entry path stays usable.
    ''' </summary>
    Private Sub Frm_sayim_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        kusurlugoster = False

        satirDuzenle = False
        satirDuzenlenecekId = ""

        textBox_bilgiambar.Text = gelen_ambar_adi
        dateTime_bilgitarih.Value = gelen_tarih
        textBox_bilgiaciklama.Text = gelen_aciklama
        text_bilgino.Text = gelen_no
        If gelen_tur = "1" Then
            ' Selected first, so the purchase tab stays the shown one when the return tab before it
            ' is removed (Mono's TabControl does not show the page that moves into a removed
            ' selected page's place, and SelectedIndex = 0 is then no change).
            Me.tabControl1.SelectedIndex = 1
            Me.tabControl1.TabPages.RemoveAt(0)
            Me.tabControl1.SelectedIndex = 0
            textBox_bilgitur.Text = "1-Mal Alım"
        ElseIf gelen_tur = "2" Then
            ' For a return, the purchase tab at index 1 is removed and the return tab at index 0
            ' stays, so no extra change of selection is needed before the removal.
            Me.tabControl1.TabPages.RemoveAt(1)
            Me.tabControl1.SelectedIndex = 0
            textBox_bilgitur.Text = "2-İade Alım"
        End If

        ' Only an existing receipt has rows to show at this point.
        If gelen_yeni_kayit = False Then
            listele()
        End If

    End Sub

    ''' <summary>
    ''' Opens a new main menu before closing this form, so the user returns to the menu rather than
    ''' to the previous screen.
    ''' </summary>
    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New Frm_Menu
        frm.Show()
        Me.Close()
    End Sub

    Private Sub menuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hides VB's own IsNumeric inside this class and accepts only what Integer.Parse accepts. So
    ''' "12" gives True, while "2.5", "2,5", "" and values beyond the Integer range such as
    ''' "3000000000" give False. Every quantity that kaydet reads must therefore be a whole number.
    ''' </summary>
    Function IsNumeric(ByVal strDeger As String) As Boolean
        Try
            Dim intDeger As Integer = Integer.Parse(strDeger)
        Catch
            Return False
        End Try
        Return True
    End Function

    'Textboxların Hepsi İçin
    Private Sub text_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Shows the on-screen input panel while a text box has focus, and the LostFocus handler
        ' below hides it again.
        ınputPanel1.Enabled = True
    End Sub

    'Textboxların Hepsi İçin
    Private Sub text_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ınputPanel1.Enabled = False
    End Sub

    ''' <summary>
    ''' Warns after each change of the return quantity box if the text is not a whole number. For
    ''' example, typing "-" as the first character already brings up the warning.
    ''' </summary>
    Private Sub textBox_adet_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Empty text is accepted without a warning, so clearing the box does not interrupt the
        ' user.
        If textBox_adet_iade.Text = "" Or textBox_adet_iade.Text Is Nothing Then

        Else
            If IsNumeric(textBox_adet_iade.Text) = False Then
                MessageBox.Show("Girilen Adet Değeri Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same check for the return box count; the warning text is the one used for the quantity box.
    ''' </summary>
    Private Sub textBox_koli_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If textBox_koli_iade.Text = "" Or textBox_koli_iade.Text Is Nothing Then

        Else
            If IsNumeric(textBox_koli_iade.Text) = False Then
                MessageBox.Show("Girilen Adet Değeri Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            End If
        End If

    End Sub

    'Bitir ve Aktar Fonsiyonu
    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Always transfers the receipt this form was opened for.
        merkeze_aktar(gelen_no)

    End Sub

    ''' <summary>
    ''' Loads the rows of the receipt that have not been transferred (AKTARIM=0), opens a service
    ''' session and asks whether to send them as a waybill. Yes sends a purchase or a return waybill
    ''' depending on TUR, and No sends them through pda_urun_kabul_bilgi_al. A True result marks the
    ''' rows and leaves the form; a False result marks nothing, so the same rows are offered again
    ''' next time.
    ''' </summary>
    Private Sub merkeze_aktar(ByVal kabulno As String)
        Dim veri_adaptor As New SqlCeDataAdapter("SELECT URUN_LOGREF,TUR,AMBAR,ANABRM,FISNO,NOT_,TARIH,EKSIK,FAZLA,HASARLI FROM TBL_URUNKABUL WHERE FISNO=@P1 AND AKTARIM=0 ", Frm_Menu.baglantim)
        veri_adaptor.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = kabulno
        Dim veri_tablo As New DataTable("kabultablo")

        Try
            ' A failed query shows its message and leaves the table empty, which then leads to the
            ' "no records to transfer" message below.
            veri_adaptor.Fill(veri_tablo)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            veri_adaptor.SelectCommand.Dispose()
            veri_adaptor.Dispose()
        End Try

        If veri_tablo.Rows.Count > 0 Then
            ' The session is opened before any of the three service calls that follow, whichever
            ' answer the user gives.
            Frm_Menu.depo_webservis.OturumAc()
            If MessageBox.Show("İrsaliye Olarak Aktarılacak!", "İrsaliye Oluşturuluyor!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
    MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                ' The type is read from the first row only; this form writes every row of a
                ' receipt with the same gelen_tur.
                If veri_tablo.Rows(0)("TUR").ToString() = "1" Then
                    ' “Mal Alım”
                    If Frm_Menu.depo_webservis.pda_urun_alim_IrsaliyesiKaydet(veri_tablo, System.Net.Dns.GetHostName, Frm_Menu.KullaniciAdi, Frm_Menu.FirmaNo, DateTime.Now, Frm_Menu.Logo, gelen_aciklama, "") = True Then
                        UrunKabulAktarimBilgisiGuncelle(kabulno)
                        MessageBox.Show("Alım İrsaliye Kayıt Edildi.")
                    End If
                ElseIf veri_tablo.Rows(0)("TUR").ToString() = "2" Then
                    'İADE ALIM
                    If Frm_Menu.depo_webservis.pda_urun_iade_IrsaliyesiKaydet(veri_tablo, System.Net.Dns.GetHostName, Frm_Menu.KullaniciAdi, Frm_Menu.FirmaNo, DateTime.Now, Frm_Menu.Logo, gelen_aciklama, "") = True Then
                        UrunKabulAktarimBilgisiGuncelle(kabulno)
                        MessageBox.Show("İrsaliye Kayıt Edildi.")
                    End If
                End If

            Else

                ' Even the No answer transfers the rows and marks them, through a different
                ' service call than the waybill ones.
                If Frm_Menu.depo_webservis.pda_urun_kabul_bilgi_al(veri_tablo, System.Net.Dns.GetHostName, Frm_Menu.KullaniciAdi, Frm_Menu.FirmaNo, DateTime.Now, Frm_Menu.Logo) = True Then
                    UrunKabulAktarimBilgisiGuncelle(kabulno)
                    MessageBox.Show("Aktarım Tamamlandı.")
                End If
            End If    'is Cevabı Evet İse
        Else
            MessageBox.Show("Merkeze Aktarılacak Kayıt Bulunamadı!")

        End If

    End Sub

    ''' <summary>
    ''' Marks every row of the receipt as transferred, then opens the receipt filter screen and
    ''' closes this form. That last step sits in Finally, so the user leaves the receipt even when
    ''' the update fails; the rows then keep AKTARIM=0 and are picked up by the next transfer.
    ''' </summary>
    Private Sub UrunKabulAktarimBilgisiGuncelle(ByVal kabulno As String)
        Dim cmd As New SqlCeCommand
        cmd.CommandText = "UPDATE TBL_URUNKABUL SET AKTARIM=1 WHERE FISNO=@P1"
        cmd.Parameters.Add("@P1", SqlDbType.NVarChar).Value = kabulno
        cmd.Connection = Frm_Menu.baglantim
        Try
            cmd.ExecuteNonQuery()
        Catch
            ' Setting cmd to Nothing here makes the Finally block skip Dispose for a failed
            ' command.
            cmd = Nothing
        Finally
            If cmd IsNot Nothing Then cmd.Dispose()
            cmd = Nothing
            Dim frm As New Frm_UrunKabul_filtre
            frm.Show()
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Saves on the return tab. Normally it calls kaydet; with the new-product box checked, it
    ''' records a barcode that is not in the catalogue as a placeholder row and reports it to the
    ''' central service with a description and pack size asked from the user.
    ''' </summary>
    Private Sub button_kaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If checkBoxYeniUrunIade.Checked = False Then
            kaydet(False)
        Else
            Dim yeniurunadet As Double = 0
            Try
                yeniurunadet = Convert.ToDouble(textBox_adet_iade.Text)
            Catch
                MessageBox.Show("Adet Olarak Girilen Değer Numerik Bir Değer Olmalı!..")
                Exit Sub
            End Try
            Dim yeniurunaciklama As String = InputBox("Lütfen Yeni Kart İçin Açıklama Giriniz!.", "Yeni Ürün Açıklaması.", "", 10, 10)
            Dim yeniurunkoliici As Double
            ' An empty answer, which is also what a cancelled InputBox returns, fails the
            ' conversion, so this loop ends only when a number is entered.
            While True
                Try
                    yeniurunkoliici = Convert.ToDouble(InputBox("Lütfen Yeni Kart İçin Koli İçi Adetini Giriniz!.", "Yeni Ürün Koli İçi Adeti.", "", 10, 10))
                    Exit While
                Catch
                    MessageBox.Show("Girilen Değer Bir Sayı Olmalıdır!")
                End Try
            End While

            Dim cmd As New SqlCeCommand

            cmd.Connection = Frm_Menu.baglantim
            ' URUNAD and URUNKODU get the placeholder "Yeni Ürün", while URUN_LOGREF, EKSIK, FAZLA
            ' and HASARLI are left out of the insert. AKTARIM 0 makes the row part of the next
            ' merkeze_aktar.
            cmd.CommandText = "INSERT INTO TBL_URUNKABUL (TUR,FISNO,TARIH,ANABRM,NOT_,AKTARIM,URUNAD,URUNBARKOD,AMBAR,URUNKODU ) " & _
           "VALUES(@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11) "

            cmd.Parameters.Add("@P2", SqlDbType.NVarChar).Value = gelen_tur
            cmd.Parameters.Add("@P3", SqlDbType.NVarChar).Value = gelen_no
            cmd.Parameters.Add("@P4", SqlDbType.DateTime).Value = gelen_tarih
            ' The quantity is taken as units only; checkBox2_CheckStateChanged disables the
            ' box-count fields while this mode is on.
            cmd.Parameters.Add("@P5", SqlDbType.Decimal).Value = Convert.ToDouble(textBox_adet_iade.Text)
            cmd.Parameters.Add("@P6", SqlDbType.NVarChar).Value = gelen_aciklama
            cmd.Parameters.Add("@P7", SqlDbType.NVarChar).Value = 0
            cmd.Parameters.Add("@P8", SqlDbType.NVarChar).Value = "Yeni Ürün"
            cmd.Parameters.Add("@P9", SqlDbType.NVarChar).Value = text_Barkodu_iade.Text
            cmd.Parameters.Add("@P10", SqlDbType.NVarChar).Value = gelen_ambar
            cmd.Parameters.Add("@P11", SqlDbType.NVarChar).Value = "Yeni Ürün"
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("Ürün Kabul Kaydet Hata!.. " & ex.Message)
            Finally
                cmd.Dispose()
                ' The report to the central service sits in Finally, so it is sent even if the
                ' local insert failed, and the grid is refreshed in either case.
                Frm_Menu.depo_webservis.OturumAc()
                ' The first argument is True for a return, while button2_Click passes False for a
                ' purchase. FirmaNo and baglantim without a prefix resolve through the Imports of
                ' Frm_Menu to its shared members.
                If Frm_Menu.depo_webservis.pda_yeni_urun_bilgi_al(True, yeniurunaciklama, text_Barkodu_iade.Text, Convert.ToDouble(textBox_adet_iade.Text), yeniurunkoliici, Frm_Menu.TerminalAdi, Frm_Menu.KullaniciAdi, FirmaNo, gelen_ambar) = True Then
                    MessageBox.Show("Merkeze Barkodu: " & text_Barkodu_iade.Text & " Olan Açıklaması : " & yeniurunaciklama & " Koli İçi : " & yeniurunkoliici.ToString() & " Adet Olan Yeni Ürün Merkeze Bildirildi.")
                Else
                    MessageBox.Show("Hata Yeni Ürün Bilgisi Merkeze Aktarılamadı!", "Dikkat")
                End If

                listele()

            End Try
        End If
        ' Runs after both save paths, including after a kaydet that stopped on bad input.
        controlclear()

    End Sub

    ''' <summary>
    ''' Shows all rows of the receipt, transferred or not, and rebuilds the grid's single table
    ''' style. The select list and the column styles use the same order, so the indexes read by
    ''' button_sil_Click and button_duzenle_Click are 0 name, 1 quantity, 2 barcode, 3 ID, 4 product
    ''' reference, 5 missing, 6 surplus and 7 damaged.
    ''' </summary>
    Private Sub listele()
        Dim veri_adaptoru As New SqlCeDataAdapter("SELECT URUNAD,ANABRM,URUNBARKOD,ID,URUN_LOGREF,EKSIK,FAZLA,HASARLI FROM TBL_URUNKABUL WHERE FISNO=@P1 ", Frm_Menu.baglantim)
        veri_adaptoru.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_no
        Dim veri_tablou As New DataTable()

        Try
            ' A failed query shows its message, and the grid is then bound to an empty table.
            veri_adaptoru.Fill(veri_tablou)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            veri_adaptoru.SelectCommand.Dispose()
            veri_adaptoru.Dispose()
        End Try
        dataGrid_URUN.DataSource = veri_tablou
        Dim tablestilim As New DataGridTableStyle

        ' The styles are cleared before the new one is added, because listele runs after every
        ' save, delete and edit.
        dataGrid_URUN.TableStyles.Clear()
        Dim kolon0 As New DataGridTextBoxColumn()
        kolon0.MappingName = "URUNAD"
        kolon0.HeaderText = "Ürün Adı"
        kolon0.Width = 280
        tablestilim.GridColumnStyles.Add(kolon0)

        Dim kolon1 As New DataGridTextBoxColumn()
        kolon1.MappingName = "ANABRM"
        kolon1.HeaderText = "Alınan"
        kolon1.Width = 75
        tablestilim.GridColumnStyles.Add(kolon1)

        Dim kolon2 As New DataGridTextBoxColumn()
        kolon2.MappingName = "URUNBARKOD"
        kolon2.Width = 85
        kolon2.HeaderText = "Barkodu"


        tablestilim.GridColumnStyles.Add(kolon2)

        Dim kolon3 As New DataGridTextBoxColumn()
        kolon3.MappingName = "ID"
        ' A width of 1 keeps the ID and the product reference in the grid, so they can be read by
        ' index, while they take almost no room on screen.
        kolon3.Width = 1
        kolon3.HeaderText = "İd"
        tablestilim.GridColumnStyles.Add(kolon3)

        Dim kolon31 As New DataGridTextBoxColumn()
        kolon31.MappingName = "URUN_LOGREF"
        kolon31.Width = 1
        kolon31.HeaderText = "Ürün İd"
        tablestilim.GridColumnStyles.Add(kolon31)

        Dim kolon4 As New DataGridTextBoxColumn()
        kolon4.MappingName = "EKSIK"
        kolon4.HeaderText = "Eksik"
        kolon4.Width = 60
        tablestilim.GridColumnStyles.Add(kolon4)

        Dim kolon5 As New DataGridTextBoxColumn()
        kolon5.MappingName = "FAZLA"
        kolon5.HeaderText = "Fazla"
        kolon5.Width = 60
        tablestilim.GridColumnStyles.Add(kolon5)

        Dim kolon6 As New DataGridTextBoxColumn()
        kolon6.MappingName = "HASARLI"
        kolon6.HeaderText = "Hasarlı"
        kolon6.Width = 60
        tablestilim.GridColumnStyles.Add(kolon6)

        dataGrid_URUN.TableStyles.Add(tablestilim)

    End Sub


    ''' <summary>
    ''' Searches the catalogue for the return barcode text as a substring of the code, the name or
    ''' any of the three barcode columns, ordered by code. It lists at most the first 100 matches
    ''' and puts the first match's name into the name box. The connection is opened here if it is
    ''' closed.
    ''' </summary>
    Private Sub urun_bul_iade()

        If baglantim.State.ToString = "Closed" Then
            baglantim.Open()
        End If

        Dim urun_dataTable As New DataTable()
        Dim urun_adaptor As New SqlCeDataAdapter("SELECT  KODU, ADI,BARKODU, KOLIICI, LOGICALREF FROM TBL_URUN " & _
                                                 " WHERE KODU LIKE @P1" & _
                                                 " OR ADI  LIKE @P2" & _
                                                 " OR BARKODU  LIKE @P3" & _
                                                 " OR BARKODU2  LIKE @P4" & _
                                                 " OR BARKODU3  LIKE @P5" & _
                                                 "      ORDER BY KODU ", baglantim)
        urun_adaptor.SelectCommand.Prepare()
        ' A scan of "869" becomes "%869%" and matches every product whose code, name or barcode
        ' contains it anywhere, so one scan can list several products. An empty box becomes "%%"
        ' and lists the first 100 products by code.
        Dim aranan As String = "%" & text_Barkodu_iade.Text & "%"
        urun_adaptor.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = aranan
        urun_adaptor.SelectCommand.Parameters.Add("@P2", SqlDbType.NVarChar).Value = aranan
        urun_adaptor.SelectCommand.Parameters.Add("@P3", SqlDbType.NVarChar).Value = aranan
        urun_adaptor.SelectCommand.Parameters.Add("@P4", SqlDbType.NVarChar).Value = aranan
        urun_adaptor.SelectCommand.Parameters.Add("@P5", SqlDbType.NVarChar).Value = aranan

        ' There is no Catch, so a query error goes up to the caller, such as the barcode handler
        ' or the Enter key handler.
        Try
            urun_adaptor.Fill(urun_dataTable)
        Finally
            urun_adaptor.SelectCommand.Dispose()
            urun_adaptor.Dispose()

        End Try

        Dim adet As Integer = 0
        ' For example, 250 matches fill only 100 list items, the first 100 by code.
        If urun_dataTable.Rows.Count <= 100 Then
            adet = urun_dataTable.Rows.Count

        Else
            adet = 100
        End If
        listView_urunler_iade.Items.Clear()

        For i As Integer = 0 To adet - 1 Step 1

            Dim urunler As New ListViewItem

            ' The item layout is 0 code, 1 name, 2 barcode, 3 pack size and 4 catalogue reference;
            ' kaydet and the selection handlers read the subitems by these positions.
            urunler.Text = urun_dataTable.Rows(i)(0).ToString()
            urunler.SubItems.Add(urun_dataTable.Rows(i)(1).ToString())
            urunler.SubItems.Add(urun_dataTable.Rows(i)(2).ToString())
            urunler.SubItems.Add(urun_dataTable.Rows(i)(3).ToString())
            urunler.SubItems.Add(urun_dataTable.Rows(i)(4).ToString())
            listView_urunler_iade.Items.Add(urunler)

        Next
        ' With no match, Items(0) throws and the name box is cleared.
        Try
            textBox_adi_iade.Text = listView_urunler_iade.Items(0).SubItems(1).Text()
        Catch
            textBox_adi_iade.Text = ""
        End Try


    End Sub

    ''' <summary>
    ''' Same catalogue search for the purchase barcode box. In addition, each listed product gets
    ''' its remaining ordered quantity from siparis_bilgisi_al as subitem 5, which means one service
    ''' call per listed product, up to 100. The first product's remaining quantity is then split
    ''' into boxes and units in the pending fields.
    ''' </summary>
    Private Sub urun_bul_alim()

        If baglantim.State.ToString = "Closed" Then
            baglantim.Open()
        End If

        Dim urun_dataTable As New DataTable()
        Dim urun_adaptor As New SqlCeDataAdapter("SELECT  KODU, ADI,BARKODU, KOLIICI, LOGICALREF FROM TBL_URUN " & _
                                                 " WHERE KODU LIKE @P1" & _
                                                 " OR ADI  LIKE @P2" & _
                                                 " OR BARKODU  LIKE @P3" & _
                                                 " OR BARKODU2  LIKE @P4" & _
                                                 " OR BARKODU3  LIKE @P5" & _
                                                 "     ORDER BY KODU ", baglantim)
        urun_adaptor.SelectCommand.Prepare()
        Dim aranan As String = "%" & textBox_barkodu_alim.Text & "%"
        urun_adaptor.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = aranan
        urun_adaptor.SelectCommand.Parameters.Add("@P2", SqlDbType.NVarChar).Value = aranan
        urun_adaptor.SelectCommand.Parameters.Add("@P3", SqlDbType.NVarChar).Value = aranan
        urun_adaptor.SelectCommand.Parameters.Add("@P4", SqlDbType.NVarChar).Value = aranan
        urun_adaptor.SelectCommand.Parameters.Add("@P5", SqlDbType.NVarChar).Value = aranan

        Try
            urun_adaptor.Fill(urun_dataTable)
        Finally
            urun_adaptor.SelectCommand.Dispose()
            urun_adaptor.Dispose()

        End Try

        Dim adet As Integer = 0
        If urun_dataTable.Rows.Count <= 100 Then
            adet = urun_dataTable.Rows.Count
        Else
            adet = 100
        End If
        listView_Urunler_alim.Items.Clear()

        For i As Integer = 0 To adet - 1 Step 1

            Dim urunler As New ListViewItem
            Dim siparis As Double
            urunler.Text = urun_dataTable.Rows(i)(0).ToString()
            urunler.SubItems.Add(urun_dataTable.Rows(i)(1).ToString())
            urunler.SubItems.Add(urun_dataTable.Rows(i)(2).ToString())
            urunler.SubItems.Add(urun_dataTable.Rows(i)(3).ToString())
            urunler.SubItems.Add(urun_dataTable.Rows(i)(4).ToString())

            Try
                ' A failed service call shows a message for that product and counts its pending
                ' quantity as 0, so the listing continues.
                siparis = siparis_bilgisi_al(urun_dataTable.Rows(i)(0).ToString())
            Catch
                MessageBox.Show("Sipariş Bilgisi Okunamadı.Merkez Baglantisini Kontrol Ediniz!")
                siparis = 0
            End Try

            urunler.SubItems.Add(siparis.ToString())

            listView_Urunler_alim.Items.Add(urunler)

        Next
        Try
            textBox_adi_alim.Text = listView_Urunler_alim.Items(0).SubItems(1).Text()
            ' Example: 53 pending units with a pack size of 12 gives 4.4166… boxes, shown as 4
            ' boxes, and (4.4166… − 4) × 12 rounded gives 5 units. A pack size of 0 or one that is
            ' not a number throws here, and the Catch shows 0 and 0.
            Dim siparis As Decimal = Convert.ToDecimal(listView_Urunler_alim.Items(0).SubItems(5).Text())
            Dim koliici As Decimal = Convert.ToDecimal(urun_dataTable.Rows(0)(3).ToString())

            Dim koli As Decimal = Convert.ToDecimal(siparis / koliici)

            ' A negative remainder, where more has been received than is still ordered, is shown
            ' as 0 boxes and 0 units.
            If siparis >= 0 Then
                textBox_bekleyen_koli.Text = Decimal.Floor(koli).ToString()
                Dim kalanadet As String = (Decimal.Round((koli - Decimal.Floor(koli)) * koliici, 0)).ToString
                textBox_bekleyen_adet.Text = kalanadet
            Else
                textBox_bekleyen_adet.Text = "0"
                textBox_bekleyen_koli.Text = "0"
            End If
        Catch
            textBox_adi_alim.Text = ""
            textBox_bekleyen_adet.Text = "0"
            textBox_bekleyen_koli.Text = "0"

        End Try

    End Sub

    ''' <summary>
    ''' Asks the central service for the ordered quantity of the product still waiting for delivery,
    ''' in base units. It then subtracts the ANABRM of all local rows for that product dated after
    ''' midnight at the start of yesterday, across every receipt and whether transferred or not.
    ''' Example: 100 from the service minus local rows of 40 and 25 gives 35. A service error is not
    ''' caught here.
    ''' </summary>
    Private Function siparis_bilgisi_al(ByVal urunkodu As String) As Double

        Dim cevap As Double = 0

        Frm_Menu.depo_webservis.OturumAc()
        cevap = Frm_Menu.depo_webservis.pda_alim_bekleyen_siparis_anabrmmiktar_getir(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, 30, urunkodu, Frm_Menu.Logo)
        Dim veri_tablo0 As New DataTable
        Dim veri_adaptoru0 As New SqlCeDataAdapter("SELECT ANABRM FROM TBL_URUNKABUL WHERE URUNKODU LIKE @P2 AND TARIH>@P1", baglantim)
        veri_adaptoru0.SelectCommand.Prepare()
        ' DateTime.Today.AddDays(-1) is midnight at the start of yesterday, so rows from the rest
        ' of yesterday and from today are included.
        veri_adaptoru0.SelectCommand.Parameters.Add("@P1", SqlDbType.DateTime).Value = DateTime.Today.AddDays(-1)
        veri_adaptoru0.SelectCommand.Parameters.Add("@P2", SqlDbType.NVarChar).Value = urunkodu

        Try
            veri_adaptoru0.Fill(veri_tablo0)

        Finally
            veri_adaptoru0.SelectCommand.Dispose()
            veri_adaptoru0.Dispose()

        End Try
        Dim toplamalinan As Double = 0
        For p As Integer = 0 To veri_tablo0.Rows.Count - 1
            Try
                ' A row whose quantity is not a number adds nothing to the total.
                toplamalinan = toplamalinan + Convert.ToDouble(veri_tablo0.Rows(p)(0).ToString())
            Catch

            End Try
        Next
        cevap = cevap - toplamalinan

        Return cevap
    End Function

    ''' <summary>
    ''' Runs the return search on the barcode text typed in the box.
    ''' </summary>
    Private Sub button_bul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        urun_bul_iade()
    End Sub
    ''' <summary>
    ''' Puts the name of the focused return item into the name box; with no focused item the
    ''' exception is caught and the name is cleared.
    ''' </summary>
    Private Sub listView_urunler_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If gelen_tur = "2" Then
            Try
                textBox_adi_iade.Text = listView_urunler_iade.FocusedItem.SubItems(1).Text()

            Catch
                textBox_adi_iade.Text = ""
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Checked means one unit per scan: the quantity is set to 1 and both amount boxes become
    ''' read-only. controlclear also leaves them untouched while this mode is on, so the 1 stays for
    ''' the next scan.
    ''' </summary>
    Private Sub checkBox_giristuru_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If checkBox_giristuru_iade.Checked = True Then
            textBox_adet_iade.Text = "1"
            textBox_adet_iade.ReadOnly = True
            textBox_koli_iade.ReadOnly = True
        Else
            textBox_adet_iade.ReadOnly = False
            textBox_koli_iade.ReadOnly = False
        End If

    End Sub

    ''' <summary>
    ''' Enter in the return barcode box runs the search, and in one-unit mode it also saves right
    ''' away. The condition holds for any text that is not Nothing, so an empty box also runs the
    ''' search.
    ''' </summary>
    Private Sub text_Barkodu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            If checkBox_giristuru_iade.Checked = True Then
                If text_Barkodu_iade.Text <> "" Or text_Barkodu_iade.Text Is Nothing = False Then
                    urun_bul_iade()
                    textBox_adet_iade.Text = "1"
                    ' With several matches and none focused, kaydet stops with its "choose a
                    ' product" message, and nothing is saved.
                    kaydet(True)
                    ' The confirmation appears only for a single match, which is the case where
                    ' kaydet used that item directly.
                    If listView_urunler_iade.Items.Count = 1 Then
                        MessageBox.Show(text_Barkodu_iade.Text & " Barkodu Girildi.")
                    End If

                End If
            Else
                If text_Barkodu_iade.Text <> "" Or text_Barkodu_iade.Text Is Nothing = False Then
                    urun_bul_iade()
                End If
            End If


        End If
    End Sub

    ''' <summary>
    ''' Clears the return tab's surplus and missing fields after a save, and clears the amount
    ''' fields only when one-unit mode is off.
    ''' </summary>
    Private Sub controlclear()
        textBoxFazlaIadeAdet.Text = ""
        textBoxFazlaIadeKoli.Text = ""
        textBoxEksikIadeAdet.Text = ""
        textBoxEksikiadekoli.Text = ""
        If checkBox_giristuru_iade.Checked = False Then
            textBox_adet_iade.Text = ""
            textBox_koli_iade.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Takes the product from the active tab's list and its amount fields, converts every box count
    ''' to units with the product's pack size, and writes one row. The row is the one being edited
    ''' if satirDuzenle is set, an existing row for the same product, receipt, warehouse and type,
    ''' or a new insert. Any amount that is not a whole number stops the save with a message.
    ''' </summary>
    Private Sub kaydet(ByVal otomatik As Boolean)
        Dim urun_bilgisi As String = ""
        Dim urun_adi As String = ""
        Dim urun_barkodu As String = ""
        Dim eksikadet As Double = 0
        Dim fazlaadet As Double = 0
        Dim hasarliadet As Double = 0

        Dim gercekadet As Double = 0
        ' A pack size of 1 makes box counts equal units, and the same value is used when the
        ' list's pack size cannot be converted.
        Dim koliici As Double = 1
        Dim kolimiktari As Double = 0
        Dim adetmiktari As Double = 0
        Dim eksikkoli As Double = 0
        Dim fazlakoli As Double = 0
        Dim hasarlikoli As Double = 0
        If gelen_tur = "1" Then

            ' With several matches the user must have focused one item; with exactly one match it
            ' is used even if it is not focused.
            If listView_Urunler_alim.Items.Count > 1 Then
                If listView_Urunler_alim.FocusedItem Is Nothing = False Then
                    urun_kodu = listView_Urunler_alim.FocusedItem.Text()
                    urun_adi = listView_Urunler_alim.FocusedItem.SubItems(1).Text()
                    urun_barkodu = listView_Urunler_alim.FocusedItem.SubItems(2).Text()
                    Try
                        koliici = Convert.ToDouble(listView_Urunler_alim.FocusedItem.SubItems(3).Text())
                    Catch
                        koliici = 1
                    End Try
                    urun_bilgisi = listView_Urunler_alim.FocusedItem.SubItems(4).Text()
                Else
                    MessageBox.Show("Lütfen Kayıt Edilecek.Ürünü Listeden Seçiniz!..")
                    Exit Sub
                End If
            ElseIf listView_Urunler_alim.Items.Count <> 0 Then
                urun_kodu = listView_Urunler_alim.Items(0).Text()
                urun_adi = listView_Urunler_alim.Items(0).SubItems(1).Text()
                urun_barkodu = listView_Urunler_alim.Items(0).SubItems(2).Text()
                Try
                    koliici = Convert.ToDouble(listView_Urunler_alim.Items(0).SubItems(3).Text())
                Catch
                    koliici = 1
                End Try
                urun_bilgisi = listView_Urunler_alim.Items(0).SubItems(4).Text()
            Else
                MessageBox.Show("Listede Kayıt Edilebilecek Hiç Ürün Yok!..")
                Exit Sub
            End If

            ' An empty field counts as 0, and a value the class's IsNumeric rejects ends kaydet
            ' without writing anything. The same rule holds for each amount field below.
            If textBox_koli_alim.Text = "" Or textBox_koli_alim.Text Is Nothing Then
                kolimiktari = 0
            Else
                If IsNumeric(textBox_koli_alim.Text) = True Then
                    kolimiktari = Convert.ToDouble(textBox_koli_alim.Text)
                Else
                    MessageBox.Show("Koli Olarak Girilen Değer Numerik Bir Değer Olmalı!..")
                    Exit Sub
                End If
            End If

            If textBox_adet_alim.Text = "" Or textBox_adet_alim.Text Is Nothing Then
                adetmiktari = 0
            Else
                If IsNumeric(textBox_adet_alim.Text) = True Then
                    adetmiktari = Convert.ToDouble(textBox_adet_alim.Text)
                Else
                    MessageBox.Show("Adet Olarak Girilen Değer Numerik Bir Değer Olmalı!..")
                    Exit Sub
                End If
            End If
            If textBoxEksikAdet.Text = "" Or textBoxEksikAdet.Text Is Nothing Then
                eksikadet = 0
            Else
                If IsNumeric(textBoxEksikAdet.Text) = True Then
                    eksikadet = Convert.ToDouble(textBoxEksikAdet.Text)
                Else
                    MessageBox.Show("Eksik Adet Olarak Girilen Değer Numerik Bir Değer Olmalı!..")
                    Exit Sub
                End If

            End If

            If textBoxEksikKoli.Text = "" Or textBoxEksikKoli.Text Is Nothing Then
                eksikkoli = 0
            Else
                If IsNumeric(textBoxEksikKoli.Text) = True Then
                    eksikkoli = Convert.ToDouble(textBoxEksikKoli.Text)
                Else
                    MessageBox.Show("Eksik Koli Olarak Girilen Değer Numerik Bir Değer Olmalı!..")
                    Exit Sub
                End If

            End If

            If textBoxFazlaAdet.Text = "" Or textBoxFazlaAdet.Text Is Nothing Then
                fazlaadet = 0
            Else
                If IsNumeric(textBoxFazlaAdet.Text) = True Then
                    fazlaadet = Convert.ToDouble(textBoxFazlaAdet.Text)
                Else
                    MessageBox.Show("Fazla Adet Olarak Girilen Değer Numerik Bir Değer Olmalı!..")
                    Exit Sub
                End If
            End If

            If textBoxFazlaKoli.Text = "" Or textBoxFazlaKoli.Text Is Nothing Then
                fazlakoli = 0
            Else
                If IsNumeric(textBoxFazlaKoli.Text) = True Then
                    fazlakoli = Convert.ToDouble(textBoxFazlaKoli.Text)
                Else
                    MessageBox.Show("Fazla Koli Olarak Girilen Değer Numerik Bir Değer Olmalı!..")
                    Exit Sub
                End If

            End If
            If textBoxHasarliAdet.Text = "" Or textBoxHasarliAdet.Text Is Nothing Then
                hasarliadet = 0
            Else
                If IsNumeric(textBoxHasarliAdet.Text) = True Then
                    hasarliadet = Convert.ToDouble(textBoxHasarliAdet.Text)

                Else
                    MessageBox.Show("Hasarlı Adet Olarak Girilen Değer Numerik Bir Değer Olmalı!..")
                    Exit Sub
                End If
            End If

            If textBoxHasarliKoli.Text = "" Or textBoxHasarliKoli.Text Is Nothing Then
                hasarlikoli = 0
            Else
                If IsNumeric(textBoxHasarliKoli.Text) = True Then
                    hasarlikoli = Convert.ToDouble(textBoxHasarliKoli.Text)
                Else
                    MessageBox.Show("Hasarlı Koli Olarak Girilen Değer Numerik Bir Değer Olmalı!..")
                    Exit Sub
                End If

            End If

            ' Compares the units being received with the units still pending on order, as shown in
            ' the pending fields, and reports any excess to the central service as receipt without
            ' an order.
            Dim toplamalimikiktarikoli As Double = 0
            Dim toplamalimikiktariadet As Double = 0
            Dim eksikmiktari As Double = 0

            ' Example: a pack size of 12 with 5 boxes and 3 units received gives 12 × 5 + 3 = 63
            ' units.
            toplamalimikiktarikoli = koliici * kolimiktari + adetmiktari

            ' The pending fields are rebuilt here into units: with 4 boxes and 5 units at a pack
            ' size of 12 that gives 5 + 4 × 12 = 53. A value that is not a whole number counts as
            ' 0.
            If textBox_bekleyen_adet.Text = "" Or textBox_bekleyen_adet.Text Is Nothing Then
                toplamalimikiktariadet = 0
            Else
                If IsNumeric(textBox_bekleyen_adet.Text) = True Then

                    toplamalimikiktariadet = toplamalimikiktariadet + Convert.ToDouble(textBox_bekleyen_adet.Text)
                End If

            End If
            If textBox_bekleyen_koli.Text = "" Or textBox_bekleyen_koli.Text Is Nothing Then

            Else
                If IsNumeric(textBox_bekleyen_koli.Text) = True Then
                    toplamalimikiktariadet = toplamalimikiktariadet + (Convert.ToDouble(textBox_bekleyen_koli.Text) * koliici)
                End If

            End If

            ' With the numbers above, 63 − 53 = 10 units are reported. The report does not stop
            ' the save, since the row is still written further down.
            If toplamalimikiktarikoli > toplamalimikiktariadet Then
                eksikmiktari = (toplamalimikiktarikoli - toplamalimikiktariadet)
                Try
                    Frm_Menu.depo_webservis.OturumAc()

                    ' The product is identified to the service by the name in the name box, not by
                    ' its code.
                    If Frm_Menu.depo_webservis.pda_urun_siparissiz_kabul_bilgi_al(textBox_adi_alim.Text(), eksikmiktari, TerminalAdi, KullaniciAdi, FirmaNo, Date.Today()) = True Then
                        MessageBox.Show("Siparişi Olmayan Ürün Alımı Muhasebeye Bildirildi.Lütfen Depoya İçi Yerleştirme İçin Onaylama Kısmında Muhasebe Onayı Bekleyiniz!.")
                    End If
                Catch
                    MessageBox.Show("Merkez Bağlantı Hatası!.Sipariş Fazlası Gelen Ürünü Lütfen Muhasebe İle Görüşünüz!.")
                End Try
            End If

        ElseIf gelen_tur = "2" Then

            ' The return path reads no damaged fields, so hasarliadet and hasarlikoli stay 0 for
            ' returns.
            If listView_urunler_iade.Items.Count > 1 Then
                If listView_urunler_iade.FocusedItem Is Nothing = False Then
                    urun_kodu = listView_urunler_iade.FocusedItem.Text()
                    urun_adi = listView_urunler_iade.FocusedItem.SubItems(1).Text()
                    urun_barkodu = listView_urunler_iade.FocusedItem.SubItems(2).Text()
                    Try
                        koliici = Convert.ToDouble(listView_urunler_iade.FocusedItem.SubItems(3).Text())
                    Catch
                        koliici = 1
                    End Try
                    urun_bilgisi = listView_urunler_iade.FocusedItem.SubItems(4).Text()

                Else
                    MessageBox.Show("Lütfen Kayıt Edilecek.Ürünü Listeden Seçiniz!..")
                    Exit Sub
                End If
            ElseIf listView_urunler_iade.Items.Count <> 0 Then
                urun_kodu = listView_urunler_iade.Items(0).Text()
                urun_adi = listView_urunler_iade.Items(0).SubItems(1).Text()
                urun_barkodu = listView_urunler_iade.Items(0).SubItems(2).Text()
                Try
                    koliici = Convert.ToDouble(listView_urunler_iade.Items(0).SubItems(3).Text())
                Catch
                    koliici = 1
                End Try
                urun_bilgisi = listView_urunler_iade.Items(0).SubItems(4).Text()
            Else
                MessageBox.Show("Listede Kayıt Edilebilecek Hiç Ürün Yok!..")
                Exit Sub
            End If

            If textBox_koli_iade.Text = "" Or textBox_koli_iade.Text Is Nothing Then
                kolimiktari = 0
            Else
                If IsNumeric(textBox_koli_iade.Text) = True Then
                    kolimiktari = Convert.ToDouble(textBox_koli_iade.Text)
                Else
                    MessageBox.Show("Koli Olarak Girilen Değer Numerik Bir Değer Olmalı!..")
                    Exit Sub
                End If

            End If

            If textBox_adet_iade.Text = "" Or textBox_adet_iade.Text Is Nothing Then
                adetmiktari = 0
            Else
                If IsNumeric(textBox_adet_iade.Text) = True Then
                    adetmiktari = Convert.ToDouble(textBox_adet_iade.Text)
                Else
                    MessageBox.Show("Adet Olarak Girilen Değer Numerik Bir Değer Olmalı!..")
                    Exit Sub
                End If

            End If

            If textBoxEksikIadeAdet.Text = "" Or textBoxEksikIadeAdet.Text Is Nothing Then
                eksikadet = 0
            Else
                If IsNumeric(textBoxEksikIadeAdet.Text) = True Then
                    eksikadet = Convert.ToDouble(textBoxEksikIadeAdet.Text)
                Else
                    MessageBox.Show("Eksik Adet Olarak Girilen Değer Numerik Bir Değer Olmalı!..")
                    Exit Sub
                End If
            End If

            If textBoxEksikiadekoli.Text = "" Or textBoxEksikiadekoli.Text Is Nothing Then
                eksikkoli = 0
            Else
                If IsNumeric(textBoxEksikiadekoli.Text) = True Then
                    eksikkoli = Convert.ToDouble(textBoxEksikiadekoli.Text)
                Else
                    MessageBox.Show("Eksik Koli Olarak Girilen Değer Numerik Bir Değer Olmalı!..")
                    Exit Sub
                End If
            End If

            If textBoxFazlaIadeAdet.Text = "" Or textBoxFazlaIadeAdet.Text Is Nothing Then
                fazlaadet = 0
            Else
                If IsNumeric(textBoxFazlaIadeAdet.Text) = True Then
                    fazlaadet = Convert.ToDouble(textBoxFazlaIadeAdet.Text)
                Else
                    MessageBox.Show("Fazla Adet Olarak Girilen Değer Numerik Bir Değer Olmalı!..")
                    Exit Sub
                End If
            End If

            If textBoxFazlaIadeKoli.Text = "" Or textBoxFazlaIadeKoli.Text Is Nothing Then
                fazlakoli = 0
            Else
                If IsNumeric(textBoxFazlaIadeKoli.Text) = True Then
                    fazlakoli = Convert.ToDouble(textBoxFazlaIadeKoli.Text)
                Else
                    MessageBox.Show("Fazla Koli Olarak Girilen Değer Numerik Bir Değer Olmalı!..")
                    Exit Sub
                End If

            End If
        End If

        ' Boxes become units for every count; for example, 2 missing boxes at a pack size of 12
        ' plus 3 missing units gives 27.
        eksikadet = eksikkoli * koliici + eksikadet
        fazlaadet = fazlakoli * koliici + fazlaadet
        hasarliadet = hasarlikoli * koliici + hasarliadet
        gercekadet = koliici * kolimiktari + adetmiktari

        ' A total of 0 writes nothing and leaves the edit mode as it was, so the next save still
        ' targets the edited row.
        If gercekadet = 0 Then
            MessageBox.Show("Lütfen Miktar Girişi Yapınız!..")
        ElseIf satirDuzenle = True Then
            Dim cmd As New SqlCeCommand

            cmd.Connection = Frm_Menu.baglantim
            cmd.CommandText = "UPDATE TBL_URUNKABUL SET URUN_LOGREF=@P1,ANABRM=@P5,URUNAD=@P8,URUNBARKOD=@P9,URUNKODU=@P11,EKSIK=@P12," & _
            "FAZLA=@P13,HASARLI=@P14 WHERE ID LIKE @P15"
            cmd.Parameters.Add("@P1", SqlDbType.NVarChar).Value = urun_bilgisi
            cmd.Parameters.Add("@P5", SqlDbType.Decimal).Value = gercekadet
            cmd.Parameters.Add("@P8", SqlDbType.NVarChar).Value = urun_adi
            cmd.Parameters.Add("@P9", SqlDbType.NVarChar).Value = urun_barkodu
            cmd.Parameters.Add("@P11", SqlDbType.NVarChar).Value = urun_kodu
            cmd.Parameters.Add("@P12", SqlDbType.Decimal).Value = eksikadet
            cmd.Parameters.Add("@P13", SqlDbType.Decimal).Value = fazlaadet
            cmd.Parameters.Add("@P14", SqlDbType.Decimal).Value = hasarliadet
            cmd.Parameters.Add("@P15", SqlDbType.NVarChar).Value = satirDuzenlenecekId

            Try

                cmd.ExecuteNonQuery()

            Catch ex As Exception
                MessageBox.Show("Ürün Kabul Kaydet Hata!.. " & ex.Message)
            Finally

                satirDuzenle = False
                satirDuzenlenecekId = ""
                cmd.Dispose()

                listele()
            End Try

        Else
            'Normal Işlem Devam ediyor
            Dim urun_tablosu As New DataTable
            ' Finds an existing row for the same product in this receipt, warehouse and type, so
            ' that repeated scans add up in one row; only the first match is used.
            Dim veri_adaptoru0 As New SqlCeDataAdapter("SELECT ID,ANABRM FROM TBL_URUNKABUL WHERE URUNKODU LIKE @P1 AND FISNO LIKE @P2 AND AMBAR LIKE @P3 AND TUR LIKE @P4   ", baglantim)
            veri_adaptoru0.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = urun_kodu
            veri_adaptoru0.SelectCommand.Parameters.Add("@P2", SqlDbType.NVarChar).Value = gelen_no
            veri_adaptoru0.SelectCommand.Parameters.Add("@P3", SqlDbType.NVarChar).Value = gelen_ambar
            veri_adaptoru0.SelectCommand.Parameters.Add("@P4", SqlDbType.NVarChar).Value = gelen_tur

            Try
                veri_adaptoru0.Fill(urun_tablosu)
            Catch ex As Exception
                ' After a failed lookup the adapter is set to Nothing so Finally skips its
                ' disposal. The table is then empty, so the save goes on as a new insert.
                veri_adaptoru0 = Nothing
                MessageBox.Show("Ürünü Otomatik Tekrar Artırma Hata Oluştu : " & ex.Message)
            Finally
                If veri_adaptoru0 IsNot Nothing Then
                    veri_adaptoru0.SelectCommand.Dispose()
                    veri_adaptoru0.Dispose()
                End If
            End Try

            ' AKTARIM 0 makes the new row part of the next transfer.
            If urun_tablosu.Rows.Count <= 0 Then
                ' Kayıt Tabloda yok ise ilk kayıt yapalım.
                Dim cmd As New SqlCeCommand

                cmd.Connection = Frm_Menu.baglantim
                cmd.CommandText = "INSERT INTO TBL_URUNKABUL (URUN_LOGREF,TUR,FISNO,TARIH,ANABRM,NOT_,AKTARIM,URUNAD,URUNBARKOD,AMBAR,URUNKODU,EKSIK,FAZLA,HASARLI) " & _
               "VALUES(@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11,@P12,@P13,@P14) "
                cmd.Parameters.Add("@P1", SqlDbType.NVarChar).Value = urun_bilgisi
                cmd.Parameters.Add("@P2", SqlDbType.NVarChar).Value = gelen_tur
                cmd.Parameters.Add("@P3", SqlDbType.NVarChar).Value = gelen_no
                cmd.Parameters.Add("@P4", SqlDbType.DateTime).Value = gelen_tarih
                cmd.Parameters.Add("@P5", SqlDbType.Decimal).Value = gercekadet
                cmd.Parameters.Add("@P6", SqlDbType.NVarChar).Value = gelen_aciklama
                cmd.Parameters.Add("@P7", SqlDbType.NVarChar).Value = 0
                cmd.Parameters.Add("@P8", SqlDbType.NVarChar).Value = urun_adi
                cmd.Parameters.Add("@P9", SqlDbType.NVarChar).Value = urun_barkodu
                cmd.Parameters.Add("@P10", SqlDbType.NVarChar).Value = gelen_ambar
                cmd.Parameters.Add("@P11", SqlDbType.NVarChar).Value = urun_kodu
                cmd.Parameters.Add("@P12", SqlDbType.Decimal).Value = eksikadet
                cmd.Parameters.Add("@P13", SqlDbType.Decimal).Value = fazlaadet
                cmd.Parameters.Add("@P14", SqlDbType.Decimal).Value = hasarliadet
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MessageBox.Show("Ürün Kabul Kaydet Hata!.. " & ex.Message)
                Finally
                    cmd.Dispose()
                    listele()
                End Try

            Else

                Dim urun_id = (urun_tablosu.Rows(0)(0).ToString())
                Dim eski_adet As Double = 0
                Try
                    ' A stored quantity that cannot be converted counts as 0, so the row then
                    ' holds only the amount of this save.
                    eski_adet = Convert.ToDouble(urun_tablosu.Rows(0)(1).ToString())
                Catch
                    eski_adet = 0
                End Try


                Dim cmd As New SqlCeCommand

                cmd.Connection = Frm_Menu.baglantim
                ' Only ANABRM is added in code from eski_adet. The other counts are added in SQL,
                ' where COALESCE turns a NULL count, such as on new-product rows that left those
                ' columns out, into 0 before adding.
                cmd.CommandText = "UPDATE TBL_URUNKABUL SET ANABRM=@P1,EKSIK=COALESCE(EKSIK,0)+@P3,FAZLA=COALESCE(FAZLA,0)+@P4,HASARLI=COALESCE(HASARLI,0)+@P5 WHERE ID LIKE @P2"

                ' The counts of this save are added to the existing row. For example, 41 existing
                ' units plus 12 new gives 53; missing, surplus and damaged counts add up the same way.
                cmd.Parameters.Add("@P1", SqlDbType.Decimal).Value = eski_adet + gercekadet
                cmd.Parameters.Add("@P2", SqlDbType.NVarChar).Value = urun_id
                cmd.Parameters.Add("@P3", SqlDbType.Decimal).Value = eksikadet
                cmd.Parameters.Add("@P4", SqlDbType.Decimal).Value = fazlaadet
                cmd.Parameters.Add("@P5", SqlDbType.Decimal).Value = hasarliadet

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MessageBox.Show("Ürün Kabul Kaydet Hata!.. " & ex.Message)
                Finally
                    cmd.Dispose()
                    listele()
                End Try

            End If

        End If

    End Sub

    ''' <summary>
    ''' Deletes the grid's current row by its ID from column 3 after the user confirms with the
    ''' product name from column 0, then refreshes the grid.
    ''' </summary>
    Private Sub button_sil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim silinecekSatir = dataGrid_URUN.CurrentCell.RowNumber
        If True Then
            Dim silinecekurun As String = dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 3).ToString()
            If MessageBox.Show(dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 0).ToString() & " Adlı Ürünü Kabulden Silmek İstiyormusunuz ?", "Dikkat!..", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
       MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Dim cmd As New SqlCeCommand
                cmd.CommandText = "DELETE FROM TBL_URUNKABUL WHERE ID=@P1"
                cmd.Parameters.Add("@P1", SqlDbType.NVarChar).Value = silinecekurun
                cmd.Connection = Frm_Menu.baglantim
                Try
                    cmd.ExecuteNonQuery()

                Catch ex As Exception

                    MessageBox.Show(ex.Message)
                Finally
                    cmd.Dispose()
                    listele()
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the grid's current row back into the active tab's fields and sets edit mode, so the
    ''' next kaydet overwrites that row. It looks up the pack size and code by the row's catalogue
    ''' reference from column 4, replaces the product list with one rebuilt item, and splits each
    ''' stored unit total back into boxes and units.
    ''' </summary>
    Private Sub button_duzenle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim duzenlenecekSatir = dataGrid_URUN.CurrentCell.RowNumber
        If True Then
            ' Column 4 is the product reference and column 3 the row ID, in the order listele
            ' gives the grid.
            Dim duzenlenecekUrun_bilgisi As String = dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 4).ToString()
            satirDuzenlenecekId = dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 3).ToString()
            satirDuzenle = True
            If gelen_tur = "1" Then
                textBox_barkodu_alim.Text = dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 2).ToString()
                textBox_adi_alim.Text = dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 0).ToString()


                Dim gercekadet As Decimal = Convert.ToDecimal(dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 1).ToString())
                Dim eksikadet As Decimal = Convert.ToDecimal(dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 5).ToString())
                Dim fazlaadet As Decimal = Convert.ToDecimal(dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 6).ToString())
                Dim hasarlıadet As Decimal = Convert.ToDecimal(dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 7).ToString())
                Dim veri_adaptor As New SqlCeDataAdapter("SELECT KOLIICI,KODU FROM TBL_URUN WHERE LOGICALREF LIKE @P1  ", Frm_Menu.baglantim)
                veri_adaptor.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = duzenlenecekUrun_bilgisi
                Dim veri_tablo As New DataTable
                Dim koliici As Decimal
                Try
                    veri_adaptor.Fill(veri_tablo)
                    ' If no catalogue row matches, Rows(0) throws and the pack size falls back to
                    ' 1, so every amount appears as boxes with 0 units; for example 53 units show
                    ' as 53 boxes.
                    koliici = Convert.ToDecimal(veri_tablo.Rows(0)(0).ToString())
                Catch
                    veri_adaptor = Nothing
                    koliici = 1
                Finally
                    If veri_adaptor IsNot Nothing Then
                        veri_adaptor.SelectCommand.Dispose()
                        veri_adaptor.Dispose()
                    End If

                End Try

                ' With exactly one item in the list, kaydet takes Items(0) without needing a
                ' focused item.
                listView_Urunler_alim.Items.Clear()

                Dim urunler As New ListViewItem
                If veri_tablo.Rows.Count > 0 Then urunler.Text = veri_tablo.Rows(0)(1).ToString()
                urunler.SubItems.Add(dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 0).ToString())
                urunler.SubItems.Add(dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 2).ToString())
                ' The pack size used for the split is stored in subitem 3, so kaydet converts the
                ' edited boxes back with the same value.
                urunler.SubItems.Add(koliici.ToString())
                urunler.SubItems.Add(duzenlenecekUrun_bilgisi)

                listView_Urunler_alim.Items.Add(urunler)

                ' Example: 53 units at a pack size of 12 gives 4 boxes, and (4.4166… − 4) × 12
                ' rounded gives 5 units; the three counts below are split the same way.
                Dim gercekkoli As Decimal = Convert.ToDecimal(gercekadet / koliici)
                Dim eksikkoli As Decimal = Convert.ToDecimal(eksikadet / koliici)
                Dim fazlakoli As Decimal = Convert.ToDecimal(fazlaadet / koliici)
                Dim hasarlikoli As Decimal = Convert.ToDecimal(hasarlıadet / koliici)

                ' A negative stored value leaves that pair of fields as they were.
                If gercekadet >= 0 Then
                    textBox_koli_alim.Text = Decimal.Floor(gercekkoli).ToString()
                    Dim adet As String = (Decimal.Round((gercekkoli - Decimal.Floor(gercekkoli)) * koliici, 0)).ToString
                    textBox_adet_alim.Text = adet
                End If
                If eksikadet >= 0 Then
                    textBoxEksikKoli.Text = Decimal.Floor(eksikkoli).ToString()
                    Dim adet As String = (Decimal.Round((eksikkoli - Decimal.Floor(eksikkoli)) * koliici, 0)).ToString
                    textBoxEksikAdet.Text = adet
                End If


                If fazlaadet >= 0 Then
                    textBoxFazlaKoli.Text = Decimal.Floor(fazlakoli).ToString()
                    Dim adet As String = (Decimal.Round((fazlakoli - Decimal.Floor(fazlakoli)) * koliici, 0)).ToString
                    textBoxFazlaAdet.Text = adet
                End If
                If hasarlıadet >= 0 Then
                    textBoxHasarliKoli.Text = Decimal.Floor(hasarlikoli).ToString()
                    Dim adet As String = (Decimal.Round((hasarlikoli - Decimal.Floor(hasarlikoli)) * koliici, 0)).ToString
                    textBoxHasarliAdet.Text = adet
                End If
            ElseIf gelen_tur = "2" Then

                ' The return path has no damaged fields, so only the quantity, missing and surplus
                ' counts are loaded.
                text_Barkodu_iade.Text = dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 2).ToString()
                textBox_adi_iade.Text = dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 0).ToString()


                Dim gercekadet As Decimal = Convert.ToDecimal(dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 1).ToString())
                Dim eksikadet As Decimal = Convert.ToDecimal(dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 5).ToString())
                Dim fazlaadet As Decimal = Convert.ToDecimal(dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 6).ToString())

                Dim veri_adaptor As New SqlCeDataAdapter("SELECT KOLIICI,KODU FROM TBL_URUN WHERE LOGICALREF LIKE @P1  ", Frm_Menu.baglantim)
                veri_adaptor.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = duzenlenecekUrun_bilgisi
                Dim veri_tablo As New DataTable
                Dim koliici As Decimal
                Try
                    veri_adaptor.Fill(veri_tablo)
                    koliici = Convert.ToDecimal(veri_tablo.Rows(0)(0).ToString())
                Catch
                    veri_adaptor = Nothing
                    koliici = 1
                Finally
                    If veri_adaptor IsNot Nothing Then
                        veri_adaptor.SelectCommand.Dispose()
                        veri_adaptor.Dispose()
                    End If

                End Try

                ' As on the purchase path, the single rebuilt item is the one kaydet will use.
                listView_urunler_iade.Items.Clear()

                Dim urunler As New ListViewItem
                If veri_tablo.Rows.Count > 0 Then urunler.Text = veri_tablo.Rows(0)(1).ToString()
                urunler.SubItems.Add(dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 0).ToString())
                urunler.SubItems.Add(dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 2).ToString())
                urunler.SubItems.Add(koliici.ToString())
                urunler.SubItems.Add(duzenlenecekUrun_bilgisi)

                listView_urunler_iade.Items.Add(urunler)

                Dim gercekkoli As Decimal = Convert.ToDecimal(gercekadet / koliici)
                Dim eksikkoli As Decimal = Convert.ToDecimal(eksikadet / koliici)
                Dim fazlakoli As Decimal = Convert.ToDecimal(fazlaadet / koliici)
                If gercekadet >= 0 Then
                    textBox_koli_iade.Text = Decimal.Floor(gercekkoli).ToString()
                    Dim adet As String = (Decimal.Round((gercekkoli - Decimal.Floor(gercekkoli)) * koliici, 0)).ToString
                    textBox_adet_iade.Text = adet
                End If
                If eksikadet >= 0 Then
                    textBoxEksikiadekoli.Text = Decimal.Floor(eksikkoli).ToString()
                    Dim adet As String = (Decimal.Round((eksikkoli - Decimal.Floor(eksikkoli)) * koliici, 0)).ToString
                    textBoxEksikIadeAdet.Text = adet
                End If
                If fazlaadet >= 0 Then
                    textBoxFazlaIadeKoli.Text = Decimal.Floor(fazlakoli).ToString()
                    Dim adet As String = (Decimal.Round((fazlakoli - Decimal.Floor(fazlakoli)) * koliici, 0)).ToString
                    textBoxFazlaIadeAdet.Text = adet
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Puts the scanned data into the barcode box of the active type and searches. For a return, a
    ''' single match is saved at once with whatever the amount fields hold; several matches ask the
    ''' user to pick one, and none gives a not-found message. For a purchase the scan only searches,
    ''' and saving is left to button2_Click.
    ''' </summary>
    Private Sub brc_BarcodeReadEvent(ByVal sender As Object, _
   ByVal bre As Intermec.DataCollection.BarcodeReadEventArgs)
        If gelen_tur = "2" Then
            text_Barkodu_iade.Text = bre.strDataBuffer
            urun_bul_iade()
            If listView_urunler_iade.Items.Count = 1 Then
                kaydet(True)
            ElseIf listView_urunler_iade.Items.Count > 1 Then
                MessageBox.Show("Birden Fazla Barkod Var Birisini Seçip Kaydediniz.")
            ElseIf listView_urunler_iade.Items.Count < 1 Then
                MessageBox.Show("Bu Barkodlu Ürün Bulunamadı!..")
            End If
        ElseIf gelen_tur = "1" Then
            textBox_barkodu_alim.Text = bre.strDataBuffer
            urun_bul_alim()
            If listView_Urunler_alim.Items.Count < 1 Then
                MessageBox.Show("Bu Barkodlu Ürün Bulunamadı!..")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Leaves edit mode and clears the return barcode, name, amounts and list; the missing and
    ''' surplus fields keep their values.
    ''' </summary>
    Private Sub button_iptal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        satirDuzenle = False
        satirDuzenlenecekId = ""

        text_Barkodu_iade.Text = ""
        textBox_adi_iade.Text = ""
        textBox_adet_iade.Text = ""
        textBox_koli_iade.Text = ""

        listView_urunler_iade.Items.Clear()
    End Sub

    ''' <summary>
    ''' Leaves full screen and releases the barcode reader. If the reader was never created, the
    ''' NullReferenceException from Dispose is caught and brc is set to Nothing anyway.
    ''' </summary>
    Private Sub Frm_UrunKabul_Closing(ByVal sender As Object, ByVal e As _
System.ComponentModel.CancelEventArgs)

        FullScreen.StopFullScreen(Me)
        Try
            brc.Dispose()
            brc = Nothing
        Catch
            brc = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Runs the purchase search, including the pending-order lookup for each match.
    ''' </summary>
    Private Sub button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        urun_bul_alim()
    End Sub

    ''' <summary>
    ''' Saves on the purchase tab. It works like button_kaydet_Click, but passes False to
    ''' pda_yeni_urun_bilgi_al and then clears every purchase amount field and unchecks the
    ''' new-product box.
    ''' </summary>
    Private Sub button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If checkBoxyeniUrunalim.Checked = False Then
            kaydet(False)
        Else
            Dim yeniurunadet As Double = 0
            Try
                ' As on the return path, the new-product quantity is read as units and may be
                ' fractional.
                yeniurunadet = Convert.ToDouble(textBox_adet_alim.Text)
            Catch
                MessageBox.Show("Adet Olarak Girilen Değer Numerik Bir Değer Olmalı!..")
                Exit Sub
            End Try
            Dim yeniurunaciklama As String = InputBox("Lütfen Yeni Kart İçin Açıklama Giriniz!.", "Yeni Ürün Açıklaması.", "", 10, 10)
            Dim yeniurunkoliici As Double
            While True
                Try
                    yeniurunkoliici = Convert.ToDouble(InputBox("Lütfen Yeni Kart İçin Koli İçi Adetini Giriniz!.", "Yeni Ürün Koli İçi Adeti.", "", 10, 10))
                    Exit While
                Catch
                    MessageBox.Show("Girilen Değer Bir Sayı Olmalıdır!")
                End Try
            End While

            Dim cmd As New SqlCeCommand

            cmd.Connection = Frm_Menu.baglantim
            cmd.CommandText = "INSERT INTO TBL_URUNKABUL (TUR,FISNO,TARIH,ANABRM,NOT_,AKTARIM,URUNAD,URUNBARKOD,AMBAR,URUNKODU ) " & _
           "VALUES(@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11) "

            cmd.Parameters.Add("@P2", SqlDbType.NVarChar).Value = gelen_tur
            cmd.Parameters.Add("@P3", SqlDbType.NVarChar).Value = gelen_no
            cmd.Parameters.Add("@P4", SqlDbType.DateTime).Value = gelen_tarih
            cmd.Parameters.Add("@P5", SqlDbType.Decimal).Value = Convert.ToDouble(textBox_adet_alim.Text)
            cmd.Parameters.Add("@P6", SqlDbType.NVarChar).Value = gelen_aciklama
            cmd.Parameters.Add("@P7", SqlDbType.NVarChar).Value = 0
            cmd.Parameters.Add("@P8", SqlDbType.NVarChar).Value = "Yeni Ürün"
            cmd.Parameters.Add("@P9", SqlDbType.NVarChar).Value = textBox_barkodu_alim.Text
            cmd.Parameters.Add("@P10", SqlDbType.NVarChar).Value = gelen_ambar
            cmd.Parameters.Add("@P11", SqlDbType.NVarChar).Value = "Yeni Ürün"
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("Ürün Kabul Kaydet Hata!.. " & ex.Message)
            Finally
                cmd.Dispose()
                Frm_Menu.depo_webservis.OturumAc()
                ' The report sits in Finally, so it is sent even when the local insert failed.
                If Frm_Menu.depo_webservis.pda_yeni_urun_bilgi_al(False, yeniurunaciklama, textBox_barkodu_alim.Text, Convert.ToDouble(textBox_adet_alim.Text), yeniurunkoliici, Frm_Menu.TerminalAdi, Frm_Menu.KullaniciAdi, FirmaNo, gelen_ambar) = True Then
                    MessageBox.Show("Merkeze Barkodu: " & textBox_barkodu_alim.Text & " Olan Açıklaması : " & yeniurunaciklama & " Koli İçi : " & yeniurunkoliici.ToString() & " Adet Olan Yeni Ürün Merkeze Bildirildi.")
                Else
                    MessageBox.Show("Hata Yeni Ürün Bilgisi Merkeze Aktarılamadı!", "Dikkat")
                End If

                listele()

            End Try
        End If
        textBox_adet_alim.Text = ""
        textBox_koli_alim.Text = ""
        textBoxEksikAdet.Text = ""
        textBoxEksikKoli.Text = ""
        textBoxFazlaAdet.Text = ""
        textBoxFazlaKoli.Text = ""
        textBoxHasarliAdet.Text = ""
        textBoxHasarliKoli.Text = ""
        ' Unchecking puts the tab back to normal saves for the next entry.
        checkBoxyeniUrunalim.Checked = False
    End Sub

    ''' <summary>
    ''' Leaves edit mode and clears the purchase barcode, name, amounts and list; the missing,
    ''' surplus and damaged fields keep their values.
    ''' </summary>
    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        satirDuzenle = False
        satirDuzenlenecekId = ""

        textBox_barkodu_alim.Text = ""
        textBox_adi_alim.Text = ""
        textBox_adet_alim.Text = ""
        textBox_koli_alim.Text = ""

        listView_Urunler_alim.Items.Clear()
    End Sub

    ''' <summary>
    ''' Recomputes the pending boxes and units for the focused purchase item from its subitems 5 and
    ''' 3, with the same split as in urun_bul_alim. A negative remainder leaves the fields
    ''' unchanged, and any error, such as a pack size of 0, clears only the name.
    ''' </summary>
    Private Sub listView_Urunler_alim_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If gelen_tur = "1" Then
            Try
                textBox_adi_alim.Text = listView_Urunler_alim.FocusedItem.SubItems(1).Text()
                Dim siparis As Decimal = Convert.ToDecimal(listView_Urunler_alim.FocusedItem.SubItems(5).Text())
                Dim koliici As Decimal = Convert.ToDecimal(listView_Urunler_alim.FocusedItem.SubItems(3).Text())
                Dim koli As Decimal = Convert.ToDecimal(siparis / koliici)
                If siparis >= 0 Then
                    textBox_bekleyen_koli.Text = Decimal.Floor(koli).ToString()
                    Dim adet As String = (Decimal.Round((koli - Decimal.Floor(koli)) * koliici, 0)).ToString
                    textBox_bekleyen_adet.Text = adet
                End If
            Catch
                textBox_adi_alim.Text = ""
            End Try

        End If
    End Sub

    Private Sub button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Flips kusurlugoster and hides or shows the purchase product list to match.
    ''' </summary>
    Private Sub button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If kusurlugoster = True Then
            kusurlugoster = False
            Me.listView_Urunler_alim.Visible = True
        Else
            kusurlugoster = True
            Me.listView_Urunler_alim.Visible = False
        End If
    End Sub



    ''' <summary>
    ''' Flips kusurlugosteriade and hides or shows the return product list to match.
    ''' </summary>
    Private Sub button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If kusurlugosteriade = True Then
            kusurlugosteriade = False
            Me.listView_urunler_iade.Visible = True
        Else
            kusurlugosteriade = True
            Me.listView_urunler_iade.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' In new-product mode the purchase box-count fields are disabled, because button2_Click stores
    ''' the entered quantity as units.
    ''' </summary>
    Private Sub checkBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If checkBoxyeniUrunalim.Checked = True Then
            textBox_koli_alim.Enabled = False
            textBoxHasarliKoli.Enabled = False
            textBoxEksikKoli.Enabled = False
            textBoxFazlaKoli.Enabled = False
        Else
            textBox_koli_alim.Enabled = True
            textBoxHasarliKoli.Enabled = True
            textBoxEksikKoli.Enabled = True
            textBoxFazlaKoli.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same for the return tab, which has no damaged box-count field.
    ''' </summary>
    Private Sub checkBox2_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If checkBoxYeniUrunIade.Checked = True Then
            textBox_koli_iade.Enabled = False
            textBoxEksikiadekoli.Enabled = False
            textBoxFazlaIadeKoli.Enabled = False
        Else
            textBox_koli_iade.Enabled = True
            textBoxEksikiadekoli.Enabled = True
            textBoxFazlaIadeKoli.Enabled = True
        End If
    End Sub

End Class
