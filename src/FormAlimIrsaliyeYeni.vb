' Lets the operator build a goods-receipt document on a handheld and send it to a web service. A
' scanned or typed barcode is looked up through Frm_Menu.depo_webservis, and the matches fill
' listViewUrun. Picking a match loads its unit into comboBoxBirim and its multiplier into
' secilibirimcarpani. buttonEkle_Click then copies the product into listViewKalemler, and
' menuItem1_Click packs those lines into a DataTable and saves them together with the chosen
' warehouse. A product must be selected before it is added, because the add step reads the unit
' and multiplier set by that selection.
Imports System.Data.sqlServerCe
Public Class FormAlimIrsaliyeYeni
    ''' <summary>
    ''' Nothing in this class assigns this field; whatever value it holds is passed unchanged as an
    ''' argument of MalAlimIrsaliyesiKaydet.
    ''' </summary>
    Public gelentur As Integer
    Private brc As Intermec.DataCollection.BarcodeReader

    ''' <summary>
    ''' Set by listViewUrun_SelectedIndexChanged from list column 3, falling back to 1, and read by
    ''' buttonEkle_Click when unit index 1 is chosen.
    ''' </summary>
    Dim secilibirimcarpani As Double

    Public Sub New()
        InitializeComponent()
        ' Any failure while creating the reader is swallowed, so the form still opens and products
        ' can be found by typing and pressing Enter.
        Try
            brc = New Intermec.DataCollection.BarcodeReader
            If brc IsNot Nothing Then

                AddHandler brc.BarcodeRead, AddressOf brc_BarcodeReadEvent
                brc.ThreadedRead(True)
                ' The reader is released when the form closes, which undoes the setup done just
                ' above.
                AddHandler Me.Closed, AddressOf okuyucuKapat
            End If
        Catch
        End Try
        
    End Sub

    Private Sub okuyucuKapat(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The same handler that the constructor attached is passed here along with the reader.
        kutuphanem.OkuyucuyuKapat(brc, AddressOf brc_BarcodeReadEvent)
        brc = Nothing
    End Sub

    Private Sub FormUretimFisiYeni_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Each entry reads "KOD-ADI". On save, this text is given with '-' to
        ' kutuphanem.karekterekadar and the result must convert to Int32, or saving stops with
        ' "Ambar Seçimi Hatalı".
        Dim dc As New SqlCeDataAdapter("SELECT KOD+'-'+ADI FROM TBL_AMBAR ORDER BY KOD ", Frm_Menu.baglantim)

        Dim tbl As New System.Data.DataTable
        Try
            dc.Fill(tbl)
        Finally
            ' The adapter is disposed even when Fill throws; that exception is not caught here and
            ' leaves Load.
            dc.SelectCommand.Dispose()
            dc.Dispose()
        End Try
        Dim icc As Integer = 0
        While icc < tbl.Rows.Count
            Try
                ' A row that fails to add is skipped instead of ending the loop.
                comboBoxAmbar1.Items.Add(tbl.Rows(icc).Item(0).ToString)
            Catch
            End Try
            icc += 1
        End While
        Try
            ' When the table is empty this assignment throws and is ignored, leaving no warehouse
            ' selected.
            comboBoxAmbar1.SelectedIndex = 0
        Catch
        End Try

    End Sub

    Private Sub brc_BarcodeReadEvent(ByVal sender As Object, ByVal bre As Intermec.DataCollection.BarcodeReadEventArgs)
        textBox_barkodu.Text = bre.strDataBuffer

        If textBox_barkodu.Text = "" Then
            MessageBox.Show("Barkod Okunamadı!")
            Exit Sub
        End If

        urunlistele(textBox_barkodu.Text)

    End Sub

    ''' <summary>
    ''' Opens a service session, fetches matches for the search text and rebuilds listViewUrun. The
    ''' displayed column order is source 0, 1, 4, 3, 2, then stock, so list column 3 holds source
    ''' column 3 (the multiplier) and list column 4 holds source column 2 (the unit).
    ''' </summary>
    Private Sub urunlistele(ByVal aranan As String)
        Try
            Dim tabloal2 As New System.Data.DataTable
            Frm_Menu.depo_webservis.OturumAc()
            tabloal2 = Frm_Menu.depo_webservis.pda_GenelUrunleriGetir(Frm_Menu.FirmaNo, Frm_Menu.Logo, aranan, Frm_Menu.DonemNo, Frm_Menu.ambar1)

            listViewUrun.Items.Clear()
            Dim i3 As Integer = 0
            While i3 < tabloal2.Rows.Count
                Dim item1 As New ListViewItem
                item1.Text = tabloal2.Rows(i3).Item(0).ToString
                item1.SubItems.Add(tabloal2.Rows(i3).Item(1).ToString)
                item1.SubItems.Add(tabloal2.Rows(i3).Item(4).ToString)
                item1.SubItems.Add(tabloal2.Rows(i3).Item(3).ToString)
                item1.SubItems.Add(tabloal2.Rows(i3).Item(2).ToString)
                Dim stok As Double
                stok = 0

                ' Stock is the sum of source columns 6 and 7, and a value that won't convert
                ' counts as 0; for example 10 and 2.5 are shown as "12.50".
                Try
                    stok = stok + Convert.ToDouble(tabloal2.Rows(i3).Item(6).ToString)
                Catch
                End Try
                Try
                    stok = stok + Convert.ToDouble(tabloal2.Rows(i3).Item(7).ToString)
                Catch
                End Try
                item1.SubItems.Add(stok.ToString("N2"))

                listViewUrun.Items.Add(item1)
                i3 += 1
            End While
            ' A single match is selected automatically, and buttonEkle_Click also falls back to
            ' row 0 when only one item is listed.
            If tabloal2.Rows.Count = 1 Then
                listViewUrun.Items(0).Selected = True
            End If
        Catch hata As Exception
            ' Any failure, including a service error, ends in this message, and the list may
            ' already have been cleared.
            MessageBox.Show("Bağlantı Hatası : " & hata.Message)
        End Try
    End Sub

    Private Sub buttonbul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub textBox_koli_TextChanged_2(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub buttonbul_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

        urunlistele(textBox_barkodu.Text)

    End Sub

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If textBoxfisno.Text = "" Then
            MessageBox.Show("Fiş Numarası Girilmemiş!")
            Exit Sub
        End If
        ' Rows are filled by column position, so this order of malkod, topmik, birfiy and lotno
        ' must match the indexes used below.
        Dim dt As New DataTable("tablofis")
        Dim ambar As Integer = 0
        dt.Columns.Add("malkod")
        dt.Columns.Add("topmik", Type.GetType("System.Double"))
        dt.Columns.Add("birfiy", Type.GetType("System.Double"))
        dt.Columns.Add("lotno")
    
        If listViewKalemler.Items.Count = 0 Then
            MessageBox.Show("Fişe Hiç Kalem Girilmemiş!", "Dikkat", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Try
            Dim i4 As Integer = 0
            While i4 < listViewKalemler.Items.Count
                dt.Rows.Add()
                dt.Rows(dt.Rows.Count - 1)(0) = listViewKalemler.Items(i4).Text
                Dim miktar As Double
                miktar = 0
                Try
                    ' Column 2 holds the quantity as entered, not the unit-converted quantity in
                    ' column 4; text that won't convert is sent as 0.
                    miktar = Convert.ToDouble(listViewKalemler.Items(i4).SubItems(2).Text)
                Catch
                End Try
                dt.Rows(dt.Rows.Count - 1)(1) = miktar
                ' The unit price is always sent as 0.
                dt.Rows(dt.Rows.Count - 1)(2) = 0
                Try
                    ' Lines built by buttonEkle_Click have columns 0 to 4 only, so when column 5
                    ' is absent the error is swallowed and lotno stays unset.
                    dt.Rows(dt.Rows.Count - 1)(3) = listViewKalemler.Items(i4).SubItems(5).Text
                Catch ex As Exception

                End Try
                i4 += 1
            End While

            Try
                ' If no valid warehouse number can be read, the save is abandoned before any call
                ' is made.
                ambar = Convert.ToInt32(kutuphanem.karekterekadar(comboBoxAmbar1.Items(comboBoxAmbar1.SelectedIndex).ToString, Convert.ToChar("-")))
            Catch
                MessageBox.Show("Ambar Seçimi Hatalı")
                Exit Sub
            End Try

        Catch hata As Exception
            MessageBox.Show("Hata : " & hata.ToString)
        End Try
        Try

            Dim fisNo0 As String
            Frm_Menu.depo_webservis.OturumAc()
            ' The warehouse number fills two arguments. The service returns the document number,
            ' and an empty string means the save failed.
            fisNo0 = Frm_Menu.depo_webservis.MalAlimIrsaliyesiKaydet(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, dt, "MOBİL KAYIT " & Frm_Menu.KullaniciAdi, gelentur, ambar, Frm_Menu.TerminalAdi, ambar, textBoxfisno.Text)
            If fisNo0 <> "" Then
                MessageBox.Show(fisNo0 & " Nolu Fiş Kayıt Edildi.")
                ' After a successful save this form is replaced by the document list form.
                Dim frm As New Frm_Irsaliyeler()
                frm.Show()
                Me.Close()
            Else
                MessageBox.Show("Fiş Kayıt Edilemedi! ")

                Exit Sub
            End If
        Catch hata As Exception
            MessageBox.Show("Bağlantı Hatası : " & hata.Message)
        End Try

    End Sub

    Private Sub buttonCikar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MessageBox.Show("Seçili Kalem Çıkarılsınmı ?", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            Try
                ' If nothing is selected, SelectedIndices(0) throws, the error is ignored and no
                ' line is removed.
                listViewKalemler.Items.RemoveAt(listViewKalemler.SelectedIndices(0))
            Catch

            End Try
        End If

    End Sub

    Private Sub buttonEkle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sat As Integer = 0
        ' With exactly one product listed, no selection is needed and row 0 is used.
        If listViewUrun.Items.Count = 1 Then
            sat = 0
        Else
            If listViewUrun.SelectedIndices.Count = 0 Then
                MessageBox.Show("Lütfen Ürünü Seçiniz!")
                Exit Sub
            End If
            sat = listViewUrun.SelectedIndices(0)
        End If


        If comboBoxBirim.SelectedIndex < 0 Then
            MessageBox.Show("Ürün Birimini Seçiniz!")
            Exit Sub
        End If


        Dim kod As String = listViewUrun.Items(sat).Text
        Dim ad As String = listViewUrun.Items(sat).SubItems(1).Text
        Dim miktar As Double
        miktar = 0
        Try
            miktar = Convert.ToDouble(textBoxMiktar.Text)
        Catch
        End Try


        ' Text that won't convert also ends up as 0 and is rejected the same way; negative amounts
        ' are accepted.
        If miktar = 0 Then
            MessageBox.Show("Miktar Girişi Yapılmamış!")
            Exit Sub
        End If
        If comboBoxBirim.SelectedIndex = -1 Then
            MessageBox.Show("Birim  Seçiniz!")
            Exit Sub
        End If
        

        Dim item As New ListViewItem
        item.Text = kod
        item.SubItems.Add(ad)
        item.SubItems.Add(miktar.ToString)
        item.SubItems.Add(comboBoxBirim.Items(comboBoxBirim.SelectedIndex).ToString)
        ' A line's columns are code, name, quantity, unit and base quantity. Unit index 1
        ' multiplies the quantity, so 3 with a multiplier of 12 stores 36; any other unit stores
        ' the quantity unchanged.
        If comboBoxBirim.SelectedIndex = 1 Then
            item.SubItems.Add((miktar * (secilibirimcarpani)).ToString)
        Else
            item.SubItems.Add(miktar.ToString)

        End If
        listViewKalemler.Items.Add(item)
        textBox_barkodu.Text = ""
        textBoxMiktar.Text = ""
        ' The unit list is cleared, so the next add needs a fresh product selection, but
        ' secilibirimcarpani keeps its last value.
        comboBoxBirim.Items.Clear()
        textBox_barkodu.Focus()


    End Sub

    Private Sub listViewUrun_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The combo is rebuilt with a single entry taken from list column 4, or a blank entry, so
        ' that index 0 can always be selected.
        comboBoxBirim.Items.Clear()
        Try
            labelseciliurun.Text = listViewUrun.Items(listViewUrun.SelectedIndices(0)).SubItems(1).Text

        Catch
        End Try
        Try
            If listViewUrun.Items(listViewUrun.SelectedIndices(0)).SubItems(4).Text <> "" Then
                comboBoxBirim.Items.Add(listViewUrun.Items(listViewUrun.SelectedIndices(0)).SubItems(4).Text)
            Else
                comboBoxBirim.Items.Add("")
            End If

        Catch
        End Try
        Try
            comboBoxBirim.SelectedIndex = 0
        Catch
        End Try
        Try
            comboBoxBirim.Text = comboBoxBirim.Items(0).ToString
        Catch
        End Try


        Try
            ' Falls back to 1 when there is no selection or column 3 is not numeric.
            secilibirimcarpani = Convert.ToDouble(listViewUrun.Items(listViewUrun.SelectedIndices(0)).SubItems(3).Text)
        Catch

            secilibirimcarpani = 1
        End Try
        
    End Sub

    Private Sub menuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Leaving through this path discards any unsaved lines.
        Dim frm As New Frm_Irsaliyeler()
        frm.Show()
        Me.Close()
    End Sub

    Private Sub textBox_barkodu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Pressing Enter runs the same lookup that a scan triggers.
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            urunlistele(textBox_barkodu.Text)
        End If
    End Sub
End Class
