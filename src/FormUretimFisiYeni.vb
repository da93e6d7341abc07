' A mobile form that builds a stock slip. A barcode scan or the search button fills listViewUrun
' with matching products from the web service. Selecting a product loads its unit and multiplier,
' and the add button copies the chosen product and quantity into listViewKalemler. The save menu
' item turns those lines into a DataTable and sends it, with the chosen warehouse codes, to the
' web service, then opens Frm_Uretim and closes this form. The caller must set gelentur before the
' form loads, because it decides whether the second warehouse picker is shown and whether its code
' is sent.
Partial Public Class FormUretimFisiYeni
    Inherits System.Windows.Forms.Form
    Public gelentur As Integer
    ''' <summary>
    ''' Created in the constructor. It stays Nothing if creation throws, and then no scan events or
    ''' close handler are wired.
    ''' </summary>
    Private brc As Intermec.DataCollection.BarcodeReader
    ''' <summary>
    ''' Set from the selected product's list subitem 3 whenever the selection changes, falling back
    ''' to 1 when that text is not numeric. Only buttonEkle_Click reads it.
    ''' </summary>
    Private secilibirimcarpani As Double

    Public Sub New()

        InitializeComponent()
        ' Any failure while creating or starting the reader is swallowed, so the form still opens
        ' and products can still be searched by typing into the barcode box.
        Try
            brc = New Intermec.DataCollection.BarcodeReader()

            If (brc IsNot Nothing) Then
                AddHandler brc.BarcodeRead, AddressOf brc_BarcodeReadEvent
                brc.ThreadedRead(True)
                ' The close handler is attached only when the reader exists, so okuyucuKapat never
                ' runs after a failed construction.
                AddHandler Me.Closed, AddressOf okuyucuKapat
            End If
        Catch

        End Try

    End Sub

    Private Sub okuyucuKapat(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Passes both the reader and this form's handler to kutuphanem.OkuyucuyuKapat, then clears
        ' the field so the form keeps no reference to the reader.
        kutuphanem.OkuyucuyuKapat(brc, AddressOf brc_BarcodeReadEvent)
        brc = Nothing
    End Sub

    Private Sub FormUretimFisiYeni_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Each item reads as code-name; a warehouse with KOD 3 and ADI Main becomes "3-Main".
        ' menuItem1_Click later passes this text with '-' to kutuphanem.karekterekadar and
        ' converts the result to an integer.
        Dim adap As New System.Data.SqlServerCe.SqlCeDataAdapter("SELECT KOD+'-'+ADI FROM TBL_AMBAR ORDER BY KOD ", Frm_Menu.baglantim)
        Dim sayac As Integer
        Dim dt As New DataTable
        Try
            adap.Fill(dt)
        Finally
            ' Disposing in Finally releases the command even when Fill throws, and the exception
            ' still leaves Load.
            adap.SelectCommand.Dispose()
            adap.Dispose()
        End Try

        While sayac < dt.Rows.Count
            Try
                Me.comboBoxAmbar1.Items.Add(dt.Rows(sayac)(0).ToString())
            Catch
            End Try
            Try
                Me.comboBoxAmbar2.Items.Add(dt.Rows(sayac)(0).ToString())
            Catch
            End Try
            sayac += 1
        End While
        ' Setting index 0 throws when the table is empty. The catch leaves the picker at -1, which
        ' later makes the save report a warehouse error.
        Try
            Me.comboBoxAmbar1.SelectedIndex = 0
        Catch
        End Try
        Try
            Me.comboBoxAmbar2.SelectedIndex = 0
        Catch
        End Try


        ' Only when gelentur is 25 are both pickers shown and relabelled. Otherwise the second
        ' picker is hidden and its code is sent as 0.
        If gelentur = 25 Then
            Me.labelambar1.Text = "Çık.Amb."
            Me.labelambar2.Text = "Gir.Amb."
        Else
            Me.labelambar2.Visible = False
            Me.comboBoxAmbar2.Visible = False
        End If
    End Sub

    'basılan okutulan ürün bilgisi aranıyor
    Private Sub brc_BarcodeReadEvent(ByVal sender As Object, ByVal bre As Intermec.DataCollection.BarcodeReadEventArgs)
        Me.textBox_barkodu.Text = bre.strDataBuffer
        ' An empty read shows a message and skips the search.
        If Me.textBox_barkodu.Text = "" Then
            MessageBox.Show("Barkod Okunamadı!")
            Exit Sub
        End If
        urunlistele(Me.textBox_barkodu.Text)
    End Sub
    'aranan urunleri bulup listeye basıyor
    Private Sub urunlistele(ByVal aranan As String)
        Try
            Dim dt As New DataTable

            Frm_Menu.depo_webservis.OturumAc()
            ' The warehouse passed to the search comes from Frm_Menu.ambar1, not from the pickers
            ' on this form.
            dt = Frm_Menu.depo_webservis.pda_GenelUrunleriGetir(Frm_Menu.FirmaNo, Frm_Menu.Logo, aranan, Frm_Menu.DonemNo, Frm_Menu.ambar1)


            Dim sayac As Integer
            Me.listViewUrun.Items.Clear()
            While sayac < dt.Rows.Count
                Dim li As New ListViewItem
                li.Text = dt.Rows(sayac)(0).ToString() ' ilk sütun stok kodu
                li.SubItems.Add(dt.Rows(sayac)(1).ToString()) '1.sütün urun
                ' List columns take result columns 0, 1, 4, 3, 2 in that order. So list subitem 3
                ' holds column 3, which is read as the multiplier, and subitem 4 holds column 2,
                ' which is read as the unit name.
                li.SubItems.Add(dt.Rows(sayac)(4).ToString())
                li.SubItems.Add(dt.Rows(sayac)(3).ToString())
                li.SubItems.Add(dt.Rows(sayac)(2).ToString())
                ' Stock is the sum of columns 6 and 7, and a non-numeric value counts as 0. For
                ' example, 12.5 and an empty value give "12.50".
                Dim stokmik As Double = 0
                Try
                    stokmik += Convert.ToDouble(dt.Rows(sayac)(6).ToString())
                Catch
                End Try
                Try
                    stokmik += Convert.ToDouble(dt.Rows(sayac)(7).ToString())
                Catch
                End Try
                li.SubItems.Add(stokmik.ToString("N2"))
                Me.listViewUrun.Items.Add(li)
                sayac += 1
            End While

            ' A product is auto-selected only on exactly one match, so a single scan result is
            ' ready to add. Selecting it fires listViewUrun_SelectedIndexChanged.
            If dt.Rows.Count <> 1 Then
                Exit Sub
            End If

            Me.listViewUrun.Items(0).Selected = True

        Catch ex As Exception
            ' Service or data errors keep whatever rows were already added to the list.
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try


    End Sub

    Private Sub buttonbul_Click(ByVal sender As Object, e As System.EventArgs)

    End Sub

    Private Sub textBox_koli_TextChanged_2(sender As Object, e As System.EventArgs)

    End Sub

    Private Sub buttonbul_Click_1(sender As Object, e As System.EventArgs)
        urunlistele(Me.textBox_barkodu.Text)
    End Sub

    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dt As New DataTable("tablofis")
        dt.Columns.Add("malkod") 'kod
        dt.Columns.Add("topmik", Type.GetType("System.Double")) 'miktar
        dt.Columns.Add("birfiy", Type.GetType("System.Double")) 'fiyat


        If Me.listViewKalemler.Items.Count = 0 Then
            MessageBox.Show("Fişe Hiç Kalem Girilmemiş!", "Dikkat", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Dim sayac As Integer
        While sayac < Me.listViewKalemler.Items.Count
            ' Each row takes the code from the item text and the quantity from subitem 2, which is
            ' the quantity as typed. Text that does not parse gives 0, and the price is always 0.
            dt.Rows.Add()
            dt.Rows(dt.Rows.Count - 1).Item(0) = Me.listViewKalemler.Items(sayac).Text 'kod
            Dim miktar As Double = 0
            Try
                miktar = Convert.ToDouble(Me.listViewKalemler.Items(sayac).SubItems(2).Text)
            Catch
            End Try
            dt.Rows(dt.Rows.Count - 1).Item(1) = miktar  'miktar
            dt.Rows(dt.Rows.Count - 1).Item(2) = 0  'fiyat
            sayac += 1
        End While
        Dim amb1 As Integer = 0
        Dim amb2 As Integer = 0
        Try
            ' For example, "3-Main" gives 3. A missing selection or a non-numeric prefix stops the
            ' save with a message.
            amb1 = Convert.ToInt32(kutuphanem.karekterekadar(Me.comboBoxAmbar1.Items(Me.comboBoxAmbar1.SelectedIndex).ToString(), Convert.ToChar("-")))
        Catch
            MessageBox.Show("Ambar Seçimi Hatalı")
            Exit Sub
        End Try
        ' The second warehouse is validated and sent only when gelentur is 25.
        If gelentur = 25 Then
            Try
                amb2 = Convert.ToInt32(kutuphanem.karekterekadar(Me.comboBoxAmbar2.Items(Me.comboBoxAmbar2.SelectedIndex).ToString(), Convert.ToChar("-")))
            Catch
                MessageBox.Show("Ambar  Seçimi Hatalı")
                Exit Sub
            End Try
        End If

        Try
            Frm_Menu.depo_webservis.OturumAc()
            Dim donenmesaj As String = Frm_Menu.depo_webservis.MalzemeFisiKaydet("LOGO", "CORDOBA", Frm_Menu.FirmaNo, dt, "MOBİL KAYIT " & Frm_Menu.KullaniciAdi, gelentur, amb1, Frm_Menu.TerminalAdi, Frm_Menu.DonemNo, amb2)
            ' A non-empty reply is shown as the saved slip number. An empty reply means failure,
            ' and the form stays open with its lines intact.
            If donenmesaj <> "" Then
                MessageBox.Show(donenmesaj & " Nolu Fiş Kayıt Edildi.")
                Dim frm As New Frm_Uretim
                frm.Show()
                Me.Close()
                Exit Sub
            End If
            MessageBox.Show("Fiş Kayıt Edilemedi! ")
        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try

    End Sub

    Private Sub buttonCikar_Click(sender As Object, e As System.EventArgs)

        ' Yes removes the first selected line. With nothing selected, SelectedIndices(0) throws
        ' and the catch quietly returns.
        If MessageBox.Show("Seçili Kalem Çıkarılsınmı ?", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then

            Try
                Me.listViewKalemler.Items.RemoveAt(Me.listViewKalemler.SelectedIndices(0))
            Catch
                Exit Sub
            End Try
        End If

    End Sub


    Private Sub buttonEkle_Click(ByVal sender As Object, e As System.EventArgs)
        If Me.listViewUrun.SelectedIndices.Count = 0 Then
            MessageBox.Show("Lütfen Ürünü Seçiniz!")
            Exit Sub
        End If

        Dim seciliindex As Integer = Me.listViewUrun.SelectedIndices(0)
        Dim kod As String = Me.listViewUrun.Items(seciliindex).Text
        Dim adi As String = Me.listViewUrun.Items(seciliindex).SubItems(1).Text


        ' Non-numeric text parses as 0 and is rejected like an empty entry. Negative quantities
        ' pass.
        Dim miktar As Double = 0
        Try
            miktar = Convert.ToDouble(Me.textBoxMiktar.Text)
        Catch
        End Try
        If miktar = 0 Then
            MessageBox.Show("Miktar Girişi Yapılmamış!")
            Exit Sub
        End If
        If Me.comboBoxBirim.SelectedIndex = -1 Then
            MessageBox.Show("Birim  Seçiniz!")
            Exit Sub
        End If

        'kalem ekle

        Dim li As New ListViewItem
        li.Text = kod '0.sütün
        li.SubItems.Add(adi) '1.sütün
        li.SubItems.Add(miktar.ToString)
        li.SubItems.Add(Me.comboBoxBirim.Items(Me.comboBoxBirim.SelectedIndex).ToString)
        ' Unit index 1 stores quantity times multiplier in the last column; 3 with a multiplier of
        ' 12 gives 36. Any other unit keeps the quantity as typed.
        If Me.comboBoxBirim.SelectedIndex = 1 Then
            li.SubItems.Add((miktar * Me.secilibirimcarpani).ToString)
        Else
            li.SubItems.Add(miktar.ToString)
        End If
        Me.listViewKalemler.Items.Add(li)

        Me.textBoxMiktar.Text = ""
        ' After the clear the unit picker is at -1, so the next add needs a product to be selected
        ' again.
        Me.comboBoxBirim.Items.Clear()

    End Sub

    Private Sub listViewUrun_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The picker is cleared first so a deselection leaves no stale unit. The Try blocks absorb
        ' the exception from SelectedIndices(0) when the selection is empty, which happens briefly
        ' while it changes.
        Me.comboBoxBirim.Items.Clear()
        Try
            Me.labelseciliurun.Text = Me.listViewUrun.Items(Me.listViewUrun.SelectedIndices(0)).SubItems(1).Text
        Catch
        End Try

        Try

            ' A unit is offered only when the product's unit text is non-empty.
            If Me.listViewUrun.Items(Me.listViewUrun.SelectedIndices(0)).SubItems(4).Text <> "" Then
                Me.comboBoxBirim.Items.Add(Me.listViewUrun.Items(Me.listViewUrun.SelectedIndices(0)).SubItems(4).Text)
            End If

        Catch

        End Try
        Try
            Me.secilibirimcarpani = Convert.ToDouble(Me.listViewUrun.Items(Me.listViewUrun.SelectedIndices(0)).SubItems(3).Text)
        Catch
            Me.secilibirimcarpani = 1
        End Try


    End Sub

    Private Sub menuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Returns to Frm_Uretim without saving, and the entered lines are discarded with this
        ' form.
        Dim frm As New Frm_Uretim
        frm.Show()
        Me.Close()
    End Sub

End Class
