' Form for managing pallet count headers: it lists the headers not yet sent, creates new ones,
' deletes them along with their detail rows, opens Frm_PaletSayim for the chosen pallet, and sends
' a pallet's detail rows to the central web service.
Partial Public Class Frm_PaletSayimFis
    ''' <summary>
    ''' The next three fields hold the depot, category and description of the last list row chosen
    ''' in listv_liste_SelectedIndexChanged; buttonSayimaBasla_Click and buttonAktar_Click read
    ''' them.
    ''' </summary>
    Dim aktifambarno As Integer
    Dim aktifkategori As String
    Dim aktifacikalama As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub 'New

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ''''''''ANA MENÜYE aktar'''''''''''''
        Dim frmmenum As New Mobil_Depo_Otomasyon_Programı.Frm_Menu
        frmmenum.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills both combo boxes, proposes the next pallet number and lists the open headers, in that
    ''' order, on the shared Frm_Menu.baglantim connection.
    ''' </summary>
    Private Sub Frm_DonemSayimFis_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim baglantitesti As Boolean
        ' The connection is compared by its state name, so only a "Closed" state causes Open; it
        ' is left open afterwards for the other methods.
        baglantitesti = Not (Frm_Menu.baglantim.State.ToString = "Closed")
        If baglantitesti = False Then

            Frm_Menu.baglantim.Open()
        End If

        ' Each depot entry is "KOD-ADI", and buttonOlustur_Click later parses the depot number
        ' back out of this text.
        Dim datadaptercom As New SqlServerCe.SqlCeDataAdapter("SELECT KOD+'-'+ADI FROM TBL_AMBAR ORDER BY KOD ", Frm_Menu.baglantim)
        Dim ds As New DataTable
        Try
            datadaptercom.Fill(ds)
        Finally
            datadaptercom.SelectCommand.Dispose()
            datadaptercom.Dispose()
        End Try
        For i As Integer = 0 To ds.Rows.Count - 1
            Try
                comboBoxAmbar1.Items.Add(ds.Rows(i).Item(0).ToString)
            Catch
            End Try
        Next
        ' Setting index 0 throws when the list is empty; the catch leaves the box with no
        ' selection.
        Try
            comboBoxAmbar1.SelectedIndex = 0
        Catch
        End Try
        '

        Dim datadaptercom2 As New SqlServerCe.SqlCeDataAdapter("SELECT KATEGORI FROM TBL_URUN GROUP BY KATEGORI ", Frm_Menu.baglantim)
        ' GROUP BY gives one entry per distinct category in TBL_URUN.
        Dim ds2 As New DataTable
        Try
            datadaptercom2.Fill(ds2)
        Finally
            datadaptercom2.SelectCommand.Dispose()
            datadaptercom2.Dispose()
        End Try
        For i As Integer = 0 To ds2.Rows.Count - 1
            Try
                comboBoxKategori.Items.Add(ds2.Rows(i).Item(0).ToString)

            Catch
            End Try
        Next
        Try
            comboBoxKategori.SelectedIndex = 0
        Catch
        End Try
        ' Nogetir runs before Listele, but neither reads what the other sets.
        Nogetir()
        Listele()
    End Sub
    ''' <summary>
    ''' Shows only headers with AKTARIM=0, which are those not yet marked as sent by MerkezAktar.
    ''' </summary>
    Private Sub Listele()
        Dim datadaptercom As New SqlServerCe.SqlCeDataAdapter("SELECT PALETNO,TARIH,DEPO,ACIKLAMA,KATEGORI FROM TBL_PALETSAYIMFIS WHERE AKTARIM=0  ", Frm_Menu.baglantim)
        Dim ds As New DataTable
        Try
            datadaptercom.Fill(ds)
        Finally
            datadaptercom.SelectCommand.Dispose()
            datadaptercom.Dispose()
        End Try
        listv_liste.Items.Clear()
        ' Sub-item order follows the SELECT: index 0 PALETNO, 1 TARIH, 2 DEPO, 3 ACIKLAMA, 4
        ' KATEGORI. The selection handler reads items 2, 3 and 4 by these positions.
        For i As Integer = 0 To ds.Rows.Count - 1
            Dim liste As New ListViewItem
            liste.Text = ds.Rows(i).Item(0).ToString
            liste.SubItems.Add(ds.Rows(i).Item(1).ToString)
            liste.SubItems.Add(ds.Rows(i).Item(2).ToString)
            liste.SubItems.Add(ds.Rows(i).Item(3).ToString)
            liste.SubItems.Add(ds.Rows(i).Item(4).ToString)
            listv_liste.Items.Add(liste)
        Next
    End Sub

    Private Sub buttonSayimaBasla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' textBoxIdNo is only filled by choosing a row, so an empty box means no header was
        ' chosen.
        If textBoxIdNo.Text = "" Then
            MessageBox.Show("Dikkat Palet Sayım Kaydını Listeden Seçiniz!..")
            Exit Sub
        End If

        Dim frmo As New Mobil_Depo_Otomasyon_Programı.Frm_PaletSayim
        ' These members are set on Frm_PaletSayim before Show, and the depot and category come
        ' from the fields set by the list selection.
        Frm_PaletSayim.gelenpaletno = textBoxIdNo.Text
        Frm_PaletSayim.gelenambarno = Me.aktifambarno
        Frm_PaletSayim.gelenkategori = Me.aktifkategori
        frmo.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each read sits in its own Try, so a missing focused item or a non-numeric depot leaves that
    ''' field at its earlier value and does not affect the others.
    ''' </summary>
    Private Sub listv_liste_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            textBoxIdNo.Text = listv_liste.FocusedItem.Text
        Catch

        End Try
        Try
            aktifambarno = Convert.ToInt32(listv_liste.FocusedItem.SubItems(2).Text)
        Catch

        End Try
        Try

            aktifkategori = listv_liste.FocusedItem.SubItems(4).Text

        Catch
        End Try
        Try

            aktifacikalama = listv_liste.FocusedItem.SubItems(3).Text
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Proposes the next pallet number as the highest stored PALETNO plus one. For example, a
    ''' maximum of 7 gives 8. With an empty table MAX returns NULL, which becomes an empty string;
    ''' the conversion then fails, and artis stays at its default of 1.
    ''' </summary>
    Private Sub Nogetir()
        Dim datadaptercom As New SqlServerCe.SqlCeDataAdapter("SELECT MAX(PALETNO)+1 FROM TBL_PALETSAYIMFIS  ", Frm_Menu.baglantim)
        Dim ds As New DataTable
        Try
            datadaptercom.Fill(ds)
        Finally
            datadaptercom.SelectCommand.Dispose()
            datadaptercom.Dispose()
        End Try
        Dim artis As Integer = 1
        Dim i As Integer = 0
        ' The query returns a single row, so the loop runs once.
        Do While i < ds.Rows.Count
            Try
                artis = Convert.ToInt32(ds.Rows(i).Item(0).ToString)
            Catch
            End Try
            i = i + 1
        Loop
        textBoxPaletNo.Text = artis.ToString
    End Sub

    ''' <summary>
    ''' Checks the depot, pallet number and category in that order, and stops at the first bad one
    ''' with a message. It then inserts an unsent header dated today and opens Frm_PaletSayim for
    ''' it.
    ''' </summary>
    Private Sub buttonOlustur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ambarlar As Integer

        Try
            ' The number is taken from the selected "KOD-ADI" text. A missing selection or a
            ' non-numeric result falls into the catch.
            ambarlar = Convert.ToInt32(kutuphanem.karekterekadar(comboBoxAmbar1.Items(comboBoxAmbar1.SelectedIndex).ToString, Convert.ToChar("-")))
        Catch
            MessageBox.Show("Ambar Seçimi Hatalı")
            Exit Sub
        End Try
        Dim palet_numara As Integer = 0
        Try
            ' A non-numeric box ends the click here with a message.
            palet_numara = Convert.ToInt32(textBoxPaletNo.Text)
        Catch
            MessageBox.Show("Palet Numarası Hatalı")
            Exit Sub
        End Try
        Dim kategorizm As String
        kategorizm = ""
        ' Only an empty category is refused, so typed text that is not in the list is accepted.
        If comboBoxKategori.Text = "" Then
            MessageBox.Show("Kategori Seçimi Hatalı")
            Exit Sub
        End If
        kategorizm = comboBoxKategori.Text
        Dim KAYITCUM As New SqlServerCe.SqlCeCommand
        Try
            KAYITCUM.CommandText = "INSERT INTO TBL_PALETSAYIMFIS (PALETNO,DEPO,AKTARIM,KATEGORI,"
            KAYITCUM.CommandText = KAYITCUM.CommandText & "ACIKLAMA,TARIH)"
            KAYITCUM.CommandText = KAYITCUM.CommandText & " VALUES(@P1,@P2,@P3,@P4,@P5,@P6)"
            KAYITCUM.Connection = Frm_Menu.baglantim
            KAYITCUM.Parameters.Add("@P1", SqlDbType.Int).Value = palet_numara
            KAYITCUM.Parameters.Add("@P2", SqlDbType.NVarChar).Value = ambarlar
            ' AKTARIM starts at 0, so the new header appears in Listele until MerkezAktar marks it
            ' as sent.
            KAYITCUM.Parameters.Add("@P3", SqlDbType.Int).Value = 0
            KAYITCUM.Parameters.Add("@P4", SqlDbType.NVarChar).Value = kategorizm
            KAYITCUM.Parameters.Add("@P5", SqlDbType.NVarChar).Value = textBoxAciklama.Text
            ' Only the date part of the current time is stored.
            KAYITCUM.Parameters.Add("@P6", SqlDbType.NVarChar).Value = Date.Now.Date
            KAYITCUM.ExecuteNonQuery()
            ' If the insert throws, control skips to the catch, so no form is opened and the
            ' description text is kept.
            Listele()
            textBoxAciklama.Text = ""
            Dim frmo As New Mobil_Depo_Otomasyon_Programı.Frm_PaletSayim

            Frm_PaletSayim.gelenpaletno = palet_numara.ToString
            Frm_PaletSayim.gelenambarno = ambarlar
            Frm_PaletSayim.gelenkategori = kategorizm
            frmo.Show()
            ' The next number is proposed again before the form closes, so the inserted pallet is
            ' counted.
            Nogetir()
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            KAYITCUM.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Asks for confirmation, with No as the default button, and then deletes the pallet's detail
    ''' rows before its header. Any error is swallowed, and the list is refreshed only if both
    ''' deletes succeed.
    ''' </summary>
    Private Sub buttonSil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If listv_liste.FocusedItem Is Nothing = True Then
            MessageBox.Show("Lütfen Paleti Listeden Seçiniz!")
            Exit Sub
        End If
        Dim paleto As String = listv_liste.FocusedItem.Text
        If paleto = "" Then Exit Sub
        If Frm_Menu.baglantim.State.ToString = "Closed" Then
            Frm_Menu.baglantim.Open()
        End If
        Dim sonuc As DialogResult = MessageBox.Show("Dikkat " & paleto & " Numaralı Palet sayım Silinsin mi!", "Dikkat", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If sonuc <> DialogResult.Yes Then Exit Sub
        Try

            Dim silinecekdetay As New SqlServerCe.SqlCeCommand
            silinecekdetay.Connection = Frm_Menu.baglantim
            silinecekdetay.CommandText = "DELETE  FROM TBL_PALETSAYIMDETAY WHERE PALETNO=@P1"
            ' A non-numeric list text throws here, and the catch below ends the delete silently
            ' with nothing removed.
            silinecekdetay.Parameters.Add("@P1", SqlDbType.Int).Value = Convert.ToInt32(paleto)

            silinecekdetay.ExecuteNonQuery()
            silinecekdetay.Dispose()

            Dim silinecekdetay1 As New SqlServerCe.SqlCeCommand
            silinecekdetay1.Connection = Frm_Menu.baglantim
            silinecekdetay1.CommandText = "DELETE  FROM TBL_PALETSAYIMFIS WHERE PALETNO=@P1"
            silinecekdetay1.Parameters.Add("@P1", SqlDbType.Int).Value = Convert.ToInt32(paleto)
            silinecekdetay1.ExecuteNonQuery()
            silinecekdetay1.Dispose()

            Listele()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing without a focused row. The description, depot and category are taken from the
    ''' fields set by the last selection.
    ''' </summary>
    Private Sub buttonAktar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If listv_liste.FocusedItem Is Nothing = True Then

            Exit Sub
        End If

        Dim paleto As String = listv_liste.FocusedItem.Text
        If paleto = "" Then Exit Sub
        MerkezAktar(paleto, aktifacikalama, aktifambarno.ToString(), aktifkategori)
    End Sub
    ''' <summary>
    ''' Reads the pallet's unsent detail rows and passes them, with the session values kept on
    ''' Frm_Menu, to pda_Palet_SayimAl. Only a True result marks the header and details as sent.
    ''' </summary>
    Private Sub MerkezAktar(ByVal paletno As String, ByVal aciklama As String, ByVal depo As String, ByVal aktifkategorim As String)
        Dim datatablom As New DataTable("tablom")
        Dim datadaptercomm As New SqlServerCe.SqlCeDataAdapter("SELECT PALETNO,DEPO,URUN_LOGREF,KATEGORI,URUNKOD,URUNAD,CARPAN,SAYIM_KOLI,SAYIM_ADET,SAYIM_ANABRM_TOP FROM TBL_PALETSAYIMDETAY WHERE PALETNO=@P1 AND AKTARIM=0 ", Frm_Menu.baglantim)

        Try
            datadaptercomm.SelectCommand.Parameters.Add("@P1", SqlDbType.Int).Value = Convert.ToInt32(paletno)
            ' A failed read shows its message but does not stop the transfer; the table keeps
            ' whatever Fill had loaded, possibly nothing.
            datadaptercomm.Fill(datatablom)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            datadaptercomm.SelectCommand.Dispose()
            datadaptercomm.Dispose()
        End Try


        ''*****************************MERKEZ AKTAR**************************************************************************
        Try
            ' OturumAc is called before every transfer, and any exception from it or from the
            ' transfer call is reported by the outer catch.
            Frm_Menu.depo_webservis.OturumAc()
            If Frm_Menu.depo_webservis.pda_Palet_SayimAl(datatablom, paletno, Frm_Menu.TerminalAdi, aciklama, Frm_Menu.KullaniciAdi, depo, aktifkategorim, Frm_Menu.FirmaNo, Frm_Menu.DonemNo, Frm_Menu.Logo) = True Then
                Dim komutp As New SqlServerCe.SqlCeCommand
                komutp.Connection = Frm_Menu.baglantim
                komutp.CommandText = "UPDATE  TBL_PALETSAYIMFIS  SET AKTARIM=1 WHERE PALETNO=@P1"
                komutp.Parameters.Add("@P1", SqlDbType.Int).Value = Convert.ToInt32(paletno)

                ' The nested Finally blocks run the detail update, the refresh and the completion
                ' message even if the header update throws. That exception then reaches the outer
                ' catch and shows the connection message as well.
                Try
                    komutp.ExecuteNonQuery()
                Finally
                    komutp.Dispose()
                    Dim komutp1 As New SqlServerCe.SqlCeCommand
                    komutp1.Connection = Frm_Menu.baglantim
                    komutp1.CommandText = "UPDATE  TBL_PALETSAYIMDETAY  SET AKTARIM=1 WHERE PALETNO=@P1"
                    komutp1.Parameters.Add("@P1", SqlDbType.Int).Value = Convert.ToInt32(paletno)

                    Try
                        komutp1.ExecuteNonQuery()
                    Finally
                        komutp1.Dispose()
                        Listele()
                        MessageBox.Show("Aktarım Tamamlandı.")
                    End Try

                End Try
            Else : MessageBox.Show("Dikkat Merkeze Aktarımda Hata!!!")
            End If
        Catch ex As Exception
            ' ex.ToString shows the full exception text, not just its message.
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı! " & ex.ToString, "Dikkat!")
        End Try

    End Sub
End Class
