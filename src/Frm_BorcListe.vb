' Lists debt slips fetched from the web service in a list view and opens Frm_BorclanmaFis either
' for a new slip or to finalize the selected one. Load and refresh both call allistele, which
' rebuilds the list. The buttons pass data through shared fields on Frm_BorclanmaFis, set before
' Show, then close this form.
Imports System.Data.SqlServerCe

Public Class Frm_BorcListe

    Private Sub allistele()
        ' Clearing first keeps repeated refreshes from duplicating rows.
        listv_liste.Items.Clear()
        Dim bilgi As New DataTable
        ' A session is opened before every fetch.
        Frm_Menu.depo_webservis.OturumAc()
        bilgi = Frm_Menu.depo_webservis.pda_BorcfislisteGetir()
        ' Column 0 becomes the item text, and columns 1 to 9 land in SubItems(1) to SubItems(9),
        ' because SubItems(0) is the text itself.
        For i As Integer = 0 To bilgi.Rows.Count - 1 Step 1
            Dim lst As New ListViewItem
            lst.Text = bilgi.Rows(i).Item(0).ToString()
            lst.SubItems.Add(bilgi.Rows(i).Item(1).ToString())
            lst.SubItems.Add(bilgi.Rows(i).Item(2).ToString())
            lst.SubItems.Add(bilgi.Rows(i).Item(3).ToString()) 'cari hesapp ismi
            lst.SubItems.Add(bilgi.Rows(i).Item(4).ToString()) 'aciklama
            lst.SubItems.Add(bilgi.Rows(i).Item(5).ToString()) 'kullanici ismi
            lst.SubItems.Add(bilgi.Rows(i).Item(6).ToString()) 'sonuc aciklama
            lst.SubItems.Add(bilgi.Rows(i).Item(7).ToString()) 'sonuc tarihi
            lst.SubItems.Add(bilgi.Rows(i).Item(8).ToString()) 'sonuclandiran ismi
            lst.SubItems.Add(bilgi.Rows(i).Item(9).ToString()) 'cari kodu
            listv_liste.Items.Add(lst)
        Next

    End Sub

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim fmenu As New Frm_Menu
        fmenu.Show()
        Me.Close()
    End Sub

    Private Sub menuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        allistele()
    End Sub

    Private Sub Frm_Onaylama_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        allistele()
    End Sub

    Private Sub buttonEkle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim f As New Frm_BorclanmaFis()
        Frm_BorclanmaFis.yenifis = True
        f.Show()
        Me.Close()
    End Sub

    Private Sub buttonSonucla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' FocusedItem is Nothing when no row has focus, so the user is warned instead.
        If listv_liste.FocusedItem Is Nothing Then
            MessageBox.Show("Dikkat Sonuçlandırılacak Kaydı Listeden Seçiniz!..")
            Exit Sub
        End If

        Dim f As New Frm_BorclanmaFis()
        Frm_BorclanmaFis.yenifis = False
        Frm_BorclanmaFis.gelentakipkod = listv_liste.FocusedItem.Text
        ' With that mapping, SubItems(3) is column 3, the account name, and SubItems(9) is column
        ' 9, the account code.
        Frm_BorclanmaFis.gelencariad = listv_liste.FocusedItem.SubItems(3).Text
        Frm_BorclanmaFis.gelencarikod = listv_liste.FocusedItem.SubItems(9).Text

        f.Show()
        Me.Close()
    End Sub
End Class
