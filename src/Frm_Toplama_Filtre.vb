' Keeps a local SQL Server Compact table, TBL_TOPLAMA, of slips and lets the user browse it by
' region. A refresh replaces the table's rows with the list fetched through the web service held
' on Frm_Menu, then rebuilds the region combo box. Listing and totals both query that table over
' the shared connection Frm_Menu.baglantim, filtered by the combo's text. Choosing a row copies
' its columns into shared fields of Frm_Toplama_KontYeni, passes this form along, and opens that
' form modally.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlTypes
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Public Class Frm_Toplama_Filtre
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Shows a new Frm_Menu first, then closes this form.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New Frm_Menu()
        frm.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fetches the slip list for the FirmaNo, DonemNo and KullaniciAdi held on Frm_Menu. It then
    ''' empties TBL_TOPLAMA and inserts one row per fetched row. If opening the session or fetching
    ''' throws, a message is shown and the method returns before the delete, so the local rows are
    ''' kept.
    ''' </summary>
    Private Sub yuklemefisleriniMerkezdenAl()
        Dim dt_fisler As New DataTable("tablo")
        Try
            Frm_Menu.depo_webservis.OturumAc()
            dt_fisler = Frm_Menu.depo_webservis.pda_YuklemeFis_Liste_Getir(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, Frm_Menu.KullaniciAdi)
        Catch

            MessageBox.Show("Merkez İle Bağlantı Kurulamadı Veya WebServis Kapalı Veya Servere Erişilemiyor!.", "Bağlantı Hatası!..")

            Exit Sub
        End Try


        Dim sorgu As New SqlServerCe.SqlCeCommand

        ' A failed delete is reported, but the inserts below still run.
        sorgu.CommandText = "DELETE FROM TBL_TOPLAMA"
        sorgu.Connection = Frm_Menu.baglantim

        Try

            sorgu.ExecuteNonQuery()

        Catch
            sorgu = Nothing
            MessageBox.Show("Hata Oluştu! Sistem Yöneticisine Bilgi Veriniz!.Hata Yeri Eski Yükleme Sil.", "Hata!.")

        Finally
            If sorgu IsNot Nothing Then sorgu.Dispose()
            sorgu = Nothing

        End Try

        ' Fetched column positions are fixed: 0 FISLOGREF, 1 fisno, 2 fistarih, 3 fistur, 4
        ' cariad, 5 adres, 6 CARIILCE, 7 ACIKLAMA, 8 BOLGEADI, 9 KG, 10 TL, 11 BRUTKG, 12 HACIM.
        For t As Integer = 0 To dt_fisler.Rows.Count - 1

            Dim FISLOGREF As String = dt_fisler.Rows(t).Item(0).ToString

            Dim dv1 As New DataTable

            If dv1.Rows.Count > 0 Then

            Else

                ' Each text column is read in its own Try. If the fetched table has fewer columns,
                ' Item(n) throws and only that value stays an empty string; the row is still
                ' inserted.
                Dim fisno As String = ""
                Try
                    fisno = dt_fisler.Rows(t).Item(1).ToString
                Catch
                End Try
                Dim cariad As String = ""
                Try
                    cariad = dt_fisler.Rows(t).Item(4).ToString
                Catch
                End Try


                Dim CARIILCE As String = ""
                Try
                    CARIILCE = dt_fisler.Rows(t).Item(6).ToString
                Catch
                End Try


                Dim ACIKLAMA As String = ""
                Try
                    ACIKLAMA = dt_fisler.Rows(t).Item(7).ToString
                Catch
                End Try

                Dim adres As String = ""
                Try
                    adres = dt_fisler.Rows(t).Item(5).ToString
                Catch
                End Try


                Dim fistur As String = ""
                Try
                    fistur = dt_fisler.Rows(t).Item(3).ToString
                Catch
                End Try

                Dim BOLGEADI As String = ""
                Try
                    BOLGEADI = dt_fisler.Rows(t).Item(8).ToString
                Catch
                End Try


                ' An empty or unparsable date falls back to today. For example, a DBNull cell
                ' gives "", Convert.ToDateTime throws, and fistarih becomes DateTime.Today.
                Dim fistarih As DateTime
                Try
                    fistarih = Convert.ToDateTime(dt_fisler.Rows(t).Item(2).ToString)
                Catch
                    fistarih = System.DateTime.Today

                End Try

                ' Numeric columns become 0 when empty or unparsable. Parsing follows the current
                ' culture, so "1,5" reads as 1.5 only where the comma is the decimal separator.
                Dim KG As Double = 0
                Try
                    KG = Convert.ToDouble(dt_fisler.Rows(t).Item(9).ToString)
                Catch
                    KG = 0

                End Try

                Dim TL As Double = 0
                Try
                    TL = Convert.ToDouble(dt_fisler.Rows(t).Item(10).ToString)
                Catch
                    TL = 0

                End Try

                Dim BRUTKG As Double = 0
                Try
                    BRUTKG = Convert.ToDouble(dt_fisler.Rows(t).Item(11).ToString)
                Catch
                    BRUTKG = 0

                End Try

                Dim HACIM As Double = 0
                Try
                    HACIM = Convert.ToDouble(dt_fisler.Rows(t).Item(12).ToString)
                Catch
                    HACIM = 0

                End Try

                ' Each row gets its own parameterised command. DURUM is written as 0 for every
                ' inserted row, and the Double values go in as Decimal parameters.
                Dim sorg As New SqlServerCe.SqlCeCommand
                sorg.Connection = Frm_Menu.baglantim
                sorg.CommandText = "INSERT INTO TBL_TOPLAMA (FISNO,CARIAD,CARIILCE,ACIKLAMA,ADRES,DURUM,FISTUR,FISLOGREF,BOLGE,TARIH,TL,KG,BRUTKG,HACIM) VALUES (@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11,@P12,@P13,@P14)"
                sorg.Parameters.Add("@P1", SqlDbType.NVarChar).Value = fisno
                sorg.Parameters.Add("@P2", SqlDbType.NVarChar).Value = cariad
                sorg.Parameters.Add("@P3", SqlDbType.NVarChar).Value = CARIILCE
                sorg.Parameters.Add("@P4", SqlDbType.NVarChar).Value = ACIKLAMA
                sorg.Parameters.Add("@P5", SqlDbType.NVarChar).Value = adres
                sorg.Parameters.Add("@P6", SqlDbType.NVarChar).Value = 0
                sorg.Parameters.Add("@P7", SqlDbType.NVarChar).Value = fistur
                sorg.Parameters.Add("@P8", SqlDbType.NVarChar).Value = FISLOGREF
                sorg.Parameters.Add("@P9", SqlDbType.NVarChar).Value = BOLGEADI
                sorg.Parameters.Add("@P10", SqlDbType.DateTime).Value = fistarih
                sorg.Parameters.Add("@P11", SqlDbType.Decimal).Value = TL
                sorg.Parameters.Add("@P12", SqlDbType.Decimal).Value = KG
                sorg.Parameters.Add("@P13", SqlDbType.Decimal).Value = BRUTKG
                sorg.Parameters.Add("@P14", SqlDbType.Decimal).Value = HACIM

                ' If an insert fails, its message is shown and the loop moves on to the next row.
                Try
                    sorg.ExecuteNonQuery()
                Catch ex As Exception
                    MessageBox.Show("Hata Oluştu:" & ex.Message)
                Finally
                    sorg.Dispose()
                    sorg = Nothing
                End Try
            End If

        Next

    End Sub
    ''' <summary>
    ''' Fills the region combo with each distinct BOLGE in the local table, selects the first one
    ''' and shows its totals. When the table is empty, SelectedIndex = 0 throws and is swallowed,
    ''' the combo text stays empty, and the totals cover the whole table, which comes to 0.
    ''' </summary>
    Private Sub Frm_sayim_filtre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim bolgeadtr As New SqlServerCe.SqlCeDataAdapter("SELECT BOLGE FROM TBL_TOPLAMA GROUP BY BOLGE ", Frm_Menu.baglantim)
        Dim bolge As New DataTable

        ' There is no Catch here: a query failure still disposes the adapter but propagates out of
        ' the handler.
        Try
            bolgeadtr.Fill(bolge)

        Finally
            bolgeadtr.SelectCommand.Dispose()
            bolgeadtr.Dispose()
        End Try
        Dim bolgeSay As Integer = 0
        Do While bolgeSay < bolge.Rows.Count
            Try
                comboBolge.Items.Add(bolge.Rows(bolgeSay).Item(0).ToString)
            Catch
            End Try
            bolgeSay += 1
        Loop
        Try
            comboBolge.SelectedIndex = 0
        Catch
        End Try

        yuklemeleriListeleTopla(comboBolge.Text)

    End Sub
    Private Sub yuklemeleri_listele(ByVal bolge As String, ByVal noyagorebul As Boolean)

        listv_liste.Items.Clear()

        Dim kosul As String
        If noyagorebul = True Then

            If bolge = "" Then

                kosul = " WHERE FISNO LIKE @no "

            Else
                kosul = " WHERE BOLGE LIKE @bolge AND FISNO LIKE @no "

            End If

        Else
            If bolge = "" Then

                kosul = ""
            Else
                kosul = " WHERE  BOLGE LIKE @bolge "

            End If

        End If
        ' The CASE turns FISTUR codes 1 to 4 into labels, and btnYukle_Click maps those labels
        ' back, so the two must change together. The select order fixes the Item indexes below and
        ' the SubItems indexes read in btnYukle_Click. @bolge has no wildcards, so LIKE acts as
        ' equality unless the region text contains % or _.
        Dim adtr1 As New SqlServerCe.SqlCeDataAdapter("SELECT FISNO,TARIH,CASE WHEN FISTUR LIKE'1' THEN 'Fatura' When FISTUR LIKE '2' Then 'Sipariş' WHEN FISTUR LIKE'3' THEN 'Alım İade' WHEN FISTUR LIKE'4' THEN 'İrsaliye' Else 'Diğer' End,CARIAD ,ADRES,CARIILCE,ACIKLAMA ,FISLOGREF,KG,TL,BRUTKG,HACIM  FROM TBL_TOPLAMA " + kosul + "  ORDER BY FISNO DESC", Frm_Menu.baglantim)
        ' Parameters are added under the same conditions that chose kosul, so each placeholder in
        ' the WHERE text gets a value.
        If bolge <> "" Then
            adtr1.SelectCommand.Parameters.Add("@bolge", SqlDbType.NVarChar).Value = bolge
        End If
        If noyagorebul = True Then
            adtr1.SelectCommand.Parameters.Add("@no", SqlDbType.NVarChar).Value = "%" + textBoxNo.Text + "%"
        End If
        Dim yuklemeler As New DataTable

        ' If the query fails, the message is shown and the DataTable has no rows, so the list
        ' stays empty.
        Try
            adtr1.Fill(yuklemeler)
        Catch ex As Exception
            MessageBox.Show(ex.Message)


        Finally
            adtr1.SelectCommand.Dispose()
            adtr1.Dispose()

        End Try

        Dim i As Integer = 0

        Do While i < yuklemeler.Rows.Count
            Dim miktar As Double = 0
            Dim tutar As Double = 0
            Dim brutkg As Double = 0
            Dim hacim As Double = 0

            ' Items 8 to 11 are KG, TL, BRUTKG and HACIM. NULL or unparsable values are shown as
            ' 0.
            Try
                miktar = Convert.ToDouble(yuklemeler.Rows(i).Item(8).ToString)
            Catch
                miktar = 0
            End Try

            Try
                tutar = Convert.ToDouble(yuklemeler.Rows(i).Item(9).ToString)
            Catch
                tutar = 0
            End Try

            Try
                brutkg = Convert.ToDouble(yuklemeler.Rows(i).Item(10).ToString)
            Catch
                brutkg = 0
            End Try

            Try
                hacim = Convert.ToDouble(yuklemeler.Rows(i).Item(11).ToString)
            Catch
                hacim = 0
            End Try

            ' SubItems(0) is the item text (FISNO), followed by 1 TARIH, 2 type label, 3 CARIAD, 4
            ' ADRES, 5 CARIILCE, 6 ACIKLAMA, 7 FISLOGREF and 8 to 11 the formatted numbers.
            Dim listev As New ListViewItem
            listev.Text = yuklemeler.Rows(i).Item(0).ToString
            listev.SubItems.Add(yuklemeler.Rows(i).Item(1).ToString)
            listev.SubItems.Add(yuklemeler.Rows(i).Item(2).ToString)
            listev.SubItems.Add(yuklemeler.Rows(i).Item(3).ToString)
            listev.SubItems.Add(yuklemeler.Rows(i).Item(4).ToString)
            listev.SubItems.Add(yuklemeler.Rows(i).Item(5).ToString)
            listev.SubItems.Add(yuklemeler.Rows(i).Item(6).ToString)
            listev.SubItems.Add(yuklemeler.Rows(i).Item(7).ToString)
            ' N2 gives two decimals with group separators; for example, 1234.5 becomes 1,234.50
            ' under an English culture. TL uses the current culture's currency format.
            listev.SubItems.Add(miktar.ToString("N2"))
            listev.SubItems.Add(tutar.ToString("C"))
            listev.SubItems.Add(brutkg.ToString("N2"))
            listev.SubItems.Add(hacim.ToString("N2"))

            listv_liste.Items.Add(listev)
            i = i + 1

        Loop
    End Sub


    Private Sub yuklemeleriListeleTopla(ByVal bolge As String)
        Dim kgtoplam As Double = 0
        Dim tltoplam As Double = 0
        Dim hacimtoplam As Double = 0
        Dim brutagirliktoplam As Double = 0
        Dim kosul As String
        If bolge = "" Then

            kosul = ""
        Else
            kosul = " WHERE BOLGE LIKE @bolge "

        End If
        Dim adtr1 As New SqlServerCe.SqlCeDataAdapter("SELECT SUM(TL),SUM(KG),SUM(BRUTKG),SUM(HACIM) FROM TBL_TOPLAMA  " + kosul + " ", Frm_Menu.baglantim)
        If bolge <> "" Then
            adtr1.SelectCommand.Parameters.Add("@bolge", SqlDbType.NVarChar).Value = bolge
        End If
        Dim yuklemeler As New DataTable

        Try
            adtr1.Fill(yuklemeler)
        Catch ex As Exception
            MessageBox.Show(ex.Message)


        Finally
            adtr1.SelectCommand.Dispose()
            adtr1.Dispose()

        End Try

        Try
            ' Select order is TL, KG, BRUTKG, HACIM, so KG is index 1 and TL is index 0.
            kgtoplam = Convert.ToDouble(yuklemeler.Rows(0).Item(1).ToString)
        Catch
        End Try
        Try
            tltoplam = Convert.ToDouble(yuklemeler.Rows(0).Item(0).ToString)
        Catch
        End Try
        Try
            brutagirliktoplam = Convert.ToDouble(yuklemeler.Rows(0).Item(2).ToString)
        Catch
        End Try
        Try
            hacimtoplam = Convert.ToDouble(yuklemeler.Rows(0).Item(3).ToString)
        Catch
        End Try

        textBoxKg.Text = kgtoplam.ToString("N2")
        textBoxTl.Text = tltoplam.ToString("C")
        textBoxBrutAgirlik.Text = brutagirliktoplam.ToString("N2")
        textBoxHacim.Text = hacimtoplam.ToString("N2")
    End Sub

    ''' <summary>
    ''' Passes the focused row to Frm_Toplama_KontYeni through its shared fields, using the SubItems
    ''' positions built in yuklemeleri_listele, then opens it.
    ''' </summary>
    Private Sub btnYukle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If listv_liste.FocusedItem Is Nothing Then
            MessageBox.Show("Dikkat Yüklenecek Kaydı Listeden Seçiniz!..")
        Else
            Frm_Toplama_KontYeni.gelen_no = listv_liste.FocusedItem.Text
            ' Parses TARIH back from its displayed text using the same current culture that
            ' produced that text.
            Frm_Toplama_KontYeni.gelen_tarih = Convert.ToDateTime(listv_liste.FocusedItem.SubItems(1).Text)
            Frm_Toplama_KontYeni.gelen_cari = listv_liste.FocusedItem.SubItems(3).Text
            Frm_Toplama_KontYeni.gelen_adres = listv_liste.FocusedItem.SubItems(4).Text
            Frm_Toplama_KontYeni.gelen_ililce = listv_liste.FocusedItem.SubItems(5).Text
            Frm_Toplama_KontYeni.gelen_aciklama = listv_liste.FocusedItem.SubItems(6).Text
            Frm_Toplama_KontYeni.gelen_fislogref = listv_liste.FocusedItem.SubItems(7).Text

            ' Maps the CASE labels back to codes 1 to 4. A row with the fallback label matches no
            ' branch, so gelen_tur is not assigned here.
            If listv_liste.FocusedItem.SubItems(2).Text = "Fatura" Then
                Frm_Toplama_KontYeni.gelen_tur = "1"

            ElseIf listv_liste.FocusedItem.SubItems(2).Text = "Sipariş" Then
                Frm_Toplama_KontYeni.gelen_tur = "2"

            ElseIf listv_liste.FocusedItem.SubItems(2).Text = "Alım İade" Then
                Frm_Toplama_KontYeni.gelen_tur = "3"

            ElseIf listv_liste.FocusedItem.SubItems(2).Text = "İrsaliye" Then
                Frm_Toplama_KontYeni.gelen_tur = "4"
            End If


            ' Hands this form to Frm_Toplama_KontYeni so that form can reach yenile. ShowDialog
            ' blocks until the child form closes.
            Frm_Toplama_KontYeni.gelentoplamaoturumagore = Me
            Dim frm As New Frm_Toplama_KontYeni()
            frm.ShowDialog()
        End If

    End Sub
    Private Sub Frm_Yukleme_filtre_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub

    ''' <summary>
    ''' A region change reloads the list without the FISNO search and recomputes the totals for that
    ''' region.
    ''' </summary>
    Private Sub comboBolge_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        yuklemeleri_listele(comboBolge.Text, False)
        yuklemeleriListeleTopla(comboBolge.Text)
    End Sub

    Private Sub comboFiltre_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        yuklemeleri_listele(comboBolge.Text, False)
        yuklemeleriListeleTopla(comboBolge.Text)

    End Sub


    ''' <summary>
    ''' Refills the list and totals; Frm_Toplama_KontYeni calls it when the slip is finished or
    ''' cancelled.
    ''' </summary>
    Public Sub yenile()
        yuklemeleri_listele(comboBolge.Text, False)
        yuklemeleriListeleTopla(comboBolge.Text)
    End Sub

    ''' <summary>
    ''' The search keeps the region filter and adds the textBoxNo substring. The totals are not
    ''' recomputed, so they still cover the whole region.
    ''' </summary>
    Private Sub buttonBul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        yuklemeleri_listele(comboBolge.Text, True)

    End Sub


    ''' <summary>
    ''' Clears the combo before downloading so the regions are rebuilt from the refreshed table. If
    ''' the download fails, the table is unchanged and the same regions reappear.
    ''' </summary>
    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        comboBolge.Items.Clear()
        yuklemefisleriniMerkezdenAl()


        Dim bolgeadtr As New SqlServerCe.SqlCeDataAdapter("SELECT BOLGE FROM TBL_TOPLAMA GROUP BY BOLGE ", Frm_Menu.baglantim)
        Dim bolge As New DataTable

        Try
            bolgeadtr.Fill(bolge)

        Finally
            bolgeadtr.SelectCommand.Dispose()
            bolgeadtr.Dispose()
        End Try
        Dim bolgeSay As Integer = 0
        Do While bolgeSay < bolge.Rows.Count
            Try
                comboBolge.Items.Add(bolge.Rows(bolgeSay).Item(0).ToString)
            Catch
            End Try
            bolgeSay += 1
        Loop
        Try
            comboBolge.SelectedIndex = 0
        Catch
        End Try

        ' Unlike Load, this refresh fills the list as well as the totals.
        yuklemeleri_listele(comboBolge.Text, False)
        yuklemeleriListeleTopla(comboBolge.Text)

    End Sub

End Class
