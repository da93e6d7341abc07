' Lists the server's pending order-approval records in a ListView, one row per record. allistele
' does the work and runs on form load, on the second menu item and when the "all" radio button
' changes. It opens a session on the shared Frm_Menu.depo_webservis before querying, and the first
' menu item returns to a new Frm_Menu.
Imports System.Windows.Forms
Imports System.Data

Public Class Frm_Onaylama

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub allistele()

        ' The list is cleared before the call, so a failed connection leaves it empty rather than
        ' showing stale rows.
        listv_liste.Items.Clear()

        Dim tablo1pctarafi As New DataTable

        Try
            Frm_Menu.depo_webservis.OturumAc()

            ' With the own-approvals option checked, the query is filtered by the logged-in user
            ' name; otherwise an empty name is sent.
            If radioButtonKendiOnay.Checked = True Then
                tablo1pctarafi = Frm_Menu.depo_webservis.pda_Siparis_Onayislemi_Getir(15, Frm_Menu.KullaniciAdi)
            Else
                tablo1pctarafi = Frm_Menu.depo_webservis.pda_Siparis_Onayislemi_Getir(15, "")
            End If

        Catch
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı!", "Bağlantı Hatası!")
            Return
        End Try

        Dim a As Integer
        For a = 0 To tablo1pctarafi.Rows.Count - 1
            Dim SiparisFazlaMik As Double = 0
            ' An unparseable column 2 stays 0; "N0" rounds to a whole number, so 12.6 shows as
            ' "13".
            Try : SiparisFazlaMik = Convert.ToDouble(tablo1pctarafi.Rows(a)(2).ToString) : Catch : End Try
            Dim listem As ListViewItem

            listem = New ListViewItem

            listem.Text = tablo1pctarafi.Rows(a)(0).ToString
            ' Every row gets the same fixed type label; columns 3 to 5 are copied as text.
            listem.SubItems.Add("Siparişsiz Kabul")
            listem.SubItems.Add(tablo1pctarafi.Rows(a)(1).ToString() + " Adlı Ürün " + SiparisFazlaMik.ToString("N0") + " AD/Kg Sipariş Fazlası ")
            listem.SubItems.Add(tablo1pctarafi.Rows(a)(3).ToString())
            listem.SubItems.Add(tablo1pctarafi.Rows(a)(4).ToString())
            listem.SubItems.Add(tablo1pctarafi.Rows(a)(5).ToString())

            listv_liste.Items.Add(listem)
        Next
    End Sub

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim frmnew As New Frm_Menu
        frmnew.Show()
        Me.Close()

    End Sub

    Private Sub menuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        allistele()

    End Sub

    Private Sub Frm_Onaylama_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        allistele()

    End Sub

    Private Sub radioButtonTum_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        allistele()

    End Sub

    Private Sub radioButtonKendiOnay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
