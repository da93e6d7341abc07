' Checks a returned-shipment invoice line by line on a handheld with a barcode reader, then
' reports the result to the central web service. The caller fills the shared gelen_ fields before
' the form loads. Load uses gelen_fislogref to fetch the invoice lines into tabloyeni and binds
' them to the grid. Each scan, typed barcode or grid selection runs urun_bul, which picks a
' matching row and shows its quantity as boxes and units. Kaydet writes the entered amount and the
' "Alındı." status into that row. The accept menu counts unreceived rows and sends the whole
' table.
Partial Public Class Frm_SevkDonen_Kont
    ''' <summary>
    ''' Scanner whose BarcodeRead event feeds brc_BarcodeReadEvent; it stays Nothing if construction
    ''' fails, and the Closing handler tolerates that.
    ''' </summary>
    Dim brc As Intermec.DataCollection.BarcodeReader
    ''' <summary>
    ''' Shared so the caller can set them before showing the form; load and merkezden_detayi_al copy
    ''' them into the controls and into every row of tabloyeni.
    ''' </summary>
    Public Shared gelen_no As String
    Public Shared gelen_tarih As Date
    Public Shared gelen_cari As String
    Public Shared gelen_adres As String
    Public Shared gelen_ililce As String
    Public Shared gelen_aciklama As String
    Public Shared gelen_tur As String
    Public Shared gelen_fislogref As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Try
            brc = New Intermec.DataCollection.BarcodeReader
            If Not brc Is Nothing Then
                AddHandler brc.BarcodeRead, AddressOf brc_BarcodeReadEvent
                ' Threaded reading raises BarcodeRead as codes are scanned, without a blocking
                ' read call; any exception here only shows a message, so the form still works with
                ' typed barcodes.
                brc.ThreadedRead(True)
            End If
        Catch
            MessageBox.Show("Barkod Okuyucu Bulunamadı")
        End Try

    End Sub

    Private Sub Frm_sayim_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Default multiplier so Kaydet counts one unit per box until a scanned row supplies its
        ' own CARPAN.
        Me.kontrolEdilenCarpan = 1

        ' Stays disabled until urun_bul finds a row, so nothing can be saved before the first
        ' successful lookup.
        buttonKaydet.Enabled = False
        ' Must run before listele, which binds tabloyeni; if the fetch fails, tabloyeni is left
        ' with no columns or rows.
        merkezden_detayi_al()

        textBox_bilgicari.Text = gelen_cari
        dateTime_bilgitarih.Value = gelen_tarih
        textBoxNeden.Text = gelen_aciklama
        text_bilgino.Text = gelen_no

        ' True skips the barcode check that listele runs after saves.
        listele(True)

    End Sub
    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Confirming goes back to the filter form without sending anything, so every entered
        ' quantity is lost.
        If MessageBox.Show("Sevk Dönen Faturanın Kabulünü İptal Etmek İstiyormusunuz?", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            Dim form2 As New Frm_SevkiyattanDonen_Filtre
            form2.Show()
            Me.Close()
        End If
    End Sub

    Private Sub menuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()

    End Sub
    ''' <summary>
    ''' Accepts only strings that Integer.Parse takes: "12" gives True, while "1.5", "" and Nothing
    ''' give False.
    ''' </summary>
    Public Function IsNumeric(ByVal strDeger As String) As Boolean
        Try
            Integer.Parse(strDeger)
        Catch
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' The input panel is enabled only while a text box has focus and disabled again on LostFocus.
    ''' </summary>
    Private Sub text_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ınputPanel1.Enabled = True
    End Sub
    Private Sub text_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ınputPanel1.Enabled = False
    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MessageBox.Show("Merkeze Kabul Tamamlandı Olarak Bildirilecek.Onaylıyormusunuz?", "Dikkat.", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            Dim teslimalinmayan As Integer
            teslimalinmayan = 0
            Dim satirsay As Integer
            satirsay = 0
            ' Uses the row count fixed by merkezden_detayi_al. Column 0 of the grid is DURUM, the
            ' first styled column, which stays "0" until Kaydet sets "Alındı.".
            While (satirsay < yuklenecekkalemsayisi)
                If dataGrid_URUN.Item(satirsay, 0).ToString = "0" Then
                    teslimalinmayan = teslimalinmayan + 1
                End If
                satirsay += 1
            End While
            ' With 3 unsaved rows the prompt reads "3 Kalem …"; answering No returns without
            ' sending.
            If teslimalinmayan > 0 Then
                If MessageBox.Show(teslimalinmayan.ToString & " Kalem Teslim Alınmayan Ürünler Var.Aktarılsınmı?", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                    Exit Sub
                End If
            End If
            merkeze_aktar()
        End If


    End Sub

    Private Sub merkeze_aktar()
        Dim tablo3 As DataTable
        ' tablo3 is the same object as tabloyeni, so the rename also applies to the grid's table.
        ' A DataTable needs a non-empty TableName to be XML-serialized for the web service call.
        tablo3 = tabloyeni
        tablo3.TableName = "tablo"
        Try
            ' The session is opened before every service call, here and in merkezden_detayi_al.
            Frm_Menu.depo_webservis.OturumAc()
            ' Only a True reply closes the form and returns to the filter form. False shows a
            ' transfer error, and an exception shows a connection error; both keep the data for
            ' another try.
            If Frm_Menu.depo_webservis.pda_sevkDonen_Fatura_al(tablo3, gelen_aciklama, Frm_Menu.TerminalAdi, Frm_Menu.KullaniciAdi, Frm_Menu.FirmaNo) = True Then
                Dim form2 As New Frm_SevkiyattanDonen_Filtre
                form2.Show()
                Me.Close()
            Else
                MessageBox.Show("Dikkat Merkeze Aktarımda Hata!!!")
            End If
        Catch
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı!", "Dikkat!")
        End Try

    End Sub
    Private Sub merkezden_detayi_al()

        Dim dataset1 As New DataTable
        Try
            Frm_Menu.depo_webservis.OturumAc()
            ' Lines are fetched by firm, period and the header reference gelen_fislogref.
            dataset1 = Frm_Menu.depo_webservis.pda_SatisFatura_Detay_Getir_sevkdonenicin(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, Frm_SevkDonen_Kont.gelen_fislogref, True)

        Catch
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı!", "Bağlantı Hatası!")
            ' Leaves tabloyeni without columns, so later lookups and saves find no rows.
            Exit Sub
        End Try
        ' Clear removes rows only. The columns below are added on every call, and adding an
        ' existing column name throws, so this must run once per form instance.
        tabloyeni.Clear()
        tabloyeni.Columns.Add("FISLOGREF")
        tabloyeni.Columns.Add("FISNO")
        tabloyeni.Columns.Add("TARIH")
        tabloyeni.Columns.Add("FIRMANO")
        tabloyeni.Columns.Add("CARIKOD")
        tabloyeni.Columns.Add("CARIAD")
        tabloyeni.Columns.Add("ACIKLAMA")
        tabloyeni.Columns.Add("LINELOGREF")
        tabloyeni.Columns.Add("URUNKOD")
        tabloyeni.Columns.Add("URUNAD")
        tabloyeni.Columns.Add("BARKOD1")
        tabloyeni.Columns.Add("BARKOD2")
        tabloyeni.Columns.Add("MIKTAR")
        tabloyeni.Columns.Add("CARPAN")
        tabloyeni.Columns.Add("ALINANMIKTAR")
        tabloyeni.Columns.Add("KULLANICI")
        tabloyeni.Columns.Add("DURUM")
        ' Fixed line count later used by the accept check in menuItem4_Click.
        yuklenecekkalemsayisi = dataset1.Rows.Count
        Dim sayi1 As Integer
        sayi1 = 0
        While (sayi1 < dataset1.Rows.Count)

            ' The mapping is by position: source columns 0, 2, 3 and 5 to 11 fill FISNO, CARIKOD,
            ' CARIAD and LINELOGREF through CARPAN, while source columns 1 and 4 are skipped. A
            ' change in the server's column order shifts every field.
            tabloyeni.Rows.Add()
            tabloyeni.Rows(sayi1).Item(0) = gelen_fislogref
            tabloyeni.Rows(sayi1).Item(1) = dataset1.Rows(sayi1).Item(0)
            tabloyeni.Rows(sayi1).Item(2) = gelen_tarih
            tabloyeni.Rows(sayi1).Item(3) = Frm_Menu.FirmaNo
            tabloyeni.Rows(sayi1).Item(4) = dataset1.Rows(sayi1).Item(2)
            tabloyeni.Rows(sayi1).Item(5) = dataset1.Rows(sayi1).Item(3)
            tabloyeni.Rows(sayi1).Item(6) = gelen_aciklama
            tabloyeni.Rows(sayi1).Item(7) = dataset1.Rows(sayi1).Item(5)
            tabloyeni.Rows(sayi1).Item(8) = dataset1.Rows(sayi1).Item(6)
            tabloyeni.Rows(sayi1).Item(9) = dataset1.Rows(sayi1).Item(7)
            tabloyeni.Rows(sayi1).Item(10) = dataset1.Rows(sayi1).Item(8)
            tabloyeni.Rows(sayi1).Item(11) = dataset1.Rows(sayi1).Item(9)
            tabloyeni.Rows(sayi1).Item(12) = dataset1.Rows(sayi1).Item(10)
            tabloyeni.Rows(sayi1).Item(13) = dataset1.Rows(sayi1).Item(11)
            ' Received quantity starts at 0 and DURUM at "0", the marker the accept check counts
            ' as not received.
            tabloyeni.Rows(sayi1).Item(14) = 0
            tabloyeni.Rows(sayi1).Item(15) = Frm_Menu.KullaniciAdi
            tabloyeni.Rows(sayi1).Item(16) = "0"


            sayi1 += 1
        End While

    End Sub




    ''' <summary>
    ''' Rebinds the grid and rebuilds its single table style on every call, so the column order is
    ''' always DURUM, URUNAD, MIKTAR, ALINANMIKTAR, BARKOD1, LINELOGREF.
    ''' </summary>
    Private Sub listele(ByVal ilklistele As Boolean)

        dataGrid_URUN.DataSource = tabloyeni
        Dim TableStyle As New System.Windows.Forms.DataGridTableStyle
        dataGrid_URUN.TableStyles.Clear()

        Dim okutulan As New System.Windows.Forms.DataGridTextBoxColumn
        okutulan.MappingName = "DURUM"
        okutulan.Width = 45
        okutulan.HeaderText = "Durum"
        TableStyle.GridColumnStyles.Add(okutulan)

        Dim UrunAdi As New System.Windows.Forms.DataGridTextBoxColumn
        UrunAdi.MappingName = "URUNAD"
        UrunAdi.HeaderText = "Ürün Adı"
        UrunAdi.Width = 280
        TableStyle.GridColumnStyles.Add(UrunAdi)

        Dim GelenMiktar As New System.Windows.Forms.DataGridTextBoxColumn
        GelenMiktar.MappingName = "MIKTAR"
        GelenMiktar.HeaderText = "Fatura Ad/Kg"
        GelenMiktar.Width = 80
        GelenMiktar.Format = "N0"

        TableStyle.GridColumnStyles.Add(GelenMiktar)

        Dim AlinanMiktar As New System.Windows.Forms.DataGridTextBoxColumn
        AlinanMiktar.MappingName = "ALINANMIKTAR"
        AlinanMiktar.Width = 85
        AlinanMiktar.HeaderText = "Alınan Ad/Kg"
        TableStyle.GridColumnStyles.Add(AlinanMiktar)

        ' BARKOD1 becomes grid column 4, which buttonSeciliKontrol_Click reads as the barcode of
        ' the selected row.
        Dim Barkod As New System.Windows.Forms.DataGridTextBoxColumn
        Barkod.MappingName = "BARKOD1"

        Barkod.Width = 75
        Barkod.HeaderText = "Barkod"
        TableStyle.GridColumnStyles.Add(Barkod)

        Dim idref As New System.Windows.Forms.DataGridTextBoxColumn
        idref.MappingName = "LINELOGREF"
        ' Width 5 keeps the line reference in the table style while making it nearly invisible.
        idref.Width = 5
        idref.HeaderText = "Logicalref İd"
        TableStyle.GridColumnStyles.Add(idref)
        dataGrid_URUN.TableStyles.Add(TableStyle)

        Dim hataliBarkodSayisi As Integer = 0
        Dim hataliBarkodVar As Boolean = False

        ' Only after a save: an empty BARKOD1 is filled from BARKOD2, so a row with BARKOD1 "" and
        ' BARKOD2 "X" then shows "X". Rows with both empty are counted and reported in one
        ' message.
        If ilklistele = False Then
            Dim tablosayi As Integer = 0

            While (tablosayi < tabloyeni.Rows.Count)

                If tabloyeni.Rows(tablosayi).Item(10).ToString.Trim = "" Then
                    If tabloyeni.Rows(tablosayi).Item(11).ToString.Trim = "" Then
                        hataliBarkodSayisi = hataliBarkodSayisi + 1
                        hataliBarkodVar = True
                    Else
                        tabloyeni.Rows(tablosayi).Item(10) = tabloyeni.Rows(tablosayi).Item(11)
                    End If
                End If

                tablosayi = tablosayi + 1
            End While

            If hataliBarkodVar = True Then
                MessageBox.Show(hataliBarkodSayisi.ToString + " Adet Barkodu Bulunmayan Ürün Var!")

            End If


        End If


    End Sub
    ''' <summary>
    ''' Row indexes set by urun_bul; Kaydet writes to bulunanindex1, and -1 means the last lookup
    ''' found nothing.
    ''' </summary>
    Dim bulunanindex1 As Integer
    Dim bulunanindex2 As Integer


    ''' <summary>
    ''' Compares the full text of textBox_barkod with each row's barcodes, with no trimming or case
    ''' change, so only an exact match counts.
    ''' </summary>
    Private Sub urun_bul()
        bulunanindex1 = -1
        bulunanindex2 = -1
        Dim tabloSayi As Integer = 0
        While (tabloSayi < tabloyeni.Rows.Count)
            ' BARKOD1 is tried before BARKOD2. The first matching row not yet received goes to
            ' bulunanindex1 (else the first match); bulunanindex2 holds another duplicate.
            If tabloyeni.Rows(tabloSayi).Item(10).ToString = textBox_barkod.Text Then
                If bulunanindex1 = -1 Then
                    bulunanindex1 = tabloSayi
                ElseIf tabloyeni.Rows(bulunanindex1).Item(16).ToString = "Alındı." AndAlso tabloyeni.Rows(tabloSayi).Item(16).ToString <> "Alındı." Then
                    bulunanindex2 = bulunanindex1
                    bulunanindex1 = tabloSayi
                Else
                    bulunanindex2 = tabloSayi
                End If
            ElseIf tabloyeni.Rows(tabloSayi).Item(11).ToString = textBox_barkod.Text Then
                If bulunanindex1 = -1 Then
                    bulunanindex1 = tabloSayi
                ElseIf tabloyeni.Rows(bulunanindex1).Item(16).ToString = "Alındı." AndAlso tabloyeni.Rows(tabloSayi).Item(16).ToString <> "Alındı." Then
                    bulunanindex2 = bulunanindex1
                    bulunanindex1 = tabloSayi
                Else
                    bulunanindex2 = tabloSayi
                End If
            End If
            tabloSayi += 1
        End While
        ' A failed lookup does not disable Kaydet; its -1 guard keeps the save from writing to any
        ' row.
        If bulunanindex1 = -1 Then
            textBox_adet.Text = "0"
            textBox_koli.Text = "0"
            textBox_Kodu.Text = ""
            textBox_adi.Text = "Bu Ürün Donen Faturada Yok!!!"
            textBox_adi.BackColor = Color.Red
            textBox_adi.ForeColor = Color.White
            kontrolEdilenCarpan = 1
        Else
            ' Only one match is shown and saved, so a second line with the same barcode is
            ' updated only by a later scan.
            If bulunanindex2 <> -1 Then
                MessageBox.Show("Dikkat Fişte Bu Barkodlu Üründen Birden Fazla Satırda Var.", "Dikkat Önemli!!!")
                MessageBox.Show("Kontrol Et.Bedelsiz Satırı Var İse Kalan Kısmı 2.Kez Okut.", "Dikkat Önemli!!!")
            End If
            buttonKaydet.Enabled = True
            Dim alinan As Decimal
            Dim carpan As Decimal
            Dim kosul As Decimal
            Dim adet1 As String

            alinan = 0


            textBox_adi.BackColor = Color.White
            textBox_adi.ForeColor = Color.Black
            textBox_adi.Text = tabloyeni.Rows(bulunanindex1).Item(9).ToString
            textBox_Kodu.Text = tabloyeni.Rows(bulunanindex1).Item(8).ToString
            Try
                ' alinan holds the invoice quantity MIKTAR; if it does not parse, it stays 0, and
                ' the split below shows 0 boxes and 0 units.
                alinan = Convert.ToDecimal(tabloyeni.Rows(bulunanindex1).Item(12).ToString)
            Catch
            End Try
            Try
                carpan = Convert.ToDecimal(tabloyeni.Rows(bulunanindex1).Item(13).ToString)
                ' An empty or unparseable CARPAN falls back to 1, so every unit counts as a box.
                kontrolEdilenCarpan = Convert.ToDouble(tabloyeni.Rows(bulunanindex1).Item(13).ToString)
            Catch
                kontrolEdilenCarpan = 1
                carpan = 1
            End Try



            Try
                ' Splits the invoice quantity into boxes and units. With MIKTAR 27 and CARPAN 12,
                ' kosul is 2.25, giving 2 boxes and Round(0.25 × 12) = 3 units. If CARPAN is 0 the
                ' division throws and the whole quantity is shown as units.
                kosul = Convert.ToDecimal(alinan / carpan)


                ' A negative quantity shows 0 boxes and 0 units.
                If alinan >= 0 Then
                    textBox_koli.Text = Decimal.Floor(kosul).ToString
                    adet1 = Decimal.Round((kosul - Decimal.Floor(kosul)) * carpan, 0).ToString
                    textBox_adet.Text = adet1
                Else
                    textBox_adet.Text = "0"
                    textBox_koli.Text = "0"

                End If

            Catch
                textBox_koli.Text = "0"
                textBox_adet.Text = alinan.ToString
            End Try
        End If


    End Sub

    Private Sub brc_BarcodeReadEvent(ByVal sender As Object, ByVal bre As Intermec.DataCollection.BarcodeReadEventArgs)
        ' The scanned data replaces the barcode box before the lookup, so a scan behaves the same
        ' as typing the code and pressing button3.
        textBox_barkod.Text = bre.strDataBuffer
        urun_bul()

    End Sub

    Private Sub Frm_UrunKabul_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            ' Releases the scanner when the form closes. If brc is already Nothing, the exception
            ' is caught and brc stays Nothing.
            brc.Dispose()
            brc = Nothing
        Catch
            brc = Nothing
        End Try
    End Sub

    Private Sub button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        urun_bul()
    End Sub

    Private Sub listView_Urunler_alim_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub



    ''' <summary>
    ''' Uses whatever the user left in the box and unit fields, not the values urun_bul computed.
    ''' </summary>
    Private Sub buttonKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bulunanindex1 = -1 Then
            Exit Sub
        End If
        Dim userAdet As Double
        userAdet = 0
        Try

            ' Boxes are turned back into units with the scanned row's multiplier: 2 boxes at
            ' CARPAN 12 plus 3 units gives 27. Either field that fails to parse adds 0.
            userAdet += Convert.ToDouble(textBox_koli.Text) * Me.kontrolEdilenCarpan
        Catch
        End Try
        Try


            userAdet += Convert.ToDouble(textBox_adet.Text)
        Catch
        End Try
        tabloyeni.Rows(bulunanindex1).Item(14) = userAdet
        ' Marks the row as received, which clears it from the accept count and lets urun_bul
        ' prefer other rows with the same barcode.
        tabloyeni.Rows(bulunanindex1).Item(16) = "Alındı."
        ' False runs the missing-barcode check after each save.
        listele(False)
    End Sub

    Private Sub buttonSeciliKontrol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim satirno As Integer
        Dim barkod As String
        satirno = dataGrid_URUN.CurrentCell.RowNumber
        Dim vaz As Boolean
        vaz = False
        ' Reads grid column 4, BARKOD1 in the table style, and repeats the scan lookup, so the
        ' result can be a different row with the same barcode.
        barkod = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 4).ToString
        textBox_barkod.Text = barkod
        urun_bul()
    End Sub

    ''' <summary>
    ''' Units per box for the current row; it is set by urun_bul and read by Kaydet.
    ''' </summary>
    Private kontrolEdilenCarpan As Double
    Private yuklenecekkalemsayisi As Integer
    ''' <summary>
    ''' The single working table shared by the fetch, the grid, the lookup, the save and the
    ''' transfer.
    ''' </summary>
    Private tabloyeni As New DataTable

End Class
