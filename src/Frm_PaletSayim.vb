' Lets a handheld user pick a product by category, subcategory, typed text or barcode scan, enter
' a counted quantity as cartons plus loose units, and save it as a row of TBL_PALETSAYIMDETAY for
' the palette in the shared gelenpaletno. Product lookups go through urunlistele into
' dataGrid_URUN. Choosing a row, by Satirsec or by the grid's CurrentCellChanged, copies its code,
' name, reference and carton multiplier (koliici) into fields that HesaplaKalem, SayimKaydet and
' hesaplaToplam then read. SayimKaydet inserts the count and calls SayimlariListele, which reloads
' the palette's counts into listViewSayimlar and ends with hesaplaToplam to show palette totals.
' Database work runs on the shared connection Frm_Menu.baglantim; most methods open it when it is
' closed, and none close it.
Option Explicit On
Imports Intermec.DataCollection
Imports system.data.SqlServerCe
Partial Public Class Frm_PaletSayim
    Inherits System.Windows.Forms.Form

    Private urun_kodu As String
    ''' <summary>
    ''' Shared palette number: SayimKaydet writes it as PALETNO, and SayimlariListele splices it
    ''' into its WHERE clause to list only this palette's counts.
    ''' </summary>
    Public Shared gelenpaletno As String
    ''' <summary>
    ''' Shared depot number, written as text into the DEPO column by SayimKaydet.
    ''' </summary>
    Public Shared gelenambarno As Integer
    ''' <summary>
    ''' Shared category written into the KATEGORI column of each saved count; it is separate from
    ''' the category chosen in combo_kategori.
    ''' </summary>
    Public Shared gelenkategori As String
    Private brc As BarcodeReader
    ''' <summary>
    ''' LOGICALREF of the selected product; an empty value (or Nothing, which VB compares equal to
    ''' "") makes SayimKaydet refuse to save.
    ''' </summary>
    Private urun_logref As String
    Private duzenlenen_satirno As Integer
    ''' <summary>
    ''' Units per carton of the selected product, taken from the KOLIICI column; HesaplaKalem,
    ''' SayimKaydet and hesaplaToplam all multiply or divide by it.
    ''' </summary>
    Private koliici As Decimal
    Private sistem_stok As Decimal
    Public Sub New()
        MyBase.New()

        'Bu çağrı Windows Form Tasarımcısı için gereklidir.
        InitializeComponent()

        'InitializeComponent() çağrısından sonra her türlü başlatma kodunu ekleyin 

        Try
            ' The reader is created inside Try with an empty Catch, so the form still opens and
            ' works by typed search if no scanner can be created.
            brc = New Intermec.DataCollection.BarcodeReader

            If Not (brc Is Nothing) Then
                AddHandler brc.BarcodeRead, AddressOf Me.brc_BarcodeReadEvent

                ' Starts the reader's threaded read mode so that each scan raises BarcodeRead and
                ' reaches brc_BarcodeReadEvent.
                brc.ThreadedRead(True)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Makes a value fit inside a single-quoted SQL literal by doubling each quote, e.g. D'OR
    ''' becomes D''OR; Nothing becomes "".
    ''' </summary>
    Private Function SqlMetni(ByVal deger As String) As String
        If deger Is Nothing Then
            Return ""
        End If
        Return deger.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Fills dataGrid_URUN from TBL_URUN using one of four queries, chosen by which of category,
    ''' subcategory and search text are empty. barkodokuma marks a call made from a scan, and lot
    ''' forces the first row to be selected.
    ''' </summary>
    Private Sub urunlistele(ByVal stokkategori As String, ByVal altkategori As String, ByVal aranan As String, ByVal barkodokuma As Boolean, ByVal lot As Boolean)

        Dim bglntn As Boolean
        bglntn = True
        ' bglntn is True when the connection is not closed; the connection is opened only when its
        ' state text is "Closed".
        bglntn = Not (Frm_Menu.baglantim.State.ToString = "Closed")
        If bglntn = False Then
            Frm_Menu.baglantim.Open()
        End If
        'veri getirmek için tablo oluşturuluyor.
        Dim tablo As New DataTable
        'tabloyu dolduracak adaptör oluşturuluyor.
        Dim adtr As SqlCeDataAdapter
        ' With no category, the search text is required and is matched as a substring of KODU,
        ' ADI, BARKODU or BARKODU2 across all categories.
        If stokkategori = "" Then
            If aranan <> "" Then
                'adaptörün dolduracağı tabloyu doldurması için gereken komut gönderiliyor.
                adtr = New SqlCeDataAdapter("SELECT  UR.LOGICALREF, UR.KODU, UR.ADI, UR.KOLIICI, UR.BARKODU, UR.KATEGORI, UR.MARKA, UR.SINIF, UR.ALTKATEGORI  FROM TBL_URUN AS UR WHERE KODU LIKE '%" & SqlMetni(aranan) & "%' OR ADI  LIKE '%" & SqlMetni(aranan) & "%' OR BARKODU  LIKE '%" & SqlMetni(aranan) & "%' OR BARKODU2 LIKE '%" & SqlMetni(aranan) & "%'  ORDER BY UR.KODU ", Frm_Menu.baglantim)
            Else
                MessageBox.Show("Lütfen Aramak İçin değer giriniz.")
                adtr = Nothing
                ' Leaving here keeps whatever the grid showed before.
                Exit Sub
            End If
        Else
            ' With a category, LIKE is used without % wildcards, so it matches the category text
            ' as a whole. For example, category "GIDA" with no subcategory or search text lists
            ' every GIDA product ordered by KODU.
            If aranan = "" Then
                If altkategori = "" Then
                    adtr = New SqlCeDataAdapter("SELECT  UR.LOGICALREF, UR.KODU, UR.ADI, UR.KOLIICI, UR.BARKODU, UR.KATEGORI, UR.MARKA, UR.SINIF, UR.ALTKATEGORI  FROM TBL_URUN AS UR WHERE KATEGORI LIKE'" & SqlMetni(stokkategori) & "'  ORDER BY UR.KODU ", Frm_Menu.baglantim)
                Else
                    adtr = New SqlCeDataAdapter("SELECT  UR.LOGICALREF, UR.KODU, UR.ADI, UR.KOLIICI, UR.BARKODU, UR.KATEGORI, UR.MARKA, UR.SINIF, UR.ALTKATEGORI  FROM TBL_URUN AS UR WHERE KATEGORI LIKE'" & SqlMetni(stokkategori) & "' AND SINIF LIKE'" & SqlMetni(altkategori) & "'  ORDER BY UR.KODU ", Frm_Menu.baglantim)
                End If
            Else
                ' Search text is combined with the category filter, and with the subcategory
                ' filter when one is given; the parentheses keep the OR terms inside the AND.
                If altkategori = "" Then
                    adtr = New SqlCeDataAdapter("SELECT  UR.LOGICALREF, UR.KODU, UR.ADI, UR.KOLIICI, UR.BARKODU, UR.KATEGORI, UR.MARKA, UR.SINIF, UR.ALTKATEGORI  FROM TBL_URUN AS UR WHERE KATEGORI LIKE'" & SqlMetni(stokkategori) & "' AND (KODU LIKE '%" & SqlMetni(aranan) & "%' OR ADI  LIKE '%" & SqlMetni(aranan) & "%' OR BARKODU  LIKE '%" & SqlMetni(aranan) & "%'  OR BARKODU2  LIKE '%" & SqlMetni(aranan) & "%')  ORDER BY UR.KODU ", Frm_Menu.baglantim)
                Else
                    adtr = New SqlCeDataAdapter("SELECT  UR.LOGICALREF, UR.KODU, UR.ADI, UR.KOLIICI, UR.BARKODU, UR.KATEGORI, UR.MARKA, UR.SINIF, UR.ALTKATEGORI  FROM TBL_URUN AS UR WHERE KATEGORI LIKE'" & SqlMetni(stokkategori) & "' AND SINIF LIKE'" & SqlMetni(altkategori) & "' AND (KODU LIKE '%" & SqlMetni(aranan) & "%' OR ADI  LIKE '%" & SqlMetni(aranan) & "%' OR BARKODU  LIKE '%" & SqlMetni(aranan) & "%'  OR BARKODU2  LIKE '%" & SqlMetni(aranan) & "%' ) ORDER BY UR.KODU ", Frm_Menu.baglantim)
                End If
            End If
        End If
        adtr.SelectCommand.Prepare()
        Try
            'adaptör tablo doldurmak için gerekli fonksiyon çağrılıyor.
            adtr.Fill(tablo)
        Finally
            ' Command and adapter are disposed whether Fill succeeds or throws; the filled
            ' DataTable remains bound to the grid.
            adtr.SelectCommand.Dispose()
            adtr.Dispose()
        End Try
        'datagridin datasource'u olarak aldığı kayıtları işlemesi için tablo tanımlanıyor.
        dataGrid_URUN.DataSource = tablo
        'datagridin görsel özellikleri belirleniyor.
        Try
            ' The grid shows only five columns, in this order: Kodu, Ürün Adı, K.İçi, Adet
            ' Barkodu, Logicalref. Satirsec and CurrentCellChanged read cells by these positions 0
            ' to 4, so reordering or inserting columns here changes what they pick up.
            Dim tablostilim As New DataGridTableStyle
            dataGrid_URUN.TableStyles.Clear()
            Dim kolon As DataGridTextBoxColumn
            kolon = New DataGridTextBoxColumn
            With kolon
                ' MappingName must match a column name returned by the SELECT, or the column is
                ' not shown.
                .MappingName = "KODU"
                .HeaderText = "Kodu"
                .Width = 75
            End With

            tablostilim.GridColumnStyles.Add(kolon)

            Dim kolon2 As DataGridTextBoxColumn
            kolon2 = New DataGridTextBoxColumn

            With kolon2

                .MappingName = "ADI"
                .HeaderText = "Ürün Adı"
                .Width = 280
            End With

            tablostilim.GridColumnStyles.Add(kolon2)

            Dim kolon7 As DataGridTextBoxColumn
            kolon7 = New DataGridTextBoxColumn
            With kolon7
                .MappingName = "KOLIICI"
                ' N0 shows the carton multiplier as a whole number with group separators.
                .Format = "N0"
                .Width = 27
                .HeaderText = "K.İçi"
            End With
            tablostilim.GridColumnStyles.Add(kolon7)

            Dim kolon5 As DataGridTextBoxColumn
            kolon5 = New DataGridTextBoxColumn
            With kolon5
                .MappingName = "BARKODU"
                .HeaderText = "Adet Barkodu"
                .Width = 100
            End With
            tablostilim.GridColumnStyles.Add(kolon5)


            Dim kolon8 As DataGridTextBoxColumn
            kolon8 = New DataGridTextBoxColumn
            With kolon8
                ' No width is set, so this column takes the grid's default width.
                .MappingName = "LOGICALREF"
                .HeaderText = "Logicalref"
            End With
            tablostilim.GridColumnStyles.Add(kolon8)

            dataGrid_URUN.TableStyles.Add(tablostilim)
            If tablo.Rows.Count > 0 Then
                Try
                    ' Moving to row 0 raises CurrentCellChanged, so the first product's details
                    ' are filled in as soon as results appear.
                    dataGrid_URUN.CurrentCell = New DataGridCell(0, 1)
                Catch
                End Try
            End If
            If lot = True Then
                Satirsec(0)
            End If

            ' A scanned barcode that matches exactly one product, with the auto-select box
            ' checked, selects it and jumps straight to the count tab (index 1).
            If barkodokuma Then
                If checkBoxSecimotobarkod.Checked Then
                    Try
                        If tablo.Rows.Count = 1 Then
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
    ''' <summary>
    ''' Selects the on-screen keyboard input method, fills the category combo with distinct KATEGORI
    ''' values, fills the subcategory combo for the first category and lists its products.
    ''' </summary>
    Private Sub Frm_sayim_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each im As Microsoft.WindowsCE.Forms.InputMethod In ınputPanel1.InputMethods
            If im.Name = "Keyboard" Then
                ınputPanel1.CurrentInputMethod = im
            End If
        Next

        Dim bglntn As Boolean
        bglntn = True
        bglntn = (Frm_Menu.baglantim.State.ToString = "Closed")
        If bglntn = True Then
            Frm_Menu.baglantim.Open()
        End If
        ' GROUP BY on the single column yields each category once.
        Dim adapter As New SqlCeDataAdapter("SELECT KATEGORI FROM TBL_URUN GROUP BY KATEGORI ", Frm_Menu.baglantim)
        Dim tablo As New DataTable

        Try
            adapter.Fill(tablo)
        Finally
            adapter.SelectCommand.Dispose()
            adapter.Dispose()
        End Try

        Dim i As Integer = 0
        While (i < tablo.Rows.Count)

            Try
                combo_kategori.Items.Add(tablo.Rows(i)(0).ToString)
            Catch
            End Try
            i = i + 1
        End While

        Try
            ' Setting the index raises combo_kategori's SelectedIndexChanged handler, which also
            ' fills the subcategories and lists products; the lines below then rebuild both. With
            ' no categories this throws, the Catch swallows it, and kategori stays "".
            combo_kategori.SelectedIndex = 0
        Catch
        End Try
        'kategoriyi combodan seçmiş olmamıza göre veritabanından alt kategorisini aldığımız yer
        Dim kategori As String = ""
        Dim altkategori As String = ""
        Try
            kategori = combo_kategori.SelectedItem.ToString
        Catch
        End Try
        ' If kategori is "", the trace goes: this query matches only empty categories, urunlistele
        ' receives an empty category and empty search, and it shows the "enter a value" message
        ' instead of listing.
        Dim adapter2 As New SqlCeDataAdapter("SELECT SINIF FROM TBL_URUN  WHERE KATEGORI LIKE'" & SqlMetni(kategori) & "' GROUP BY SINIF ", Frm_Menu.baglantim)
        Dim tablo2 As New DataTable
        'adaptörün dolduracağı tabloyu doldurması için gereken komut gönderiliyor.
        Try
            adapter2.Fill(tablo2)
        Finally
            adapter2.SelectCommand.Dispose()
            adapter2.Dispose()

        End Try


        comboBox_altkategori.Items.Clear()
        i = 0
        While (i < tablo2.Rows.Count)


            Try
                comboBox_altkategori.Items.Add(tablo2.Rows(i)(0).ToString)
            Catch
            End Try
            i = i + 1
        End While


        Try
            ' Selecting the first subcategory raises comboBox_altkategori's SelectedIndexChanged,
            ' which lists products once more before the call below.
            comboBox_altkategori.SelectedIndex = 0
        Catch
        End Try

        Try
            altkategori = comboBox_altkategori.SelectedItem.ToString
        Catch
        End Try

        urunlistele(kategori, altkategori, "", False, False)

    End Sub
    ''' <summary>
    ''' Copies the given grid row into the product fields, relying on the column order set in
    ''' urunlistele (0 code, 1 name, 2 multiplier, 3 barcode, 4 reference). Any exception is
    ''' swallowed, leaving the fields that were already assigned.
    ''' </summary>
    Private Sub Satirsec(ByVal satirno As Integer)
        Try
            duzenlenen_satirno = satirno
            textBox_urunkod.Text = dataGrid_URUN.Item(satirno, 0).ToString
            text_urunad.Text = dataGrid_URUN.Item(satirno, 1).ToString
            urun_logref = dataGrid_URUN.Item(satirno, 4).ToString

            text_barkod.Text = "Barkodu : " & dataGrid_URUN.Item(satirno, 3).ToString
            'urune göre barkodu veritabanından çektiğimiz verinin gösterilmesi

            urun_kodu = dataGrid_URUN.Item(satirno, 0).ToString
            ' KOLIICI is read from the grid's display text and converted, so this depends on that
            ' text parsing as a decimal.
            koliici = Convert.ToDecimal(dataGrid_URUN.Item(satirno, 2).ToString)
            labelCarpani.Text = "Çarpanı : " & koliici.ToString("N0")
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Does the same copying as Satirsec for the row of the current cell, so tapping any cell of a
    ''' row selects that product.
    ''' </summary>
    Private Sub dataGrid_URUN_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dataGrid_URUN.CurrentCellChanged

        duzenlenen_satirno = dataGrid_URUN.CurrentCell.RowNumber
        textBox_urunkod.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 0).ToString
        text_urunad.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 1).ToString
        urun_logref = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 4).ToString

        text_barkod.Text = "Barkodu : " & dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 3).ToString
        'urune göre barkodu veritabanından çektiğimiz verinin gösterilmesi

        urun_kodu = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 0).ToString
        koliici = Convert.ToDecimal(dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 2).ToString)
        labelCarpani.Text = "Çarpanı : " & koliici.ToString("N0")
    End Sub

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3.Click
        ' The fiche form is shown before this one closes; closing runs Frm_sayim_Closing, which
        ' releases the scanner.
        Dim frm As New Frm_PaletSayimFis
        frm.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Sums every listed count as units (cartons × koliici + loose units), converts the sum to
    ''' cartons and shows whole cartons plus the remaining units. With koliici 12 and rows (2, 5)
    ''' and (1, 10): 29 + 22 units gives 51/12 = 4.25 cartons, shown as 4 cartons and 3 units.
    ''' </summary>
    Private Sub hesaplaToplam()
        Dim toplamKOli = New Decimal(0)
        Dim i As Integer = 0
        Dim toplamadet As Decimal
        While i < Me.listViewSayimlar.Items.Count

            toplamadet = New Decimal(0)
            Try
                ' SubItems(2) and (3) are SAYIM_KOLI and SAYIM_ADET as added by SayimlariListele
                ' (SubItems(0) is the ID text). A value that fails to convert counts as 0.
                toplamadet = Convert.ToDecimal(Me.listViewSayimlar.Items(i).SubItems(2).Text) * Me.koliici

            Catch
            End Try

            Try
                toplamadet = toplamadet + Convert.ToDecimal(Me.listViewSayimlar.Items(i).SubItems(3).Text)

            Catch
            End Try
            ' The multiplier used is the currently selected product's koliici. When it is 0,
            ' nothing is added and both totals show 0.
            If Me.koliici <> 0 Then
                toplamKOli = toplamKOli + (toplamadet / Me.koliici)
            End If
            i = i + 1
        End While

        text_topkl.Text = Decimal.Floor(toplamKOli).ToString
        ' The fractional carton is turned back into units and rounded, e.g. 0.25 × 12 = 3.
        Dim tadet As String = Decimal.Round(((toplamKOli - (Decimal.Floor(toplamKOli))) * Me.koliici), 0).ToString
        text_topadet.Text = tadet
    End Sub
    ''' <summary>
    ''' Live preview of the units being entered: cartons × koliici + loose units, e.g. 3 cartons, 4
    ''' units and koliici 12 show T( 40 ). Text that fails to convert is cleared.
    ''' </summary>
    Private Sub HesaplaKalem()

        Dim SayimKoli As Decimal = New Decimal(0)
        Try
            SayimKoli = Convert.ToDecimal(text_s_koli1.Text) * Me.koliici
        Catch
            SayimKoli = New Decimal(0)
            ' Clearing the box raises its TextChanged again, which calls this method with an empty
            ' value.
            text_s_koli1.Text = ""
        End Try
        Try
            SayimKoli = SayimKoli + Convert.ToDecimal(text_s_adet1.Text)

        Catch
            text_s_adet1.Text = ""

        End Try
        labelToplamAdet.Text = "T( " & SayimKoli.ToString("N0") & " )"
    End Sub
    Private Sub text_s_koli1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles text_s_koli1.TextChanged
        If text_s_koli1.Text = "" OrElse IsNothing(text_s_koli1.Text) Then
            HesaplaKalem()

        Else
            ' IsNumeric here is this form's own member below, so only whole numbers that fit an
            ' Integer pass; "1.5" triggers the warning and the preview is not updated.
            If Not IsNumeric(text_s_koli1.Text) Then
                MessageBox.Show("Sayım Kl 1 Değer Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Else
                HesaplaKalem()
            End If

        End If


    End Sub
    ''' <summary>
    ''' Within this form, calls to IsNumeric resolve to this member rather than the Visual Basic
    ''' runtime function. It accepts only text that Integer.Parse can read, so decimals and values
    ''' beyond the Integer range return False.
    ''' </summary>
    Public Function IsNumeric(ByVal strDeger As String) _
   As Boolean
        Try
            Dim I As Integer
            I = Integer.Parse(strDeger)
        Catch
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Validates the entry, inserts one count row for the selected product and palette, refreshes
    ''' the list and totals, and clears the inputs so the next count needs a new product selection.
    ''' </summary>
    Private Sub SayimKaydet()
        If urun_logref = "" Then
            MessageBox.Show("Malzeme Seçimi Yapılmamış.!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Dim bglntn As Boolean
        bglntn = True
        bglntn = Not (Frm_Menu.baglantim.State.ToString = "Closed")
        If bglntn = False Then
            Frm_Menu.baglantim.Open()
        End If


        Try

            ' USS istek sayim detay tablosuna kayıt edilir.
            Dim cmd As New SqlCeCommand
            ' Values are passed as parameters, so product names and codes need no quote escaping
            ' here, unlike the SELECTs built with SqlMetni.
            cmd.CommandText = "INSERT INTO TBL_PALETSAYIMDETAY (SAYIM_ANABRM_TOP,SAYIM_ADET,SAYIM_KOLI,URUN_LOGREF,"
            cmd.CommandText += "DEPO,PALETNO,AKTARIM,KATEGORI,URUNKOD,URUNAD,CARPAN )"
            cmd.CommandText += " VALUES(@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11)"
            cmd.Connection = Frm_Menu.baglantim
            Dim kolidegeri As Decimal = New Decimal(0)
            Dim adetDegeri As Decimal = New Decimal(0)
            Try
                ' An empty box counts as 0. Non-integer text shows a warning and leaves the method
                ' before anything is inserted.
                If text_s_koli1.Text = "" OrElse IsNothing(text_s_koli1.Text) Then
                    kolidegeri = New Decimal(0)

                Else
                    If Not IsNumeric(text_s_koli1.Text) Then
                        MessageBox.Show("Sayım Koli Değeri Hatalı Kayıt Edilemez!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        kolidegeri = Convert.ToDecimal(text_s_koli1.Text)
                    End If

                End If
            Catch

            End Try
            Try
                If text_s_adet1.Text = "" OrElse IsNothing(text_s_adet1.Text) Then
                    adetDegeri = New Decimal(0)

                Else
                    If Not IsNumeric(text_s_adet1.Text) Then
                        MessageBox.Show("Sayım Adet Değeri Hatalı Kayıt Edilemez!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        adetDegeri = Convert.ToDecimal(text_s_adet1.Text)
                    End If
                End If
            Catch

            End Try
            ' Total units stored in SAYIM_ANABRM_TOP; e.g. 2 cartons, 5 units and koliici 12 give
            ' 2 × 12 + 5 = 29, with P2 = 5, P3 = 2 and P11 = 12.
            Dim toplamKoliAdet As Decimal = kolidegeri * Me.koliici + adetDegeri

            cmd.Parameters.Add("@P1", SqlDbType.Decimal).Value = toplamKoliAdet
            cmd.Parameters.Add("@P2", SqlDbType.Decimal).Value = adetDegeri
            cmd.Parameters.Add("@P3", SqlDbType.Decimal).Value = kolidegeri
            cmd.Parameters.Add("@P4", SqlDbType.NVarChar).Value = Me.urun_logref
            cmd.Parameters.Add("@P5", SqlDbType.NVarChar).Value = Frm_PaletSayim.gelenambarno.ToString
            cmd.Parameters.Add("@P6", SqlDbType.Int).Value = Frm_PaletSayim.gelenpaletno
            ' AKTARIM is always inserted as 0.
            cmd.Parameters.Add("@P7", SqlDbType.Int).Value = 0
            cmd.Parameters.Add("@P8", SqlDbType.NVarChar).Value = Frm_PaletSayim.gelenkategori
            cmd.Parameters.Add("@P9", SqlDbType.NVarChar).Value = Me.textBox_urunkod.Text
            cmd.Parameters.Add("@P10", SqlDbType.NVarChar).Value = Me.text_urunad.Text
            cmd.Parameters.Add("@P11", SqlDbType.Decimal).Value = Me.koliici
            cmd.ExecuteNonQuery()
            SayimlariListele()
            Me.text_s_koli1.Text = ""
            Me.text_s_adet1.Text = ""
            Me.textBox_urunkod.Text = ""
            Me.text_urunad.Text = ""
            ' Clearing the reference means a second Enter or button press cannot save again until
            ' a product is selected.
            urun_logref = ""


        Catch ex As Exception
            MessageBox.Show("Hata Oluştu : " & ex.Message)
        End Try
        ' In auto-select mode the form returns to the product tab, ready for the next scan.
        If checkBoxSecimotobarkod.Checked = True Then
            tabControl1.SelectedIndex = 0
        End If
        SayimlariListele()
    End Sub

    Private Sub btn_guncelle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_guncelle.Click
        SayimKaydet()
    End Sub

    ''' <summary>
    ''' The soft keyboard is shown only while a count box or the count tab has focus and hidden
    ''' again on LostFocus.
    ''' </summary>
    Private Sub text_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles text_s_koli1.GotFocus, text_s_adet1.GotFocus, tabPage2.GotFocus
        ınputPanel1.Enabled = True
    End Sub

    Private Sub text_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles text_s_koli1.LostFocus, text_s_adet1.LostFocus, tabPage2.LostFocus
        ınputPanel1.Enabled = False
    End Sub

    Private Sub comboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboBox_altkategori.SelectedIndexChanged

        If combo_kategori.SelectedItem Is Nothing OrElse comboBox_altkategori.SelectedItem Is Nothing Then
            Exit Sub
        End If
        ' Re-lists for the new subcategory and keeps the current search text as an extra filter.
        urunlistele(combo_kategori.SelectedItem.ToString, comboBox_altkategori.SelectedItem.ToString, textBox_aranan.Text, False, False)

    End Sub

    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonbul.Click

        ' With no search text the category and subcategory filters are used; with search text the
        ' search runs across all categories.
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
    Private Sub brc_BarcodeReadEvent(ByVal sender As Object, _
            ByVal bre As BarcodeReadEventArgs)
        ' The scanned text is shown in the search box and searched across all categories.
        ' barkodokuma True lets a single match be auto-selected in urunlistele.
        Me.textBox_aranan.Text = bre.strDataBuffer
        urunlistele("", "", Me.textBox_aranan.Text, True, False)
    End Sub

    Private Sub Frm_sayim_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Passes the reader and the same handler the constructor attached to
        ' kutuphanem.OkuyucuyuKapat, then drops the reference.
        kutuphanem.OkuyucuyuKapat(brc, AddressOf Me.brc_BarcodeReadEvent)
        brc = Nothing
    End Sub
    Private Sub combo_kategori_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub


    ''' <summary>
    ''' Rebuilds the subcategory list for the chosen category and lists its products. Selecting the
    ''' first subcategory already lists with the search text; the call at the end lists again
    ''' without it, so the grid ends up ignoring the search box.
    ''' </summary>
    Private Sub combo_kategori_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo_kategori.SelectedIndexChanged
        comboBox_altkategori.Items.Clear()
        If combo_kategori.SelectedItem Is Nothing = True Then
        Else

            ' Runs on Frm_Menu.baglantim without first checking whether it is open.
            Dim sorgu As String = "SELECT SINIF FROM TBL_URUN  WHERE KATEGORI LIKE'" & SqlMetni(combo_kategori.SelectedItem.ToString) & "' GROUP BY SINIF "
            Dim adapter2 As New SqlCeDataAdapter(sorgu, Frm_Menu.baglantim)
            Dim tablo2 As New DataTable
            'adaptörün dolduracağı tabloyu doldurması için gereken komut gönderiliyor.
            Try
                adapter2.Fill(tablo2)
            Finally
                adapter2.SelectCommand.Dispose()
                adapter2.Dispose()

            End Try

            Dim i As Integer = 0
            While (i < tablo2.Rows.Count)

                Try
                    comboBox_altkategori.Items.Add(tablo2.Rows(i)(0).ToString)
                Catch
                End Try
                i = i + 1
            End While

            Try
                comboBox_altkategori.SelectedIndex = 0
            Catch
            End Try
            urunlistele(combo_kategori.SelectedItem.ToString, comboBox_altkategori.SelectedItem.ToString, "", False, False)
        End If

    End Sub

    Private Sub buttonSayim_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonSayim.Click
        tabControl1.SelectedIndex = 1
    End Sub

    Private Sub tabControl1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tabControl1.KeyDown


    End Sub

    Private Sub Frm_Donemsayim_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' The double negative means the key is Enter; pressing Enter on the count tab saves, the
        ' same as btn_guncelle.
        If Not e.KeyCode <> Keys.Enter Then
            If tabControl1.SelectedIndex = 1 Then
                SayimKaydet()
            End If
        End If

    End Sub

    Private Sub textBox_aranan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textBox_aranan.TextChanged

    End Sub

    Private Sub text_urunad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles text_urunad.TextChanged

    End Sub

    Private Sub buttonSil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonSil.Click
        ' A focused item is required, and the Yes/No prompt defaults to No.
        If listViewSayimlar.FocusedItem Is Nothing = True Then
            MessageBox.Show("Lütfen Palet No Listeden Seçiniz!")
        Else
            If MessageBox.Show("Dikkat Silmek Üzeresiniz. Silinsin mi? ", "Sil", MessageBoxButtons.YesNo, _
        MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then

            Else
                Dim bglntn As Boolean
                bglntn = True
                bglntn = Not (Frm_Menu.baglantim.State.ToString = "Closed")
                If bglntn = False Then
                    Frm_Menu.baglantim.Open()
                End If
                Dim ıd As Integer = 0
                Try
                    ' The ID comes from the item's text, which SayimlariListele sets to the ID
                    ' column. If it can't be read, the Catch leaves ıd at 0 and the DELETE targets
                    ' ID 0.
                    ıd = Convert.ToInt32(listViewSayimlar.Items(listViewSayimlar.SelectedIndices(0)).Text)
                Catch

                End Try

                Try
                    Dim cmd As New SqlCeCommand
                    cmd.Connection = Frm_Menu.baglantim
                    cmd.CommandText = "DELETE  FROM TBL_PALETSAYIMDETAY WHERE ID=" & ıd.ToString
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                    ' Reloading the list also recomputes the palette totals through hesaplaToplam.
                    SayimlariListele()
                Catch

                End Try
            End If
        End If
    End Sub

    Private Sub buttonLotBul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Reloads this palette's counts from TBL_PALETSAYIMDETAY into listViewSayimlar, one item per
    ''' row, and recomputes the totals.
    ''' </summary>
    Private Sub SayimlariListele()
        Dim bglntn As Boolean
        bglntn = True
        bglntn = Not (Frm_Menu.baglantim.State.ToString = "Closed")
        If bglntn = False Then
            Frm_Menu.baglantim.Open()
        End If
        Dim tablo As New DataTable
        'sayimları listelemek için yazılan kısım.
        Dim adptr As SqlCeDataAdapter = New SqlCeDataAdapter("SELECT  ID,URUNAD,SAYIM_KOLI,SAYIM_ADET,URUNKOD   FROM TBL_PALETSAYIMDETAY   WHERE PALETNO=" & Frm_PaletSayim.gelenpaletno.ToString, Frm_Menu.baglantim)
        adptr.SelectCommand.Prepare()

        Try
            adptr.Fill(tablo)
        Finally
            adptr.SelectCommand.Dispose()
            adptr.Dispose()
        End Try
        Try
            Me.listViewSayimlar.Items.Clear()
            Dim i As Integer = 0
            While (i < tablo.Rows.Count)
                Dim lvıtm As New ListViewItem()
                ' Column order here sets the SubItems indexes that hesaplaToplam reads: 1 name, 2
                ' cartons, 3 units, 4 code.
                lvıtm.Text = tablo.Rows(i)(0).ToString 'ID
                lvıtm.SubItems.Add(tablo.Rows(i)(1).ToString) 'URUNAD
                lvıtm.SubItems.Add(tablo.Rows(i)(2).ToString) 'sayim kolı
                lvıtm.SubItems.Add(tablo.Rows(i)(3).ToString) 'sayim adet 
                lvıtm.SubItems.Add(tablo.Rows(i)(4).ToString) ' urun kodu


                Me.listViewSayimlar.Items.Add(lvıtm)

                i = i + 1
            End While
            ' A lone count row is preselected, so buttonSil can act on it without a tap.
            If tablo.Rows.Count = 1 Then
                Me.listViewSayimlar.Items(0).Selected = True
            End If
        Catch ex As Exception
            MessageBox.Show("Bağlantı Hatası : " & ex.Message)
        End Try

        ' Runs even when loading failed, in which case it totals whatever the list holds.
        hesaplaToplam()

    End Sub

    ''' <summary>
    ''' Same checks as text_s_koli1_TextChanged, applied to the loose-unit box.
    ''' </summary>
    Private Sub text_s_adet1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles text_s_adet1.TextChanged
        If text_s_adet1.Text = "" OrElse IsNothing(text_s_adet1.Text) Then
            HesaplaKalem()
        Else
            If Not IsNumeric(text_s_adet1.Text) Then
                MessageBox.Show("Sayım Adet Değer Hatalı Kontrol Ediniz!", "Dikkat!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Else
                HesaplaKalem()
            End If

        End If

    End Sub
End Class
