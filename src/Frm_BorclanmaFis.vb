' Builds one product debt slip in one of two modes chosen in Load from the shared fields. In the
' new-slip mode, a customer search through the head-office service fills cariler and comboBoxCari
' in the same order. Products are then looked up in the local SQL CE database and appended to
' satirlar, which satirlistele redraws into the list view. In the settle mode, the slip's lines
' are fetched once and the form only takes a result note and date. Each service call is preceded
' by OturumAc, and any exception from it shows one connection message and leaves the form open. A
' successful save or settle, or the menu item, opens a fresh list form and closes this one.
Imports System.Data.SqlServerCe

''' <summary>
''' A product debt slip. With yenifis = True a new slip is written (customer, product lines, note)
''' and sent with pda_sevkiyat_Borcu_al. With yenifis = False the slip gelentakipkod is shown with its
''' lines and settled by a return invoice or by delivering the goods. Either way the form goes back
''' to a new Frm_BorcListe.
''' </summary>
Public Class Frm_BorclanmaFis

    ''' <summary>
    ''' Set by Frm_BorcListe after New and before Show, so they are read in Load. With yenifis =
    ''' True the other three may hold an earlier slip's values and are not used.
    ''' </summary>
    Public Shared yenifis As Boolean
    Public Shared gelentakipkod As String
    Public Shared gelencariad As String
    Public Shared gelencarikod As String

    ' Lines of the slip, with the columns pda_BorcfisdetayGetir returns: URUNKOD, URUNAD, MIKTAR,
    ' BIRIM, ACIKLAMA. The new slip sends this table to pda_sevkiyat_Borcu_al.
    Dim satirlar As DataTable
    ' Customers found by the last search, in comboBoxCari's order: column 0 KODU, column 1 ADI.
    Dim cariler As New DataTable

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Frm_BorclanmaFis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dateTimePickerTarih.Value = Date.Today
        ' satirlar is created before the mode branch because detaygetir in the settle branch adds
        ' rows to it; building it later would leave it Nothing there.
        satirlar = New DataTable("borcdetay")
        satirlar.Columns.Add("URUNKOD", GetType(String))
        satirlar.Columns.Add("URUNAD", GetType(String))
        ' MIKTAR is Decimal, so detaygetir converts the service value with Convert.ToDecimal and
        ' buttonEkle passes its parsed Decimal directly.
        satirlar.Columns.Add("MIKTAR", GetType(Decimal))
        satirlar.Columns.Add("BIRIM", GetType(String))
        satirlar.Columns.Add("ACIKLAMA", GetType(String))

        If yenifis = True Then
            Me.Text = "Yeni Borç Fişi"
            labelTakip.Visible = False
            comboBoxCari.Enabled = True
            buttonIadeFatura.Visible = False
            buttonTeslim.Visible = False
            buttonKaydet.Visible = True
        Else
            Me.Text = "Borç Fişi Sonuçlandır"
            labelTakip.Text = "Takip No : " & gelentakipkod
            labelTakip.Visible = True
            labelCari.Visible = False
            textBoxCariAra.Visible = False
            buttonCariBul.Visible = False
            ' Only a display string goes into the combo here and cariler stays empty; the save
            ' button that reads cariler is hidden in this mode.
            comboBoxCari.Items.Add(gelencarikod & " - " & gelencariad)
            comboBoxCari.SelectedIndex = 0
            comboBoxCari.Enabled = False
            labelUrun.Visible = False
            textBoxUrun.Visible = False
            textBoxMiktar.Visible = False
            buttonEkle.Visible = False
            ' Moves the list up into the space freed by the hidden customer search and product
            ' entry controls.
            listViewSatir.Top = 50
            listViewSatir.Height = 134
            label1.Text = "Sonuç"
            buttonKaydet.Visible = False
            buttonIadeFatura.Visible = True
            buttonTeslim.Visible = True
            detaygetir()
        End If
    End Sub

    ''' <summary>
    ''' Copies the service rows into satirlar by position 0 to 4, not by name. An exception on any
    ''' row, including a null MIKTAR that Convert.ToDecimal rejects, keeps the rows already copied,
    ''' and the list is still redrawn after the message.
    ''' </summary>
    Private Sub detaygetir()
        Try
            Frm_Menu.depo_webservis.OturumAc()
            Dim detay As DataTable = Frm_Menu.depo_webservis.pda_BorcfisdetayGetir(gelentakipkod)
            For i As Integer = 0 To detay.Rows.Count - 1
                satirlar.Rows.Add(detay.Rows(i).Item(0).ToString(), detay.Rows(i).Item(1).ToString(), _
                                  Convert.ToDecimal(detay.Rows(i).Item(2)), detay.Rows(i).Item(3).ToString(), detay.Rows(i).Item(4).ToString())
            Next
        Catch ex As Exception
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı!")
        End Try
        satirlistele()
    End Sub

    ''' <summary>
    ''' Clears and rebuilds the whole list on every call, so list item i always matches satirlar row
    ''' i; ACIKLAMA is kept in the table but not shown.
    ''' </summary>
    Private Sub satirlistele()
        listViewSatir.Items.Clear()
        For i As Integer = 0 To satirlar.Rows.Count - 1
            Dim lst As New ListViewItem
            lst.Text = satirlar.Rows(i)("URUNKOD").ToString()
            lst.SubItems.Add(satirlar.Rows(i)("URUNAD").ToString())
            lst.SubItems.Add(satirlar.Rows(i)("MIKTAR").ToString())
            lst.SubItems.Add(satirlar.Rows(i)("BIRIM").ToString())
            listViewSatir.Items.Add(lst)
        Next
    End Sub

    Private Sub buttonCariBul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Frm_Menu.depo_webservis.OturumAc()
            ' cariler is replaced only when the call succeeds; on an exception the sub exits
            ' before the combo is cleared, so the previous results and the combo stay in step.
            cariler = Frm_Menu.depo_webservis.pda_CariHesapBilgiGetir(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, textBoxCariAra.Text.Trim())
        Catch ex As Exception
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı!")
            Exit Sub
        End Try

        comboBoxCari.Items.Clear()
        ' Items are added in cariler row order, so buttonKaydet_Click can use SelectedIndex
        ' directly as a row index into cariler.
        For i As Integer = 0 To cariler.Rows.Count - 1
            comboBoxCari.Items.Add(cariler.Rows(i).Item(0).ToString() & " - " & cariler.Rows(i).Item(1).ToString())
        Next
        If cariler.Rows.Count > 0 Then
            comboBoxCari.SelectedIndex = 0
        Else
            MessageBox.Show("Cari Hesap Bulunamadı!")
        End If
    End Sub

    ''' <summary>
    ''' Adds a line for the local product whose barcode (any of the three) or code equals the text.
    ''' </summary>
    Private Sub buttonEkle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim miktar As Decimal
        Try
            ' Parsed with the device's current culture; for example "abc" gives the first message
            ' and "0" passes here but is stopped by the check below.
            miktar = Convert.ToDecimal(textBoxMiktar.Text)
        Catch
            MessageBox.Show("Girilen Miktar Bir Sayı Olmalıdır!")
            Exit Sub
        End Try
        If miktar <= 0 Then
            MessageBox.Show("Girilen Miktar Sıfırdan Büyük Olmalıdır!")
            Exit Sub
        End If

        ' The connection is shared through Frm_Menu and is opened on demand but not closed here.
        If Frm_Menu.baglantim.State.ToString() = "Closed" Then
            Frm_Menu.baglantim.Open()
        End If

        ' The same trimmed text is bound to four parameters, one per searched column. With no
        ' ORDER BY, which row comes first when several products match is not fixed, and only that
        ' first row is used.
        Dim urun_adaptor As New SqlCeDataAdapter("SELECT KODU,ADI FROM TBL_URUN WHERE BARKODU=@P1 OR BARKODU2=@P2 OR BARKODU3=@P3 OR KODU=@P4", Frm_Menu.baglantim)
        Dim aranan As String = textBoxUrun.Text.Trim()
        urun_adaptor.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = aranan
        urun_adaptor.SelectCommand.Parameters.Add("@P2", SqlDbType.NVarChar).Value = aranan
        urun_adaptor.SelectCommand.Parameters.Add("@P3", SqlDbType.NVarChar).Value = aranan
        urun_adaptor.SelectCommand.Parameters.Add("@P4", SqlDbType.NVarChar).Value = aranan
        Dim urun_tablo As New DataTable
        Try
            urun_adaptor.Fill(urun_tablo)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Hata!")
            Exit Sub
        Finally
            urun_adaptor.SelectCommand.Dispose()
            urun_adaptor.Dispose()
        End Try

        ' The blank-text test comes after the query, so an empty field still runs the query but is
        ' always reported as not found.
        If aranan = "" OrElse urun_tablo.Rows.Count = 0 Then
            MessageBox.Show("Ürün Bulunamadı!")
            Exit Sub
        End If

        ' Each add creates a new line with unit "ADET" and an empty note; adding the same product
        ' twice gives two lines rather than a summed quantity.
        satirlar.Rows.Add(urun_tablo.Rows(0)("KODU").ToString(), urun_tablo.Rows(0)("ADI").ToString(), miktar, "ADET", "")
        satirlistele()
        textBoxUrun.Text = ""
        textBoxMiktar.Text = ""
        textBoxUrun.Focus()
    End Sub

    Private Sub buttonKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The bound check against cariler ensures the index read below names a real row of the
        ' last successful search.
        If comboBoxCari.SelectedIndex < 0 OrElse comboBoxCari.SelectedIndex >= cariler.Rows.Count Then
            MessageBox.Show("Dikkat Cari Hesap Seçiniz!")
            Exit Sub
        End If
        If satirlar.Rows.Count = 0 Then
            MessageBox.Show("Dikkat Ürün Ekleyiniz!")
            Exit Sub
        End If
        If textBoxAciklama.Text.Trim() = "" Then
            MessageBox.Show("Dikkat Açıklama Giriniz!")
            Exit Sub
        End If

        ' For example, combo index 2 reads KODU and ADI from row 2 of cariler, the row whose text
        ' the combo shows.
        Dim carikod As String = cariler.Rows(comboBoxCari.SelectedIndex).Item(0).ToString()
        Dim cariad As String = cariler.Rows(comboBoxCari.SelectedIndex).Item(1).ToString()
        Dim sonuc As Boolean
        Try
            Frm_Menu.depo_webservis.OturumAc()
            ' Terminal before user here, the reverse of the two settle calls.
            sonuc = Frm_Menu.depo_webservis.pda_sevkiyat_Borcu_al(satirlar, carikod, cariad, textBoxAciklama.Text.Trim(), _
                        Frm_Menu.TerminalAdi, Frm_Menu.KullaniciAdi, Frm_Menu.FirmaNo, dateTimePickerTarih.Value.Date)
        Catch ex As Exception
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı!")
            Exit Sub
        End Try

        ' A False answer means the service refused the slip; the form stays open with its lines so
        ' the user can change and resend.
        If sonuc = True Then
            listeyedon()
        Else
            MessageBox.Show("Borç Fişi Kaydedilemedi!", "Dikkat")
        End If
    End Sub

    Private Sub buttonIadeFatura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sonuclandir(True)
    End Sub

    Private Sub buttonTeslim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sonuclandir(False)
    End Sub

    ''' <summary>
    ''' Settles the slip by a return invoice (iadefatura = True) or by delivering the goods. Both
    ''' calls take the user before the terminal.
    ''' </summary>
    Private Sub sonuclandir(ByVal iadefatura As Boolean)
        ' Settling needs a result note; the date sent is the picker's date without its time part.
        If textBoxAciklama.Text.Trim() = "" Then
            MessageBox.Show("Dikkat Sonuç Açıklaması Giriniz!")
            Exit Sub
        End If

        Dim sonuc As Boolean
        Try
            Frm_Menu.depo_webservis.OturumAc()
            If iadefatura = True Then
                ' Both settle calls take the same arguments in the same order; only the service
                ' method differs.
                sonuc = Frm_Menu.depo_webservis.pda_sevkiyat_BorcunaIadeFaturasi_al(gelentakipkod, textBoxAciklama.Text.Trim(), _
                            dateTimePickerTarih.Value.Date, Frm_Menu.KullaniciAdi, Frm_Menu.TerminalAdi)
            Else
                sonuc = Frm_Menu.depo_webservis.pda_sevkiyat_BorcunuTeslimEtmeBilgisi_al(gelentakipkod, textBoxAciklama.Text.Trim(), _
                            dateTimePickerTarih.Value.Date, Frm_Menu.KullaniciAdi, Frm_Menu.TerminalAdi)
            End If
        Catch ex As Exception
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı!")
            Exit Sub
        End Try

        If sonuc = True Then
            listeyedon()
        Else
            MessageBox.Show("Borç Fişi Sonuçlandırılamadı!", "Dikkat")
        End If
    End Sub

    ''' <summary>
    ''' The new list form is shown before this one closes. This keeps at least one form open,
    ''' because Program's idle handler ends the thread when no form is open, and the list reloads
    ''' its data.
    ''' </summary>
    Private Sub listeyedon()
        Dim f As New Frm_BorcListe
        f.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns without sending anything; lines added so far are discarded with the form.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        listeyedon()
    End Sub
End Class
