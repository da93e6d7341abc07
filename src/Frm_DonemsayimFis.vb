' Shows the count sessions that the depo_webservis service returns for the current firm, lets the
' user pick one, and opens either the plain count form or the lot-based count form for it.
' allistele fills listv_liste and runs on load and on the refresh button. Picking a row copies the
' session number and the leading warehouse number into two text boxes. buttonSayimaBasla reads
' those boxes and passes their values to the chosen form's members before showing it and closing
' this form.
Imports System
Imports System.Data
Imports System.Windows.Forms
Imports System.Data.SqlServerCe
Imports Symbol.Barcode
Imports System.Data.Sql
Public Partial Class Frm_DonemSayimFis
    Inherits System.Windows.Forms.Form
    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Opens the menu first and then closes this form, so the user returns to the menu.
        Dim frm As New Frm_Menu
        frm.Show()
        Me.Close()
    End Sub

    Private Sub Frm_DonemSayimFis_Load(ByVal sender As Object, ByVal e As EventArgs)

        allistele()

    End Sub
    Private Sub allistele()
        ' Clears the list before fetching, so a refresh never duplicates rows and a failed call
        ' leaves the list empty.
        listv_liste.Items.Clear()
        Dim datatablem As New DataTable

        Try


            ' OturumAc runs before the fetch, and an exception from either call shows the
            ' connection message and returns with the list still empty.
            Frm_Menu.depo_webservis.OturumAc()
            datatablem = Frm_Menu.depo_webservis.pda_DonemSonuSayimFisGetiryeniVersiyon(Frm_Menu.FirmaNo)
        Catch
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı!", "Bağlantı Hatası!")
            Exit Sub
        End Try
        Dim i As Integer


        ' Each row becomes one item: column 0 is the item text, which is later copied into
        ' textBoxSayimno, and columns 1 to 3 become subitems. A table with fewer than four columns
        ' throws here, and nothing catches it.
        For i = 0 To datatablem.Rows.Count - 1




            Dim item As New ListViewItem

            item.Text = datatablem.Rows(i).Item(0).ToString()
            item.SubItems.Add(datatablem.Rows(i).Item(1).ToString())
            item.SubItems.Add(datatablem.Rows(i).Item(2).ToString())
            item.SubItems.Add(datatablem.Rows(i).Item(3).ToString())






            listv_liste.Items.Add(item)


        Next i
    End Sub

    Private Sub buttonGuncelle_Click(ByVal sender As Object, ByVal e As EventArgs)
        allistele()
    End Sub

    Private Sub buttonSayimaBasla_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' An empty session box means no row was picked, so the else branch only warns.
        If Not textBoxSayimno.Text = "" Then
            If Not checkBoxSAyimLotlu.Checked = True Then

                Dim fisim As New Frm_Donemsayim
                ' These values are set through the class name, not through fisim, and always
                ' before fisim.Show().
                Frm_Donemsayim.gelen_sayimno = textBoxSayimno.Text
                Try
                    ' Non-numeric or empty warehouse text makes Convert.ToInt32 throw and falls
                    ' back to 0, so "12" gives 12 and "" gives 0.
                    Frm_Donemsayim.gelen_ambar_no = Convert.ToInt32(textBoxAmbar.Text)
                Catch
                    Frm_Donemsayim.gelen_ambar_no = 0
                End Try
                fisim.Show()

                Me.Close()

            Else
                Dim fisim As New Frm_DonemsayimLotlu
                Frm_DonemsayimLotlu.gelen_sayimno = textBoxSayimno.Text
                Try
                    Frm_DonemsayimLotlu.gelen_ambar_no = Convert.ToInt32(textBoxAmbar.Text)
                Catch
                    Frm_DonemsayimLotlu.gelen_ambar_no = 0
                End Try
                ' The quantity checkbox is read only in this lot branch and is copied straight
                ' into MiktarOtoGelsin.
                If checkBoxLotsayimMiktar.Checked = True Then
                    Frm_DonemsayimLotlu.MiktarOtoGelsin = True
                Else
                    Frm_DonemsayimLotlu.MiktarOtoGelsin = False
                End If
                fisim.Show()
                Me.Close()
            End If
        Else
            MessageBox.Show("Dikkat Sayım Oturum Kaydını Listeden Seçiniz!..")
        End If
    End Sub

    Private Sub listv_liste_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' FocusedItem can be Nothing when the selection clears, and the swallowed exception
            ' leaves textBoxSayimno unchanged.
            textBoxSayimno.Text = listv_liste.FocusedItem.Text

        Catch

        End Try
        Try
            ' The warehouse is the text before the first comma of the third column, so "12,Merkez"
            ' gives "12". With no comma, IndexOf returns -1, Substring throws, and the box is
            ' cleared.
            Dim ambar As String = listv_liste.FocusedItem.SubItems(2).Text.Substring(0, listv_liste.FocusedItem.SubItems(2).Text.IndexOf(Convert.ToChar(",")))
            textBoxAmbar.Text = ambar

        Catch ex As Exception
            ' When FocusedItem is Nothing the warehouse box is left as it was, and otherwise it is
            ' cleared.
            If listv_liste.FocusedItem IsNot Nothing Then textBoxAmbar.Text = ""
        End Try
    End Sub
End Class
