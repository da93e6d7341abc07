' Runs a counting screen for one count run: products from TBL_URUN are listed by category,
' subcategory, typed text or a scanned barcode, and each listed row is joined with any count
' already saved in TBL_DSONUSAYIM under gelen_sayimno. Loading a row, through a grid cell change
' or Satirsec, copies its key, multiplier and five box/unit pairs into the entry boxes, where
' hesapla keeps a running total. SayimKaydet then replaces that product's saved row and patches
' the grid row in place. The fields koliici, urun_logref, duzenlenen_satirno and sonkaydedilenkod
' carry one loaded product between these steps, and an unsaved loaded product blocks loading
' another.
Imports System.Data.SqlServerCe

Partial Public Class Frm_Donemsayim
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created in the constructor. If creating it throws, it stays Nothing and products can still
    ''' be found by typing. The Closing handler hands it back together with the handler delegate
    ''' that was attached to it.
    ''' </summary>
    Private brc As Intermec.DataCollection.BarcodeReader

    Private urun_kodu As String
    ''' <summary>
    ''' Shared and set outside this form. Its value is the SAYIMNO that the per-product lookup in
    ''' urunlistele filters on, and that the delete and insert in SayimKaydet filter on and write,
    ''' so every instance works on the same run.
    ''' </summary>
    Public Shared gelen_sayimno As String
    ''' <summary>
    ''' Shared like gelen_sayimno. SayimKaydet writes it as text into DEPO of every row it inserts.
    ''' </summary>
    Public Shared gelen_ambar_no As Integer
    ''' <summary>
    ''' LOGICALREF of the loaded product, read from grid position 16. SayimKaydet uses it as the key
    ''' for both the delete and the insert.
    ''' </summary>
    Private urun_logref As String
    ''' <summary>
    ''' Set only when a product is actually loaded. It keeps pointing at that row when a later load
    ''' is refused by the unsaved check.
    ''' </summary>
    Private duzenlenen_satirno As Integer
    ''' <summary>
    ''' Code of the last product SayimKaydet stored. The load routines refuse to replace a non-empty
    ''' loaded code that differs from it. Only codes are compared, so editing the boxes of a product
    ''' that is already saved and then moving on gives no warning.
    ''' </summary>
    Private sonkaydedilenkod As String

    ''' <summary>
    ''' Multiplier taken from the loaded product's KOLIICI. One box counts as this many units in
    ''' hesapla and in the total SayimKaydet stores, and SayimKaydet also writes it to CARPAN.
    ''' </summary>
    Private koliici As Decimal
    Private sistem_stok As Decimal

    ''' <summary>
    ''' Any exception while creating or wiring the reader is swallowed. The form still opens, and
    ''' only typed searches work.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Form üzerine Barkod Okuyucu kontrolünü açıyoruz.
        Try
            brc = New Intermec.DataCollection.BarcodeReader

            If Not brc Is Nothing Then
                ' Barkod Okuyucu kaynaklı bir veri geldiğinde yakalamak için event'imizi ayarlıyoruz.
                AddHandler brc.BarcodeRead, New Intermec.DataCollection.BarcodeReadEventHandler(AddressOf brc_BarcodeReadEvent)
                ' Read() çağrısından dönüşü beklemeden sonraki satıra geçmek için Thread'lerle okumayı set ediyoruz.
                brc.ThreadedRead(True)
            End If
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Builds the product list for the grid. With stokkategori empty, aranan is matched as a
    ''' substring of KODU, ADI, BARKODU or BARKODU2 across the whole table. With a category, rows
    ''' are limited to it, then to altkategori through SINIF if one is given, and aranan narrows
    ''' them further. Category values go to LIKE without wildcards, so they match whole values
    ''' unless they contain % or _. barkodokuma True allows a single hit to be loaded and the count
    ''' tab opened automatically.
    ''' </summary>
    Private Sub urunlistele(ByVal stokkategori As String, ByVal altkategori As String, ByVal aranan As String, ByVal barkodokuma As Boolean)
        ' The connection is shared through Frm_Menu. It is opened here only when its state reads
        ' Closed, and it is never closed here.
        If Frm_Menu.baglantim.State.ToString = "Closed" Then
            Frm_Menu.baglantim.Open()
        End If

        ' Holds the nine queried product columns, and later the twelve count columns appended
        ' after them.
        Dim dset As New DataTable
        Dim adapter As SqlCeDataAdapter

        ' Example: stokkategori empty and aranan "123" finds every product whose code, name or
        ' either barcode contains 123. Both empty stops with a message and leaves the grid as it
        ' was.
        If stokkategori = "" Then
            If aranan <> "" Then
                adapter = New SqlCeDataAdapter("SELECT  UR.LOGICALREF, UR.KODU, UR.ADI, UR.KOLIICI, UR.BARKODU, UR.KATEGORI, UR.MARKA, UR.SINIF, UR.ALTKATEGORI " & _
                    " FROM TBL_URUN AS UR WHERE KODU LIKE @P1 OR ADI  LIKE @P2 OR BARKODU  LIKE @P3  OR BARKODU2  LIKE @P4 ORDER BY UR.KODU ", Frm_Menu.baglantim)
                ' Each LIKE gets its own parameter, and all of them carry the same %text% pattern,
                ' one per searched column.
                adapter.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar, 4000).Value = "%" & aranan & "%"
                adapter.SelectCommand.Parameters.Add("@P2", SqlDbType.NVarChar, 4000).Value = "%" & aranan & "%"
                adapter.SelectCommand.Parameters.Add("@P3", SqlDbType.NVarChar, 4000).Value = "%" & aranan & "%"
                adapter.SelectCommand.Parameters.Add("@P4", SqlDbType.NVarChar, 4000).Value = "%" & aranan & "%"
            Else
                ' Reached when neither a category nor text is given, for instance on load with no
                ' categories in TBL_URUN. Nothing is queried.
                MessageBox.Show("Lütfen Aramak İçin değer giriniz.")
                adapter = Nothing
                Exit Sub
            End If
        Else
            ' Inside a category: with no text and no altkategori the whole category is listed,
            ' altkategori adds the SINIF test, and text adds the same four-column substring test.
            If aranan = "" Then
                If altkategori = "" Then
                    adapter = New SqlCeDataAdapter("SELECT  UR.LOGICALREF, UR.KODU, UR.ADI, UR.KOLIICI, UR.BARKODU, UR.KATEGORI, UR.MARKA, UR.SINIF, UR.ALTKATEGORI " & _
                        " FROM TBL_URUN AS UR WHERE KATEGORI LIKE @P1  ORDER BY UR.KODU ", Frm_Menu.baglantim)
                    adapter.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar, 4000).Value = stokkategori
                Else
                    adapter = New SqlCeDataAdapter("SELECT  UR.LOGICALREF, UR.KODU, UR.ADI, UR.KOLIICI, UR.BARKODU, UR.KATEGORI, UR.MARKA, UR.SINIF, UR.ALTKATEGORI " & _
                        " FROM TBL_URUN AS UR WHERE KATEGORI LIKE @P1 AND SINIF LIKE @P2  ORDER BY UR.KODU ", Frm_Menu.baglantim)
                    adapter.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar, 4000).Value = stokkategori
                    adapter.SelectCommand.Parameters.Add("@P2", SqlDbType.NVarChar, 4000).Value = altkategori
                End If
            Else
                If altkategori = "" Then
                    adapter = New SqlCeDataAdapter("SELECT  UR.LOGICALREF, UR.KODU, UR.ADI, UR.KOLIICI, UR.BARKODU, UR.KATEGORI, UR.MARKA, UR.SINIF, UR.ALTKATEGORI " & _
                        " FROM TBL_URUN AS UR WHERE KATEGORI LIKE @P1 AND (KODU LIKE @P2 OR ADI  LIKE @P3 OR BARKODU  LIKE @P4  OR BARKODU2  LIKE @P5)  ORDER BY UR.KODU ", Frm_Menu.baglantim)
                    adapter.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar, 4000).Value = stokkategori
                    adapter.SelectCommand.Parameters.Add("@P2", SqlDbType.NVarChar, 4000).Value = "%" & aranan & "%"
                    adapter.SelectCommand.Parameters.Add("@P3", SqlDbType.NVarChar, 4000).Value = "%" & aranan & "%"
                    adapter.SelectCommand.Parameters.Add("@P4", SqlDbType.NVarChar, 4000).Value = "%" & aranan & "%"
                    adapter.SelectCommand.Parameters.Add("@P5", SqlDbType.NVarChar, 4000).Value = "%" & aranan & "%"
                Else
                    adapter = New SqlCeDataAdapter("SELECT  UR.LOGICALREF, UR.KODU, UR.ADI, UR.KOLIICI, UR.BARKODU, UR.KATEGORI, UR.MARKA, UR.SINIF, UR.ALTKATEGORI " & _
                        " FROM TBL_URUN AS UR WHERE KATEGORI LIKE @P1 AND SINIF LIKE @P2 AND (KODU LIKE @P3 OR ADI  LIKE @P4 OR BARKODU  LIKE @P5  OR BARKODU2  LIKE @P6 ) ORDER BY UR.KODU ", Frm_Menu.baglantim)
                    adapter.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar, 4000).Value = stokkategori
                    adapter.SelectCommand.Parameters.Add("@P2", SqlDbType.NVarChar, 4000).Value = altkategori
                    adapter.SelectCommand.Parameters.Add("@P3", SqlDbType.NVarChar, 4000).Value = "%" & aranan & "%"
                    adapter.SelectCommand.Parameters.Add("@P4", SqlDbType.NVarChar, 4000).Value = "%" & aranan & "%"
                    adapter.SelectCommand.Parameters.Add("@P5", SqlDbType.NVarChar, 4000).Value = "%" & aranan & "%"
                    adapter.SelectCommand.Parameters.Add("@P6", SqlDbType.NVarChar, 4000).Value = "%" & aranan & "%"
                End If
            End If
        End If

        ' The Finally disposes the command and the adapter even when Fill throws. The exception
        ' then leaves urunlistele before the grid is touched.
        adapter.SelectCommand.Prepare()
        Try
            adapter.Fill(dset)
        Finally
            adapter.SelectCommand.Dispose()
            adapter.Dispose()
        End Try
        ' These twelve columns are added with no type, so they hold strings. They land at
        ' positions 9 to 20, after the nine queried columns, and the loop below writes them by
        ' those positions, so this Add order has to match it.
        dset.Columns.Add("SAYIM_ANABIRIM")
        dset.Columns.Add("SAYIM_KL1")
        dset.Columns.Add("SAYIM_KL2")
        dset.Columns.Add("SAYIM_KL3")
        dset.Columns.Add("SAYIM_KL4")
        dset.Columns.Add("SAYIM_KL5")
        dset.Columns.Add("SAYIM_AD1")
        dset.Columns.Add("SAYIM_AD2")
        dset.Columns.Add("SAYIM_AD3")
        dset.Columns.Add("SAYIM_AD4")
        dset.Columns.Add("SAYIM_AD5")
        dset.Columns.Add("SAYIMDURUM")
        Dim foruz As Integer

        Dim urunref As String

        ' Runs one lookup per listed product against TBL_DSONUSAYIM, by product key and run
        ' number. Only the first returned row is used, which fits SayimKaydet keeping one row per
        ' product and run.
        For foruz = 0 To dset.Rows.Count - 1
            urunref = dset.Rows(foruz).Item(0).ToString
            Dim sayim_adapter As SqlCeDataAdapter
            Dim stokds As DataTable
            sayim_adapter = New SqlCeDataAdapter("SELECT SAYIM_ANABRM_TOP,SAYIM_KL1,SAYIM_KL2,SAYIM_KL3,SAYIM_KL4,SAYIM_KL5,SAYIM_AD1,SAYIM_AD2,SAYIM_AD3,SAYIM_AD4,SAYIM_AD5 " & _
                        " FROM TBL_DSONUSAYIM WHERE URUN_LOGREF=@P1 AND SAYIMNO=@P2 ", Frm_Menu.baglantim)
            sayim_adapter.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar, 4000).Value = urunref
            sayim_adapter.SelectCommand.Parameters.Add("@P2", SqlDbType.Int).Value = gelen_sayimno.ToString
            stokds = New DataTable()
            sayim_adapter.SelectCommand.Prepare()
            Try
                sayim_adapter.Fill(stokds)
            Finally
                sayim_adapter.SelectCommand.Dispose()
                sayim_adapter.Dispose()
            End Try

            If stokds.Rows.Count > 0 Then
                Try
                    ' Convert.ToInt32 rounds the saved total to a whole number, and N0 formats it
                    ' with the current culture's group separators, so 1234.4 shows as 1,234 in an
                    ' English culture. A value that cannot convert, such as a null, is stored
                    ' unchanged instead.
                    dset.Rows(foruz).Item(9) = Convert.ToInt32(stokds.Rows(0).Item(0)).ToString("N0")
                Catch
                    dset.Rows(foruz).Item(9) = stokds.Rows(0).Item(0)
                End Try

                ' Source columns 1 to 10 are KL1 to KL5 followed by AD1 to AD5, mapped one to one
                ' onto result columns 10 to 19.
                dset.Rows(foruz).Item(10) = stokds.Rows(0).Item(1)
                dset.Rows(foruz).Item(11) = stokds.Rows(0).Item(2)
                dset.Rows(foruz).Item(12) = stokds.Rows(0).Item(3)
                dset.Rows(foruz).Item(13) = stokds.Rows(0).Item(4)
                dset.Rows(foruz).Item(14) = stokds.Rows(0).Item(5)
                dset.Rows(foruz).Item(15) = stokds.Rows(0).Item(6)
                dset.Rows(foruz).Item(16) = stokds.Rows(0).Item(7)
                dset.Rows(foruz).Item(17) = stokds.Rows(0).Item(8)
                dset.Rows(foruz).Item(18) = stokds.Rows(0).Item(9)
                dset.Rows(foruz).Item(19) = stokds.Rows(0).Item(10)
                dset.Rows(foruz).Item(20) = "Tamam Sayıldı."

            Else
                ' A product with no saved row gets empty strings in every count column. Loading it
                ' therefore fills the entry boxes with empty text, which hesapla treats as zero.
                dset.Rows(foruz).Item(9) = ""
                dset.Rows(foruz).Item(10) = ""
                dset.Rows(foruz).Item(11) = ""
                dset.Rows(foruz).Item(12) = ""
                dset.Rows(foruz).Item(13) = ""
                dset.Rows(foruz).Item(14) = ""
                dset.Rows(foruz).Item(15) = ""
                dset.Rows(foruz).Item(16) = ""
                dset.Rows(foruz).Item(17) = ""
                dset.Rows(foruz).Item(18) = ""
                dset.Rows(foruz).Item(19) = ""
                dset.Rows(foruz).Item(20) = "Sayılmadı."
            End If

        Next

        ' The table is bound before the style is built. The style below decides which columns show
        ' and in what order.
        dataGrid_URUN.DataSource = dset

        Try

            ' The order in which columns are added to ts1 sets the indexes that dataGrid_URUN.Item
            ' uses elsewhere: 0 KODU, 1 ADI, 2 KOLIICI, 3 total, 4 status, 5 BARKODU, 6 to 15 box
            ' then unit for slots 1 to 5, and 16 LOGICALREF. The load routines and SayimKaydet
            ' read and write by these numbers, so inserting or moving a column here shifts all of
            ' them.
            Dim ts1 As New System.Windows.Forms.DataGridTableStyle()
            ' Create a new table style
            dataGrid_URUN.TableStyles.Clear()
            Dim tbcKODU As New System.Windows.Forms.DataGridTextBoxColumn
            ' Create a new text box column
            tbcKODU.MappingName = "KODU"
            tbcKODU.HeaderText = "Kodu"
            tbcKODU.Width = 75
            ts1.GridColumnStyles.Add(tbcKODU)
            Dim tbcAD As New System.Windows.Forms.DataGridTextBoxColumn
            tbcAD.MappingName = "ADI"
            tbcAD.HeaderText = "Ürün Adı"
            tbcAD.Width = 280
            ts1.GridColumnStyles.Add(tbcAD)
            Dim tbcKOLIICI As New System.Windows.Forms.DataGridTextBoxColumn
            tbcKOLIICI.MappingName = "KOLIICI"
            tbcKOLIICI.Format = "N0"
            tbcKOLIICI.Width = 27
            tbcKOLIICI.HeaderText = "K.İçi"
            ts1.GridColumnStyles.Add(tbcKOLIICI)
            Dim TBCSAYIM_ANA_BRM As New System.Windows.Forms.DataGridTextBoxColumn
            TBCSAYIM_ANA_BRM.MappingName = "SAYIM_ANABIRIM"
            TBCSAYIM_ANA_BRM.Format = "N0"
            TBCSAYIM_ANA_BRM.Width = 35
            TBCSAYIM_ANA_BRM.HeaderText = "Sayım T."
            ts1.GridColumnStyles.Add(TBCSAYIM_ANA_BRM)
            Dim TBCSAYIM_DURUMU As New System.Windows.Forms.DataGridTextBoxColumn
            TBCSAYIM_DURUMU.MappingName = "SAYIMDURUM"
            TBCSAYIM_DURUMU.Format = "N0"
            TBCSAYIM_DURUMU.HeaderText = "Sayılma Dur."
            ts1.GridColumnStyles.Add(TBCSAYIM_DURUMU)
            Dim tbcBARKODU As New System.Windows.Forms.DataGridTextBoxColumn
            tbcBARKODU.MappingName = "BARKODU"
            tbcBARKODU.HeaderText = "Adet Barkodu"
            tbcBARKODU.Width = 100
            ts1.GridColumnStyles.Add(tbcBARKODU)
            Dim TBC_SAYIM_KL1 As New System.Windows.Forms.DataGridTextBoxColumn
            TBC_SAYIM_KL1.MappingName = "SAYIM_KL1"
            TBC_SAYIM_KL1.Format = "N0"
            TBC_SAYIM_KL1.HeaderText = "Say1 Kl"
            TBC_SAYIM_KL1.Width = 40
            ts1.GridColumnStyles.Add(TBC_SAYIM_KL1)
            Dim TBC_SAYIM_AD1 As New System.Windows.Forms.DataGridTextBoxColumn
            TBC_SAYIM_AD1.MappingName = "SAYIM_AD1"
            TBC_SAYIM_AD1.Format = "N0"
            TBC_SAYIM_AD1.HeaderText = "Say1 Ad"
            TBC_SAYIM_AD1.Width = 40
            ts1.GridColumnStyles.Add(TBC_SAYIM_AD1)
            Dim TBC_SAYIM_KL2 As New System.Windows.Forms.DataGridTextBoxColumn
            TBC_SAYIM_KL2.MappingName = "SAYIM_KL2"
            TBC_SAYIM_KL2.Format = "N0"
            TBC_SAYIM_KL2.HeaderText = "Say2 Kl"
            TBC_SAYIM_KL2.Width = 40
            ts1.GridColumnStyles.Add(TBC_SAYIM_KL2)
            Dim TBC_SAYIM_AD2 As New System.Windows.Forms.DataGridTextBoxColumn
            TBC_SAYIM_AD2.MappingName = "SAYIM_AD2"
            TBC_SAYIM_AD2.Format = "N0"
            TBC_SAYIM_AD2.HeaderText = "Say2 Ad"
            TBC_SAYIM_AD2.Width = 40
            ts1.GridColumnStyles.Add(TBC_SAYIM_AD2)
            Dim TBC_SAYIM_KL3 As New System.Windows.Forms.DataGridTextBoxColumn
            TBC_SAYIM_KL3.MappingName = "SAYIM_KL3"
            TBC_SAYIM_KL3.Format = "N0"
            TBC_SAYIM_KL3.HeaderText = "Say3 Kl"
            TBC_SAYIM_KL3.Width = 40
            ts1.GridColumnStyles.Add(TBC_SAYIM_KL3)
            Dim TBC_SAYIM_AD3 As New System.Windows.Forms.DataGridTextBoxColumn
            TBC_SAYIM_AD3.MappingName = "SAYIM_AD3"
            TBC_SAYIM_AD3.Format = "N0"
            TBC_SAYIM_AD3.HeaderText = "Say3 Ad"
            TBC_SAYIM_AD3.Width = 40
            ts1.GridColumnStyles.Add(TBC_SAYIM_AD3)
            Dim TBC_SAYIM_KL4 As New System.Windows.Forms.DataGridTextBoxColumn
            TBC_SAYIM_KL4.MappingName = "SAYIM_KL4"
            TBC_SAYIM_KL4.Format = "N0"
            TBC_SAYIM_KL4.HeaderText = "Say4 Kl"
            TBC_SAYIM_KL4.Width = 40
            ts1.GridColumnStyles.Add(TBC_SAYIM_KL4)
            Dim TBC_SAYIM_AD4 As New System.Windows.Forms.DataGridTextBoxColumn
            TBC_SAYIM_AD4.MappingName = "SAYIM_AD4"
            TBC_SAYIM_AD4.Format = "N0"
            TBC_SAYIM_AD4.HeaderText = "Say4 Ad"
            TBC_SAYIM_AD4.Width = 40
            ts1.GridColumnStyles.Add(TBC_SAYIM_AD4)
            Dim TBC_SAYIM_KL5 As New System.Windows.Forms.DataGridTextBoxColumn
            TBC_SAYIM_KL5.MappingName = "SAYIM_KL5"
            TBC_SAYIM_KL5.Format = "N0"
            TBC_SAYIM_KL5.HeaderText = "Say5 Kl"
            TBC_SAYIM_KL5.Width = 40
            ts1.GridColumnStyles.Add(TBC_SAYIM_KL5)
            Dim TBC_SAYIM_AD5 As New System.Windows.Forms.DataGridTextBoxColumn
            TBC_SAYIM_AD5.MappingName = "SAYIM_AD5"
            TBC_SAYIM_AD5.Format = "N0"
            TBC_SAYIM_AD5.HeaderText = "Say5 Ad"
            TBC_SAYIM_AD5.Width = 40
            ts1.GridColumnStyles.Add(TBC_SAYIM_AD5)
            ' LOGICALREF is added last with no width set, and the load routines read it from
            ' position 16.
            Dim TBC_LOGICALREF As New System.Windows.Forms.DataGridTextBoxColumn
            TBC_LOGICALREF.MappingName = "LOGICALREF"
            TBC_LOGICALREF.HeaderText = "Logicalref"
            ts1.GridColumnStyles.Add(TBC_LOGICALREF)

            dataGrid_URUN.TableStyles.Add(ts1)
            If dset.Rows.Count > 0 Then
                Try
                    dataGrid_URUN.CurrentCell = dataGrid_URUN(1, 1)
                Catch

                End Try
            End If
        Catch

        End Try

        ' Applies only to scans, or to Enter in the search box, with the auto-select box ticked,
        ' and only when exactly one product matched. That row is then loaded through Satirsec and
        ' the count tab is shown. Satirsec may refuse because another product is still unsaved,
        ' and the tab switches anyway.
        If barkodokuma = True Then
            If checkBoxSecimotobarkod.Checked = True Then
                Try
                    If dset.Rows.Count = 1 Then
                        Try
                            Satirsec(0)

                        Catch

                        End Try
                        ' Blocks the UI thread for 200 ms between loading the row and switching
                        ' tabs.
                        System.Threading.Thread.Sleep(200)
                        Try
                            Me.tabControl1.SelectedIndex = 1
                        Catch

                        End Try

                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the category combo, then the subcategory combo for its first entry, then lists
    ''' products. Setting SelectedIndex on either combo raises that combo's SelectedIndexChanged
    ''' handler, which also lists products. The list is therefore built more than once during load,
    ''' each time with the same filters.
    ''' </summary>
    Private Sub Frm_sayim_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Selects the input method named Keyboard when the panel offers one. Otherwise the panel
        ' keeps its current method.
        For Each im As Microsoft.WindowsCE.Forms.InputMethod In ınputPanel1.InputMethods

            If im.Name = "Keyboard" Then
                ınputPanel1.CurrentInputMethod = im
            End If
        Next

        If Frm_Menu.baglantim.State.ToString = "Closed" Then
            Frm_Menu.baglantim.Open()
        End If


        ' GROUP BY returns one row per distinct KATEGORI. There is no ORDER BY, so the combo order
        ' is whatever the engine returns.
        Dim stadapter As New SqlCeDataAdapter("SELECT KATEGORI FROM TBL_URUN GROUP BY KATEGORI ", Frm_Menu.baglantim)
        Dim sttbl As New DataTable()
        Try
            stadapter.Fill(sttbl)
        Finally
            stadapter.SelectCommand.Dispose()
            stadapter.Dispose()
        End Try
        Dim foruz As Integer


        For foruz = 0 To sttbl.Rows.Count - 1
            Try
                combo_kategori.Items.Add(sttbl.Rows(foruz).Item(0).ToString)
            Catch

            End Try
        Next
        Try
            ' Throws when no category exists. The catch leaves the combo empty, urun_kat below
            ' stays empty, and the final urunlistele call then shows the enter-a-value message.
            combo_kategori.SelectedIndex = 0
        Catch

        End Try


        Dim adapTer As SqlCeDataAdapter
        Dim stokds As DataTable
        Dim urun_kat As String
        urun_kat = ""
        Try
            urun_kat = combo_kategori.SelectedItem.ToString
        Catch

        End Try
        ' Same subcategory query as combo_kategori_SelectedIndexChanged_1. An empty urun_kat
        ' matches only products whose KATEGORI is empty.
        adapTer = New SqlCeDataAdapter("SELECT SINIF FROM TBL_URUN  WHERE KATEGORI LIKE @P1 GROUP BY SINIF ", Frm_Menu.baglantim)
        adapTer.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar, 4000).Value = urun_kat
        stokds = New DataTable()
        Try
            adapTer.Fill(stokds)
        Finally
            adapTer.SelectCommand.Dispose()
            adapTer.Dispose()
        End Try


        ' Clearing first drops what the category handler already added during load, so entries are
        ' not listed twice.
        comboBox_altkategori.Items.Clear()
        For foruz = 0 To stokds.Rows.Count - 1
            Try
                comboBox_altkategori.Items.Add(stokds.Rows(foruz).Item(0).ToString)
            Catch

            End Try
        Next

        Try
            comboBox_altkategori.SelectedIndex = 0
        Catch

        End Try
        Dim altkat As String
        altkat = ""
        Try
            altkat = comboBox_altkategori.SelectedItem.ToString
        Catch

        End Try
        urunlistele(urun_kat, altkat, "", False)

    End Sub

    ''' <summary>
    ''' Loads the product on the grid's current row into the entry fields, the same way Satirsec
    ''' does for a given row. The guard refuses when a product is loaded whose code differs from the
    ''' last saved one. In that case the fields and duzenlenen_satirno stay on the old product even
    ''' though the grid's cell has moved.
    ''' </summary>
    Private Sub dataGrid_URUN_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dataGrid_URUN.CurrentCellChanged

        If textBox_urunkod.Text <> "" Then
            If sonkaydedilenkod <> textBox_urunkod.Text Then
                MessageBox.Show("Sayım Kaydedilmemiş Kaydediniz!")

                Exit Sub
            End If
        End If

        duzenlenen_satirno = dataGrid_URUN.CurrentCell.RowNumber
        textBox_urunkod.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 0).ToString
        text_urunad.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 1).ToString
        ' Position 16 is LOGICALREF and position 5 is BARKODU in the table style built by
        ' urunlistele.
        urun_logref = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 16).ToString
        text_barkod.Text = "Barkodu : " & dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 5).ToString
        urun_kodu = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 0).ToString
        ' koliici is set before the box texts because each assignment below raises a TextChanged
        ' handler that runs hesapla with the current multiplier.
        koliici = Convert.ToDecimal(dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 2).ToString)

        text_s_koli1.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 6).ToString
        text_s_adet1.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 7).ToString
        text_s_koli2.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 8).ToString
        text_s_adet2.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 9).ToString
        text_s_koli3.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 10).ToString
        text_s_adet3.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 11).ToString
        text_s_koli4.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 12).ToString
        text_s_adet4.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 13).ToString
        text_s_koli5.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 14).ToString
        text_s_adet5.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 15).ToString

        ' Recomputes once all ten boxes hold the new product's values. Empty cells count as zero.
        hesapla()
    End Sub

    ''' <summary>
    ''' Opens Frm_DonemSayimFis and closes this form, which runs the Closing handler that releases
    ''' the reader.
    ''' </summary>
    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3.Click
        Dim diger_form As Frm_DonemSayimFis
        diger_form = New Frm_DonemSayimFis
        diger_form.Show()
        Me.Close()


    End Sub

    ''' <summary>
    ''' Loads grid row satirno into the entry fields, and is used by urunlistele for automatic
    ''' selection. Any exception, such as a row number past the end of the list, is swallowed, and
    ''' fields assigned before it keep their new values.
    ''' </summary>
    Private Sub Satirsec(ByVal satirno As Integer)
        Try
            If textBox_urunkod.Text <> "" Then

                If sonkaydedilenkod <> textBox_urunkod.Text Then
                    MessageBox.Show("Sayım Kaydedilmemiş Kaydediniz!")

                    Exit Sub
                End If
            End If

            ' Set before any cell is read, so SayimKaydet targets this row even if a later field
            ' fails to load.
            duzenlenen_satirno = satirno
            textBox_urunkod.Text = dataGrid_URUN.Item(satirno, 0).ToString
            text_barkod.Text = "Bar:" & dataGrid_URUN.Item(satirno, 5).ToString
            koliici = Convert.ToDecimal(dataGrid_URUN.Item(satirno, 2).ToString)
            text_urunad.Text = dataGrid_URUN.Item(satirno, 1).ToString
            urun_logref = dataGrid_URUN.Item(satirno, 16).ToString
            text_s_koli1.Text = dataGrid_URUN.Item(satirno, 6).ToString
            text_s_adet1.Text = dataGrid_URUN.Item(satirno, 7).ToString
            text_s_koli2.Text = dataGrid_URUN.Item(satirno, 8).ToString
            text_s_adet2.Text = dataGrid_URUN.Item(satirno, 9).ToString
            text_s_koli3.Text = dataGrid_URUN.Item(satirno, 10).ToString
            text_s_adet3.Text = dataGrid_URUN.Item(satirno, 11).ToString
            text_s_koli4.Text = dataGrid_URUN.Item(satirno, 12).ToString
            text_s_adet4.Text = dataGrid_URUN.Item(satirno, 13).ToString
            text_s_koli5.Text = dataGrid_URUN.Item(satirno, 14).ToString
            text_s_adet5.Text = dataGrid_URUN.Item(satirno, 15).ToString
            hesapla()
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Turns the five box/unit pairs into units and shows the result as whole boxes plus leftover
    ''' units. A box text that does not convert counts as zero and is cleared. A unit text that does
    ''' not convert is cleared and adds nothing, while its slot keeps the boxes already counted.
    ''' Clearing a non-empty box raises its TextChanged handler, which calls hesapla again with that
    ''' box now empty.
    ''' </summary>
    Private Sub hesapla()
        Dim sayilanurunkoli1 As Decimal = 0
        Dim sayilanurunkoli2 As Decimal = 0
        Dim sayilanurunkoli3 As Decimal = 0
        Dim sayilanurunkoli4 As Decimal = 0
        Dim sayilanurunkoli5 As Decimal = 0
        Try
            ' Convert.ToDecimal accepts fractional text here, while IsNumeric, used by the
            ' TextChanged handlers and SayimKaydet, accepts whole numbers only. Such text is
            ' counted in the totals but refused on save.
            sayilanurunkoli1 = Convert.ToDecimal(text_s_koli1.Text) * koliici
        Catch
            sayilanurunkoli1 = 0
            text_s_koli1.Text = ""
        End Try
        Try
            sayilanurunkoli1 += Convert.ToDecimal(text_s_adet1.Text)
        Catch
            text_s_adet1.Text = ""
        End Try
        Try
            sayilanurunkoli2 = Convert.ToDecimal(text_s_koli2.Text) * koliici
        Catch
            sayilanurunkoli2 = 0
            text_s_koli2.Text = ""
        End Try
        Try
            sayilanurunkoli2 += Convert.ToDecimal(text_s_adet2.Text)
        Catch
            text_s_adet2.Text = ""
        End Try
        Try
            sayilanurunkoli3 = Convert.ToDecimal(text_s_koli3.Text) * koliici
        Catch
            sayilanurunkoli3 = 0
            text_s_koli3.Text = ""
        End Try
        Try
            sayilanurunkoli3 += Convert.ToDecimal(text_s_adet3.Text)
        Catch
            text_s_adet3.Text = ""
        End Try
        Try
            sayilanurunkoli4 = Convert.ToDecimal(text_s_koli4.Text) * koliici
        Catch
            sayilanurunkoli4 = 0
            text_s_koli4.Text = ""
        End Try
        Try
            sayilanurunkoli4 += Convert.ToDecimal(text_s_adet4.Text)
        Catch
            text_s_adet4.Text = ""
        End Try
        Try
            sayilanurunkoli5 = Convert.ToDecimal(text_s_koli5.Text) * koliici
        Catch
            sayilanurunkoli5 = 0
            text_s_koli5.Text = ""
        End Try
        Try
            sayilanurunkoli5 += Convert.ToDecimal(text_s_adet5.Text)
        Catch
            text_s_adet5.Text = ""
        End Try

        ' With no product loaded, or a box quantity of 0, the totals are left as they are.
        ' Example: koliici 12, slot 1 with 2 boxes and 5 units, and slot 2 with 1 box give 41
        ' units. 41 / 12 = 3.41666..., so 3 boxes are shown.
        If koliici = 0 Then Exit Sub
        Dim toplamurun As Decimal = (sayilanurunkoli1 + sayilanurunkoli2 + sayilanurunkoli3 + sayilanurunkoli4 + sayilanurunkoli5) / koliici
        text_topkl.Text = Decimal.Floor(toplamurun).ToString
        ' The leftover is the fractional part times koliici, rounded to a whole unit. In the
        ' 41-unit example, 0.4166666666666666666666666667 × 12 comes to just over 5 because of
        ' decimal division, and rounding gives 5 units.
        Dim son As String = Decimal.Round((toplamurun - Decimal.Floor(toplamurun)) * koliici, 0).ToString
        text_topadet.Text = son

    End Sub

    ''' <summary>
    ''' Empty text recomputes at once. Text that IsNumeric rejects, such as 1.5 or a letter, shows a
    ''' warning and leaves the totals from the previous hesapla. Whole numbers, negatives included,
    ''' recompute. The other box and unit handlers below follow the same pattern.
    ''' </summary>
    Private Sub text_s_koli1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles text_s_koli1.TextChanged
        If text_s_koli1.Text = "" Or text_s_koli1.Text Is Nothing Then
            hesapla()
            Exit Sub
        End If
        If IsNumeric(text_s_koli1.Text) = False Then
            MessageBox.Show("Sayım Kl 1 Değer Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        hesapla()

    End Sub

    Private Sub text_s_koli2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles text_s_koli2.TextChanged
        If text_s_koli2.Text = "" Or text_s_koli2.Text Is Nothing Then
            hesapla()
            Exit Sub
        End If
        If IsNumeric(text_s_koli2.Text) = False Then
            MessageBox.Show("Sayım Kl 2 Değer Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        hesapla()
    End Sub

    Private Sub text_s_koli3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles text_s_koli3.TextChanged
        If text_s_koli3.Text = "" Or text_s_koli3.Text Is Nothing Then
            hesapla()
            Exit Sub
        End If
        If IsNumeric(text_s_koli3.Text) = False Then
            MessageBox.Show("Sayım Kl 3 Değer Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        hesapla()
    End Sub

    Private Sub text_s_koli4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles text_s_koli4.TextChanged
        If text_s_koli4.Text = "" Or text_s_koli4.Text Is Nothing Then
            hesapla()
            Exit Sub
        End If
        If IsNumeric(text_s_koli4.Text) = False Then
            MessageBox.Show("Sayım Kl 4 Değer Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        hesapla()
    End Sub

    Private Sub text_s_koli5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles text_s_koli5.TextChanged
        If text_s_koli5.Text = "" Or text_s_koli5.Text Is Nothing Then
            hesapla()
            Exit Sub
        End If
        If IsNumeric(text_s_koli5.Text) = False Then
            MessageBox.Show("Sayım Kl 5 Değer Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        hesapla()
    End Sub

    ''' <summary>
    ''' Same pattern for the unit box of slot 1. The four handlers after it cover slots 2 to 5.
    ''' </summary>
    Private Sub text_s_adet1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles text_s_adet1.TextChanged
        If text_s_adet1.Text = "" Or text_s_adet1.Text Is Nothing Then
            hesapla()
            Exit Sub
        End If
        If IsNumeric(text_s_adet1.Text) = False Then
            MessageBox.Show("Sayım Adet 1 Değer Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        hesapla()
    End Sub

    Private Sub text_s_adet2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles text_s_adet2.TextChanged
        If text_s_adet2.Text = "" Or text_s_adet2.Text Is Nothing Then
            hesapla()
            Exit Sub
        End If
        If IsNumeric(text_s_adet2.Text) = False Then
            MessageBox.Show("Sayım Adet 2 Değer Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        hesapla()
    End Sub

    Private Sub text_s_adet3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles text_s_adet3.TextChanged
        If text_s_adet3.Text = "" Or text_s_adet3.Text Is Nothing Then
            hesapla()
            Exit Sub
        End If
        If IsNumeric(text_s_adet3.Text) = False Then
            MessageBox.Show("Sayım Adet 3 Değer Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        hesapla()
    End Sub

    Private Sub text_s_adet4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles text_s_adet4.TextChanged
        If text_s_adet4.Text = "" Or text_s_adet4.Text Is Nothing Then
            hesapla()
            Exit Sub
        End If
        If IsNumeric(text_s_adet4.Text) = False Then
            MessageBox.Show("Sayım Adet 4 Değer Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        hesapla()
    End Sub

    Private Sub text_s_adet5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles text_s_adet5.TextChanged
        If text_s_adet5.Text = "" Or text_s_adet5.Text Is Nothing Then
            hesapla()
            Exit Sub
        End If
        If IsNumeric(text_s_adet5.Text) = False Then
            MessageBox.Show("Sayım Adet 5 Değer Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        hesapla()
    End Sub

    ''' <summary>
    ''' Inside this form, calls to IsNumeric resolve to this member, not to the runtime function of
    ''' that name. A string counts only if Int32.Parse accepts it, so "12" and "-3" pass, while "",
    ''' "1.5", "1,000" and values beyond the Int32 range such as "3000000000" fail.
    ''' </summary>
    Function IsNumeric(ByVal strDeger As String) As Boolean
        Try
            Dim dondur As Integer

            dondur = Int32.Parse(strDeger)
        Catch
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Stores the loaded product's count by deleting its row for this run and inserting a new one,
    ''' then patches the grid row and returns to the list tab. Empty boxes count as zero. Any box
    ''' that IsNumeric rejects stops the save with a warning and leaves through Exit Sub, so the
    ''' reset at the end is skipped and the entered values stay for correction.
    ''' </summary>
    Private Sub SayimKaydet()
        If Frm_Menu.baglantim.State.ToString = "Closed" Then
            Frm_Menu.baglantim.Open()
        End If
        Try
            Dim cod As SqlCeCommand
            cod = New SqlCeCommand()
            cod.CommandText = "INSERT INTO TBL_DSONUSAYIM (SAYIM_ANABRM_TOP,SAYIM_ADET,SAYIM_KOLI,URUN_LOGREF,DEPO,SAYIM_KL1,SAYIM_KL2,SAYIM_KL3,SAYIM_KL4,SAYIM_KL5,SAYIM_AD1,SAYIM_AD2,SAYIM_AD3,SAYIM_AD4,SAYIM_AD5,AKTARIM,KATEGORI,SAYIMNO,URUNKOD,URUNAD,CARPAN )"
            cod.CommandText += " VALUES(@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11,@P12,@P13,@P14,@P15,@P16,@P17, @P18,@P19,@P20,@P21 )"

            cod.Connection = Frm_Menu.baglantim
            Dim sayim_kl1 As New Decimal(0)
            Dim sayim_kl2 As New Decimal(0)
            Dim sayim_kl3 As New Decimal(0)
            Dim sayim_kl4 As New Decimal(0)
            Dim sayim_kl5 As New Decimal(0)
            Dim sayim_ad1 As New Decimal(0)
            Dim sayim_ad2 As New Decimal(0)
            Dim sayim_ad3 As New Decimal(0)
            Dim sayim_ad4 As New Decimal(0)
            Dim sayim_ad5 As New Decimal(0)

            Try
                ' Boxes 1 to 5 are validated first, then units 1 to 5, and only the first rejected
                ' box is reported.
                If text_s_koli1.Text = "" Or text_s_koli1.Text Is Nothing Then

                Else
                    If IsNumeric(text_s_koli1.Text) = False Then
                        MessageBox.Show("Sayım Kl 1 Değeri Hatalı Kayıt Edilemez!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        sayim_kl1 = Convert.ToDecimal(text_s_koli1.Text)
                    End If
                End If
            Catch

            End Try

            Try
                If text_s_koli2.Text = "" Or text_s_koli2.Text Is Nothing Then

                Else
                    If IsNumeric(text_s_koli2.Text) = False Then
                        MessageBox.Show("Sayım Kl 2 Değeri Hatalı Kayıt Edilemez!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        sayim_kl2 = Convert.ToDecimal(text_s_koli2.Text)
                    End If
                End If
            Catch

            End Try
            Try
                If text_s_koli3.Text = "" Or text_s_koli3.Text Is Nothing Then

                Else
                    If IsNumeric(text_s_koli3.Text) = False Then
                        MessageBox.Show("Sayım Kl 3 Değeri Hatalı Kayıt Edilemez!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        sayim_kl3 = Convert.ToDecimal(text_s_koli3.Text)
                    End If
                End If
            Catch

            End Try
            Try
                If text_s_koli4.Text = "" Or text_s_koli4.Text Is Nothing Then

                Else
                    If IsNumeric(text_s_koli4.Text) = False Then
                        MessageBox.Show("Sayım Kl 4 Değeri Hatalı Kayıt Edilemez!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        sayim_kl4 = Convert.ToDecimal(text_s_koli4.Text)
                    End If
                End If
            Catch

            End Try
            Try
                If text_s_koli5.Text = "" Or text_s_koli5.Text Is Nothing Then

                Else
                    If IsNumeric(text_s_koli5.Text) = False Then
                        MessageBox.Show("Sayım Kl 5 Değeri Hatalı Kayıt Edilemez!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        sayim_kl5 = Convert.ToDecimal(text_s_koli5.Text)
                    End If
                End If
            Catch

            End Try
            Try
                If text_s_adet1.Text = "" Or text_s_adet1.Text Is Nothing Then

                Else
                    If IsNumeric(text_s_adet1.Text) = False Then
                        MessageBox.Show("Sayım Adet 1 Değeri Hatalı Kayıt Edilemez!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        sayim_ad1 = Convert.ToDecimal(text_s_adet1.Text)
                    End If
                End If
            Catch

            End Try
            Try
                If text_s_adet2.Text = "" Or text_s_adet2.Text Is Nothing Then

                Else
                    If IsNumeric(text_s_adet2.Text) = False Then
                        MessageBox.Show("Sayım Adet 2 Değeri Hatalı Kayıt Edilemez!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        sayim_ad2 = Convert.ToDecimal(text_s_adet2.Text)
                    End If
                End If
            Catch

            End Try
            Try
                If text_s_adet3.Text = "" Or text_s_adet3.Text Is Nothing Then

                Else
                    If IsNumeric(text_s_adet3.Text) = False Then
                        MessageBox.Show("Sayım Adet 3 Değeri Hatalı Kayıt Edilemez!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        sayim_ad3 = Convert.ToDecimal(text_s_adet3.Text)
                    End If
                End If
            Catch

            End Try
            Try
                If text_s_adet4.Text = "" Or text_s_adet4.Text Is Nothing Then

                Else
                    If IsNumeric(text_s_adet4.Text) = False Then
                        MessageBox.Show("Sayım Adet 4 Değeri Hatalı Kayıt Edilemez!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        sayim_ad4 = Convert.ToDecimal(text_s_adet4.Text)
                    End If
                End If
            Catch

            End Try
            Try
                If text_s_adet5.Text = "" Or text_s_adet5.Text Is Nothing Then

                Else
                    If IsNumeric(text_s_adet5.Text) = False Then
                        MessageBox.Show("Sayım Adet 5 Değeri Hatalı Kayıt Edilemez!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        sayim_ad5 = Convert.ToDecimal(text_s_adet5.Text)
                    End If
                End If
            Catch

            End Try

            Dim sayim_top_anabirim As Decimal
            ' Example with koliici 12, box 1 = 2, unit 1 = 5 and box 2 = 1: (2 + 1) × 12 + 5 = 41
            ' units, the same figure hesapla shows as 3 boxes and 5 units.
            sayim_top_anabirim = ((sayim_kl1 + sayim_kl2 + sayim_kl3 + sayim_kl4 + sayim_kl5) * koliici) + sayim_ad1 + sayim_ad2 + sayim_ad3 + sayim_ad4 + sayim_ad5
            cod.Parameters.Add("@P1", SqlDbType.Decimal).Value = sayim_top_anabirim
            ' SAYIM_ADET and SAYIM_KOLI are always written as 0, and AKTARIM as false. The split
            ' per slot goes into KL1 to KL5 and AD1 to AD5.
            cod.Parameters.Add("@P2", SqlDbType.Decimal).Value = 0
            cod.Parameters.Add("@P3", SqlDbType.Decimal).Value = 0
            cod.Parameters.Add("@P4", SqlDbType.NVarChar).Value = urun_logref
            cod.Parameters.Add("@P5", SqlDbType.NVarChar).Value = gelen_ambar_no.ToString
            cod.Parameters.Add("@P6", SqlDbType.Decimal).Value = sayim_kl1
            cod.Parameters.Add("@P7", SqlDbType.Decimal).Value = sayim_kl2
            cod.Parameters.Add("@P8", SqlDbType.Decimal).Value = sayim_kl3
            cod.Parameters.Add("@P9", SqlDbType.Decimal).Value = sayim_kl4
            cod.Parameters.Add("@P10", SqlDbType.Decimal).Value = sayim_kl5
            cod.Parameters.Add("@P11", SqlDbType.Decimal).Value = sayim_ad1
            cod.Parameters.Add("@P12", SqlDbType.Decimal).Value = sayim_ad2
            cod.Parameters.Add("@P13", SqlDbType.Decimal).Value = sayim_ad3
            cod.Parameters.Add("@P14", SqlDbType.Decimal).Value = sayim_ad4
            cod.Parameters.Add("@P15", SqlDbType.Decimal).Value = sayim_ad5
            cod.Parameters.Add("@P16", SqlDbType.Bit).Value = 0
            ' The category comes from the combo, not from the product, so a product found by
            ' free-text search is stored under whichever category is selected. With no category
            ' selected this line throws, the catch below shows the error, and nothing has been
            ' deleted yet.
            cod.Parameters.Add("@P17", SqlDbType.NVarChar).Value = combo_kategori.SelectedItem.ToString
            cod.Parameters.Add("@P18", SqlDbType.Int).Value = gelen_sayimno
            cod.Parameters.Add("@P19", SqlDbType.NVarChar).Value = textBox_urunkod.Text
            cod.Parameters.Add("@P20", SqlDbType.NVarChar).Value = text_urunad.Text
            ' CARPAN keeps the multiplier that the stored total was computed with.
            cod.Parameters.Add("@P21", SqlDbType.Decimal).Value = koliici

            ' Deleting and then inserting keeps at most one row per product and run, which the
            ' first-row read in urunlistele relies on.
            Dim sayimsil As New SqlCeCommand()

            sayimsil.Connection = Frm_Menu.baglantim
            sayimsil.CommandText = "DELETE FROM TBL_DSONUSAYIM " & _
                      "WHERE SAYIMNO=@P1 AND URUN_LOGREF=@P2 "

            sayimsil.Parameters.Add("@P1", SqlDbType.Int).Value = gelen_sayimno
            sayimsil.Parameters.Add("@P2", SqlDbType.NVarChar).Value = urun_logref
            ' This runs only once every box check above has passed, just before the insert, so a
            ' refused save keeps the stored count.
            sayimsil.ExecuteNonQuery()
            cod.ExecuteNonQuery()
            ' The code is recorded only after both statements succeed, and that is what lets the
            ' load routines accept a different product next.
            sonkaydedilenkod = textBox_urunkod.Text
            ' Updates the visible row without a new query, using grid style positions: 3 total, 4
            ' status, 6 to 15 box and unit per slot. The row written is the one loaded for editing,
            ' even when the current cell has moved since.
            dataGrid_URUN.Item(duzenlenen_satirno, 3) = sayim_top_anabirim
            dataGrid_URUN.Item(duzenlenen_satirno, 4) = "Tamam Sayıldı."
            dataGrid_URUN.Item(duzenlenen_satirno, 6) = sayim_kl1
            dataGrid_URUN.Item(duzenlenen_satirno, 7) = sayim_ad1
            dataGrid_URUN.Item(duzenlenen_satirno, 8) = sayim_kl2
            dataGrid_URUN.Item(duzenlenen_satirno, 9) = sayim_ad2
            dataGrid_URUN.Item(duzenlenen_satirno, 10) = sayim_kl3
            dataGrid_URUN.Item(duzenlenen_satirno, 11) = sayim_ad3
            dataGrid_URUN.Item(duzenlenen_satirno, 12) = sayim_kl4
            dataGrid_URUN.Item(duzenlenen_satirno, 13) = sayim_ad4
            dataGrid_URUN.Item(duzenlenen_satirno, 14) = sayim_kl5
            dataGrid_URUN.Item(duzenlenen_satirno, 15) = sayim_ad5

        Catch ex As Exception
            MessageBox.Show("Hata Oluştu : " & ex.Message)
        End Try
        ' Runs after a completed save and after any error caught above, but not after a rejected
        ' box, which exits earlier. Clearing and focusing the search box gets it ready for the
        ' next scan or search.
        textBox_aranan.Text = ""
        tabControl1.SelectedIndex = 0
        textBox_aranan.Focus()
    End Sub

    Private Sub btn_guncelle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_guncelle.Click
        SayimKaydet()
    End Sub

    ''' <summary>
    ''' Turns the input panel on while any count box, or the count tab page, has focus, and the
    ''' handler below turns it off again when focus leaves. The search box has its own pair of
    ''' handlers.
    ''' </summary>
    Private Sub text_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabPage2.GotFocus, text_s_adet5.GotFocus, text_s_adet4.GotFocus, text_s_adet3.GotFocus, text_s_adet2.GotFocus, text_s_adet1.GotFocus, text_s_koli5.GotFocus, text_s_koli4.GotFocus, text_s_koli3.GotFocus, text_s_koli2.GotFocus, text_s_koli1.GotFocus
        ınputPanel1.Enabled = True
    End Sub

    Private Sub text_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabPage2.LostFocus, text_s_adet5.LostFocus, text_s_adet4.LostFocus, text_s_adet3.LostFocus, text_s_adet2.LostFocus, text_s_adet1.LostFocus, text_s_koli5.LostFocus, text_s_koli4.LostFocus, text_s_koli3.LostFocus, text_s_koli2.LostFocus, text_s_koli1.LostFocus
        ınputPanel1.Enabled = False
    End Sub

    ''' <summary>
    ''' Lists with the current search text as well. When text is present, the result combines
    ''' category, subcategory and text, unlike button1, where text ignores both combos.
    ''' </summary>
    Private Sub comboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboBox_altkategori.SelectedIndexChanged
        If combo_kategori.SelectedItem Is Nothing OrElse comboBox_altkategori.SelectedItem Is Nothing Then
            Exit Sub
        End If
        urunlistele(combo_kategori.SelectedItem.ToString, comboBox_altkategori.SelectedItem.ToString, textBox_aranan.Text, False)
    End Sub

    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button1.Click
        ' Empty search text lists the selected category and subcategory, while any text searches
        ' the whole table instead. Both combos need a selection, or nothing is listed.
        If textBox_aranan.Text = "" Then
            If combo_kategori.SelectedItem Is Nothing OrElse comboBox_altkategori.SelectedItem Is Nothing Then
                Exit Sub
            End If
            urunlistele(combo_kategori.SelectedItem.ToString, comboBox_altkategori.SelectedItem.ToString, textBox_aranan.Text, False)
        Else
            urunlistele("", "", textBox_aranan.Text, False)
        End If
    End Sub

    Private Sub textBox_aranan_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textBox_aranan.GotFocus
        ınputPanel1.Enabled = True
    End Sub

    Private Sub textBox_aranan_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textBox_aranan.LostFocus
        ınputPanel1.Enabled = False
    End Sub

    ''' <summary>
    ''' The scanned text replaces the search box and searches the whole table regardless of the
    ''' combos. barkodokuma is True, so a unique hit can be loaded automatically.
    ''' </summary>
    Private Sub brc_BarcodeReadEvent(ByVal sender As Object, ByVal bre As Intermec.DataCollection.BarcodeReadEventArgs)
        textBox_aranan.Text = bre.strDataBuffer
        urunlistele("", "", textBox_aranan.Text, True)


    End Sub

    ''' <summary>
    ''' Hands the reader, together with the handler the constructor attached, to
    ''' kutuphanem.OkuyucuyuKapat, then drops the reference.
    ''' </summary>
    Private Sub Frm_sayim_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        kutuphanem.OkuyucuyuKapat(brc, AddressOf brc_BarcodeReadEvent)
        brc = Nothing
    End Sub

    Private Sub combo_kategori_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub
    ''' <summary>
    ''' Refills the subcategory combo for the chosen category and lists the first subcategory.
    ''' Setting SelectedIndex below raises comboBox1_SelectedIndexChanged, which lists once more
    ''' with the search text included.
    ''' </summary>
    Private Sub combo_kategori_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo_kategori.SelectedIndexChanged
        comboBox_altkategori.Items.Clear()
        If combo_kategori.SelectedItem Is Nothing Then
            Exit Sub
        End If

        Dim marka_kod As String

        marka_kod = "SELECT SINIF FROM TBL_URUN  WHERE KATEGORI LIKE @P1 GROUP BY SINIF "

        Dim adapTer As SqlCeDataAdapter
        Dim stokds As DataTable
        adapTer = New SqlCeDataAdapter(marka_kod, Frm_Menu.baglantim)
        adapTer.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar, 4000).Value = combo_kategori.SelectedItem.ToString
        stokds = New DataTable()
        Try
            adapTer.Fill(stokds)
        Finally
            adapTer.SelectCommand.Dispose()
            adapTer.Dispose()
        End Try
        Dim foruz As Integer
        For foruz = 0 To stokds.Rows.Count - 1
            Try
                comboBox_altkategori.Items.Add(stokds.Rows(foruz).Item(0).ToString)
            Catch

            End Try
        Next
        Try
            comboBox_altkategori.SelectedIndex = 0
        Catch

        End Try
        urunlistele(combo_kategori.SelectedItem.ToString, comboBox_altkategori.SelectedItem.ToString, "", False)

    End Sub

    ''' <summary>
    ''' Opens the count tab without loading anything, so the entry boxes keep whichever product was
    ''' loaded last.
    ''' </summary>
    Private Sub buttonSayim_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonSayim.Click
        tabControl1.SelectedIndex = 1
    End Sub

    Private Sub tabControl1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tabControl1.KeyDown

    End Sub

    Private Sub Frm_Donemsayim_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.Enter Then
            If tabControl1.SelectedIndex = 1 Then
            End If
        End If
    End Sub

    Private Sub textBox_aranan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textBox_aranan.TextChanged

    End Sub

    Private Sub checkBoxSecimotobarkod_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxSecimotobarkod.CheckStateChanged

    End Sub

    Private Sub textBox_aranan_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles textBox_aranan.KeyPress


    End Sub

    ''' <summary>
    ''' Enter repeats a search with barkodokuma True, so typed text gets the same one-hit auto-load
    ''' as a scan. Empty text lists the combos' category and subcategory, also with auto-load.
    ''' </summary>
    Private Sub textBox_aranan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles textBox_aranan.KeyDown
        If e.KeyCode = Keys.Enter Then
            If textBox_aranan.Text = "" Then

                urunlistele(combo_kategori.SelectedItem.ToString, comboBox_altkategori.SelectedItem.ToString, textBox_aranan.Text, True)
            Else
                urunlistele("", "", textBox_aranan.Text, True)
            End If
        End If

    End Sub
End Class
