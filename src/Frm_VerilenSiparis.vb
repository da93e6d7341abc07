' Fills combo_kategori with the distinct KATEGORI values from the local SqlCe table TBL_URUN.
' Choosing a category asks Frm_Menu.depo_webservis for that category's rows and shows them in
' dataGrid_URUN with fixed column styles. The local connection Frm_Menu.baglantim is shared with
' other forms, so it is only opened when its state reads "Closed". Grid data is replaced on each
' category change, and nothing is written back.
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports Microsoft.WindowsCE.Forms


Public Class Frm_VerilenSiparis

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        FullScreen.StartFullScreen(Me, True)

    End Sub



    ''' <summary>
    ''' On a fetch failure it shows a message and returns, so the grid keeps the previous category's
    ''' data. Otherwise it copies the first five columns of each row into a new table and binds that
    ''' table to the grid.
    ''' </summary>
    Private Sub urunlistele(ByVal stokkategori As String)


        ' Only the exact state text "Closed" causes a reopen; any other state is left as is.
        If ((Frm_Menu.baglantim.State.ToString()) = "Closed") = True Then
            Frm_Menu.baglantim.Open()
        End If

        Dim tbl As New DataTable()
        Dim tbloneri As New DataTable
        Dim sayac As Integer
        Dim grid As DataGridTableStyle

        Try
            Frm_Menu.depo_webservis.OturumAc()
            tbl = Frm_Menu.depo_webservis.pda_Verilen_Siparis_Getir(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, stokkategori, 30, Frm_Menu.Logo)

        Catch
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı!.")
            Exit Sub
        End Try

        tbloneri.Columns.Add("KODU")
        tbloneri.Columns.Add("ADI")
        tbloneri.Columns.Add("URETICIKOD")
        ' The two quantity columns are typed Double so the N0 and N2 formats below take effect,
        ' since format strings do not change plain text values.
        tbloneri.Columns.Add("MIKTAR1", Type.GetType("System.Double"))
        tbloneri.Columns.Add("MIKTAR2", Type.GetType("System.Double"))

        sayac = 0
        ' Each new row is added empty and then filled by the same index, so the source needs at
        ' least five columns.
        Do While sayac < tbl.Rows.Count()
            tbloneri.Rows.Add()
            tbloneri.Rows(sayac)(0) = tbl.Rows(sayac)(0)
            tbloneri.Rows(sayac)(1) = tbl.Rows(sayac)(1)
            tbloneri.Rows(sayac)(2) = tbl.Rows(sayac)(2)
            tbloneri.Rows(sayac)(3) = tbl.Rows(sayac)(3)
            tbloneri.Rows(sayac)(4) = tbl.Rows(sayac)(4)


            sayac = sayac + 1
        Loop
        dataGrid_URUN.DataSource = tbloneri


        Try
            ' Create new DataGridTableStyle
            grid = New DataGridTableStyle()


            ' Old styles are cleared first, so repeated category changes do not stack styles.
            dataGrid_URUN.TableStyles.Clear()

            ' Add text box columns
            Dim columnTextBox1 As DataGridTextBoxColumn = New DataGridTextBoxColumn()
            columnTextBox1.MappingName = "KODU"
            columnTextBox1.HeaderText = "Kodu"
            columnTextBox1.Width = 120
            grid.GridColumnStyles.Add(columnTextBox1)
            Dim columnTextBox2 As DataGridTextBoxColumn = New DataGridTextBoxColumn()
            columnTextBox2.MappingName = "ADI"
            columnTextBox2.HeaderText = "Ürün Adı"
            columnTextBox2.Width = 280
            grid.GridColumnStyles.Add(columnTextBox2)
            Dim columnTextBox3 As DataGridTextBoxColumn = New DataGridTextBoxColumn()
            columnTextBox3.MappingName = "URETICIKOD"
            columnTextBox3.HeaderText = "Üretici Kodu"
            columnTextBox3.Width = 100
            grid.GridColumnStyles.Add(columnTextBox3)


            Dim columnTextBox4 As New DataGridTextBoxColumn()
            columnTextBox4.MappingName = "MIKTAR1"
            ' N0 shows whole numbers and N2 shows two decimals. For example, 1234.5 shows as 1,235
            ' in the first unit and 1,234.50 in the second, with separators depending on culture.
            columnTextBox4.Format = "N0"
            columnTextBox4.Width = 75
            columnTextBox4.HeaderText = "Siparis 1.Brm"
            grid.GridColumnStyles.Add(columnTextBox4)

            Dim columnTextBox5 As New DataGridTextBoxColumn()
            columnTextBox5.MappingName = "MIKTAR2"
            columnTextBox5.Format = "N2"
            columnTextBox5.Width = 75
            columnTextBox5.HeaderText = "Siparis 2.Brm"
            grid.GridColumnStyles.Add(columnTextBox5)

            ' Any error while building styles is swallowed, and the grid then falls back to its
            ' default columns.
            dataGrid_URUN.TableStyles.Add(grid)


        Catch
        End Try

    End Sub
    ''' <summary>
    ''' The data adapter opens and closes the connection for Fill when it is closed. It is disposed
    ''' in the Finally block even when Fill throws.
    ''' </summary>
    Private Sub Frm_sayim_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim tablo As New DataTable()


        Dim komut As String
        komut = "SELECT KATEGORI FROM TBL_URUN GROUP BY KATEGORI "

        Dim da = New SqlCeDataAdapter(komut, Frm_Menu.baglantim)
        Try
            da.Fill(tablo)
        Finally

            da.SelectCommand.Dispose()
            da.Dispose()
        End Try
        Dim x As Integer = 0
        Do While x < tablo.Rows.Count

            Try
                combo_kategori.Items.Add(tablo.Rows(x)(0).ToString())
            Catch
            End Try

            x += 1
        Loop

        Try
            ' With no categories, setting index 0 throws and is ignored, so no listing happens.
            combo_kategori.SelectedIndex = 0
        Catch
        End Try

        Dim item As Microsoft.WindowsCE.Forms.InputMethod
        ' If no input method is named "Keyboard", the current one stays.
        For Each item In ınputPanel1.InputMethods
            If (item.Name = "Keyboard") = True Then
                ınputPanel1.CurrentInputMethod = item
            End If
        Next
        If ((Frm_Menu.baglantim.State.ToString()) = "Closed") = True Then
            Frm_Menu.baglantim.Open()
        End If

    End Sub
    ''' <summary>
    ''' Returns True only when Integer.Parse succeeds, so "12.5" or "" give False while " 42 " gives
    ''' True.
    ''' </summary>
    Public Function IsNumeric(ByVal strDeger As String) As Boolean
        Try
            Integer.Parse(strDeger)
        Catch : Return False
        End Try
        Return True
    End Function

    Private Sub combo_kategori_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' An empty selection skips the fetch.
        If combo_kategori.SelectedItem Is Nothing = True Then
        Else
            urunlistele(combo_kategori.Text)
        End If
    End Sub

    Private Sub Frm_Urun_Closing(ByVal sender As Object, ByVal e As CancelEventArgs)
        Try
            ' Errors from leaving full screen are ignored so that closing always goes ahead.
            FullScreen.StopFullScreen(Me)
        Catch
        End Try
    End Sub

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The menu is shown before this form closes, so there is always an open form.
        Dim frm As New Frm_Menu()
        frm.Show()

        Me.Close()
    End Sub

    Private Sub dataGrid_URUN_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub
End Class
