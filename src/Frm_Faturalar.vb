''' <summary>
''' Lists invoices fetched from the central web service and opens the loading form for the one the
''' user picks. Bul calls Fislistele with type 8 and the search text, which fills listViewFislistesi
''' with eight columns per row. The load button reads those columns back from the focused item and
''' passes them to Frm_AracaYukleme_KontYeniOnline.
''' </summary>
Public Class Frm_Faturalar

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub Fislistele(ByVal Tur As Integer, ByVal arana As String)
        Try

            Dim TS1 As DataTable = New DataTable
            Frm_Menu.depo_webservis.OturumAc()
            TS1 = Frm_Menu.depo_webservis.pda_FaturaListesi_Getir(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, Tur.ToString(), True, arana)

            ' The list is cleared only after the service returns, so a failed call leaves the
            ' previous results shown.
            listViewFislistesi.Items.Clear()
            Dim siki As Integer

            For siki = 0 To TS1.Rows.Count - 1 Step 1

                Dim lvi As New ListViewItem
                ' Column 0 is the item text and later becomes gelen_fislogref. Columns 1 to 7
                ' become SubItems 1 to 7, since SubItems(0) is the item text itself.
                lvi.Text = TS1.Rows(siki).Item(0).ToString()


                lvi.SubItems.Add(TS1.Rows(siki).Item(1).ToString())
                lvi.SubItems.Add(TS1.Rows(siki).Item(2).ToString())
                lvi.SubItems.Add(TS1.Rows(siki).Item(3).ToString())
                lvi.SubItems.Add(TS1.Rows(siki).Item(4).ToString())
                lvi.SubItems.Add(TS1.Rows(siki).Item(5).ToString())
                lvi.SubItems.Add(TS1.Rows(siki).Item(6).ToString())
                lvi.SubItems.Add(TS1.Rows(siki).Item(7).ToString())
                listViewFislistesi.Items.Add(lvi)
            Next
            ' A single result is selected and focused so the load button, which reads FocusedItem,
            ' can use it without a tap.
            If TS1.Rows.Count = 1 Then
                Me.listViewFislistesi.Items(0).Selected = True
                Me.listViewFislistesi.Items(0).Focused = True
            End If
        Catch Ex As Exception
            MessageBox.Show("Bağlantı Hatası : " + Ex.Message)
        End Try
    End Sub
    Private Sub Frm_Uretim_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub buttonYeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonYukle.Click
        If Me.listViewFislistesi.FocusedItem Is Nothing Then
            MessageBox.Show("Dikkat Yüklenecek Kaydı Listeden Seçiniz!..")
            Exit Sub
        End If

        Dim Frm2 As New Frm_AracaYukleme_KontYeniOnline
        Frm2.gelen_tur = "8"
        Frm2.gelen_no = Me.listViewFislistesi.FocusedItem.SubItems(2).Text
        ' Column 1 is parsed as a date; unparseable text throws here, outside any Try.
        Frm2.gelen_tarih = System.Convert.ToDateTime(Me.listViewFislistesi.FocusedItem.SubItems(1).Text)
        Frm2.gelen_cari = Me.listViewFislistesi.FocusedItem.SubItems(6).Text
        Frm2.gelen_adres = ""
        Frm2.gelen_ililce = ""
        Frm2.gelen_aciklama = Me.listViewFislistesi.FocusedItem.SubItems(5).Text
        '----------------
        Frm2.gelen_fislogref = Me.listViewFislistesi.FocusedItem.Text
        Frm2.ShowDialog()
        Frm2.Dispose()

    End Sub

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1.Click
        Dim FrmMenu As New Frm_Menu
        FrmMenu.Show()
        Me.Close()
    End Sub

    Private Sub buttonIptalEt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonIptalEt.Click

    End Sub



    Private Sub buttonBul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonBul.Click
        ' Type 8 matches the gelen_tur value passed to the loading form.
        Fislistele(8, textBoxFisno.Text)
    End Sub
End Class
