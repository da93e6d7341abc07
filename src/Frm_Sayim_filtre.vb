' Lets the user choose a product category and a warehouse before opening the count screen, and
' shows how many count rows already exist for that pair. On load it fills the category combo from
' the distinct TBL_URUN categories and the warehouse combo from TBL_AMBAR ordered by code, then
' selects the first entry of each. The selection-changed handlers both call sayimbilgioku to
' recount. The chosen category and warehouse number go to Frm_sayim through its shared fields.
' Every query uses the connection Frm_Menu.baglantim, and three menu handlers delete a warehouse's
' count rows by AKTARIM value and then recount.
Imports System.Data.SqlServerCe
Imports System.Data
Imports System.ComponentModel

Public Class Frm_sayim_filtre

    Public Sub New()
        InitializeComponent()

    End Sub

    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            ' With no selection SelectedItem is Nothing, so ToString throws; the catch warns the
            ' user and the form stays open.
            Frm_sayim.gelen_kategori = comboBox1.SelectedItem.ToString
        Catch
            MessageBox.Show("Dikkat Ürün Grubu Seçiniz!")
            Exit Sub
        End Try

        ' The warehouse number is the list position plus one, so the first KOD-ordered entry
        ' becomes 1 and the third becomes 3; with no selection, -1 gives 0.
        Frm_sayim.gelen_ambar_no = comboBox_ambar.SelectedIndex + 1
        Dim openFrm_sayim As New Frm_sayim()
        openFrm_sayim.Show()
        Me.Close()

    End Sub
    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim openmenu As New Frm_Menu()
        openmenu.Show()
        Me.Close()
    End Sub

    Private Sub Frm_sayim_filtre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)


        Dim adapter_grup As New SqlCeDataAdapter( _
              "SELECT KATEGORI FROM TBL_URUN GROUP BY KATEGORI ", Frm_Menu.baglantim)

        Dim table_grup As New DataTable
        Dim i As Integer


        Try
            ' There is no Catch, so a failed Fill still disposes the adapter in Finally and then
            ' the exception leaves Load.
            adapter_grup.Fill(table_grup)


        Finally
            adapter_grup.SelectCommand.Dispose()
            adapter_grup.Dispose()
        End Try

        For i = 0 To table_grup.Rows.Count - 1
            Try
                ' Each row has its own Try, so a row that fails to convert is skipped without
                ' stopping the rest.
                comboBox1.Items.Add(table_grup.Rows(i)(0).ToString())
            Catch
            End Try
        Next

        ''TBL_AMBAR Tablosuna ait kolonları yükle---

        Dim adapter_ambar As New SqlCeDataAdapter( _
              "SELECT KOD+' - '+ADI FROM TBL_AMBAR ORDER BY KOD ", Frm_Menu.baglantim)

        Dim table_ambar As New DataTable

        Try
            adapter_ambar.Fill(table_ambar)
        Finally
            adapter_ambar.SelectCommand.Dispose()
            adapter_ambar.Dispose()


        End Try

        For i = 0 To table_ambar.Rows.Count - 1
            Try
                ' Each item's text is the code and name joined by " - ", as built in the query.
                comboBox_ambar.Items.Add(table_ambar.Rows(i)(0).ToString())
           
            Catch
            End Try
        Next


        Try
            ' On an empty list this assignment throws, and the catch leaves the combo with no
            ' selection.
            comboBox_ambar.SelectedIndex = 0
        Catch

        End Try

        Try
            comboBox1.SelectedIndex = 0
        Catch
        End Try

    End Sub

    Private Sub comboBox_ambar_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sayimbilgioku()
    End Sub

    Private Sub sayimbilgioku()


        ' Only the category is checked here; if no warehouse is selected, the index -1 becomes
        ' DEPO '0', which matches nothing numbered from 1.
        If comboBox1.SelectedItem Is Nothing Then Exit Sub

        ' The category is passed as a LIKE parameter with no wildcards, so it matches as a
        ' pattern; the warehouse number is inlined as text.
        Dim adapter_sayim_bilgi As New SqlCeDataAdapter( _
             "SELECT  TBL_SAYIM.ID AS EXP1 FROM TBL_SAYIM INNER JOIN TBL_URUN ON TBL_SAYIM.URUN_LOGREF=TBL_URUN.LOGICALREF  WHERE TBL_URUN.KATEGORI LIKE @kategori  AND TBL_SAYIM.DEPO='" + (comboBox_ambar.SelectedIndex + 1).ToString() + "' ", Frm_Menu.baglantim)
        adapter_sayim_bilgi.SelectCommand.Parameters.Add(New SqlCeParameter("@kategori", comboBox1.SelectedItem.ToString()))

        Dim table_sayim_bilgi As New DataTable

        Try
            adapter_sayim_bilgi.Fill(table_sayim_bilgi)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Hata!")
        Finally
            ' This runs in Finally, so after a failed query the empty table makes the box report
            ' 0.
            textBox1.Text = table_sayim_bilgi.Rows.Count.ToString() + " Kalem Ürün Sayımı Girilmiş."

            adapter_sayim_bilgi.SelectCommand.Dispose()
            adapter_sayim_bilgi.Dispose()


        End Try

    End Sub

    Private Sub comboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sayimbilgioku()
    End Sub

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        If comboBox_ambar.SelectedItem Is Nothing Then Exit Sub
        If Not MessageBox.Show("Dikkat " & comboBox_ambar.SelectedItem.ToString() + "  Deposuna Ait Merkeze Gönderilmiş Sayımları Silmek İstiyormusunuz?", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        ' ExecuteNonQuery needs an open connection, unlike Fill, which opens a closed one itself.
        If Frm_Menu.baglantim.State.ToString() = "Closed" Then
            Frm_Menu.baglantim.Open()
        End If

        ' Removes only this warehouse's rows whose AKTARIM is 1, the ones the prompt calls already
        ' sent to the centre.
        Dim adapterc As New SqlCeCommand("DELETE  FROM TBL_SAYIM  WHERE DEPO='" + (comboBox_ambar.SelectedIndex + 1).ToString() + "' AND AKTARIM=1")

        adapterc.Connection = Frm_Menu.baglantim

        Try
            adapterc.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Hata!")
        Finally

            adapterc.Dispose()
            ' The count is refreshed even after a failed delete, so the box shows what is actually
            ' left.
            sayimbilgioku()

        End Try


    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        If comboBox_ambar.SelectedItem Is Nothing Then Exit Sub
        If Not MessageBox.Show("Dikkat " & comboBox_ambar.SelectedItem.ToString() + "  Deposuna Ait Merkeze Gönderilmemiş Sayımları Silmek İstiyormusunuz?", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        If Frm_Menu.baglantim.State.ToString() = "Closed" Then
            Frm_Menu.baglantim.Open()
        End If

        ' Same as the sent-count delete, but only rows whose AKTARIM is 0.
        Dim adapterc As New SqlCeCommand("DELETE  FROM TBL_SAYIM  WHERE DEPO='" + (comboBox_ambar.SelectedIndex + 1).ToString() + "' AND AKTARIM=0")

        adapterc.Connection = Frm_Menu.baglantim

        Try
            adapterc.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Hata!")
        Finally

            adapterc.Dispose()
            sayimbilgioku()
        End Try
    End Sub

    Private Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        If comboBox_ambar.SelectedItem Is Nothing Then Exit Sub
        If Not MessageBox.Show("Dikkat " & comboBox_ambar.SelectedItem.ToString() + "  Deposuna Ait Sayımların Tümünü Silmek İstiyormusunuz?", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        If Frm_Menu.baglantim.State.ToString() = "Closed" Then
            Frm_Menu.baglantim.Open()
        End If

        ' With no AKTARIM condition, every count row of the warehouse is removed.
        Dim adapterc As New SqlCeCommand("DELETE  FROM TBL_SAYIM  WHERE DEPO='" + (comboBox_ambar.SelectedIndex + 1).ToString() + "'  ")

        adapterc.Connection = Frm_Menu.baglantim

        Try
            adapterc.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Hata!")
        Finally

            adapterc.Dispose()
            ' The count is refreshed even if the delete failed, so the box shows what is actually
            ' left.
            sayimbilgioku()
        End Try
    End Sub

    ''' <summary>
    ''' The handler is empty, so closing the form does nothing further here.
    ''' </summary>
    Private Sub Frm_sayim_filtre_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub
End Class
