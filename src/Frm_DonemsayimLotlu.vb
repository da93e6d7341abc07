' Runs the lot-aware period stock count screen on a handheld. The user finds a product by
' category, by search text or by a scanned barcode, then records box and unit counts for it,
' optionally tied to a lot looked up through a web service. urunlistele loads product rows from
' TBL_URUN, adds the sums already counted for the current count number, and binds the result to
' the grid. Selecting a grid row copies the product's code, name, reference and box multiplier
' (koliici) into fields that SayimKaydet, HesaplaKalem and hesaplaToplam then use. Lotlistele
' fills LotId, LotNo and LotAdres; SayimKaydet writes them into TBL_DSONUSAYIMDETAY and then
' clears them, and any search made without a lot clears them too. All database work goes through
' the shared connection Frm_Menu.baglantim, which is opened on demand.
Imports System.Data.SqlServerCe
Imports Microsoft.WindowsCE.Forms
Imports Intermec.DataCollection

Public Class Frm_DonemsayimLotlu
    ''' <summary>
    ''' Scanner whose BarcodeRead events are routed by the active tab in brc_BarcodeReadEvent; it is
    ''' handed to kutuphanem.OkuyucuyuKapat when the form closes.
    ''' </summary>
    Dim brc As BarcodeReader
    Dim urun_kodu As String

    Public Shared gelen_sayimno As String
    ''' <summary>
    ''' Warehouse number, stored as text in the DEPO column of each saved count line.
    ''' </summary>
    Public Shared gelen_ambar_no As Integer
    ''' <summary>
    ''' When True, a found lot's quantity is converted to boxes and pre-filled into the box field.
    ''' </summary>
    Public Shared MiktarOtoGelsin As Boolean
    Dim urun_logref As String
    Dim duzenlenen_satirno As Integer
    ''' <summary>
    ''' Units per box of the selected product, read from grid column 2 (KOLIICI). Every box-to-unit
    ''' conversion in the form multiplies or divides by it.
    ''' </summary>
    Dim koliici As Decimal
    Dim sistem_stok As Decimal
    ''' <summary>
    ''' Pending lot for the next save. LotId "0" with an empty LotNo and LotAdres means no lot.
    ''' Lotlistele fills these three fields; they are cleared after a save and by any search that is
    ''' not a lot search.
    ''' </summary>
    Dim LotId As String
    Dim LotNo As String
    Dim LotAdres As String
    Public Sub New()
        ' Windows Form Tasarımcısı için gerekli bu çağrı.
        InitializeComponent()
        Try
            ' Any exception while creating or wiring the reader is swallowed, so the form still
            ' opens, with brc possibly left as Nothing.
            brc = New BarcodeReader()
            If Not (brc Is Nothing) Then
                ' BarcodeRead olayı üzerine strDataBuffer okunan barkodu ve 
                ' BarcodeReadEvent emrini taşır. BarcodeRead olayını işleten sınıfın 
                ' yazımı BarcodeReadEventHandler isim temsilci (delegate) sınıfı yardımıyla yapılır.
                AddHandler brc.BarcodeRead, New BarcodeReadEventHandler(AddressOf brc_BarcodeReadEvent)

                ' Barkoddan gelen taramalar ana istekçi iş parçacığı dışında ayrı bir iş parçacığı üzerinde de gerçekleşsin.
                ' ThreadedRead(false) olduğu zaman taramalar ana iş parçacığı üzerinde gerçekleşir. Yani; bir 
                ' kod okutulduğu zaman diğer iş akışları beklenmeden işlem gerçekleşir.
                brc.ThreadedRead(True)

            End If

        Catch
            ' Barkoddan okuma işlemi özellikle diğer ağ işlemleri gibi sürekli takip 
            ' eden olayların arka kısında gerçekleştiği için, uygulamanın beklenmedik bir 
            ' şekilde kapanmasını önlemek için tüm olası hataları burada masreaflıyoruz.
            ' Diğer yazılan kodlar içeriğine göre burada barkod sınıfı nesnesi kullanılmaz duruma gelebilir.

        End Try

    End Sub



    ''' <summary>
    ''' Fills the product grid. An empty stokkategori means a free-text search over code, name and
    ''' both barcode columns. Otherwise the category filter applies, narrowed by altkategori
    ''' (matched against SINIF) and by aranan when they are given. barkodokuma marks a call driven
    ''' by a scan; lot marks a call from Lotlistele that must keep the pending lot fields.
    ''' </summary>
    Private Sub urunlistele(ByVal stokkategori As String, ByVal altkategori As String, ByVal aranan As String, ByVal barkodokuma As Boolean, ByVal lot As Boolean)
        If Frm_Menu.baglantim.State.ToString = "Closed" Then Frm_Menu.baglantim.Open()
        ' A plain search discards any lot picked earlier, so a count saved afterwards carries no
        ' lot.
        If lot = False Then
            LotAdres = ""
            LotId = "0"
            LotNo = ""
        End If

        Dim dr As SqlCeDataAdapter

        Dim mytable As New DataTable

        ' With neither a category nor search text there is nothing to filter by, so the user is
        ' prompted and the grid is left as it was.
        If stokkategori = "" Then
            If Not aranan = "" Then

                dr = New SqlCeDataAdapter("SELECT  UR.LOGICALREF, UR.KODU, UR.ADI, UR.KOLIICI, UR.BARKODU, UR.KATEGORI, UR.MARKA, UR.SINIF, UR.ALTKATEGORI  FROM TBL_URUN AS UR WHERE KODU LIKE '%" + SqlMetin(aranan) + "%' OR ADI  LIKE '%" + SqlMetin(aranan) + "%' OR BARKODU  LIKE '%" + SqlMetin(aranan) + "%' OR BARKODU2 LIKE '%" + SqlMetin(aranan) + "%'  ORDER BY UR.KODU ", Frm_Menu.baglantim)
            Else
                MessageBox.Show("Lütfen Aramak İçin değer giriniz.")
                dr = Nothing
                Exit Sub
            End If

        Else
            If Not aranan = "" Then
                If Not altkategori = "" Then
                    ' KATEGORI and SINIF are compared with LIKE and no added wildcards, so they
                    ' match the whole stored value.
                    dr = New SqlCeDataAdapter("SELECT  UR.LOGICALREF, UR.KODU, UR.ADI, UR.KOLIICI, UR.BARKODU, UR.KATEGORI, UR.MARKA, UR.SINIF, UR.ALTKATEGORI  FROM TBL_URUN AS UR WHERE KATEGORI LIKE'" & SqlMetin(stokkategori) & "' AND SINIF LIKE'" & SqlMetin(altkategori) & "' AND (KODU LIKE '%" + SqlMetin(aranan) + "%' OR ADI  LIKE '%" + SqlMetin(aranan) + "%' OR BARKODU  LIKE '%" + SqlMetin(aranan) + "%'  OR BARKODU2  LIKE '%" + SqlMetin(aranan) + "%' ) ORDER BY UR.KODU ", Frm_Menu.baglantim)
                Else
                    dr = New SqlCeDataAdapter("SELECT  UR.LOGICALREF, UR.KODU, UR.ADI, UR.KOLIICI, UR.BARKODU, UR.KATEGORI, UR.MARKA, UR.SINIF, UR.ALTKATEGORI  FROM TBL_URUN AS UR WHERE KATEGORI LIKE'" & SqlMetin(stokkategori) & "' AND (KODU LIKE '%" + SqlMetin(aranan) + "%' OR ADI  LIKE '%" + SqlMetin(aranan) + "%' OR BARKODU  LIKE '%" + SqlMetin(aranan) + "%'  OR BARKODU2  LIKE '%" + SqlMetin(aranan) + "%')  ORDER BY UR.KODU ", Frm_Menu.baglantim)
                End If

            Else
                If Not altkategori = "" Then
                    dr = New SqlCeDataAdapter("SELECT  UR.LOGICALREF, UR.KODU, UR.ADI, UR.KOLIICI, UR.BARKODU, UR.KATEGORI, UR.MARKA, UR.SINIF, UR.ALTKATEGORI  FROM TBL_URUN AS UR WHERE KATEGORI LIKE'" & SqlMetin(stokkategori) & "' AND SINIF LIKE'" & SqlMetin(altkategori) & "'  ORDER BY UR.KODU ", Frm_Menu.baglantim)
                Else
                    dr = New SqlCeDataAdapter("SELECT  UR.LOGICALREF, UR.KODU, UR.ADI, UR.KOLIICI, UR.BARKODU, UR.KATEGORI, UR.MARKA, UR.SINIF, UR.ALTKATEGORI  FROM TBL_URUN AS UR WHERE KATEGORI LIKE'" & SqlMetin(stokkategori) & "'  ORDER BY UR.KODU ", Frm_Menu.baglantim)
                End If

            End If
        End If

        dr.SelectCommand.Prepare()
        Try
            dr.Fill(mytable)
        Finally
            dr.SelectCommand.Dispose()
            dr.Dispose()
        End Try

        ' These four columns take positions 9 to 12, after the nine selected columns. The loop
        ' below writes them by index, so the SELECT column list and these additions must stay in
        ' this order.
        mytable.Columns.Add("SAYIM_ANABIRIM")
        mytable.Columns.Add("SAYIM_KL1")
        mytable.Columns.Add("SAYIM_AD1")
        mytable.Columns.Add("SAYIMDURUM")

        Dim x As Integer = 0

        ' For each product, one query sums the lines already counted under the current count
        ' number.
        While x <= mytable.Rows.Count - 1
            Dim urunlogref As String = mytable.Rows(x)(0).ToString
            ' sayım değerlerini kontrol ediyoruz.
            Dim sayimadapter As New SqlCeDataAdapter("SELECT SUM(SAYIM_ANABRM_TOP),SUM(SAYIM_KOLI),SUM(SAYIM_ADET) FROM TBL_DSONUSAYIMDETAY WHERE URUN_LOGREF='" + SqlMetin(urunlogref) + "' AND SAYIMNO=" + gelen_sayimno.ToString + " ", Frm_Menu.baglantim)
            Dim mytable3 As New DataTable
            sayimadapter.SelectCommand.Prepare()
            Try
                sayimadapter.Fill(mytable3)
            Finally
                sayimadapter.SelectCommand.Dispose()
                sayimadapter.Dispose()
            End Try


            ' SUM over no matching rows still returns one row, holding NULLs, which is why the
            ' IsNull(0) test rather than the row count decides "Sayılmadı.".
            If Not mytable3.Rows.Count <= 0 AndAlso Not mytable3.Rows(0).IsNull(0) Then
                Try
                    ' If Convert.ToInt32 throws, the catch stores the raw value
                    ' instead. A decimal sum is rounded to an integer for display.
                    mytable.Rows(x)(9) = (Convert.ToInt32(mytable3.Rows(0)(0))).ToString("N0")
                Catch
                    mytable.Rows(x)(9) = mytable3.Rows(0)(0)
                End Try

                ' Box and unit sums go into SAYIM_KL1 and SAYIM_AD1; column 12 holds the status
                ' text shown in the grid.
                mytable.Rows(x)(10) = mytable3.Rows(0)(1)
                mytable.Rows(x)(11) = mytable3.Rows(0)(2)
                mytable.Rows(x)(12) = "Tamam Sayıldı."

            Else
                mytable.Rows(x)(9) = ""
                mytable.Rows(x)(10) = ""
                mytable.Rows(x)(11) = ""
                mytable.Rows(x)(12) = "Sayılmadı."

            End If
            x += 1
        End While

        dataGrid_URUN.DataSource = mytable

        Try
            ' datagrid için gerekli olan tablo olusturuldu.
            Dim ts1 As New DataGridTableStyle
            ' The column order built here fixes the grid indices that other methods read: 0 KODU,
            ' 1 ADI, 2 KOLIICI, 3 SAYIM_ANABIRIM, 4 SAYIMDURUM, 5 BARKODU, 6 SAYIM_KL1, 7
            ' SAYIM_AD1, 8 LOGICALREF. Satirsec, the CurrentCellChanged handler and SayimKaydet
            ' all depend on it.
            dataGrid_URUN.TableStyles.Clear()
            ' datagrid ile donduruelecek tablonun kolonları olusturuldu. 
            '--------------------------------------------------------------------------
            Dim column1 As New DataGridTextBoxColumn
            column1.MappingName = "KODU"
            column1.HeaderText = "Kodu"
            column1.Width = 75
            ts1.GridColumnStyles.Add(column1)
            '--------------------------------------------------------------------------

            Dim column2 As New DataGridTextBoxColumn
            column2.MappingName = "ADI"
            column2.HeaderText = "Ürün Adı"
            column2.Width = 280
            ts1.GridColumnStyles.Add(column2)
            '--------------------------------
            Dim column3 As New DataGridTextBoxColumn
            column3.MappingName = "KOLIICI"
            column3.Format = "N0"
            column3.Width = 27
            column3.HeaderText = "K.İçi"
            ts1.GridColumnStyles.Add(column3)
            '--------------------------------
            Dim column4 As New DataGridTextBoxColumn
            column4.MappingName = "SAYIM_ANABIRIM"
            column4.Format = "N0"
            column4.Width = 35
            column4.HeaderText = "Sayım T."
            ts1.GridColumnStyles.Add(column4)
            '--------------------------------
            Dim column5 As New DataGridTextBoxColumn
            column5.MappingName = "SAYIMDURUM"
            column5.Format = "N0"
            column5.HeaderText = "Sayılma Dur."
            ts1.GridColumnStyles.Add(column5)
            '--------------------------------
            Dim column6kat As New DataGridTextBoxColumn
            column6kat.MappingName = "BARKODU"
            column6kat.HeaderText = "Adet Barkodu"
            column6kat.Width = 100
            ts1.GridColumnStyles.Add(column6kat)
            ''------------------------------
            Dim column6kat1 As New DataGridTextBoxColumn
            column6kat1.MappingName = "SAYIM_KL1"

            column6kat1.Format = "N0"
            column6kat1.HeaderText = "Say1 Kl"
            column6kat1.Width = 40
            ts1.GridColumnStyles.Add(column6kat1)
            ''------------------------------
            Dim column6kat2 As New DataGridTextBoxColumn
            column6kat2.MappingName = "SAYIM_AD1"
            column6kat2.Format = "N0"
            column6kat2.HeaderText = "Say1 Ad"
            column6kat2.Width = 40
            ts1.GridColumnStyles.Add(column6kat2)
            ''------------------------------
            Dim column6kat3 As New DataGridTextBoxColumn
            column6kat3.MappingName = "LOGICALREF"
            column6kat3.HeaderText = "Logicalref"
            ts1.GridColumnStyles.Add(column6kat3)
            '--------------------------------
            dataGrid_URUN.TableStyles.Add(ts1)

            If Not mytable.Rows.Count <= 0 Then
                Try
                    ' Moving the current cell to row 0 raises CurrentCellChanged, which loads the
                    ' first product into the count fields.
                    dataGrid_URUN.CurrentCell = New DataGridCell(0, 1)
                Catch

                End Try
            End If


            ' A lot search also loads row 0 through Satirsec, so that koliici belongs to the lot's
            ' product before Lotlistele divides by it.
            If lot = True Then
                Satirsec(0)
            End If


            If barkodokuma = True Then
                If checkBoxSecimotobarkod.Checked = True Then
                    Try
                        ' Only an unambiguous scan, with exactly one match, jumps straight to the
                        ' count tab; several matches leave the user on the list.
                        If mytable.Rows.Count = 1 Then
                            Satirsec(0)
                            tabControl1.SelectedIndex = 1
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try


                End If
            End If
        Catch
        End Try
  
    End Sub


    Private Sub Frm_sayim_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Picks the on-screen keyboard among the input panel's methods; the focus handlers below
        ' show the panel only while a text field has focus.
        For Each objInputMethod As InputMethod In ınputPanel1.InputMethods
            If objInputMethod.Name = "Keyboard" Then
                ınputPanel1.CurrentInputMethod = objInputMethod
            End If
        Next
        If Frm_Menu.baglantim.State.ToString = "Closed" Then Frm_Menu.baglantim.Open()
        ' GROUP BY yields each distinct category once for the combo box.
        Dim dr As New SqlCeDataAdapter("SELECT KATEGORI FROM TBL_URUN GROUP BY KATEGORI ", Frm_Menu.baglantim)
        Dim mytable As New DataTable
        Try
            dr.Fill(mytable)
        Finally
            dr.SelectCommand.Dispose()
            dr.Dispose()
        End Try


        Dim x As Integer = 0

        While x < mytable.Rows.Count

            Try
                combo_kategori.Items.Add(mytable.Rows(x)(0).ToString)
            Catch

            End Try
            x += 1

        End While
        Try
            ' Setting the index to 0 raises the category SelectedIndexChanged handler, which loads
            ' the subcategories and lists products.
            combo_kategori.SelectedIndex = 0
        Catch

        End Try
        Dim kategori As String = ""
        Dim aranacaksey As String = ""
        Try
            kategori = combo_kategori.SelectedItem.ToString
        Catch
        End Try
        '################################################################

        Dim dr2 As New SqlCeDataAdapter("SELECT SINIF FROM TBL_URUN  WHERE KATEGORI LIKE'" & SqlMetin(kategori) & "' GROUP BY SINIF ", Frm_Menu.baglantim)
        Dim mytable2 As New DataTable
        Try
            dr2.Fill(mytable2)
        Finally
            dr2.SelectCommand.Dispose()
            dr2.Dispose()
        End Try
        Dim y As Integer = 0
        ' The category handler may already have filled the subcategories.
        If comboBox_altkategori.Items.Count > 0 Then y = mytable2.Rows.Count
        While y < mytable2.Rows.Count
            Try
                comboBox_altkategori.Items.Add(mytable2.Rows(y)(0).ToString)
            Catch

            End Try


            y += 1
        End While
        Try
            ' The call below lists products for the selected category and subcategory, with no
            ' search text and no lot.
            comboBox_altkategori.SelectedIndex = 0
        Catch

        End Try

        Try
            aranacaksey = comboBox_altkategori.SelectedItem.ToString
        Catch

        End Try
        '################################################################

        urunlistele(kategori, aranacaksey, "", False, False)


    End Sub

    ''' <summary>
    ''' Copies the given grid row into the detail fields and refreshes that product's count lines,
    ''' reading grid indices 0, 1, 8, 5 and 2 as laid out by the table style. Any error, such as a
    ''' row past the end or a non-numeric KOLIICI, is swallowed and leaves the fields partly
    ''' updated.
    ''' </summary>
    Private Sub Satirsec(ByVal satirno As Integer)
        Try
            duzenlenen_satirno = satirno
            textBox_urunkod.Text = dataGrid_URUN(satirno, 0).ToString
            text_urunad.Text = dataGrid_URUN(satirno, 1).ToString
            urun_logref = dataGrid_URUN(satirno, 8).ToString
            text_barkod.Text = "Barkodu : " & dataGrid_URUN(satirno, 5).ToString
            urun_kodu = dataGrid_URUN(satirno, 0).ToString
            koliici = System.Convert.ToDecimal(dataGrid_URUN(satirno, 2).ToString)
            labelCarpani.Text = "Çarpanı : " & koliici.ToString("N0")
            SayimlariListele(urun_logref)
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Does the same as Satirsec for the row under the new current cell, but without its error
    ''' handling.
    ''' </summary>
    Private Sub dataGrid_URUN_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dataGrid_URUN.CurrentCellChanged
        duzenlenen_satirno = dataGrid_URUN.CurrentCell.RowNumber
        textBox_urunkod.Text = dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 0).ToString
        text_urunad.Text = dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 1).ToString
        urun_logref = dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 8).ToString
        text_barkod.Text = "Barkodu : " & dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 5).ToString
        urun_kodu = dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 0).ToString
        koliici = System.Convert.ToDecimal(dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 2).ToString)
        labelCarpani.Text = "Çarpanı : " & koliici.ToString("N0")
        SayimlariListele(urun_logref)
     
    End Sub

    ''' <summary>
    ''' Opens Frm_DonemSayimFis and closes this form, which runs the Closing handler for the
    ''' scanner.
    ''' </summary>
    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3.Click
        Dim donemsayimfis As New Frm_DonemSayimFis
        donemsayimfis.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Totals all listed count lines of the selected product, as whole boxes plus leftover units.
    ''' SubItems(2) is the box count and SubItems(3) the unit count, because SubItems(0) is the
    ''' item's own ID text. Example with koliici 12 and lines (2 boxes, 5 units) and (1 box, 0
    ''' units): 29/12 + 12/12 = 3.4167 boxes, shown as 3 boxes and round(0.4167*12) = 5 units.
    ''' </summary>
    Private Sub hesaplaToplam()
        Dim topkoli As Decimal = 0

        Dim x As Integer = 0
        While x < listViewLotlistesiSayimlar.Items.Count
            Dim yenimik As Decimal = 0
            ' A cell that does not parse counts as zero.
            Try
                yenimik = Convert.ToDecimal(listViewLotlistesiSayimlar.Items(x).SubItems(2).Text) * koliici
            Catch

            End Try
            Try
                yenimik = yenimik + Convert.ToDecimal(listViewLotlistesiSayimlar.Items(x).SubItems(3).Text)
            Catch

            End Try
            ' With koliici 0 no line contributes, so both totals show 0.
            If koliici <> 0 Then
                topkoli = topkoli + yenimik / koliici
            End If
            x += 1
        End While
        text_topkl.Text = (Decimal.Floor(topkoli)).ToString
        Dim kalanadet As String = (Decimal.Round((topkoli - Decimal.Floor(topkoli)) * koliici, 0)).ToString
        text_topadet.Text = kalanadet

    End Sub
    ''' <summary>
    ''' Shows the line being entered as a total in units: 3 boxes with koliici 12 plus 4 units shows
    ''' T( 40 ). A bad box value clears the box field and counts as 0; a bad unit value clears only
    ''' the unit field and keeps the box part.
    ''' </summary>
    Private Sub HesaplaKalem()
        Dim kalemadet As Decimal = 0
        Try
            kalemadet = Convert.ToDecimal(text_s_koli1.Text) * koliici
        Catch
            kalemadet = 0
            text_s_koli1.Text = ""
        End Try
        Try
            kalemadet = kalemadet + Convert.ToDecimal(text_s_adet1.Text)
        Catch
            text_s_adet1.Text = ""
        End Try
        labelToplamAdet.Text = "T( " & kalemadet.ToString("N0") & " )"

    End Sub

    ''' <summary>
    ''' Empty input recalculates at once. Non-numeric input only shows a warning, so the total shown
    ''' before stays on screen.
    ''' </summary>
    Private Sub text_s_koli1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles text_s_koli1.TextChanged
        If text_s_koli1.Text = "" OrElse text_s_koli1.Text Is Nothing Then
            HesaplaKalem()
        Else
            If IsNumeric(text_s_koli1.Text) = False Then
                MessageBox.Show("Sayım Kl 1 Değer Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Else
                HesaplaKalem()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Accepts only what Int32.Parse accepts: whole numbers within Int32 range, so 2.5 or
    ''' 3000000000 return False. Inside this form it is used in place of the Visual Basic IsNumeric
    ''' function.
    ''' </summary>
    Public Function IsNumeric(ByVal strDeger As String) As Boolean
        Try
            Int32.Parse(strDeger)
        Catch
            Return False
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal: a'b becomes a''b.
    ''' </summary>
    Private Function SqlMetin(ByVal deger As String) As String
        Return Replace(deger, "'", "''")
    End Function
    ''' <summary>
    ''' Inserts one count line for the selected product from the box and unit fields and the pending
    ''' lot. It then updates the grid row and the line list and clears the inputs and the lot.
    ''' </summary>
    Private Sub SayimKaydet()
        If Frm_Menu.baglantim.State.ToString = "Closed" Then Frm_Menu.baglantim.Open()

        ' A lot may be counted only once per count number. If any line of this count already
        ' carries LotNo, the save is refused and the message names the product it was counted
        ' under.
        If Not (LotNo = "" OrElse LotNo Is Nothing) Then
            Dim dt As New DataTable
            dt = kutuphanem.SqlceDatatableDoldur("SELECT LOTNO,URUNKOD,URUNAD FROM TBL_DSONUSAYIMDETAY WHERE LOTNO='" & SqlMetin(LotNo) & "' AND SAYIMNO=" & gelen_sayimno.ToString, True)
            If dt.Rows.Count > 0 Then
                MessageBox.Show("Bu Lot Numarası :" & dt.Rows(0)(1).ToString & " Kodlu " & dt.Rows(0)(2).ToString & " İsimli Üründe Sayılmış! ", "Dikkart Bu Lot Sayılmış!")
                Exit Sub
            End If
        End If

        Dim command As New SqlCeCommand
        Try
            command.CommandText = "INSERT INTO TBL_DSONUSAYIMDETAY (SAYIM_ANABRM_TOP,SAYIM_ADET,SAYIM_KOLI,URUN_LOGREF,"
            command.CommandText += "DEPO,LOTNO,AKTARIM,ADRES,SAYIMNO,URUNKOD,URUNAD,CARPAN )"
            command.CommandText += " VALUES(@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11,@P12)"
            command.Connection = Frm_Menu.baglantim

            Dim p4koli As Decimal = 0
            Dim p5adet As Decimal = 0
            Try
                ' An empty field counts as 0. Text that is not a whole number stops the save with
                ' a warning before anything is inserted.
                If Not (text_s_koli1.Text = "" OrElse text_s_koli1.Text Is Nothing) Then
                    If IsNumeric(text_s_koli1.Text) = False Then
                        MessageBox.Show("Sayım Koli Değeri Hatalı Kayıt Edilemez!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        p4koli = Convert.ToDecimal(text_s_koli1.Text)
                    End If
                End If
            Catch

            End Try
            Try
                If Not (text_s_adet1.Text = "" OrElse text_s_adet1.Text Is Nothing) Then
                    If IsNumeric(text_s_adet1.Text) = False Then
                        MessageBox.Show("Sayım Adet Değeri Hatalı Kayıt Edilemez!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        p5adet = Convert.ToDecimal(text_s_adet1.Text)
                    End If
                End If
            Catch

            End Try

            ' Total in base units: 2 boxes with koliici 12 plus 5 units gives 29 for
            ' SAYIM_ANABRM_TOP.
            Dim toplamanbr As Decimal = p4koli * koliici + p5adet
            command.Parameters.Add("@P1", SqlDbType.Decimal).Value = toplamanbr
            command.Parameters.Add("@P2", SqlDbType.Decimal).Value = p5adet
            command.Parameters.Add("@P3", SqlDbType.Decimal).Value = p4koli
            command.Parameters.Add("@P4", SqlDbType.NVarChar).Value = urun_logref
            command.Parameters.Add("@P5", SqlDbType.NVarChar).Value = gelen_ambar_no.ToString
            command.Parameters.Add("@P6", SqlDbType.NVarChar).Value = LotNo
            ' AKTARIM is written as 0 for each new line.
            command.Parameters.Add("@P7", SqlDbType.Int).Value = 0
            command.Parameters.Add("@P8", SqlDbType.NVarChar).Value = LotAdres

            command.Parameters.Add("@P9", SqlDbType.Int).Value = gelen_sayimno
            command.Parameters.Add("@P10", SqlDbType.NVarChar).Value = textBox_urunkod.Text
            command.Parameters.Add("@P11", SqlDbType.NVarChar).Value = text_urunad.Text
            command.Parameters.Add("@P12", SqlDbType.Decimal).Value = koliici
           
            command.ExecuteNonQuery()
            ' Writes this save's unit total and the counted status into grid columns 3
            ' (SAYIM_ANABIRIM) and 4 (SAYIMDURUM) of the current row.
            dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 3) = toplamanbr
            dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 4) = "Tamam Sayıldı."
            SayimlariListele(urun_logref)
            text_s_koli1.Text = ""
            text_s_adet1.Text = ""
            ' This save uses up the lot, so the next line starts without one.
            LotAdres = ""
            LotId = "0"
            LotNo = ""

            textBoxLotno.Text = ""
         
        Catch ex As Exception
            MessageBox.Show("Hata Oluştu : " & ex.Message)
        Finally
            command.Dispose()
        End Try

        ' With the auto-barcode option on, the form returns to the list tab ready for the next
        ' scan. This closes the scan, count and save loop that urunlistele starts.
        If checkBoxSecimotobarkod.Checked = True Then
            tabControl1.SelectedIndex = 0
        End If

    End Sub

    Private Sub btn_guncelle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_guncelle.Click
        SayimKaydet()
      
    End Sub

    ''' <summary>
    ''' The keyboard panel is shown while a count field or the count tab has focus and hidden when
    ''' focus leaves.
    ''' </summary>
    Private Sub text_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabPage2.GotFocus, text_s_adet1.GotFocus, text_s_koli1.GotFocus

        ınputPanel1.Enabled = True
    End Sub

    Private Sub text_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabPage2.LostFocus, text_s_adet1.LostFocus, text_s_koli1.LostFocus

        ınputPanel1.Enabled = False
    End Sub

    ''' <summary>
    ''' Listing waits until both combo boxes have a selection; the current search text is applied as
    ''' well.
    ''' </summary>
    Private Sub comboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboBox_altkategori.SelectedIndexChanged
        If combo_kategori.SelectedItem Is Nothing OrElse comboBox_altkategori.SelectedItem Is Nothing Then
            Exit Sub
        End If
        urunlistele(combo_kategori.SelectedItem.ToString, comboBox_altkategori.SelectedItem.ToString, textBox_aranan.Text, False, False)
    End Sub

    ''' <summary>
    ''' With no search text, the category and subcategory filter the list. Any search text ignores
    ''' the combo boxes and searches all products.
    ''' </summary>
    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button1.Click
        If textBox_aranan.Text = "" Then
            If combo_kategori.SelectedItem Is Nothing OrElse comboBox_altkategori.SelectedItem Is Nothing Then
                Exit Sub
            End If
            urunlistele(combo_kategori.SelectedItem.ToString, comboBox_altkategori.SelectedItem.ToString, textBox_aranan.Text, False, False)
        Else
            urunlistele("", "", textBox_aranan.Text, False, False)
        End If
    End Sub

    Private Sub textBox_aranan_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textBox_aranan.GotFocus
        ınputPanel1.Enabled = True
    End Sub

    Private Sub textBox_aranan_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textBox_aranan.LostFocus
        ınputPanel1.Enabled = False
    End Sub

    ''' <summary>
    ''' On the list tab, a scan searches products, marked as a barcode read so that a single match
    ''' can jump to counting. On any other tab, the scan is treated as a lot number.
    ''' </summary>
    Private Sub brc_BarcodeReadEvent(ByVal sender As Object, ByVal bre As Intermec.DataCollection.BarcodeReadEventArgs)
        If tabControl1.SelectedIndex = 0 Then
            textBox_aranan.Text = bre.strDataBuffer

            urunlistele("", "", textBox_aranan.Text, True, False)
        Else
            textBoxLotno.Text = bre.strDataBuffer
            Lotlistele(textBoxLotno.Text)

        End If
       
    End Sub

    ''' <summary>
    ''' Passes the reader and its handler to kutuphanem.OkuyucuyuKapat, then drops the reference.
    ''' </summary>
    Private Sub Frm_sayim_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        kutuphanem.OkuyucuyuKapat(brc, AddressOf brc_BarcodeReadEvent)
        brc = Nothing
    End Sub

    Private Sub combo_kategori_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Rebuilds the subcategory list for the chosen category, selects the first entry and lists its
    ''' products with no search text. Clearing Items first keeps subcategories from two categories
    ''' from mixing.
    ''' </summary>
    Private Sub combo_kategori_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo_kategori.SelectedIndexChanged
        comboBox_altkategori.Items.Clear()
        If combo_kategori.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Dim sqlstr2 As String = "SELECT SINIF FROM TBL_URUN  WHERE KATEGORI LIKE'" & SqlMetin(combo_kategori.SelectedItem.ToString) & "' GROUP BY SINIF "
        Dim dr2 As New SqlCeDataAdapter(sqlstr2, Frm_Menu.baglantim)
        Dim mytable2 As New DataTable
        Try
            dr2.Fill(mytable2)
        Finally
            dr2.SelectCommand.Dispose()
            dr2.Dispose()
        End Try
        Dim y As Integer = 0
        While y < mytable2.Rows.Count
            Try
                comboBox_altkategori.Items.Add(mytable2.Rows(y)(0).ToString)
            Catch

            End Try

            y += 1
        End While
        Try
            comboBox_altkategori.SelectedIndex = 0
        Catch

        End Try

        urunlistele(combo_kategori.SelectedItem.ToString, comboBox_altkategori.SelectedItem.ToString, "", False, False)


    End Sub

    Private Sub buttonSayim_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonSayim.Click
        tabControl1.SelectedIndex = 1
    End Sub

    Private Sub tabControl1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tabControl1.KeyDown


    End Sub

    ''' <summary>
    ''' Enter saves only on the count tab; on other tabs it does nothing.
    ''' </summary>
    Private Sub Frm_Donemsayim_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.Enter Then
            If tabControl1.SelectedIndex = 1 Then
                SayimKaydet()
            End If
        End If
    End Sub

    Private Sub textBox_aranan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textBox_aranan.TextChanged

    End Sub

    Private Sub text_urunad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles text_urunad.TextChanged

    End Sub

    ''' <summary>
    ''' Deletes the selected count line by its ID, which is read from the item text (the ID column),
    ''' then refreshes the list and the totals.
    ''' </summary>
    Private Sub buttonSil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonSil.Click

        If listViewLotlistesiSayimlar.FocusedItem Is Nothing Then
            MessageBox.Show("Lütfen Lotu Listeden Seçiniz!")
            Exit Sub
        End If

        If Frm_Menu.baglantim.State.ToString = "Closed" Then Frm_Menu.baglantim.Open()
        Dim id As Integer = 0
        Try
            ' If the text is not a whole number, or nothing is selected, id stays 0.
            id = Convert.ToInt32(listViewLotlistesiSayimlar.Items(listViewLotlistesiSayimlar.SelectedIndices(0)).Text)
        Catch

        End Try

        Try

            Dim komutcu As New SqlCeCommand
            komutcu.Connection = Frm_Menu.baglantim
            komutcu.CommandText = "DELETE  FROM TBL_DSONUSAYIMDETAY WHERE ID=" + id.ToString
            komutcu.ExecuteNonQuery()
            komutcu.Dispose()
            SayimlariListele(urun_logref)
        Catch

        End Try

    End Sub

    Private Sub buttonLotBul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonLotBul.Click
        Lotlistele(textBoxLotno.Text.ToString)
    End Sub
    ''' <summary>
    ''' Looks up a lot through the web service after opening a session. Exactly one match sets the
    ''' pending lot and lists its product. Several matches show a warning, and no match does
    ''' nothing.
    ''' </summary>
    Private Sub Lotlistele(ByVal aranan_lotno As String)
        Try
            ' Şu an boş şuan da bir nesne kopyasını yaratıyoruz dataset olusturuyoruz.
            Dim tablom As New DataTable
            Frm_Menu.depo_webservis.OturumAc()

            tablom = Frm_Menu.depo_webservis.pda_LotListesiGetir(Frm_Menu.FirmaNo, Frm_Menu.Logo, aranan_lotno, False)

            If tablom.Rows.Count = 1 Then
                ' Column 0 is the lot ID and column 1 the lot number. Columns 8 to 11 are joined
                ' with "-" into the address; for example A, 01, 02 and 03 become A-01-02-03.
                LotId = tablom.Rows(0)(0).ToString
                LotNo = tablom.Rows(0)(1).ToString
                LotAdres = (tablom.Rows(0)(8).ToString) & "-" & (tablom.Rows(0)(9).ToString) & "-" & (tablom.Rows(0)(10).ToString) & "-" & (tablom.Rows(0)(11).ToString)

                ' Column 2 is used as search text with lot set to True. This keeps the lot fields
                ' and selects row 0, which sets koliici from that product before the division
                ' below.
                urunlistele("", "", (tablom.Rows(0)(2).ToString), False, True)
                Dim lotUrunleri As DataTable = TryCast(dataGrid_URUN.DataSource, DataTable)
                ' If the search matched nothing, the lot is dropped so it cannot be saved against
                ' a product selected earlier.
                If lotUrunleri Is Nothing OrElse lotUrunleri.Rows.Count = 0 Then
                    LotAdres = ""
                    LotId = "0"
                    LotNo = ""
                    MessageBox.Show("Lotun Ürünü Bulunamadı!")
                    Exit Sub
                End If

                Dim koli_miktarihe As Decimal = 0
                Try
                    ' Column 4 is divided by koliici to get boxes. With koliici 0 the decimal
                    ' division throws, and the value stays 0.
                    koli_miktarihe = System.Convert.ToDecimal(tablom.Rows(0)(4).ToString) / koliici
                Catch

                End Try
                If MiktarOtoGelsin = True Then
                    ' F0 rounds to whole boxes, so 125 / 12 = 10.42 shows as 10. Setting the text
                    ' also raises TextChanged, which recalculates the preview.
                    text_s_koli1.Text = koli_miktarihe.ToString("F0")
                End If


            Else
                If tablom.Rows.Count > 1 Then
                    MessageBox.Show("Aynı Numaralı Birden Fazla Kayıt Var!")
                End If

            End If
        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try
    End Sub
   
    ''' <summary>
    ''' Lists the count lines of the selected product for the current count number and recomputes
    ''' the totals. The query filters on the urun_logref field, so that field must already hold the
    ''' product's reference when this runs.
    ''' </summary>
    Private Sub SayimlariListele(ByVal Urunlogref As String)

        If Frm_Menu.baglantim.State.ToString = "Closed" Then Frm_Menu.baglantim.Open()


        Dim mytable As New DataTable
        Dim dr As New SqlCeDataAdapter("SELECT  ID,LOTNO,SAYIM_KOLI,SAYIM_ADET,ADRES  FROM TBL_DSONUSAYIMDETAY   WHERE URUN_LOGREF='" & SqlMetin(urun_logref) & "' AND SAYIMNO=" & gelen_sayimno.ToString, Frm_Menu.baglantim)

        dr.SelectCommand.Prepare()
        Try
            dr.Fill(mytable)
        Finally
            dr.SelectCommand.Dispose()
            dr.Dispose()
        End Try

        Try
            listViewLotlistesiSayimlar.Items.Clear()
            Dim x As Integer = 0
            While x < mytable.Rows.Count
                Dim yenilotlar As New ListViewItem
                yenilotlar.Text = (mytable.Rows(x)(0).ToString)
                yenilotlar.SubItems.Add(mytable.Rows(x)(1).ToString)
                yenilotlar.SubItems.Add(mytable.Rows(x)(2).ToString)
                yenilotlar.SubItems.Add(mytable.Rows(x)(3).ToString)
                yenilotlar.SubItems.Add(mytable.Rows(x)(4).ToString)
                listViewLotlistesiSayimlar.Items.Add(yenilotlar)

                x += 1
            End While
            ' When there is only one line, it is selected for the user.
            If mytable.Rows.Count = 1 Then
                listViewLotlistesiSayimlar.Items(0).Selected = True
            End If
        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try
        ' Runs after the list is rebuilt, even if filling it failed, because the totals are read
        ' from the list items.
        hesaplaToplam()
    End Sub

    ''' <summary>
    ''' Follows the same rules as the box field: empty input recalculates, and non-numeric input
    ''' only warns.
    ''' </summary>
    Private Sub text_s_adet1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles text_s_adet1.TextChanged
        If text_s_adet1.Text = "" OrElse text_s_adet1.Text Is Nothing Then
            HesaplaKalem()
        Else
            If IsNumeric(text_s_adet1.Text) = False Then
                MessageBox.Show("Sayım Adet Değer Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

            Else
                HesaplaKalem()
            End If
        End If
    End Sub

End Class
