Imports System.Data.SqlServerCe

''' <summary>
''' List of the goods receipts held in TBL_URUNKABUL, one line per FISNO. "Yeni Fiş" begins a new
''' receipt with the chosen type, warehouse, date and note; "Fişi Aç" reopens the selected one. Both
''' set Frm_UrunKabul's shared fields and open it.
''' </summary>
Public Class Frm_UrunKabul_filtre

    ' One row per receipt, in the list's order: FISNO, TUR, TARIH, AMBAR, AMBARADI, NOT_.
    Dim fisler As New DataTable
    ' TBL_AMBAR rows in comboBoxAmbar's order: KOD, ADI.
    Dim ambarlar As New DataTable

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Frm_UrunKabul_filtre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Frm_Menu.baglantim.State.ToString() = "Closed" Then
            Frm_Menu.baglantim.Open()
        End If

        comboBoxTur.SelectedIndex = 0
        dateTimePickerTarih.Value = Date.Today

        Dim adapter_ambar As New SqlCeDataAdapter("SELECT KOD,ADI FROM TBL_AMBAR ORDER BY KOD", Frm_Menu.baglantim)
        Try
            adapter_ambar.Fill(ambarlar)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Hata!")
        Finally
            adapter_ambar.SelectCommand.Dispose()
            adapter_ambar.Dispose()
        End Try
        For i As Integer = 0 To ambarlar.Rows.Count - 1
            comboBoxAmbar.Items.Add(ambarlar.Rows(i)("KOD").ToString() & " - " & ambarlar.Rows(i)("ADI").ToString())
        Next

        fislistele()
    End Sub

    ''' <summary>
    ''' Every row of a receipt repeats its TUR, TARIH, AMBAR and NOT_, so the first row (lowest ID)
    ''' stands for the receipt. It counts as sent only when none of its rows has AKTARIM=0.
    ''' </summary>
    Private Sub fislistele()
        listViewFisler.Items.Clear()
        fisler = New DataTable
        fisler.Columns.Add("FISNO", GetType(Integer))
        fisler.Columns.Add("TUR", GetType(String))
        fisler.Columns.Add("TARIH", GetType(Date))
        fisler.Columns.Add("AMBAR", GetType(String))
        fisler.Columns.Add("AMBARADI", GetType(String))
        fisler.Columns.Add("NOT_", GetType(String))

        Dim adapter_kabul As New SqlCeDataAdapter("SELECT FISNO,TUR,TARIH,AMBAR,NOT_,AKTARIM FROM TBL_URUNKABUL ORDER BY FISNO DESC,ID", Frm_Menu.baglantim)
        Dim table_kabul As New DataTable
        Try
            adapter_kabul.Fill(table_kabul)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Hata!")
        Finally
            adapter_kabul.SelectCommand.Dispose()
            adapter_kabul.Dispose()
        End Try

        Dim lst As ListViewItem = Nothing
        Dim sonfis As String = ""
        For i As Integer = 0 To table_kabul.Rows.Count - 1
            Dim satir As DataRow = table_kabul.Rows(i)
            If satir("FISNO").ToString() <> sonfis Then
                sonfis = satir("FISNO").ToString()
                Dim tarih As Date = Date.Today
                Try
                    tarih = Convert.ToDateTime(satir("TARIH"))
                Catch
                End Try
                Dim ambaradi As String = ambaradi_bul(satir("AMBAR").ToString())
                fisler.Rows.Add(Convert.ToInt32(satir("FISNO")), satir("TUR").ToString(), tarih, satir("AMBAR").ToString(), ambaradi, satir("NOT_").ToString())

                lst = New ListViewItem
                lst.Text = sonfis
                If satir("TUR").ToString() = "1" Then
                    lst.SubItems.Add("1-Mal Alım")
                ElseIf satir("TUR").ToString() = "2" Then
                    lst.SubItems.Add("2-İade Alım")
                Else
                    lst.SubItems.Add(satir("TUR").ToString())
                End If
                lst.SubItems.Add(tarih.ToShortDateString())
                lst.SubItems.Add(ambaradi)
                lst.SubItems.Add(satir("NOT_").ToString())
                lst.SubItems.Add("Gönderildi")
                listViewFisler.Items.Add(lst)
            End If
            If satir("AKTARIM").ToString() <> "1" Then
                lst.SubItems(5).Text = "Gönderilmedi"
            End If
        Next
    End Sub

    Private Function ambaradi_bul(ByVal kod As String) As String
        For i As Integer = 0 To ambarlar.Rows.Count - 1
            If ambarlar.Rows(i)("KOD").ToString() = kod Then
                Return ambarlar.Rows(i)("ADI").ToString()
            End If
        Next
        Return kod
    End Function

    ''' <summary>
    ''' The next free receipt number: one above the highest FISNO held, 1 on an empty table.
    ''' </summary>
    Private Function yenifisno() As Integer
        Dim adapter_no As New SqlCeDataAdapter("SELECT MAX(FISNO) FROM TBL_URUNKABUL", Frm_Menu.baglantim)
        Dim table_no As New DataTable
        Try
            adapter_no.Fill(table_no)
        Finally
            adapter_no.SelectCommand.Dispose()
            adapter_no.Dispose()
        End Try
        If table_no.Rows.Count = 0 OrElse IsDBNull(table_no.Rows(0)(0)) Then
            Return 1
        End If
        Return Convert.ToInt32(table_no.Rows(0)(0)) + 1
    End Function

    Private Sub buttonYeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If comboBoxAmbar.SelectedIndex < 0 Then
            MessageBox.Show("Dikkat Ambar Seçiniz!")
            Exit Sub
        End If
        If textBoxAciklama.Text.Trim() = "" Then
            MessageBox.Show("Dikkat Açıklama Giriniz!")
            Exit Sub
        End If

        Dim fisno As Integer
        Try
            fisno = yenifisno()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Hata!")
            Exit Sub
        End Try

        ' Type index 0 is "1" (Mal Alım) and 1 is "2" (İade Alım), the values Frm_UrunKabul tests.
        Frm_UrunKabul.gelen_no = fisno.ToString()
        Frm_UrunKabul.gelen_yeni_kayit = True
        Frm_UrunKabul.gelen_tarih = dateTimePickerTarih.Value.Date
        Frm_UrunKabul.gelen_tur = (comboBoxTur.SelectedIndex + 1).ToString()
        Frm_UrunKabul.gelen_ambar = ambarlar.Rows(comboBoxAmbar.SelectedIndex)("KOD").ToString()
        Frm_UrunKabul.gelen_ambar_adi = ambarlar.Rows(comboBoxAmbar.SelectedIndex)("ADI").ToString()
        Frm_UrunKabul.gelen_aciklama = textBoxAciklama.Text.Trim()

        Dim frm As New Frm_UrunKabul
        frm.Show()
        Me.Close()
    End Sub

    Private Sub buttonAc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim secili As ListViewItem = listViewFisler.FocusedItem
        If secili Is Nothing AndAlso listViewFisler.SelectedIndices.Count > 0 Then
            secili = listViewFisler.Items(listViewFisler.SelectedIndices(0))
        End If
        If secili Is Nothing Then
            MessageBox.Show("Dikkat Açılacak Fişi Listeden Seçiniz!..")
            Exit Sub
        End If

        ' The list and fisler hold the receipts in the same order.
        Dim fis As DataRow = fisler.Rows(secili.Index)
        Frm_UrunKabul.gelen_no = fis("FISNO").ToString()
        Frm_UrunKabul.gelen_yeni_kayit = False
        Frm_UrunKabul.gelen_tarih = CDate(fis("TARIH"))
        Frm_UrunKabul.gelen_tur = fis("TUR").ToString()
        Frm_UrunKabul.gelen_ambar = fis("AMBAR").ToString()
        Frm_UrunKabul.gelen_ambar_adi = fis("AMBARADI").ToString()
        Frm_UrunKabul.gelen_aciklama = fis("NOT_").ToString()

        Dim frm As New Frm_UrunKabul
        frm.Show()
        Me.Close()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim fmenu As New Frm_Menu
        fmenu.Show()
        Me.Close()
    End Sub
End Class
