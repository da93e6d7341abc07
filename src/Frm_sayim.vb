''' <summary>
''' Lets a handheld user count the stock of one category in one warehouse and save the counts to a
''' local SQL Server Compact database. urunlistele loads the matching products from TBL_URUN and
''' joins each one with its saved TBL_SAYIM row, then binds the result to the grid. Picking a row
''' fills the count tab, where the user enters up to five box-and-unit pairs and hesapla shows the
''' difference against system stock. btn_guncelle replaces the product's saved count with a delete
''' and then an insert, and writes the new values back into the grid row. Searches come from the
''' text box or from the barcode reader, which the constructor sets up and the Closing handler
''' releases; the shared gelen_ fields must be set before the form loads, because they fix the
''' category and warehouse used by the queries.
''' </summary>
Public Class Frm_sayim
    ''' <summary>
    ''' Code of the selected product, copied from grid column 0 when the current cell changes.
    ''' </summary>
    Private urun_kodu As String
    ''' <summary>
    ''' Category pattern passed to LIKE in every product query and stored with each saved count. It
    ''' is not wrapped in %, so it matches exactly unless it carries its own wildcards.
    ''' </summary>
    Public Shared gelen_kategori As String
    ''' <summary>
    ''' Warehouse number. It picks which STOKn column is the system stock (table column 8 + n, so 1
    ''' gives STOK1 and 5 gives STOK5). As a string, it is also the DEPO key for reading, deleting
    ''' and inserting counts.
    ''' </summary>
    Public Shared gelen_ambar_no As Integer
    Public Shared gelen_ambar_kod As Integer
    ''' <summary>
    ''' Scanner whose BarcodeRead event feeds brc_BarcodeReadEvent. It is created in the constructor
    ''' and released in Frm_sayim_Closing.
    ''' </summary>
    Private brc As Intermec.DataCollection.BarcodeReader
    ''' <summary>
    ''' LOGICALREF of the product shown on the count tab, taken from grid column 17. The save
    ''' deletes and inserts under this URUN_LOGREF key.
    ''' </summary>
    Dim urun_logref As String
    Dim duzenlenen_satirno As Integer
    ''' <summary>
    ''' Units per box for the selected product. hesapla and the save multiply box counts by it, and
    ''' the stock split divides by it, so it has to be nonzero once a row is selected.
    ''' </summary>
    Dim koliici As Decimal
    ''' <summary>
    ''' System stock in base units for the selected row, kept for hesapla and for the FARK value
    ''' written after a save.
    ''' </summary>
    Dim sistem_stok As Decimal
    Dim listelenenurunsayisi As Integer

    ''' <summary>
    ''' Creates the barcode reader after the designer controls exist, then starts threaded reading
    ''' so that each scan raises BarcodeRead.
    ''' </summary>
    Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Any exception while creating or starting the reader is swallowed, so the form still
        ' opens and typed searches keep working.
        Try
            brc = New Intermec.DataCollection.BarcodeReader
            If Not brc Is Nothing Then
                AddHandler brc.BarcodeRead, AddressOf brc_BarcodeReadEvent
                brc.ThreadedRead(True)
            End If
        Catch
        End Try
        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Builds the product list shown in the grid: it fetches the products, appends count columns,
    ''' fills those columns per product from TBL_SAYIM, then binds and styles the grid. An empty
    ''' altkategori drops the SINIF filter and an empty aranan drops the text search, which gives
    ''' four query shapes. barkodokuma marks a call from the scanner, which may jump straight to the
    ''' count tab.
    ''' </summary>
    Private Sub urunlistele(ByVal stokkategori As String, ByVal altkategori As String, ByVal aranan As String, ByVal barkodokuma As Boolean)

        ' The shared connection is opened on demand and left open for later calls; only the Closed
        ' state triggers Open.
        If Frm_Menu.baglantim.State.ToString = "Closed" Then
            Frm_Menu.baglantim.Open()
        End If

        Dim DtUrunListe As New DataTable
        Dim dagg As SqlServerCe.SqlCeDataAdapter
        ' Not aranan <> "" is true only for an empty search string, so this branch lists the
        ' category without any text search.
        If Not aranan <> "" Then

            ' An empty altkategori lists every SINIF of the category; otherwise SINIF must match
            ' it as well.
            If Not altkategori <> "" Then
                dagg = New SqlServerCe.SqlCeDataAdapter("SELECT  UR.LOGICALREF, UR.KODU, UR.ADI, UR.KOLIICI, UR.BARKODU, UR.KATEGORI, UR.MARKA, UR.SINIF, UR.ALTKATEGORI,UR.STOK1,UR.STOK2,UR.STOK3,UR.STOK4,UR.STOK5 FROM TBL_URUN AS UR WHERE KATEGORI LIKE @P1  ORDER BY UR.KODU ", Frm_Menu.baglantim)
                dagg.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = stokkategori
            Else
                dagg = New SqlServerCe.SqlCeDataAdapter("SELECT  UR.LOGICALREF, UR.KODU, UR.ADI, UR.KOLIICI, UR.BARKODU, UR.KATEGORI, UR.MARKA, UR.SINIF, UR.ALTKATEGORI,UR.STOK1,UR.STOK2,UR.STOK3,UR.STOK4,UR.STOK5 FROM TBL_URUN AS UR WHERE KATEGORI LIKE @P1 AND SINIF LIKE @P2  ORDER BY UR.KODU ", Frm_Menu.baglantim)
                dagg.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = stokkategori
                dagg.SelectCommand.Parameters.Add("@P2", SqlDbType.NVarChar).Value = altkategori
            End If
        Else
            If Not altkategori <> "" Then
                ' A search matches code, name or either barcode anywhere in the text, so 'ab' is
                ' sent as '%ab%'. Rows whose KATEGORI contains YOK are listed besides the chosen
                ' category.
                dagg = New SqlServerCe.SqlCeDataAdapter("SELECT  UR.LOGICALREF, UR.KODU, UR.ADI, UR.KOLIICI, UR.BARKODU, UR.KATEGORI, UR.MARKA, UR.SINIF, UR.ALTKATEGORI,UR.STOK1,UR.STOK2,UR.STOK3,UR.STOK4,UR.STOK5 FROM TBL_URUN AS UR WHERE (KATEGORI LIKE @P1 OR KATEGORI LIKE'%YOK%') AND (KODU LIKE @P3 OR ADI  LIKE @P4 OR BARKODU  LIKE @P5 OR BARKODU2 LIKE @P6 )  ORDER BY UR.KODU ", Frm_Menu.baglantim)
                dagg.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = stokkategori
                dagg.SelectCommand.Parameters.Add("@P3", SqlDbType.NVarChar).Value = "%" & aranan & "%"
                dagg.SelectCommand.Parameters.Add("@P4", SqlDbType.NVarChar).Value = "%" & aranan & "%"
                dagg.SelectCommand.Parameters.Add("@P5", SqlDbType.NVarChar).Value = "%" & aranan & "%"
                dagg.SelectCommand.Parameters.Add("@P6", SqlDbType.NVarChar).Value = "%" & aranan & "%"
            Else
                dagg = New SqlServerCe.SqlCeDataAdapter("SELECT  UR.LOGICALREF, UR.KODU, UR.ADI, UR.KOLIICI, UR.BARKODU, UR.KATEGORI, UR.MARKA, UR.SINIF, UR.ALTKATEGORI,UR.STOK1,UR.STOK2,UR.STOK3,UR.STOK4,UR.STOK5 FROM TBL_URUN AS UR WHERE  (KATEGORI LIKE @P1 OR KATEGORI LIKE'%YOK%')  AND SINIF LIKE @P2 AND (KODU LIKE @P3 OR ADI  LIKE @P4 OR BARKODU  LIKE @P5  OR BARKODU2  LIKE @P6 ) ORDER BY UR.KODU ", Frm_Menu.baglantim)
                dagg.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = stokkategori
                dagg.SelectCommand.Parameters.Add("@P2", SqlDbType.NVarChar).Value = altkategori
                dagg.SelectCommand.Parameters.Add("@P3", SqlDbType.NVarChar).Value = "%" & aranan & "%"
                dagg.SelectCommand.Parameters.Add("@P4", SqlDbType.NVarChar).Value = "%" & aranan & "%"
                dagg.SelectCommand.Parameters.Add("@P5", SqlDbType.NVarChar).Value = "%" & aranan & "%"
                dagg.SelectCommand.Parameters.Add("@P6", SqlDbType.NVarChar).Value = "%" & aranan & "%"
            End If
        End If
        dagg.SelectCommand.Prepare()
        ' Each adapter and its command are disposed in Finally even when Fill throws; the
        ' exception still reaches the caller.
        Try
            dagg.Fill(DtUrunListe)
        Finally
            dagg.SelectCommand.Dispose()
            dagg.Dispose()
        End Try

        ' The appended columns follow the 14 selected ones, so by position STOK_ANABIRIM is 14,
        ' SAYIM_ANABIRIM 15, SAYIM_KL1..KL5 16-20, SAYIM_AD1..AD5 21-25 and FARK 26. The loop
        ' below writes them by these indexes, so the SELECT list and this order must stay in step.
        DtUrunListe.Columns.Add("STOK_ANABIRIM", Type.GetType("System.Double"))

        ' These columns are added without a type, so they are string columns. That lets them take
        ' a number, an empty string or the not-counted marker.
        DtUrunListe.Columns.Add("SAYIM_ANABIRIM")
        DtUrunListe.Columns.Add("SAYIM_KL1")
        DtUrunListe.Columns.Add("SAYIM_KL2")
        DtUrunListe.Columns.Add("SAYIM_KL3")
        DtUrunListe.Columns.Add("SAYIM_KL4")
        DtUrunListe.Columns.Add("SAYIM_KL5")

        DtUrunListe.Columns.Add("SAYIM_AD1")
        DtUrunListe.Columns.Add("SAYIM_AD2")

        DtUrunListe.Columns.Add("SAYIM_AD3")
        DtUrunListe.Columns.Add("SAYIM_AD4")
        DtUrunListe.Columns.Add("SAYIM_AD5")
        DtUrunListe.Columns.Add("FARK")

        Dim t As Integer = 0

        ' Runs one TBL_SAYIM query per listed product, so a long list costs as many round trips.
        While t <= DtUrunListe.Rows.Count - 1

            ' Local variable that shadows the field of the same name; the field holding the
            ' selected product is not touched here.
            Dim urun_logref As String = DtUrunListe.Rows(t)(0).ToString
            ' Copies the stock of the chosen warehouse: with gelen_ambar_no = 3, index 11 is
            ' STOK3.
            DtUrunListe.Rows(t)(14) = DtUrunListe.Rows(t)(8 + gelen_ambar_no)

            ' Only the first returned row is read. Saving deletes before inserting, which keeps
            ' one count per product and warehouse.
            Dim daggsayim As New SqlServerCe.SqlCeDataAdapter("SELECT SAYIM_ANABRM_TOP,SAYIM_KL1,SAYIM_KL2,SAYIM_KL3,SAYIM_KL4,SAYIM_KL5,SAYIM_AD1,SAYIM_AD2,SAYIM_AD3,SAYIM_AD4,SAYIM_AD5 FROM TBL_SAYIM WHERE URUN_LOGREF=@P1 AND DEPO=@P2", Frm_Menu.baglantim)
            daggsayim.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = urun_logref
            daggsayim.SelectCommand.Parameters.Add("@P2", SqlDbType.NVarChar).Value = gelen_ambar_no.ToString
            Dim dtst As New DataTable
            daggsayim.SelectCommand.Prepare()
            Try
                daggsayim.Fill(dtst)
            Finally
                daggsayim.SelectCommand.Dispose()
                daggsayim.Dispose()
            End Try

            If dtst.Rows.Count > 0 Then

                ' The total is stored as a grouped integer string. If it cannot convert, for
                ' example when it is DBNull, the raw value is stored instead.
                Try
                    DtUrunListe.Rows(t)(15) = Convert.ToInt32(dtst.Rows(0)(0)).ToString("N0")
                Catch
                    DtUrunListe.Rows(t)(15) = dtst.Rows(0)(0)
                End Try

                DtUrunListe.Rows(t)(16) = dtst.Rows(0)(1)
                DtUrunListe.Rows(t)(17) = dtst.Rows(0)(2)
                DtUrunListe.Rows(t)(18) = dtst.Rows(0)(3)
                DtUrunListe.Rows(t)(19) = dtst.Rows(0)(4)
                DtUrunListe.Rows(t)(20) = dtst.Rows(0)(5)

                DtUrunListe.Rows(t)(21) = dtst.Rows(0)(6)
                DtUrunListe.Rows(t)(22) = dtst.Rows(0)(7)
                DtUrunListe.Rows(t)(23) = dtst.Rows(0)(8)
                DtUrunListe.Rows(t)(24) = dtst.Rows(0)(9)
                DtUrunListe.Rows(t)(25) = dtst.Rows(0)(10)

                Try
                    ' FARK is the count minus system stock: a count of 41 against stock 30 gives
                    ' 11, and a shortage gives a negative number. Both sides are parsed back from
                    ' strings, and any parse failure stores 0.
                    DtUrunListe.Rows(t)(26) = (Convert.ToDouble(DtUrunListe.Rows(t)(15).ToString()) - Convert.ToDouble(DtUrunListe.Rows(t)(14).ToString())).ToString("N0")
                Catch
                    DtUrunListe.Rows(t)(26) = 0
                End Try
            Else
                ' A product with no saved count gets empty count cells and the 'Sayılmadı.' marker
                ' in FARK instead of a number.
                DtUrunListe.Rows(t)(15) = ""
                DtUrunListe.Rows(t)(16) = ""
                DtUrunListe.Rows(t)(17) = ""
                DtUrunListe.Rows(t)(18) = ""
                DtUrunListe.Rows(t)(19) = ""
                DtUrunListe.Rows(t)(20) = ""

                DtUrunListe.Rows(t)(21) = ""
                DtUrunListe.Rows(t)(22) = ""
                DtUrunListe.Rows(t)(23) = ""
                DtUrunListe.Rows(t)(24) = ""
                DtUrunListe.Rows(t)(25) = ""
                DtUrunListe.Rows(t)(26) = "Sayılmadı."

            End If

            t = t + 1
        End While
        ' Each call replaces the grid's data source with the new table; listelenenurunsayisi keeps
        ' its row count.
        dataGrid_URUN.DataSource = DtUrunListe
        listelenenurunsayisi = DtUrunListe.Rows.Count

        Try
            ' The order in which column styles are added fixes the grid positions that
            ' dataGrid_URUN_CurrentCellChanged reads and btn_guncelle_Click writes: 0 KODU, 2
            ' KOLIICI, 3 stock, 4 count total, 5 FARK, 7-16 box/unit pairs. Reordering these
            ' blocks breaks both methods.
            Dim myDatagridTableStyle As New DataGridTableStyle()

            dataGrid_URUN.TableStyles.Clear()

            Dim kodu As New DataGridTextBoxColumn
            kodu.MappingName = "KODU"
            kodu.HeaderText = "Kodu"
            kodu.Width = 75
            myDatagridTableStyle.GridColumnStyles.Add(kodu)

            Dim adi As New DataGridTextBoxColumn
            adi.MappingName = "ADI"
            adi.HeaderText = "Ürün Adı"
            adi.Width = 280
            myDatagridTableStyle.GridColumnStyles.Add(adi)

            Dim krtsi As New DataGridTextBoxColumn
            krtsi.MappingName = "KOLIICI"
            krtsi.Format = "N0"
            krtsi.Width = 27
            krtsi.HeaderText = "K.İçi"
            myDatagridTableStyle.GridColumnStyles.Add(krtsi)

            Dim stokanbrm As New DataGridTextBoxColumn
            stokanbrm.MappingName = "STOK_ANABIRIM"
            stokanbrm.Format = "N0"
            stokanbrm.Width = 35
            stokanbrm.HeaderText = "Stok A."
            myDatagridTableStyle.GridColumnStyles.Add(stokanbrm)

            Dim sayanbrm As New DataGridTextBoxColumn
            sayanbrm.MappingName = "SAYIM_ANABIRIM"
            sayanbrm.Format = "N0"
            sayanbrm.Width = 35
            sayanbrm.HeaderText = "Sayım T."
            myDatagridTableStyle.GridColumnStyles.Add(sayanbrm)

            Dim fark As New DataGridTextBoxColumn
            fark.MappingName = "FARK"
            fark.Format = "N0"
            fark.HeaderText = "Fark"
            myDatagridTableStyle.GridColumnStyles.Add(fark)

            Dim barkodu As New DataGridTextBoxColumn
            barkodu.MappingName = "BARKODU"
            barkodu.HeaderText = "Adet Barkodu"
            barkodu.Width = 100
            myDatagridTableStyle.GridColumnStyles.Add(barkodu)

            Dim s_kl_1 As New DataGridTextBoxColumn
            s_kl_1.MappingName = "SAYIM_KL1"
            s_kl_1.Format = "N0"
            s_kl_1.HeaderText = "Say1 Kl"
            s_kl_1.Width = 40
            myDatagridTableStyle.GridColumnStyles.Add(s_kl_1)

            Dim s_ad_1 As New DataGridTextBoxColumn
            s_ad_1.MappingName = "SAYIM_AD1"
            s_ad_1.Format = "N0"
            s_ad_1.HeaderText = "Say1 Ad"
            s_ad_1.Width = 40
            myDatagridTableStyle.GridColumnStyles.Add(s_ad_1)

            Dim s_kl_2 As New DataGridTextBoxColumn
            s_kl_2.MappingName = "SAYIM_KL2"
            s_kl_2.Format = "N0"
            s_kl_2.HeaderText = "Say2 Kl"
            s_kl_2.Width = 40
            myDatagridTableStyle.GridColumnStyles.Add(s_kl_2)

            Dim s_ad_2 As New DataGridTextBoxColumn
            s_ad_2.MappingName = "SAYIM_AD2"
            s_ad_2.Format = "N0"
            s_ad_2.HeaderText = "Say2 Ad"
            s_ad_2.Width = 40
            myDatagridTableStyle.GridColumnStyles.Add(s_ad_2)

            Dim s_kl_3 As New DataGridTextBoxColumn
            s_kl_3.MappingName = "SAYIM_KL3"
            s_kl_3.Format = "N0"
            s_kl_3.HeaderText = "Say3 Kl"
            s_kl_3.Width = 40
            myDatagridTableStyle.GridColumnStyles.Add(s_kl_3)

            Dim s_ad_3 As New DataGridTextBoxColumn
            s_ad_3.MappingName = "SAYIM_AD3"
            s_ad_3.Format = "N0"
            s_ad_3.HeaderText = "Say3 Ad"
            s_ad_3.Width = 40
            myDatagridTableStyle.GridColumnStyles.Add(s_ad_3)

            Dim s_kl_4 As New DataGridTextBoxColumn
            s_kl_4.MappingName = "SAYIM_KL4"
            s_kl_4.Format = "N0"
            s_kl_4.HeaderText = "Say4 Kl"
            s_kl_4.Width = 40
            myDatagridTableStyle.GridColumnStyles.Add(s_kl_4)

            Dim s_ad_4 As New DataGridTextBoxColumn
            s_ad_4.MappingName = "SAYIM_AD4"
            s_ad_4.Format = "N0"
            s_ad_4.HeaderText = "Say4 Ad"
            s_ad_4.Width = 40
            myDatagridTableStyle.GridColumnStyles.Add(s_ad_4)


            Dim s_kl_5 As New DataGridTextBoxColumn
            s_kl_5.MappingName = "SAYIM_KL5"
            s_kl_5.Format = "N0"
            s_kl_5.HeaderText = "Say5 Kl"
            s_kl_5.Width = 40
            myDatagridTableStyle.GridColumnStyles.Add(s_kl_5)

            Dim s_ad_5 As New DataGridTextBoxColumn
            s_ad_5.MappingName = "SAYIM_AD5"
            s_ad_5.Format = "N0"
            s_ad_5.HeaderText = "Say5 Ad"
            s_ad_5.Width = 40
            myDatagridTableStyle.GridColumnStyles.Add(s_ad_5)

            Dim logref As New DataGridTextBoxColumn
            logref.MappingName = "LOGICALREF"
            logref.HeaderText = "Logicalref"
            myDatagridTableStyle.GridColumnStyles.Add(logref)

            dataGrid_URUN.TableStyles.Add(myDatagridTableStyle)

            ' Moving to row 0 raises CurrentCellChanged, which loads the first product into the
            ' count tab fields. A failure here is ignored.
            If DtUrunListe.Rows.Count > 0 Then
                Try
                    dataGrid_URUN.CurrentCell = New DataGridCell(0, 1)
                Catch
                End Try
            End If

            ' When a scan narrows the list to exactly one product and the auto-select box is
            ' ticked, the count tab opens on that product; zero or several matches stay on the
            ' list.
            If barkodokuma = True Then
                If checkBoxSecimotobarkod.Checked = True Then
                    Try
                        If DtUrunListe.Rows.Count = 1 Then
                            dataGrid_URUN.CurrentCell = New DataGridCell(0, 1)
                            tabControl1.SelectedIndex = 1
                        End If
                    Catch
                    End Try
                End If
            End If

        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Chooses the keyboard input method, fills the subcategory combo with the SINIF values of
    ''' gelen_kategori, then lists the products of the first subcategory.
    ''' </summary>
    Private Sub Frm_sayim_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'input panel kodları
        Dim objInputMethod As Microsoft.WindowsCE.Forms.InputMethod
        ' Selects the input method named Keyboard; if no method has that name, the current one
        ' stays.
        For Each objInputMethod In ınputPanel1.InputMethods
            If objInputMethod.Name = "Keyboard" Then
                ınputPanel1.CurrentInputMethod = objInputMethod
            End If
        Next

        If Frm_Menu.baglantim.State.ToString = "Closed" Then
            Frm_Menu.baglantim.Open()
        End If

        ' GROUP BY gives one combo entry per distinct SINIF value.
        Dim dagg As New SqlServerCe.SqlCeDataAdapter("SELECT SINIF FROM TBL_URUN " & " WHERE KATEGORI LIKE @P1 GROUP BY SINIF ", Frm_Menu.baglantim)
        dagg.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_kategori
        Dim dtst As New DataTable
        Try
            dagg.Fill(dtst)
        Finally
            dagg.SelectCommand.Dispose()
            dagg.Dispose()
        End Try

        Dim t As Integer = 0
        ' An item that fails to add is skipped and the remaining items still load.
        While t < dtst.Rows.Count
            Try
                comboBox_altkategori.Items.Add(dtst.Rows(t)(0).ToString)
            Catch
            End Try
            t = t + 1
        End While
        Try
            ' Selecting index 0 raises SelectedIndexChanged, whose handler lists the products with
            ' the current search text. The call below then lists them again with an empty search.
            comboBox_altkategori.SelectedIndex = 0
        Catch

        End Try
        urunlistele(gelen_kategori, comboBox_altkategori.SelectedItem.ToString, "", False)

    End Sub

    ''' <summary>
    ''' Copies the selected grid row into the count tab: the product fields, the system stock split
    ''' into boxes and units, and the five saved box/unit pairs, then recalculates the difference.
    ''' It also sets koliici, sistem_stok and urun_logref, which hesapla and the save depend on.
    ''' </summary>
    Private Sub dataGrid_URUN_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dataGrid_URUN.CurrentCellChanged

        duzenlenen_satirno = dataGrid_URUN.CurrentCell.RowNumber()

        ' Indexes here are grid column style positions, not DataTable column positions. For
        ' example, 17 is LOGICALREF in the grid, while column 17 of the table is SAYIM_KL2.
        textBox_urunkod.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 0).ToString
        text_urunad.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 1).ToString

        urun_logref = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 17).ToString

        text_barkod.Text = "Barkodu : " + dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 6).ToString
        urun_kodu = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 0).ToString

        ' A stock cell that does not convert, such as an empty one, counts as 0.
        Dim sisstok As Decimal
        Try
            sisstok = Convert.ToDecimal(dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 3).ToString)
        Catch
            sisstok = 0
        End Try

        koliici = Convert.ToDecimal(dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 2).ToString)
        ' Splits stock into whole boxes and leftover units: stock 30 at 12 per box gives 2.5,
        ' shown as 2 boxes and round(0.5 × 12) = 6 units. Negative stock is split on its absolute
        ' value and both parts get a minus sign, so -30 shows -2 and -6.
        Dim sisstokkoli As Decimal = Convert.ToDecimal(sisstok / koliici)
        sistem_stok = sisstok
        If sisstok >= 0 Then
            text_sistem_stok_kl.Text = (Decimal.Floor(sisstokkoli)).ToString
            Dim mystr As String = Decimal.Round((sisstokkoli - Decimal.Floor(sisstokkoli)) * koliici, 0).ToString
            text_sistem_stok_ade.Text = mystr
        Else
            sisstokkoli = sisstokkoli * -1
            text_sistem_stok_kl.Text = "-" + (Decimal.Floor(sisstokkoli)).ToString

            Dim mystr As String = Decimal.Round((sisstokkoli - Decimal.Floor(sisstokkoli)) * koliici, 0).ToString
            text_sistem_stok_ade.Text = "-" + mystr

        End If

        ' Each assignment raises that box's TextChanged handler and so hesapla; the explicit call
        ' at the end runs once all ten boxes hold the new row's values.
        text_s_koli1.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 7).ToString
        text_s_adet1.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 8).ToString

        text_s_koli2.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 9).ToString
        text_s_adet2.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 10).ToString

        text_s_koli3.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 11).ToString
        text_s_adet3.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 12).ToString
        text_s_koli4.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 13).ToString
        text_s_adet4.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 14).ToString

        text_s_koli5.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 15).ToString
        text_s_adet5.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 16).ToString

        hesapla()

    End Sub

    ''' <summary>
    ''' Opens a new main menu form before closing this one.
    ''' </summary>
    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3.Click
        Dim ana_menus As New Frm_Menu
        ana_menus.Show()
        Me.Close()

    End Sub

    Private Sub menuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Converts each of the five box/unit pairs to base units (boxes × koliici + units) and sums
    ''' them. It then shows the difference from sistem_stok as whole boxes in text_farkkl and
    ''' leftover units in text_farkadet.
    ''' </summary>
    Private Sub hesapla()

        Dim tumsayimkoli1 As Decimal = 0
        Dim tumsayimkoli2 As Decimal = 0
        Dim tumsayimkoli3 As Decimal = 0
        Dim tumsayimkoli4 As Decimal = 0
        Dim tumsayimkoli5 As Decimal = 0

        ' A field that does not convert is cleared and counts as 0. Clearing it raises its
        ' TextChanged, which calls hesapla again with the field now empty.
        Try
            tumsayimkoli1 = Convert.ToDecimal(text_s_koli1.Text) * koliici
        Catch
            tumsayimkoli1 = 0
            text_s_koli1.Text = ""
        End Try
        Try
            tumsayimkoli1 = tumsayimkoli1 + Convert.ToDecimal(text_s_adet1.Text)
        Catch
            text_s_adet1.Text = ""
        End Try

        Try
            tumsayimkoli2 = Convert.ToDecimal(text_s_koli2.Text) * koliici
        Catch
            tumsayimkoli2 = 0
            text_s_koli2.Text = ""
        End Try
        Try
            tumsayimkoli2 = tumsayimkoli2 + Convert.ToDecimal(text_s_adet2.Text)
        Catch
            text_s_adet2.Text = ""
        End Try

        Try
            tumsayimkoli3 = Convert.ToDecimal(text_s_koli3.Text) * koliici
        Catch
            tumsayimkoli3 = 0
            text_s_koli3.Text = ""
        End Try
        Try
            tumsayimkoli3 = tumsayimkoli3 + Convert.ToDecimal(text_s_adet3.Text)
        Catch
            text_s_adet3.Text = ""
        End Try

        Try
            tumsayimkoli4 = Convert.ToDecimal(text_s_koli4.Text) * koliici
        Catch
            tumsayimkoli4 = 0
            text_s_koli4.Text = ""
        End Try
        Try
            tumsayimkoli4 = tumsayimkoli4 + Convert.ToDecimal(text_s_adet4.Text)
        Catch
            text_s_adet4.Text = ""
        End Try

        Try
            tumsayimkoli5 = Convert.ToDecimal(text_s_koli5.Text) * koliici
        Catch
            tumsayimkoli5 = 0
            text_s_koli5.Text = ""
        End Try
        Try
            tumsayimkoli5 = tumsayimkoli5 + Convert.ToDecimal(text_s_adet5.Text)
        Catch
            text_s_adet5.Text = ""
        End Try

        ' At 12 per box, stock 30 and a count of 14 give 16/12 = 1.333, shown as -1 boxes and -4
        ' units, matching the negative FARK of a shortage. A count of 40 gives -10/12, flipped to
        ' 0.833 and shown as 0 boxes and 10 units. Equal values take the Else branch and show -0
        ' and -0.
        Dim sayimfarkiadetkoli As Decimal = (sistem_stok - (tumsayimkoli1 + tumsayimkoli2 + tumsayimkoli3 + tumsayimkoli4 + tumsayimkoli5)) / koliici
        If sistem_stok < (tumsayimkoli1 + tumsayimkoli2 + tumsayimkoli3 + tumsayimkoli4 + tumsayimkoli5) Then
            sayimfarkiadetkoli = sayimfarkiadetkoli * -1
            text_farkkl.Text = (Decimal.Floor(sayimfarkiadetkoli)).ToString

            Dim mystr As String = Decimal.Round((sayimfarkiadetkoli - Decimal.Floor(sayimfarkiadetkoli)) * koliici, 0).ToString
            text_farkadet.Text = mystr
        Else
            text_farkkl.Text = "-" + (Decimal.Floor(sayimfarkiadetkoli)).ToString
            Dim mystr As String = Decimal.Round((sayimfarkiadetkoli - Decimal.Floor(sayimfarkiadetkoli)) * koliici, 0).ToString
            text_farkadet.Text = "-" + mystr
        End If

    End Sub


    ''' <summary>
    ''' Empty text recalculates at once, because an empty field counts as 0. Text that IsNumeric
    ''' rejects shows a warning and leaves the previous difference on screen.
    ''' </summary>
    Private Sub text_s_koli1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles text_s_koli1.TextChanged
        If text_s_koli1.Text = "" OrElse text_s_koli1.Text Is Nothing Then
        Else
            If IsNumeric(text_s_koli1.Text) = False Then
                MessageBox.Show("Sayım Kl 1 Değer Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        End If
        hesapla()

    End Sub

    ''' <summary>
    ''' Same check as the first box field, applied to the second box field.
    ''' </summary>
    Private Sub text_s_koli2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles text_s_koli2.TextChanged
        If text_s_koli2.Text = "" OrElse text_s_koli2.Text Is Nothing Then
        Else
            If IsNumeric(text_s_koli2.Text) = False Then
                MessageBox.Show("Sayım Kl 2 Değer Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Exit Sub

            End If
        End If
        hesapla()

    End Sub


    ''' <summary>
    ''' Same check for the third box field; only integer text or an empty box triggers a
    ''' recalculation.
    ''' </summary>
    Private Sub text_s_koli3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles text_s_koli3.TextChanged
        If text_s_koli3.Text = "" OrElse text_s_koli3.Text Is Nothing Then
        Else
            If IsNumeric(text_s_koli3.Text) = False Then

                MessageBox.Show("Sayım Kl 3 Değer Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Exit Sub

            End If
        End If
        hesapla()
    End Sub

    ''' <summary>
    ''' Same check for the fourth box field.
    ''' </summary>
    Private Sub text_s_koli4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles text_s_koli4.TextChanged
        If text_s_koli4.Text = "" OrElse text_s_koli4.Text Is Nothing Then

        Else
            If IsNumeric(text_s_koli4.Text) = False Then

                MessageBox.Show("Sayım Kl 4 Değer Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Exit Sub

            End If
        End If
        hesapla()
    End Sub

    ''' <summary>
    ''' Same check for the fifth box field.
    ''' </summary>
    Private Sub text_s_koli5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles text_s_koli5.TextChanged
        If text_s_koli5.Text = "" OrElse text_s_koli5.Text Is Nothing Then

        Else
            If IsNumeric(text_s_koli5.Text) = False Then

                MessageBox.Show("Sayım Kl 5 Değer Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Exit Sub

            End If
        End If
        hesapla()
    End Sub

    ''' <summary>
    ''' The unit fields use the same check; an empty unit field adds nothing to the total.
    ''' </summary>
    Private Sub text_s_adet1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles text_s_adet1.TextChanged
        If text_s_adet1.Text = "" OrElse text_s_adet1.Text Is Nothing Then

        Else
            If IsNumeric(text_s_adet1.Text) = False Then

                MessageBox.Show("Sayım Adet 1 Değer Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Exit Sub

            End If
        End If
        hesapla()
    End Sub

    Private Sub text_s_adet2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles text_s_adet2.TextChanged
        If text_s_adet2.Text = "" OrElse text_s_adet2.Text Is Nothing Then

        Else
            If IsNumeric(text_s_adet2.Text) = False Then

                MessageBox.Show("Sayım Adet 2 Değer Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Exit Sub

            End If
        End If
        hesapla()
    End Sub

    Private Sub text_s_adet3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles text_s_adet3.TextChanged
        If text_s_adet3.Text = "" OrElse text_s_adet3.Text Is Nothing Then

        Else
            If IsNumeric(text_s_adet3.Text) = False Then

                MessageBox.Show("Sayım Adet 3 Değer Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Exit Sub

            End If
        End If
        hesapla()
    End Sub
    Private Sub text_s_adet4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles text_s_adet4.TextChanged
        If text_s_adet4.Text = "" OrElse text_s_adet4.Text Is Nothing Then

        Else
            If IsNumeric(text_s_adet4.Text) = False Then

                MessageBox.Show("Sayım Adet 4 Değer Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Exit Sub

            End If
        End If
        hesapla()
    End Sub

    Private Sub text_s_adet5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles text_s_adet5.TextChanged
        If text_s_adet5.Text = "" OrElse text_s_adet5.Text Is Nothing Then

        Else
            If IsNumeric(text_s_adet5.Text) = False Then

                MessageBox.Show("Sayım Adet 5 Değer Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Exit Sub

            End If
        End If
        hesapla()
    End Sub

    ''' <summary>
    ''' Accepts only what Integer.Parse accepts: digits with an optional sign and surrounding
    ''' spaces. A value with a decimal part such as 1.5 is refused, and so is a number outside the
    ''' Int32 range. As a form member, it hides the Visual Basic IsNumeric function for calls made
    ''' inside this class.
    ''' </summary>
    Public Function IsNumeric(ByVal strDeger As String) As Boolean
        Try
            Integer.Parse(strDeger)
        Catch
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Saves the count tab for the selected product. It validates all ten fields, stores the
    ''' base-unit total together with each pair, replaces any earlier count for the same product and
    ''' warehouse, then updates the grid row and returns to the list.
    ''' </summary>
    Private Sub btn_guncelle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_guncelle.Click

        If Frm_Menu.baglantim.State.ToString = "Closed" Then
            Frm_Menu.baglantim.Open()
        End If

        Try '''''''''''''''''''sayim kayıt alanı

            Dim command As New SqlServerCe.SqlCeCommand
            command.CommandText = "INSERT INTO TBL_SAYIM (SAYIM_ANABRM_TOP,SAYIM_ADET,SAYIM_KOLI,URUN_LOGREF,DEPO,SAYIM_KL1,SAYIM_KL2,SAYIM_KL3,SAYIM_KL4,SAYIM_KL5,SAYIM_AD1,SAYIM_AD2,SAYIM_AD3,SAYIM_AD4,SAYIM_AD5,AKTARIM,KATEGORI)"
            command.CommandText = command.CommandText + " VALUES(@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11,@P12,@P13,@P14,@P15,@P16,@P17)"
            command.Connection = Frm_Menu.baglantim

            Dim kutu_adet_1 As Decimal = 0
            Dim kutu_adet_2 As Decimal = 0
            Dim kutu_adet_3 As Decimal = 0
            Dim kutu_adet_4 As Decimal = 0
            Dim kutu_adet_5 As Decimal = 0

            Dim ad_adet_1 As Decimal = 0
            Dim ad_adet_2 As Decimal = 0
            Dim ad_adet_3 As Decimal = 0
            Dim ad_adet_4 As Decimal = 0
            Dim ad_adet_5 As Decimal = 0
            Try
                ' An empty field stays 0. A non-integer field shows a warning and leaves the
                ' method before any database change and without switching tabs.
                If text_s_koli1.Text = "" OrElse text_s_koli1.Text Is Nothing Then
                Else
                    If IsNumeric(text_s_koli1.Text) = False Then
                        MessageBox.Show("Sayım Kl 1 Değeri Hatalı Kayıt Edilemez!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        kutu_adet_1 = Convert.ToDecimal(text_s_koli1.Text)
                    End If
                End If
            Catch

            End Try
            Try
                If text_s_koli2.Text = "" OrElse text_s_koli2.Text Is Nothing Then
                Else
                    If IsNumeric(text_s_koli2.Text) = False Then
                        MessageBox.Show("Sayım Kl 2 Değeri Hatalı Kayıt Edilemez!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        kutu_adet_2 = Convert.ToDecimal(text_s_koli2.Text)
                    End If
                End If
            Catch

            End Try
            Try
                If text_s_koli3.Text = "" OrElse text_s_koli3.Text Is Nothing Then
                Else
                    If IsNumeric(text_s_koli3.Text) = False Then
                        MessageBox.Show("Sayım Kl 3 Değeri Hatalı Kayıt Edilemez!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        kutu_adet_3 = Convert.ToDecimal(text_s_koli3.Text)
                    End If
                End If
            Catch

            End Try
            Try
                If text_s_koli4.Text = "" OrElse text_s_koli4.Text Is Nothing Then
                Else
                    If IsNumeric(text_s_koli4.Text) = False Then
                        MessageBox.Show("Sayım Kl 4 Değeri Hatalı Kayıt Edilemez!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        kutu_adet_4 = Convert.ToDecimal(text_s_koli4.Text)
                    End If
                End If
            Catch

            End Try
            Try
                If text_s_koli5.Text = "" OrElse text_s_koli5.Text Is Nothing Then
                Else
                    If IsNumeric(text_s_koli5.Text) = False Then
                        MessageBox.Show("Sayım Kl 5 Değeri Hatalı Kayıt Edilemez!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        kutu_adet_5 = Convert.ToDecimal(text_s_koli5.Text)
                    End If
                End If
            Catch

            End Try

            Try
                If text_s_adet1.Text = "" OrElse text_s_adet1.Text Is Nothing Then
                Else
                    If IsNumeric(text_s_adet1.Text) = False Then
                        MessageBox.Show("Sayım Adet 1 Değeri Hatalı Kayıt Edilemez!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        ad_adet_1 = Convert.ToDecimal(text_s_adet1.Text)
                    End If
                End If
            Catch

            End Try
            Try
                If text_s_adet2.Text = "" OrElse text_s_adet2.Text Is Nothing Then
                Else
                    If IsNumeric(text_s_adet2.Text) = False Then
                        MessageBox.Show("Sayım Adet 2 Değeri Hatalı Kayıt Edilemez!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        ad_adet_2 = Convert.ToDecimal(text_s_adet2.Text)
                    End If
                End If
            Catch

            End Try
            Try
                If text_s_adet3.Text = "" OrElse text_s_adet3.Text Is Nothing Then
                Else
                    If IsNumeric(text_s_adet3.Text) = False Then
                        MessageBox.Show("Sayım Adet 3 Değeri Hatalı Kayıt Edilemez!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        ad_adet_3 = Convert.ToDecimal(text_s_adet3.Text)
                    End If
                End If
            Catch

            End Try
            Try
                If text_s_adet4.Text = "" OrElse text_s_adet4.Text Is Nothing Then
                Else
                    If IsNumeric(text_s_adet4.Text) = False Then
                        MessageBox.Show("Sayım Adet 4 Değeri Hatalı Kayıt Edilemez!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        ad_adet_4 = Convert.ToDecimal(text_s_adet4.Text)
                    End If
                End If
            Catch

            End Try
            Try
                If text_s_adet5.Text = "" OrElse text_s_adet5.Text Is Nothing Then
                Else
                    If IsNumeric(text_s_adet5.Text) = False Then
                        MessageBox.Show("Sayım Adet 5 Değeri Hatalı Kayıt Edilemez!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        ad_adet_5 = Convert.ToDecimal(text_s_adet5.Text)
                    End If
                End If
            Catch

            End Try
            ' Total in base units: at 12 per box, boxes 2 and 1 with units 5 give (2 + 1) × 12 + 5
            ' = 41.
            Dim anabirimtoplam As Decimal = (kutu_adet_1 + kutu_adet_2 + kutu_adet_3 + kutu_adet_4 + kutu_adet_5) * koliici + ad_adet_1 + ad_adet_2 + ad_adet_3 + ad_adet_4 + ad_adet_5

            command.Parameters.Add("@P1", SqlDbType.Decimal).Value = anabirimtoplam
            ' SAYIM_ADET and SAYIM_KOLI are stored as 0, since the breakdown goes into the KL and
            ' AD columns; AKTARIM is stored as 0 (false).
            command.Parameters.Add("@P2", SqlDbType.Decimal).Value = 0
            command.Parameters.Add("@P3", SqlDbType.Decimal).Value = 0
            command.Parameters.Add("@P4", SqlDbType.NVarChar).Value = urun_logref
            command.Parameters.Add("@P5", SqlDbType.NVarChar).Value = gelen_ambar_no.ToString
            command.Parameters.Add("@P6", SqlDbType.Decimal).Value = kutu_adet_1
            command.Parameters.Add("@P7", SqlDbType.Decimal).Value = kutu_adet_2
            command.Parameters.Add("@P8", SqlDbType.Decimal).Value = kutu_adet_3
            command.Parameters.Add("@P9", SqlDbType.Decimal).Value = kutu_adet_4
            command.Parameters.Add("@P10", SqlDbType.Decimal).Value = kutu_adet_5
            command.Parameters.Add("@P11", SqlDbType.Decimal).Value = ad_adet_1
            command.Parameters.Add("@P12", SqlDbType.Decimal).Value = ad_adet_2
            command.Parameters.Add("@P13", SqlDbType.Decimal).Value = ad_adet_3
            command.Parameters.Add("@P14", SqlDbType.Decimal).Value = ad_adet_4
            command.Parameters.Add("@P15", SqlDbType.Decimal).Value = ad_adet_5
            command.Parameters.Add("@P16", SqlDbType.Bit).Value = 0
            command.Parameters.Add("@P17", SqlDbType.NVarChar).Value = gelen_kategori

            Dim commanddelet As New SqlServerCe.SqlCeCommand
            commanddelet.Connection = Frm_Menu.baglantim

            ' The delete runs only once every field check above has passed, just before the
            ' insert, so a refused save keeps the stored count. DEPO is matched as the string form
            ' of gelen_ambar_no, the same form used when reading and inserting.
            commanddelet.CommandText = "DELETE FROM TBL_SAYIM WHERE DEPO=@P1 AND URUN_LOGREF=@P2 "
            commanddelet.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_ambar_no.ToString
            commanddelet.Parameters.Add("@P2", SqlDbType.NVarChar).Value = urun_logref
            ' If the insert throws after the delete has run, the Catch below reports the message
            ' and the grid cells keep their old values.
            commanddelet.ExecuteNonQuery()
            command.ExecuteNonQuery()

            ' Grid positions 4 and 5 are the count total and FARK. FARK here is total minus system
            ' stock, the same sign urunlistele uses. Writing through the grid puts the values into
            ' the bound row, so the list shows them without reloading.
            dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 4) = anabirimtoplam
            dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 5) = anabirimtoplam - sistem_stok

            dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 7) = kutu_adet_1
            dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 8) = ad_adet_1

            dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 9) = kutu_adet_2
            dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 10) = ad_adet_2

            dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 11) = kutu_adet_3
            dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 12) = ad_adet_3

            dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 13) = kutu_adet_4
            dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 14) = ad_adet_4

            dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 15) = kutu_adet_5
            dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber(), 16) = ad_adet_5


        Catch ex As Exception
            MessageBox.Show("Hata Oluştu : " & ex.Message)
        End Try
        ' Reached after a successful save or a caught error, but not after a refused field, which
        ' leaves earlier through Exit Sub.
        tabControl1.SelectedIndex = 0


    End Sub

    ''' <summary>
    ''' Shows the soft input panel while a count field or the count tab has focus; text_LostFocus
    ''' hides it again.
    ''' </summary>
    Private Sub text_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles text_s_koli1.GotFocus, text_s_koli2.GotFocus, text_s_koli3.GotFocus, text_s_koli4.GotFocus, text_s_koli5.GotFocus, text_s_adet1.GotFocus, text_s_adet2.GotFocus, text_s_adet3.GotFocus, text_s_adet4.GotFocus, text_s_adet5.GotFocus, tabPage2.GotFocus
        ınputPanel1.Enabled = True
    End Sub

    Private Sub text_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles text_s_koli1.LostFocus, text_s_koli2.LostFocus, text_s_koli3.LostFocus, text_s_koli4.LostFocus, text_s_koli5.LostFocus, text_s_adet1.LostFocus, text_s_adet2.LostFocus, text_s_adet3.LostFocus, text_s_adet4.LostFocus, text_s_adet5.LostFocus, tabPage2.LostFocus
        ınputPanel1.Enabled = False
    End Sub

    ''' <summary>
    ''' Changing the subcategory lists again with the current search text, so both the SINIF filter
    ''' and the search apply.
    ''' </summary>
    Private Sub comboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboBox_altkategori.SelectedIndexChanged
        urunlistele(gelen_kategori, comboBox_altkategori.SelectedItem.ToString, textBox_aranan.Text, False)
    End Sub

    ''' <summary>
    ''' An empty search lists the selected subcategory. A non-empty search passes no subcategory, so
    ''' it covers the whole category plus the YOK rows.
    ''' </summary>
    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button1.Click
        If textBox_aranan.Text = "" Then
            urunlistele(gelen_kategori, comboBox_altkategori.SelectedItem.ToString, textBox_aranan.Text, False)
        Else
            urunlistele(gelen_kategori, "", textBox_aranan.Text, False)
        End If


    End Sub

    Private Sub textBox_aranan_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textBox_aranan.GotFocus
        ınputPanel1.Enabled = True
    End Sub

    Private Sub textBox_aranan_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textBox_aranan.LostFocus
        ınputPanel1.Enabled = False
    End Sub

    ''' <summary>
    ''' A scan becomes the search text and is listed without the subcategory filter. barkodokuma =
    ''' True lets a single match open the count tab when the auto-select box is ticked.
    ''' </summary>
    Private Sub brc_BarcodeReadEvent(ByVal sender As Object, ByVal bre As Intermec.DataCollection.BarcodeReadEventArgs)

        textBox_aranan.Text = bre.strDataBuffer
        urunlistele(gelen_kategori, "", textBox_aranan.Text, True)


    End Sub

    ''' <summary>
    ''' Passes the reader and the same handler that the constructor attached to
    ''' kutuphanem.OkuyucuyuKapat, then drops the reference.
    ''' </summary>
    Private Sub Frm_sayim_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        kutuphanem.OkuyucuyuKapat(brc, AddressOf brc_BarcodeReadEvent)
        brc = Nothing
    End Sub

    ''' <summary>
    ''' Opens the count tab for the current row; CurrentCellChanged has already filled its fields.
    ''' </summary>
    Private Sub dataGrid_URUN_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dataGrid_URUN.DoubleClick
        tabControl1.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Same as a double-click on the grid: the count tab opens with the current row's values.
    ''' </summary>
    Private Sub buttonSayim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonSayim.Click
        tabControl1.SelectedIndex = 1
    End Sub

End Class
