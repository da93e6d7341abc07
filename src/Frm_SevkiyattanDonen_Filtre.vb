' Searches the server for sales invoices by the number typed in textBoxNo, lists them, and hands
' the chosen one to Frm_SevkDonen_Kont. buttonBul triggers the search through
' yuklemefisleriniMerkezdenAl, which opens a session on Frm_Menu.depo_webservis and queries with
' Frm_Menu's FirmaNo and DonemNo. btnYukle reads back the focused list row by sub-item position,
' so the column order built in the search loop and the indexes read in btnYukle must stay in step.
Imports System
Imports System.Data
Imports System.Windows.Forms

Public Class Frm_SevkiyattanDonen_Filtre

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim frmnew As New Frm_Menu
        frmnew.Show()
        Me.Close()

    End Sub

    Private Sub yuklemefisleriniMerkezdenAl()
        Dim tablo As New DataTable("tablo")
        Try
            Frm_Menu.depo_webservis.OturumAc()
            tablo = Frm_Menu.depo_webservis.pda_SatisFatura_Liste_Getir_sevkdonenicin(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, textBoxNo.Text)
        Catch
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı Veya WebServis Kapalı Veya Servere Erişilemiyor!.", "Bağlantı Hatası!..")
            Return
        End Try

        listv_liste.Items.Clear()

        Dim i As Integer
        For i = 0 To (tablo.Rows.Count - 1)

            ' Column 5 has no guard, so a table with fewer columns throws here; it ends up in
            ' sub-item 5, which btnYukle passes on as gelen_fislogref.
            Dim ozeldegiskenkodu As String = tablo.Rows(i)(5).ToString

            Dim listem As ListViewItem
            Dim fatirsaliyeno As String = "" : Try : fatirsaliyeno = tablo.Rows(i)(0).ToString : Catch : End Try
            Dim fatcarikodu As String = "" : Try : fatcarikodu = tablo.Rows(i)(3).ToString : Catch : End Try
            Dim fataciklama As String = "" : Try : fataciklama = tablo.Rows(i)(4).ToString : Catch : End Try
            Dim fatevrakseri As String = "" : Try : fatevrakseri = tablo.Rows(i)(2).ToString : Catch : End Try
            ' A missing or unparseable date falls back to today instead of failing the row.
            Dim fattarih As DateTime : Try : fattarih = Convert.ToDateTime(tablo.Rows(i)(1).ToString) : Catch : fattarih = Date.Today : End Try
            Dim fatevraksirano As Double = 0 : Try : fatevraksirano = Convert.ToDouble(tablo.Rows(i)(6).ToString) : Catch : fatevraksirano = 0 : End Try


            listem = New ListViewItem

            listem.Text = fatirsaliyeno
            listem.SubItems.Add(fattarih.ToShortDateString)
            listem.SubItems.Add(fatevrakseri)
            listem.SubItems.Add(fatcarikodu)
            listem.SubItems.Add(fataciklama)
            listem.SubItems.Add(ozeldegiskenkodu)
            ' Column 6 is shown in the current culture's currency format; an unparseable value
            ' displays as zero currency.
            listem.SubItems.Add(fatevraksirano.ToString("C"))

            listv_liste.Items.Add(listem)

        Next


    End Sub

    Private Sub Frm_sayim_filtre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Sets the first entry as the default; this throws if comboBox1 has no items.
        comboBox1.SelectedIndex = 0

    End Sub

    Private Sub btnYukle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' FocusedItem is used as the selection, so nothing can be loaded until a row has been
        ' focused.
        If listv_liste.FocusedItem Is Nothing Then
            MessageBox.Show("Dikkat Yüklenecek Kaydı Listeden Seçiniz!..")
        Else
            ' The values are set on Frm_SevkDonen_Kont before the new form is created, so they are
            ' already in place when it opens.
            Frm_SevkDonen_Kont.gelen_no = listv_liste.FocusedItem.Text
            ' The sub-item was written with ToShortDateString, so it parses back under the same
            ' culture.
            Frm_SevkDonen_Kont.gelen_tarih = Convert.ToDateTime(listv_liste.FocusedItem.SubItems(1).Text)
            Frm_SevkDonen_Kont.gelen_cari = listv_liste.FocusedItem.SubItems(3).Text
            ' The description comes from the combo box choice, not from the row's description
            ' column (sub-item 4).
            Frm_SevkDonen_Kont.gelen_aciklama = comboBox1.Text
            Frm_SevkDonen_Kont.gelen_fislogref = listv_liste.FocusedItem.SubItems(5).Text
            Dim frmnew As New Frm_SevkDonen_Kont
            frmnew.Show()
            Me.Close()

        End If
    End Sub

    Private Sub Frm_Yukleme_filtre_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)


    End Sub

    Private Sub buttonBul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.yuklemefisleriniMerkezdenAl()

    End Sub
End Class
