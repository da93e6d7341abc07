''' <summary>
''' Shows material slips from the depot web service in a list view and opens a dialog for entering a
''' new one. The combo box picks the slip type. Index 0 maps to type 1 and any other index maps to
''' type 3. Both the listing and the new-slip dialog use this same mapping.
''' </summary>
Public Class Frm_Irsaliyeler

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub comboBoxFisTuru_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If comboBoxFisTuru.SelectedIndex = 0 Then
            Fislistele(1) 'Alım irsaliyesi
        Else
            Fislistele(3) 'Toptan Satış İade irsaliyesi
        End If
    End Sub

    ''' <summary>
    ''' Opens a web-service session before asking for the slip list, then copies the first eight
    ''' columns of each row into an item and its subitems. If the call fails, the old items stay. If
    ''' a row has fewer than eight columns, the error is caught after a partial fill. Either way the
    ''' message says it is a connection error.
    ''' </summary>
    Private Sub Fislistele(ByVal Tur As Integer)
        Try
            Dim fisbilgileri_table As New DataTable
            Frm_Menu.depo_webservis.OturumAc()
            fisbilgileri_table = Frm_Menu.depo_webservis.pda_MalzemeFisListesi_Getir(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, Tur.ToString, True)

            listViewFislistesi.Items.Clear()
            Dim d As Integer = 0
            While d < fisbilgileri_table.Rows.Count
                Dim lvi As New ListViewItem
                lvi.Text = fisbilgileri_table.Rows(d).Item(0).ToString
                lvi.SubItems.Add(fisbilgileri_table.Rows(d).Item(1).ToString)
                lvi.SubItems.Add(fisbilgileri_table.Rows(d).Item(2).ToString)
                lvi.SubItems.Add(fisbilgileri_table.Rows(d).Item(3).ToString)
                lvi.SubItems.Add(fisbilgileri_table.Rows(d).Item(4).ToString)
                lvi.SubItems.Add(fisbilgileri_table.Rows(d).Item(5).ToString)
                lvi.SubItems.Add(fisbilgileri_table.Rows(d).Item(6).ToString)
                lvi.SubItems.Add(fisbilgileri_table.Rows(d).Item(7).ToString)

                listViewFislistesi.Items.Add(lvi)
                d = d + 1
            End While
            ' A lone result is preselected so the user need not tap it.
            If fisbilgileri_table.Rows.Count = 1 Then
                listViewFislistesi.Items(0).Selected = True
            End If

        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " + ex.Message)
        End Try
    End Sub

    Private Sub Frm_Uretim_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.comboBoxFisTuru.SelectedIndex = 0
    End Sub

    Private Sub buttonYeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frmYeni As New FormAlimIrsaliyeYeni()
        If comboBoxFisTuru.SelectedIndex = 0 Then
            frmYeni.gelentur = 1
        Else
            frmYeni.gelentur = 3
        End If
        ' ShowDialog blocks until the entry form closes, and the list is not reloaded afterwards.
        frmYeni.ShowDialog()
        frmYeni.Dispose()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A new menu form is created and shown before this one closes.
        Dim menuform As New Frm_Menu
        menuform.Show()
        Me.Close()
    End Sub
End Class
