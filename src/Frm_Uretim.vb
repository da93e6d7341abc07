' Fetches a table from Frm_Menu.depo_webservis for a numeric type code and shows it in
' listViewFislistesi, and opens FormUretimFisiYeni for the same code. The code is chosen from the
' index of comboBoxFisTuru. comboBoxFisTuru_SelectedIndexChanged and buttonYeni_Click each hold
' the same index-to-code mapping, so both must be changed together.
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports Microsoft.WindowsCE.Forms
Public Class Frm_Uretim
	Public Sub New()
		MyBase.New()
		'
		' Required for Windows Form Designer support
		'
		InitializeComponent()
		FullScreen.StartFullScreen(Me, True)
	End Sub


    ''' <summary>
    ''' Maps index 0, 1, 2, 3 to codes 12, 13, 25, 11. Any other index, such as -1 when nothing is
    ''' selected, fetches nothing and leaves the current list as it is.
    ''' </summary>
    Private Sub comboBoxFisTuru_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)


        If comboBoxFisTuru.SelectedIndex = 0 Then
            Me.Fislistele(12)
        ElseIf comboBoxFisTuru.SelectedIndex = 1 Then
            Me.Fislistele(13)
        ElseIf comboBoxFisTuru.SelectedIndex = 2 Then
            Me.Fislistele(25)
        ElseIf comboBoxFisTuru.SelectedIndex = 3 Then
            Me.Fislistele(11)
        End If
    End Sub
    ''' <summary>
    ''' Each fetched row becomes one item, with column 0 as its text and columns 1 to 5 as subitems.
    ''' A row with fewer than six columns throws, and the exception ends up in the message box. If
    ''' the fetch itself fails, the list is never cleared and keeps its old items.
    ''' </summary>
    Private Sub Fislistele(ByVal Tur As Integer)
        Try

            Dim tablo As New DataTable()

            ' A session is opened before every fetch, not once per form.
            Frm_Menu.depo_webservis.OturumAc()

            tablo = Frm_Menu.depo_webservis.pda_MalzemeFisListesi_Getir(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, Tur.ToString(), True)
            listViewFislistesi.Items.Clear()
            Dim sira As Integer = 0
            Do While sira < tablo.Rows.Count
                Dim ekle As New ListViewItem()
                ekle.Text = tablo.Rows(sira)(0).ToString()
                ekle.SubItems.Add(tablo.Rows(sira)(1).ToString())
                ekle.SubItems.Add(tablo.Rows(sira)(2).ToString())
                ekle.SubItems.Add(tablo.Rows(sira)(3).ToString())
                ekle.SubItems.Add(tablo.Rows(sira)(4).ToString())
                ekle.SubItems.Add(tablo.Rows(sira)(5).ToString())
                Me.listViewFislistesi.Items.Add(ekle)
                sira += 1
            Loop
            ' A single result is preselected; zero or several rows leave nothing selected.
            If tablo.Rows.Count = 1 Then
                listViewFislistesi.Items(0).Selected = True
            End If
        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try
    End Sub
    Private Sub Frm_Uretim_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Choosing the first entry on load selects code 12 as the starting type.
        comboBoxFisTuru.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' gelentur must be set before ShowDialog. An index outside 0 to 3 leaves it at the new form's
    ''' default value.
    ''' </summary>
    Private Sub buttonYeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim yeni As New FormUretimFisiYeni
        If comboBoxFisTuru.SelectedIndex = 0 Then
            yeni.gelentur = 12
        ElseIf comboBoxFisTuru.SelectedIndex = 1 Then
            yeni.gelentur = 13
        ElseIf comboBoxFisTuru.SelectedIndex = 2 Then
            yeni.gelentur = 25
        ElseIf comboBoxFisTuru.SelectedIndex = 3 Then
            yeni.gelentur = 11
        End If
        yeni.ShowDialog()
        ' Disposed by hand because a form shown with ShowDialog stays alive after it closes.
        yeni.Dispose()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The menu is shown before this form closes, so there is always an open form.
        Dim frm As New Frm_Menu()
        frm.Show()

        Me.Close()
    End Sub
End Class
