' Lists products from the local SQL Server Compact table TBL_URUN, filtered by category,
' subcategory, typed search text or a scanned barcode, and shows the chosen row's stock split into
' cases and units plus any stored pending changes. Choosing a grid row, by tap or after a scan,
' runs UrunSec, which stores the product's LOGICALREF in urun_logref. Every later save, address
' lookup, lot query and barcode update keys on that field or on the selected product code, so a
' product must be chosen first. Local edits go to TBL_URUNGUNCELBILGI and to the barcode columns
' of TBL_URUN. The address tab, lot query and online barcode update call Frm_Menu.depo_webservis,
' opening a session before each call, and all SQL work shares the connection Frm_Menu.baglantim,
' which is opened on demand.
Imports System.Data.SqlServerCe
Imports Intermec.DataCollection
Public Class Frm_Urun
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Scanner instance created in the constructor; its BarcodeRead event drives searches and
    ''' barcode entry, and Closing hands it back to kutuphanem.OkuyucuyuKapat.
    ''' </summary>
    Private brc As BarcodeReader
    Dim urun_kodu As String
    ''' <summary>
    ''' LOGICALREF of the product chosen in UrunSec; the key for every TBL_URUNGUNCELBILGI and
    ''' TBL_URUN write and for the address service calls. It stays Nothing until a row has been
    ''' chosen.
    ''' </summary>
    Dim urun_logref As String
    Dim duzenlenen_satirno As Integer
    ''' <summary>
    ''' Units per case for the chosen product, read from the grid's KOLIICI column and used as the
    ''' divisor when system stock is split into cases and units.
    ''' </summary>
    Dim koliici As Decimal
    ''' <summary>
    ''' Raw STOK1 value of the chosen product, kept before it is split into cases and units.
    ''' </summary>
    Dim sistem_stok As Decimal

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs before the scanner setup, so the form is full screen even if the reader cannot be
        ' created.
        FullScreen.StartFullScreen(Me, True)
        ' Any failure while creating or starting the reader is swallowed, so the form still opens
        ' and works by typing, just without scanning.
        Try
            brc = New BarcodeReader()
            If Not brc Is Nothing Then
                AddHandler brc.BarcodeRead, AddressOf brc_BarcodeReadEvent
                brc.ThreadedRead(True)
            End If
        Catch
        End Try

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Fills dataGrid_URUN from TBL_URUN and adds a computed Durumu column. With aranan empty it
    ''' filters by category, and also by SINIF when altkategori is given. With aranan set it
    ''' searches code, name and both barcodes, restricted to the category unless stokkategori is
    ''' empty. barkodlu marks a scan-driven call, which makes row 0 the current cell and warns when
    ''' several products match.
    ''' </summary>
    Private Sub urunlistele(ByVal stokkategori As String, ByVal altkategori As String, ByVal aranan As String, ByVal barkodlu As Boolean)
        Dim yeni_baglanti As Boolean
        ' Shared connection pattern used throughout the form: open Frm_Menu.baglantim only if it
        ' is closed. Nothing in this form closes it afterwards.
        If Not Frm_Menu.baglantim.State.ToString = "Closed" Then
            yeni_baglanti = False
        Else : yeni_baglanti = True
        End If

        If yeni_baglanti = True Then Frm_Menu.baglantim.Open()

        Dim dt As New DataTable
        Dim da As SqlCeDataAdapter
        ' Four query shapes are chosen here. Category values are bound without wildcards, so LIKE
        ' behaves as an exact match unless the stored category text itself contains % or _.
        If aranan = "" Then
            If altkategori = "" Then
                da = New SqlCeDataAdapter("SELECT " & _
                         " UR.LOGICALREF, UR.KODU, UR.ADI, UR.KOLIICI, UR.BARKODU, UR.BARKODU2, UR.KATEGORI, UR.MARKA, UR.SINIF, UR.ALTKATEGORI,UR.STOK1,UR.STOK2,UR.STOK3,UR.STOK4,UR.STOK5" & _
                         " FROM TBL_URUN AS UR" & _
                         " WHERE KATEGORI LIKE @P1 " & _
                         "   ORDER BY UR.KODU ", Frm_Menu.baglantim)
                da.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = stokkategori
            Else
                da = New SqlCeDataAdapter("SELECT " & _
                        " UR.LOGICALREF, UR.KODU, UR.ADI, UR.KOLIICI, UR.BARKODU, UR.BARKODU2, UR.KATEGORI, UR.MARKA, UR.SINIF, UR.ALTKATEGORI,UR.STOK1,UR.STOK2,UR.STOK3,UR.STOK4,UR.STOK5" & _
                        " FROM TBL_URUN AS UR" & _
                        " WHERE KATEGORI LIKE @P1 AND" & _
                        " SINIF LIKE @P2 " & _
                        " ORDER BY UR.KODU ", Frm_Menu.baglantim)
                da.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = stokkategori
                da.SelectCommand.Parameters.Add("@P2", SqlDbType.NVarChar).Value = altkategori
            End If
        Else
            ' The search term is wrapped as %term%, so typing 123 matches any code, name or
            ' barcode containing 123. A scanned barcode is therefore a substring match too, and it
            ' can return several products.
            If stokkategori = "" Then
                da = New SqlCeDataAdapter("SELECT " & _
                                    " UR.LOGICALREF, UR.KODU, UR.ADI, UR.KOLIICI, UR.BARKODU, UR.BARKODU2, UR.KATEGORI, UR.MARKA, UR.SINIF, UR.ALTKATEGORI,UR.STOK1,UR.STOK2,UR.STOK3,UR.STOK4,UR.STOK5" & _
                                    " FROM TBL_URUN AS UR" & _
                                    " WHERE KODU LIKE @P1 OR ADI  LIKE @P2" & _
                                    " OR BARKODU   LIKE @P3  OR BARKODU2 LIKE @P4  ORDER BY UR.KODU ", Frm_Menu.baglantim)
                da.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = "%" & aranan & "%"
                da.SelectCommand.Parameters.Add("@P2", SqlDbType.NVarChar).Value = "%" & aranan & "%"
                da.SelectCommand.Parameters.Add("@P3", SqlDbType.NVarChar).Value = "%" & aranan & "%"
                da.SelectCommand.Parameters.Add("@P4", SqlDbType.NVarChar).Value = "%" & aranan & "%"
            Else
                da = New SqlCeDataAdapter("SELECT " & _
                 " UR.LOGICALREF, UR.KODU, UR.ADI, UR.KOLIICI, UR.BARKODU, UR.BARKODU2, UR.KATEGORI, UR.MARKA, UR.SINIF, UR.ALTKATEGORI,UR.STOK1,UR.STOK2,UR.STOK3,UR.STOK4,UR.STOK5" & _
                 " FROM TBL_URUN AS UR" & _
                 " WHERE KATEGORI LIKE @P1 AND " & _
                 "(KODU LIKE @P2 OR ADI  LIKE @P3 OR BARKODU  LIKE @P4 OR BARKODU2 LIKE @P5  )  ORDER BY UR.KODU ", Frm_Menu.baglantim)
                da.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = stokkategori
                da.SelectCommand.Parameters.Add("@P2", SqlDbType.NVarChar).Value = "%" & aranan & "%"
                da.SelectCommand.Parameters.Add("@P3", SqlDbType.NVarChar).Value = "%" & aranan & "%"
                da.SelectCommand.Parameters.Add("@P4", SqlDbType.NVarChar).Value = "%" & aranan & "%"
                da.SelectCommand.Parameters.Add("@P5", SqlDbType.NVarChar).Value = "%" & aranan & "%"
            End If
        End If

        ' Prepare runs before Fill; the Finally disposes the command and adapter even when Fill
        ' throws, in which case the exception leaves this method before the grid is touched.
        da.SelectCommand.Prepare()
        Try
            da.Fill(dt)
        Finally
            da.SelectCommand.Dispose()
            da.Dispose()
        End Try
        ' The table is bound before the GUNCELLEME column is added. The grid picks up the new
        ' column through the table's change notifications, and the table style below maps it by
        ' name.
        dataGrid_URUN.DataSource = dt


        ' The SELECT returns 15 columns (indices 0 to 14), so this added column is index 15, which
        ' the loop below writes through Item(15).
        dt.Columns.Add("GUNCELLEME")

        Dim iterate As Integer
        ' One extra query per listed product: a row in TBL_URUNGUNCELBILGI for that LOGICALREF
        ' marks it Güncel., otherwise Norm. Large lists therefore cost one round trip per row.
        For iterate = 0 To dt.Rows.Count - 1

            Dim ref As String = dt.Rows(iterate).Item(0).ToString
            Dim da1 As New SqlCeDataAdapter("SELECT YENIAD FROM TBL_URUNGUNCELBILGI WHERE URUN_LOGREF=@P1 ", Frm_Menu.baglantim)
            da1.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = ref
            Dim dt1 As New DataTable
            da1.SelectCommand.Prepare()
            Try
                da1.Fill(dt1)
            Finally
                da1.SelectCommand.Dispose()
                da1.Dispose()
            End Try
            If dt1.Rows.Count > 0 Then
                dt.Rows(iterate).Item(15) = "Güncel."
            Else
                dt.Rows(iterate).Item(15) = "Norm."
            End If
        Next
        Try
            'build the gridtable and the column styles.

            Dim ts As New DataGridTableStyle()

            ' Create New Column in Grid
            dataGrid_URUN.TableStyles.Clear()
            ' The order in which columns are added here fixes the grid column indices that UrunSec
            ' reads: KODU 0, ADI 1, KOLIICI 2, BARKODU 3, STOK1 4 to STOK5 8, LOGICALREF 9,
            ' BARKODU2 10, GUNCELLEME 11. Reordering or inserting a column means updating those
            ' indices.
            Dim kodu As New DataGridTextBoxColumn
            kodu.MappingName = "KODU"
            kodu.HeaderText = "Kodu"
            kodu.Width = 75
            ts.GridColumnStyles.Add(kodu)

            Dim adi As New DataGridTextBoxColumn
            adi.MappingName = "ADI"
            adi.HeaderText = "Ürün Adı"
            adi.Width = 280
            ts.GridColumnStyles.Add(adi)

            Dim car As New DataGridTextBoxColumn
            car.MappingName = "KOLIICI"
            car.Format = "N0"
            car.Width = 27
            car.HeaderText = "K.İçi"
            ts.GridColumnStyles.Add(car)


            Dim barkod1 As New DataGridTextBoxColumn
            barkod1.MappingName = "BARKODU"
            barkod1.HeaderText = "Adet Barkodu"
            barkod1.Width = 100
            ts.GridColumnStyles.Add(barkod1)

            Dim stok1 As New DataGridTextBoxColumn
            stok1.MappingName = "STOK1"
            stok1.Format = "N0"
            stok1.Width = 35
            stok1.HeaderText = "Stok D1"
            ts.GridColumnStyles.Add(stok1)

            Dim stok2 As New DataGridTextBoxColumn
            stok2.MappingName = "STOK2"
            stok2.Format = "N0"
            stok2.Width = 35
            stok2.HeaderText = "Stok D2"
            ts.GridColumnStyles.Add(stok2)

            Dim stok3 As New DataGridTextBoxColumn
            stok3.MappingName = "STOK3"
            stok3.Format = "N0"
            stok3.Width = 35
            stok3.HeaderText = "Stok D3"
            ts.GridColumnStyles.Add(stok3)

            Dim stok4 As New DataGridTextBoxColumn
            stok4.MappingName = "STOK4"
            stok4.Format = "N0"
            stok4.Width = 35
            stok4.HeaderText = "Stok D4"
            ts.GridColumnStyles.Add(stok4)

            Dim stok5 As New DataGridTextBoxColumn
            stok5.MappingName = "STOK5"
            stok5.Format = "N0"
            stok5.Width = 35
            stok5.HeaderText = "Stok D5"
            ts.GridColumnStyles.Add(stok5)


            Dim logicalref As New DataGridTextBoxColumn
            logicalref.MappingName = "LOGICALREF"
            logicalref.HeaderText = "Logicalref"
            ' Width 1 keeps LOGICALREF practically invisible while still bound, so UrunSec can
            ' read it from grid column 9.
            logicalref.Width = 1
            ts.GridColumnStyles.Add(logicalref)


            Dim barkod2 As New DataGridTextBoxColumn
            barkod2.MappingName = "BARKODU2"
            barkod2.HeaderText = "Koli Barkodu"
            barkod2.Width = 100
            ts.GridColumnStyles.Add(barkod2)

            Dim guncelleme As New DataGridTextBoxColumn
            guncelleme.MappingName = "GUNCELLEME"
            guncelleme.HeaderText = "Durumu"
            guncelleme.Width = 100
            ts.GridColumnStyles.Add(guncelleme)

            dataGrid_URUN.TableStyles.Add(ts)

            If dt.Rows.Count > 0 Then
                Try
                    ' Setting the current row may throw on some grid states; the error is ignored
                    ' so the style setup still counts as done.
                    dataGrid_URUN.CurrentRowIndex = 0
                Catch
                End Try
                If barkodlu = True Then
                    Try
                        ' Moving the current cell raises CurrentCellChanged, which runs UrunSec
                        ' for row 0, so a scanned product is selected without a tap.
                        dataGrid_URUN.CurrentCell = New DataGridCell(0, 1)
                        If dt.Rows.Count > 1 Then MessageBox.Show("Dikkat! Aynı Barkodlu Birden Fazla Ürün Var!")
                    Catch
                    End Try
                End If
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Loads the category list, picks the first category, loads its subcategories, picks the first,
    ''' and lists products. Each SelectedIndex assignment raises its combo's SelectedIndexChanged
    ''' handler, so the product list is rebuilt more than once during load.
    ''' </summary>
    Private Sub Frm_sayim_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim da As SqlCeDataAdapter
        da = New SqlCeDataAdapter("SELECT KATEGORI FROM TBL_URUN GROUP BY KATEGORI ", Frm_Menu.baglantim)
        Dim dt_ind_firma As New DataTable

        Try
            ' The connection is not opened before this first query; DbDataAdapter.Fill opens a
            ' closed connection itself and closes it again afterwards.
            da.Fill(dt_ind_firma)
        Finally
            da.SelectCommand.Dispose()
            da.Dispose()
        End Try

        Dim sayac As Integer
        For sayac = 0 To dt_ind_firma.Rows.Count - 1
            Try
                combo_kategori.Items.Add(dt_ind_firma.Rows(sayac).Item(0).ToString)
            Catch
            End Try
        Next
        Try
            ' Throws and is ignored when there are no categories. Otherwise it fires
            ' combo_kategori_SelectedIndexChanged, which already fills the subcategory list and
            ' lists products by category.
            combo_kategori.SelectedIndex = 0
        Catch
        End Try
        Dim tmpinput As Microsoft.WindowsCE.Forms.InputMethod
        ' Picks the input method named Keyboard for the soft input panel, which the focus handlers
        ' below show and hide.
        For Each tmpinput In ınputPanel1.InputMethods
            If tmpinput.Name = "Keyboard" Then
                ınputPanel1.CurrentInputMethod = tmpinput
            End If
        Next
        Dim yeni_baglanti As Boolean
        If Not Frm_Menu.baglantim.State.ToString = "Closed" Then
            yeni_baglanti = False
        Else : yeni_baglanti = True
        End If

        If yeni_baglanti = True Then Frm_Menu.baglantim.Open()

        Dim sql As String
        ' Without a selected category every SINIF in the table is offered; otherwise only the
        ' classes of that category.
        If combo_kategori.SelectedItem IsNot Nothing Then
            sql = ("SELECT SINIF FROM TBL_URUN  WHERE KATEGORI LIKE @P1 GROUP BY SINIF ")

        Else
            sql = ("SELECT SINIF FROM TBL_URUN  GROUP BY SINIF ")
        End If

        Dim da_firma As New SqlCeDataAdapter(sql, Frm_Menu.baglantim)
        If combo_kategori.SelectedItem IsNot Nothing Then
            da_firma.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = combo_kategori.SelectedItem.ToString
        End If
        Dim dt_firma As New DataTable

        Try
            da_firma.Fill(dt_firma)
        Finally
            da_firma.SelectCommand.Dispose()
            da_firma.Dispose()
        End Try

        ' Clearing here throws away the list combo_kategori_SelectedIndexChanged already built, so
        ' the list is rebuilt from this query.
        comboBox_altkategori.Items.Clear()
        For sayac = 0 To dt_firma.Rows.Count - 1
            Try
                comboBox_altkategori.Items.Add(dt_firma.Rows(sayac).Item(0).ToString)
            Catch
            End Try

        Next
        Try
            ' Selecting the first subcategory fires comboBox1_SelectedIndexChanged, which lists
            ' products for category plus subcategory.
            comboBox_altkategori.SelectedIndex = 0
        Catch
        End Try
        urun_seciliye_gore_listele()



    End Sub
    ''' <summary>
    ''' Copies the product at grid row Satirno into the edit fields, stores urun_logref, splits
    ''' STOK1 into cases and units, then loads any stored pending changes through bilgi_getir. Grid
    ''' indices follow the table style order set in urunlistele. Any exception, such as a zero or
    ''' empty KOLIICI, ends the method silently, leaving later fields unchanged and bilgi_getir not
    ''' called.
    ''' </summary>
    Private Sub UrunSec(ByVal Satirno As Integer)
        Try
            duzenlenen_satirno = Satirno

            textBox_urunkod.Text = dataGrid_URUN(Satirno, 0).ToString
            text_urunad.Text = dataGrid_URUN(Satirno, 1).ToString

            'Lotlu Üründe kullanmak için
            textBoxLotUrunadi.Text = dataGrid_URUN(Satirno, 1).ToString

            urun_logref = dataGrid_URUN(Satirno, 9).ToString
            text_barkod.Text = dataGrid_URUN(Satirno, 3).ToString
            text_barkod2.Text = dataGrid_URUN(Satirno, 10).ToString
            urun_kodu = dataGrid_URUN(Satirno, 0).ToString

            Dim stok_sistem_toplam As Decimal
            Try
                ' An empty or non-numeric STOK1 counts as zero stock.
                stok_sistem_toplam = Convert.ToDecimal(dataGrid_URUN(Satirno, 4).ToString)
            Catch
                stok_sistem_toplam = 0
            End Try
            Dim stok_sistem_koli As Decimal
            koliici = Convert.ToDecimal(dataGrid_URUN(Satirno, 2).ToString)
            ' Worked example: STOK1 25 and KOLIICI 12 give 25 / 12 = 2.0833..., shown as 2 cases,
            ' and (2.0833... minus 2) × 12 rounded gives 1 unit.
            stok_sistem_koli = Convert.ToDecimal(stok_sistem_toplam / koliici)
            Dim stok_sistem_adet As String
            sistem_stok = stok_sistem_toplam
            ' Negative stock is split on its absolute value and then both parts are prefixed with
            ' a minus sign, so -25 with 12 per case shows -2 cases and -1 unit instead of flooring
            ' toward -3.
            If stok_sistem_toplam >= 0 Then
                text_sistem_stok_kl.Text = Decimal.Floor(stok_sistem_koli).ToString
                stok_sistem_adet = Decimal.Round((stok_sistem_koli - Decimal.Floor(stok_sistem_koli)) * koliici, 0).ToString
                text_sistem_stok_ade.Text = stok_sistem_adet
            Else
                stok_sistem_koli = stok_sistem_koli * -1
                text_sistem_stok_kl.Text = "-" + Decimal.Floor(stok_sistem_koli).ToString
                stok_sistem_adet = Decimal.Round((stok_sistem_koli - Decimal.Floor(stok_sistem_koli)) * koliici, 0).ToString
                text_sistem_stok_ade.Text = "-" + stok_sistem_adet
            End If

            bilgi_getir(urun_logref)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Any change of current cell, by tap or from code, reselects the product; the Try guards the
    ''' moments when the grid has no current cell.
    ''' </summary>
    Private Sub dataGrid_URUN_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dataGrid_URUN.CurrentCellChanged
        Try
            UrunSec(dataGrid_URUN.CurrentCell.RowNumber)
        Catch
        End Try
    End Sub

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3.Click
        ' Opens a new menu form before closing this one, so the application keeps a visible form.
        Dim F As New Frm_Menu
        F.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fills the update fields from the stored TBL_URUNGUNCELBILGI row for the chosen product, or
    ''' clears them all when none exists. The query is bound to the field urun_logref, which UrunSec
    ''' sets just before calling this.
    ''' </summary>
    Private Sub bilgi_getir(ByVal urunlogref As String)
        Dim yeni_baglanti As Boolean
        If Not Frm_Menu.baglantim.State.ToString = "Closed" Then
            yeni_baglanti = False
        Else : yeni_baglanti = True
        End If

        If yeni_baglanti = True Then Frm_Menu.baglantim.Open()
        Dim dt As New DataTable
        Dim da As New SqlCeDataAdapter("SELECT YENIAD,YENIBARKOD1,YENIBARKOD2,YENICARPAN,NOT_,EN,BOY,YUKSEKLIK,KOLIAGIRLIK " & _
                                   " FROM TBL_URUNGUNCELBILGI " & _
                                   " WHERE URUN_LOGREF LIKE @P1  ", Frm_Menu.baglantim)
        da.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = urun_logref
        da.SelectCommand.Prepare()
        Try
            da.Fill(dt)
        Finally
            da.SelectCommand.Dispose()
            da.Dispose()
        End Try
        If dt.Rows.Count > 0 Then
            textBox_yeniad.Text = dt.Rows(0).Item(0).ToString
            textBox_yenibarkod1.Text = dt.Rows(0).Item(1).ToString
            textBox_yenibarkod2.Text = dt.Rows(0).Item(2).ToString
            ' The multiplier is shown as a whole number; when the stored value's text does not
            ' parse as an Int32, the box is left empty.
            Try
                textBox_yenicarpan.Text = Convert.ToInt32(dt.Rows(0).Item(3).ToString()).ToString
            Catch
                textBox_yenicarpan.Text = ""
            End Try
            textBox_yeninot.Text = dt.Rows(0).Item(4).ToString
            textBoxEn.Text = dt.Rows(0).Item(5).ToString
            textBoxboy.Text = dt.Rows(0).Item(6).ToString
            textBoxYukseklik.Text = dt.Rows(0).Item(7).ToString
            textBoxKoliAgirlik.Text = dt.Rows(0).Item(8).ToString

        Else
            textBox_yeniad.Text = ""
            textBox_yenibarkod1.Text = ""
            textBox_yenibarkod2.Text = ""
            textBox_yenicarpan.Text = ""
            textBox_yeninot.Text = ""

            textBoxEn.Text = ""
            textBoxboy.Text = ""
            textBoxYukseklik.Text = ""
            textBoxKoliAgirlik.Text = ""
        End If
    End Sub


    Private Sub menuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' True only for text that Int32.Parse accepts: 12 passes, while 12.5, an empty string or a
    ''' value beyond the Int32 range return False. As a member of this class it is the IsNumeric
    ''' that calls inside the form resolve to.
    ''' </summary>
    Function IsNumeric(ByVal strDeger As String) As Boolean
        Try
            Int32.Parse(strDeger)
        Catch
            Return False
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Saves the edit fields for the chosen product. It deletes any existing TBL_URUNGUNCELBILGI
    ''' row, inserts a new one with AKTARIM 0, and writes non-empty new barcodes straight into
    ''' TBL_URUN so later searches find them.
    ''' </summary>
    Private Sub btn_guncelle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_guncelle.Click
        Dim yeni_baglanti As Boolean
        If Not Frm_Menu.baglantim.State.ToString = "Closed" Then
            yeni_baglanti = False
        Else : yeni_baglanti = True
        End If

        If yeni_baglanti = True Then Frm_Menu.baglantim.Open()


        ' The delete runs before the emptiness check below, so pressing save with every counted
        ' field empty removes the stored row and then shows the nothing-to-update message.
        Dim sil_guncellemeyi As New SqlCeCommand
        Try
            sil_guncellemeyi.Connection = Frm_Menu.baglantim
            sil_guncellemeyi.CommandText = "DELETE FROM TBL_URUNGUNCELBILGI WHERE URUN_LOGREF=@P1 "
            sil_guncellemeyi.Parameters.Add("@P1", SqlDbType.NVarChar).Value = urun_logref
            sil_guncellemeyi.ExecuteNonQuery()
        Catch
            sil_guncellemeyi = Nothing
        Finally
            If sil_guncellemeyi IsNot Nothing Then sil_guncellemeyi.Dispose()
            sil_guncellemeyi = Nothing
        End Try
        ' Despite its name, bos becomes True when at least one field has content. A multiplier of
        ' 0 counts as empty, and the dimension and weight boxes are not checked at all.
        Dim bos As Boolean
        bos = False
        If textBox_yeniad.Text <> "" Then bos = True
        If textBox_yenibarkod1.Text <> "" Then bos = True
        If textBox_yenibarkod2.Text <> "" Then bos = True
        If textBox_yenicarpan.Text <> "" And textBox_yenicarpan.Text <> "0" Then bos = True
        If textBox_yeninot.Text <> "" Then bos = True
        If bos = False Then
            MessageBox.Show("Güncellenecek Hiç Bilgi Yok!")
            Exit Sub
        End If

        Try
            Dim kayit_guncelleme As New SqlCeCommand
            kayit_guncelleme.CommandText = "INSERT INTO TBL_URUNGUNCELBILGI (URUN_LOGREF,YENIAD,YENIBARKOD1,YENIBARKOD2,YENICARPAN,NOT_,AKTARIM,EN,BOY,YUKSEKLIK,KOLIAGIRLIK)"
            kayit_guncelleme.CommandText += " VALUES(@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11)"
            kayit_guncelleme.Connection = Frm_Menu.baglantim
            kayit_guncelleme.Parameters.Add("@P1", SqlDbType.NVarChar).Value = urun_logref
            If textBox_yeniad.Text <> "" Then
                kayit_guncelleme.Parameters.Add("@P2", SqlDbType.NVarChar).Value = textBox_yeniad.Text
            Else : kayit_guncelleme.Parameters.Add("@P2", SqlDbType.NVarChar).Value = ""
            End If
            If textBox_yenibarkod1.Text <> "" Then
                kayit_guncelleme.Parameters.Add("@P3", SqlDbType.NVarChar).Value = textBox_yenibarkod1.Text
            Else : kayit_guncelleme.Parameters.Add("@P3", SqlDbType.NVarChar).Value = ""
            End If
            If textBox_yenibarkod2.Text <> "" Then
                kayit_guncelleme.Parameters.Add("@P4", SqlDbType.NVarChar).Value = textBox_yenibarkod2.Text
            Else : kayit_guncelleme.Parameters.Add("@P4", SqlDbType.NVarChar).Value = ""
            End If
            If textBox_yenicarpan.Text <> "" Then
                ' Non-numeric multiplier text makes Convert.ToDecimal throw; the outer Catch shows
                ' the error after the old row was already deleted.
                kayit_guncelleme.Parameters.Add("@P5", SqlDbType.Decimal).Value = Convert.ToDecimal(textBox_yenicarpan.Text)
            Else : kayit_guncelleme.Parameters.Add("@P5", SqlDbType.Decimal).Value = 0
            End If
            If textBox_yeninot.Text <> "" Then
                kayit_guncelleme.Parameters.Add("@P6", SqlDbType.NVarChar).Value = textBox_yeninot.Text
            Else
                kayit_guncelleme.Parameters.Add("@P6", SqlDbType.NVarChar).Value = ""
            End If

            ' New rows are stored with AKTARIM set to 0; nothing in this form reads or changes
            ' that column.
            kayit_guncelleme.Parameters.Add("@P7", SqlDbType.NVarChar).Value = "0"
            kayit_guncelleme.Parameters.Add("@P8", SqlDbType.NVarChar).Value = textBoxEn.Text
            kayit_guncelleme.Parameters.Add("@P9", SqlDbType.NVarChar).Value = textBoxboy.Text
            kayit_guncelleme.Parameters.Add("@P10", SqlDbType.NVarChar).Value = textBoxYukseklik.Text
            kayit_guncelleme.Parameters.Add("@P11", SqlDbType.NVarChar).Value = textBoxKoliAgirlik.Text
            kayit_guncelleme.ExecuteNonQuery()
            Try
                kayit_guncelleme.Dispose()
                kayit_guncelleme = Nothing
            Catch
                kayit_guncelleme = Nothing
            End Try
            ' Each barcode update has its own Try with an empty Catch, so a failed barcode write
            ' is ignored and the success message still appears.
            If textBox_yenibarkod1.Text Is Nothing = False Then
                If textBox_yenibarkod1.Text <> "" Then

                    Dim sil_guncellemeyi1 As New SqlCeCommand
                    Try
                        sil_guncellemeyi1.CommandText = "UPDATE TBL_URUN SET BARKODU=@P1 WHERE LOGICALREF=@P2"
                        sil_guncellemeyi1.Connection = Frm_Menu.baglantim
                        sil_guncellemeyi1.Parameters.Add("@P1", SqlDbType.NVarChar).Value = textBox_yenibarkod1.Text
                        sil_guncellemeyi1.Parameters.Add("@P2", SqlDbType.NVarChar).Value = urun_logref
                        sil_guncellemeyi1.ExecuteNonQuery()
                    Catch
                    Finally
                        sil_guncellemeyi1.Dispose()
                        sil_guncellemeyi1 = Nothing
                    End Try

                End If
            End If
            If textBox_yenibarkod2.Text Is Nothing = False Then
                If textBox_yenibarkod2.Text <> "" Then

                    Dim sil_guncellemeyi2 As New SqlCeCommand
                    Try
                        sil_guncellemeyi2.CommandText = "UPDATE TBL_URUN SET BARKODU2=@P1 WHERE LOGICALREF=@P2"
                        sil_guncellemeyi2.Connection = Frm_Menu.baglantim
                        sil_guncellemeyi2.Parameters.Add("@P1", SqlDbType.NVarChar).Value = textBox_yenibarkod2.Text
                        sil_guncellemeyi2.Parameters.Add("@P2", SqlDbType.NVarChar).Value = urun_logref

                        sil_guncellemeyi2.ExecuteNonQuery()
                    Catch
                    Finally
                        sil_guncellemeyi2.Dispose()
                        sil_guncellemeyi2 = Nothing
                    End Try

                End If
            End If
            MessageBox.Show("Kayıt Edildi.")
        Catch exc As Exception
            MessageBox.Show("Hata Oluştu : " + exc.Message)


        End Try

    End Sub

    ''' <summary>
    ''' The soft keyboard is enabled while the edit tab has focus and disabled when it loses it; the
    ''' text box handlers below do the same per field.
    ''' </summary>
    Private Sub text_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabPage2.GotFocus
        ınputPanel1.Enabled = True
    End Sub
    Private Sub text_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabPage2.LostFocus
        ınputPanel1.Enabled = False
    End Sub

    ''' <summary>
    ''' Lists products for the chosen category and subcategory, passing the current search text so
    ''' both filters apply. With no category text it only warns, and it returns quietly while either
    ''' combo has no selection, as happens right after its items are cleared.
    ''' </summary>
    Private Sub comboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboBox_altkategori.SelectedIndexChanged
        If combo_kategori.Text Is Nothing OrElse combo_kategori.Text = "" Then
            MessageBox.Show("Önce Kategori Seçmelisiniz!")
            Exit Sub
        End If
        If combo_kategori.SelectedItem Is Nothing OrElse comboBox_altkategori.SelectedItem Is Nothing Then
            Exit Sub
        End If

        urunlistele(combo_kategori.SelectedItem.ToString, comboBox_altkategori.SelectedItem.ToString, textBox_aranan.Text, False)
    End Sub

    ''' <summary>
    ''' An empty search box falls back to the category and subcategory filters; otherwise the search
    ''' runs across every category.
    ''' </summary>
    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button1.Click
        If textBox_aranan.Text = "" Then
            urun_seciliye_gore_listele()
        Else : urunlistele("", "", textBox_aranan.Text, False)
        End If
    End Sub

    Private Sub textBox_aranan_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textBox_aranan.GotFocus
        ınputPanel1.Enabled = True
    End Sub

    Private Sub textBox_aranan_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textBox_aranan.LostFocus
        ınputPanel1.Enabled = False
    End Sub
    ''' <summary>
    ''' Lists by the current combos: category only when no subcategory is selected, and nothing at
    ''' all without a category.
    ''' </summary>
    Private Sub urun_seciliye_gore_listele()
        If combo_kategori.SelectedItem Is Nothing Then
            Exit Sub
        End If
        If comboBox_altkategori.SelectedItem Is Nothing Then
            urunlistele(combo_kategori.SelectedItem.ToString, "", "", False)
        Else : urunlistele(combo_kategori.SelectedItem.ToString, comboBox_altkategori.SelectedItem.ToString, "", False)
        End If
    End Sub

    Private Sub combo_kategori_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo_kategori.SelectedIndexChanged
        ' Clearing first means the subcategory combo has no selection afterwards, so the listing
        ' below filters by category alone until a subcategory is picked.
        comboBox_altkategori.Items.Clear()
        If combo_kategori.SelectedItem Is Nothing Then
            Exit Sub
        Else
            Dim sql As String
            sql = ("SELECT SINIF FROM TBL_URUN  WHERE KATEGORI LIKE @P1 GROUP BY SINIF ")

            Dim da_firma As New SqlCeDataAdapter(sql, Frm_Menu.baglantim)
            da_firma.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = combo_kategori.SelectedItem.ToString
            Dim dt_firma As New DataTable

            Try
                da_firma.Fill(dt_firma)
            Finally
                da_firma.SelectCommand.Dispose()
                da_firma.Dispose()
            End Try

            Dim sayac As Integer
            For sayac = 0 To dt_firma.Rows.Count - 1
                Try
                    comboBox_altkategori.Items.Add(dt_firma.Rows(sayac).Item(0).ToString)
                Catch
                End Try

            Next
            urun_seciliye_gore_listele()
        End If
    End Sub

    Private Sub textBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textBox_yeniad.GotFocus
        ınputPanel1.Enabled = True
        ' Prefills the new-name box with the current product name on first focus, so the user
        ' edits the name instead of retyping it.
        If textBox_yeniad.Text = "" Then textBox_yeniad.Text = text_urunad.Text
    End Sub

    Private Sub textBox_yeniad_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textBox_yeniad.LostFocus
        ınputPanel1.Enabled = False

    End Sub

    Private Sub textBox_yenibarkod1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textBox_yenibarkod1.GotFocus
        ınputPanel1.Enabled = True
    End Sub

    Private Sub textBox_yenibarkod1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textBox_yenibarkod1.LostFocus
        ınputPanel1.Enabled = False
    End Sub

    Private Sub textBox_yenibarkod2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textBox_yenibarkod2.GotFocus
        ınputPanel1.Enabled = True
    End Sub

    Private Sub textBox_yenibarkod2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textBox_yenibarkod2.LostFocus
        ınputPanel1.Enabled = False
    End Sub

    Private Sub textBox_yenicarpan_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textBox_yenicarpan.GotFocus
        ınputPanel1.Enabled = True
    End Sub

    Private Sub textBox_yenicarpan_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textBox_yenicarpan.LostFocus
        ınputPanel1.Enabled = False
    End Sub

    Private Sub textBox_yeninot_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textBox_yeninot.GotFocus
        ınputPanel1.Enabled = True
    End Sub

    Private Sub textBox_yeninot_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textBox_yeninot.LostFocus
        ınputPanel1.Enabled = False
    End Sub

    ''' <summary>
    ''' Warns when the multiplier text is not a whole number but does not undo or block the input;
    ''' btn_guncelle_Click converts it again when saving.
    ''' </summary>
    Private Sub textBox_yenicarpan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textBox_yenicarpan.TextChanged
        If textBox_yenicarpan.Text = "" OrElse textBox_yenicarpan.Text Is Nothing Then Exit Sub
        If IsNumeric(textBox_yenicarpan.Text) = False Then
            MessageBox.Show("Girilen Koli İçi Değeri Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Handles a scan by tab. On tab 0 or tab 2 the barcode becomes the search text and is searched
    ''' across all categories, then row 0 is selected. On tab 1 it fills the first new-barcode box
    ''' if empty, otherwise overwrites the second.
    ''' </summary>
    Private Sub brc_BarcodeReadEvent(ByVal sender As System.Object, ByVal bre As Intermec.DataCollection.BarcodeReadEventArgs)
        If tabControl1.SelectedIndex = 0 Then
            textBox_aranan.Text = bre.strDataBuffer
            If textBox_aranan.Text = "" Then
                MessageBox.Show("Barkod Okunamadı!")
            Else
                urunlistele("", "", textBox_aranan.Text, True)
                ' Selects row 0 even when the search returned no rows; UrunSec then fails inside
                ' its own Try and leaves the fields as they were.
                UrunSec(0)
            End If
        ElseIf tabControl1.SelectedIndex = 1 Then
            If textBox_yenibarkod1.Text = "" OrElse textBox_yenibarkod1.Text Is Nothing = True Then
                textBox_yenibarkod1.Text = bre.strDataBuffer
            Else : textBox_yenibarkod2.Text = bre.strDataBuffer
            End If
        End If

        ' A separate If rather than part of the chain above, but tab 2 can never match the earlier
        ' branches, so only one branch runs per scan.
        If tabControl1.SelectedIndex = 2 Then
            textBox_aranan.Text = bre.strDataBuffer
            If textBox_aranan.Text = "" Then
                MessageBox.Show("Barkod Okunamadı!")
            Else
                urunlistele("", "", textBox_aranan.Text, True)
                UrunSec(0)
            End If
        End If



    End Sub
    ''' <summary>
    ''' Leaves full screen first, then releases the scanner through kutuphanem.OkuyucuyuKapat with
    ''' the same handler that was attached in the constructor.
    ''' </summary>
    Private Sub Frm_Urun_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            FullScreen.StopFullScreen(Me)
        Catch
        End Try
        kutuphanem.OkuyucuyuKapat(brc, AddressOf brc_BarcodeReadEvent)
        brc = Nothing

    End Sub


    Private Sub buttonAdresKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonAdresKaydet.Click
        Try

            ' A session is opened before every service call. Any failure here shows a message, and
            ' no confirmation is shown on success.
            Frm_Menu.depo_webservis.OturumAc()
            ' Sends the four combos' Text values, so text typed into a combo that is not among its
            ' items is sent as well, together with urun_logref and the terminal and user values
            ' held by Frm_Menu.
            Frm_Menu.depo_webservis.pda_UrunAdresKaydiAl(comboBoxAdresBolum.Text, comboBoxAdresBlok.Text, comboBoxAdresRaf.Text, comboBoxAdresKat.Text, urun_logref, Frm_Menu.FirmaNo, Frm_Menu.TerminalAdi, Frm_Menu.KullaniciAdi)

        Catch exp As Exception
            MessageBox.Show("Bağlantı Hatası : " + exp.Message)
        End Try
    End Sub

    Private Sub tabPage3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabPage3.GotFocus

    End Sub

    ''' <summary>
    ''' Entering tab 3 reloads all address levels from the service and preselects the chosen
    ''' product's current address. Any service error shows a message, and the combos may then be
    ''' left empty.
    ''' </summary>
    Private Sub tabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabControl1.SelectedIndexChanged
        If tabControl1.SelectedIndex = 3 Then
            Try


                Dim dt As New DataTable
                Frm_Menu.depo_webservis.OturumAc()
                dt = Frm_Menu.depo_webservis.pda_AdreslemeBolumleriGetir()
                comboBoxAdresBlok.Items.Clear()
                comboBoxAdresBolum.Items.Clear()
                comboBoxAdresRaf.Items.Clear()
                comboBoxAdresKat.Items.Clear()
                ' Column 1 of each row gives the level: 1 fills Bolum, 2 Blok, 3 Raf and 4 Kat,
                ' with the name taken from column 0; rows with any other level are skipped.
                For Some As Integer = 0 To dt.Rows.Count - 1
                    If dt.Rows(Some).Item(1).ToString = "1" Then
                        comboBoxAdresBolum.Items.Add(dt.Rows(Some).Item(0).ToString)
                    ElseIf dt.Rows(Some).Item(1).ToString = "2" Then
                        comboBoxAdresBlok.Items.Add(dt.Rows(Some).Item(0).ToString)
                    ElseIf dt.Rows(Some).Item(1).ToString = "3" Then
                        comboBoxAdresRaf.Items.Add(dt.Rows(Some).Item(0).ToString)
                    ElseIf dt.Rows(Some).Item(1).ToString = "4" Then
                        comboBoxAdresKat.Items.Add(dt.Rows(Some).Item(0).ToString)

                    End If
                Next
                Dim dta As DataTable

                dta = Frm_Menu.depo_webservis.pda_UrunAdreslemeBolumleriGetir(Frm_Menu.FirmaNo, urun_logref)
                ' Only the first address row is used; each level is selected by exact text match,
                ' and a level whose value is not in its list keeps its previous selection.
                If dta.Rows.Count > 0 Then
                    Dim Bolum, Blok, Raf, Kat As String
                    Bolum = dta.Rows(0).Item(0).ToString
                    Blok = dta.Rows(0).Item(1).ToString
                    Raf = dta.Rows(0).Item(2).ToString
                    Kat = dta.Rows(0).Item(3).ToString
                    For sayac As Integer = 0 To comboBoxAdresBolum.Items.Count - 1
                        If comboBoxAdresBolum.Items(sayac).ToString = Bolum Then
                            comboBoxAdresBolum.SelectedIndex = sayac
                            Exit For
                        End If
                    Next
                    For sayac As Integer = 0 To comboBoxAdresBlok.Items.Count - 1
                        If comboBoxAdresBlok.Items(sayac).ToString = Blok Then
                            comboBoxAdresBlok.SelectedIndex = sayac
                            Exit For
                        End If
                    Next
                    For sayac As Integer = 0 To comboBoxAdresRaf.Items.Count - 1
                        If comboBoxAdresRaf.Items(sayac).ToString = Raf Then
                            comboBoxAdresRaf.SelectedIndex = sayac
                            Exit For
                        End If
                    Next
                    For sayac As Integer = 0 To comboBoxAdresKat.Items.Count - 1
                        If comboBoxAdresKat.Items(sayac).ToString = Kat Then
                            comboBoxAdresKat.SelectedIndex = sayac
                            Exit For
                        End If
                    Next
                End If

            Catch exp As Exception

                MessageBox.Show("Bağlantı Hatası : " + exp.Message)
            End Try
        End If
    End Sub


    Private Sub tabPage3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabPage3.Click
    End Sub

    Private Sub listViewLotListesi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub buttonLotSorgula_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonLotSorgula.Click
        AdresleriGetir(textBox_urunkod.Text)
    End Sub
    ''' <summary>
    ''' Fills the lot list for the product code in textBox_urunkod and shows lot and total stock in
    ''' units and cases. Quantities that fail to parse count as 0, and any other failure, including
    ''' service errors, shows one connection message.
    ''' </summary>
    Private Sub AdresleriGetir(ByVal Urunkodu As String)
        Try

            Frm_Menu.depo_webservis.OturumAc()
            Dim dtlotlu_uruner As New DataTable
            dtlotlu_uruner = Frm_Menu.depo_webservis.pda_LotListesiGetirUruneGore(Frm_Menu.FirmaNo, Frm_Menu.Logo, textBox_urunkod.Text)
            Dim dtstok_bilgisi As New DataTable
            dtstok_bilgisi = Frm_Menu.depo_webservis.pda_Urun_StokBilgisi_Getir(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, textBox_urunkod.Text, Frm_Menu.ambar1, Frm_Menu.Logo)
            listViewLotListesi.Items.Clear()
            Dim Toplamlotlu As Double = 0
            For sayac As Integer = 0 To dtlotlu_uruner.Rows.Count - 1


                Dim lvi As New ListViewItem
                lvi.Text = dtlotlu_uruner.Rows(sayac).Item(1).ToString


                Dim LotluMiktar As Double = 0
                Try
                    LotluMiktar = Convert.ToDouble(dtlotlu_uruner.Rows(sayac).Item(8).ToString)
                Catch
                End Try
                ' Each row shows column 1 as its text, then the quantity from column 8, columns 2
                ' to 5 joined with dashes, the second quantity from column 12, column 0 and the
                ' date from column 13.
                lvi.SubItems.Add(LotluMiktar.ToString("N1"))
                Try
                    Toplamlotlu = Toplamlotlu + Convert.ToDouble(dtlotlu_uruner.Rows(sayac).Item(8).ToString)
                Catch

                End Try
                lvi.SubItems.Add(dtlotlu_uruner.Rows(sayac).Item(2).ToString + "-" + dtlotlu_uruner.Rows(sayac).Item(3).ToString + "-" + dtlotlu_uruner.Rows(sayac).Item(4).ToString + "-" + dtlotlu_uruner.Rows(sayac).Item(5).ToString)


                Dim lotlumiktar2 As Double = 0
                Try
                    lotlumiktar2 = Convert.ToDouble(dtlotlu_uruner.Rows(sayac).Item(12).ToString)
                Catch
                End Try
                lvi.SubItems.Add(lotlumiktar2.ToString("N2"))


                lvi.SubItems.Add(dtlotlu_uruner.Rows(sayac).Item(0).ToString)


                ' A date that fails to parse stays at DateTime's minimum value, and that date is
                ' what the list shows.
                Dim GUARANTYDATE As Date = Nothing
                Try
                    GUARANTYDATE = Convert.ToDateTime(dtlotlu_uruner.Rows(sayac).Item(13).ToString)
                Catch
                End Try
                lvi.SubItems.Add(GUARANTYDATE.Date.ToShortDateString)
                listViewLotListesi.Items.Add(lvi)

            Next
            Dim CIKIS As Double = 0
            Dim BIRIMKOD As Double = 1
            Try
                ' Total stock is the sum of columns 3 and 4 of the first stock row. With no stock
                ' rows Rows(0) throws inside this Try, so the total stays 0.
                CIKIS = CIKIS + Convert.ToDouble(dtstok_bilgisi.Rows(0).Item(3).ToString)
                CIKIS = CIKIS + Convert.ToDouble(dtstok_bilgisi.Rows(0).Item(4).ToString)
            Catch
            End Try
            Try
                ' Units per case default to 1, so without stock data the case figures equal the
                ' unit figures.
                BIRIMKOD = Convert.ToDouble(dtstok_bilgisi.Rows(0).Item(5).ToString)
            Catch
            End Try
            textBoxLotluStokAdet.Text = Toplamlotlu.ToString("N1")
            ' Worked example: 48 lot units with BIRIMKOD 12 show 48.0 units and 4.00 cases. These
            ' are Double divisions, so a BIRIMKOD of 0 shows an infinite value instead of
            ' throwing.
            textBoxLotluStokKoli.Text = (Toplamlotlu / BIRIMKOD).ToString("N2")
            textBoxToplamStokAdet.Text = (CIKIS).ToString("N1")
            textBoxToplamStokKoli.Text = (CIKIS / BIRIMKOD).ToString("N2")
            ' A single lot is preselected so it needs no tap.
            If dtlotlu_uruner.Rows.Count = 1 Then
                listViewLotListesi.Items(0).Selected = True
            End If

        Catch
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı!", "Dikkat!")
        End Try
    End Sub

    ''' <summary>
    ''' After a Yes confirmation, sends both new barcodes and the product code to the service. Only
    ''' when the service returns True are the non-empty barcodes also written into the local
    ''' TBL_URUN row. A False result shows nothing, and a failed local write is ignored while the
    ''' success message still appears.
    ''' </summary>
    Private Sub buttonOnlineBarkodGuncelleme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonOnlineBarkodGuncelleme.Click
        If textBox_urunkod.Text = "" OrElse textBox_urunkod.Text Is Nothing Then
            MessageBox.Show("Önce Ürün Seçimi Yapmanız Gerekli!")
            Exit Sub
        End If

        If MessageBox.Show("Online Barkodlar Güncellenecek.Onaylıyormusunuz ?", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            Dim BarkodGuncelleme As Boolean
            Try

                Frm_Menu.depo_webservis.OturumAc()
                BarkodGuncelleme = Frm_Menu.depo_webservis.pda_OnlineBarkodGuncelleme(textBox_yenibarkod1.Text, textBox_yenibarkod2.Text, Me.textBox_urunkod.Text, Frm_Menu.Logo)
                If BarkodGuncelleme = True Then

                    If textBox_yenibarkod1.Text Is Nothing = False Then
                        If textBox_yenibarkod1.Text <> "" Then
                            Dim sil_guncellemeyi1 As New SqlCeCommand
                            Try
                                sil_guncellemeyi1.CommandText = "UPDATE TBL_URUN SET BARKODU=@P1 WHERE LOGICALREF=@P2"
                                sil_guncellemeyi1.Connection = Frm_Menu.baglantim
                                sil_guncellemeyi1.Parameters.Add("@P1", SqlDbType.NVarChar).Value = textBox_yenibarkod1.Text
                                sil_guncellemeyi1.Parameters.Add("@P2", SqlDbType.NVarChar).Value = urun_logref
                                sil_guncellemeyi1.ExecuteNonQuery()
                            Catch
                            Finally
                                sil_guncellemeyi1.Dispose()
                                sil_guncellemeyi1 = Nothing
                            End Try
                        End If
                    End If

                    If textBox_yenibarkod2.Text Is Nothing = False Then
                        If textBox_yenibarkod2.Text <> "" Then
                            Dim sil_guncellemeyi2 As New SqlCeCommand
                            Try
                                sil_guncellemeyi2.CommandText = "UPDATE TBL_URUN SET BARKODU2=@P1 WHERE LOGICALREF=@P2"
                                sil_guncellemeyi2.Connection = Frm_Menu.baglantim
                                sil_guncellemeyi2.Parameters.Add("@P1", SqlDbType.NVarChar).Value = textBox_yenibarkod2.Text
                                sil_guncellemeyi2.Parameters.Add("@P2", SqlDbType.NVarChar).Value = urun_logref
                                sil_guncellemeyi2.ExecuteNonQuery()
                            Catch
                            Finally
                                sil_guncellemeyi2.Dispose()
                                sil_guncellemeyi2 = Nothing
                            End Try
                        End If
                    End If

                    MessageBox.Show("Barkod Sistemden Güncellendi.")
                End If
            Catch exc As Exception
                MessageBox.Show("Bağlantı Hatası : Hata Oluştu:" + exc.Message)
            End Try
        End If
    End Sub
End Class
