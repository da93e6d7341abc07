' Runs a handheld loading check for one loading order. At startup it fetches the order's lines
' from the web service, reuses or reseeds the matching local SQL CE rows in TBL_YUKLEMEDETAY and
' shows them in a grid. A scanned barcode or a chosen grid row looks up a pending line and splits
' its quantity into cases and units, and Kaydet writes the loaded amount and marks the line done.
' Completion sends the local lines back to the service and deletes them. Every query finds the
' order's rows by "T" plus the shared order number, so the caller must set the shared fields
' before the form starts.
Imports System.Data.SqlServerCe
Imports System.Data
Imports System.Data.Common
Imports Intermec.DataCollection
Public Class Frm_AracaYukleme_Kont_Toplu
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Created in the constructor. Its read event drives the lookup, and the closing handler
    ''' disposes it.
    ''' </summary>
    Dim brc As BarcodeReader 'Barkod olayı için eklendi
    ''' <summary>
    ''' Prefixed with "T" to build the FISLOGREF value that every select, insert and delete here
    ''' filters on.
    ''' </summary>
    Public Shared gelenYuklemeEmirNo As String
    ''' <summary>
    ''' The plate, the driver code below and the order number are passed to the service only when
    ''' the loading is completed.
    ''' </summary>
    Public Shared gelenPlaka As String
    Public Shared gelenSoforKod As String
    ''' <summary>
    ''' The calling list form, which is refreshed through yenile after a successful transfer, so it
    ''' must be set before completion.
    ''' </summary>
    Public Shared gelenaracyuklemeoturum As Frm_AracaYuklemeOturumagoreToplu
    ''' <summary>
    ''' Row count returned by the web service at startup. It stays 0 if that fetch failed, so the
    ''' completion check then counts no missing lines.
    ''' </summary>
    Dim yuklenecekkalemsayisi As Integer
    ''' <summary>
    ''' Set by urun_bul and read by buttonKaydet_Click to choose the row to update. "" together with
    ''' a multiplier of 1 means no line is selected.
    ''' </summary>
    Dim kontrolEdilenId As String
    ''' <summary>
    ''' Units per case for the selected line. Kaydet multiplies the case count by it, and it falls
    ''' back to 1 when the stored value does not parse.
    ''' </summary>
    Dim kontrolEdilenCarpan As Double
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Scanner setup failures are swallowed, so the form still opens and works through typed
    ''' barcodes and grid selection.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Try
            brc = New BarcodeReader
            If (Not (brc Is Nothing)) Then
                AddHandler brc.BarcodeRead, AddressOf brc_BarcodeReadEvent
                brc.ThreadedRead(True)
            End If
        Catch
        End Try
        'Add any initialization after the InitializeComponent() call.

    End Sub

#End Region
    ''' <summary>
    ''' Order matters: merkezden_yukleme_al must seed the local rows before listele reads them.
    ''' Kaydet stays disabled until urun_bul finds a line.
    ''' </summary>
    Private Sub Frm_sayim_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        kontrolEdilenId = ""
        kontrolEdilenCarpan = 1
        buttonKaydet.Enabled = False
        merkezden_yukleme_al()
        listele(True)
    End Sub
    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub menuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub


    ''' <summary>
    ''' Accepts only text that Int32.Parse takes. "12" gives True, while "12.5", "" and values
    ''' beyond the Int32 range give False.
    ''' </summary>
    Public Function IsNumeric(ByVal strDeger As String) As Boolean
        Try
            Int32.Parse(strDeger)
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Shows the on-screen keyboard while a text box has focus, and the next handler hides it
    ''' again.
    ''' </summary>
    Private Sub text_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ınputPanel1.Enabled = True

    End Sub
    Private Sub text_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ınputPanel1.Enabled = False
    End Sub

    ''' <summary>
    ''' Completes the loading. After confirmation it warns about unloaded lines, then hands off to
    ''' merkeze_aktar.
    ''' </summary>
    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If Not MessageBox.Show("Yükleme Tamamlanacak.Onaylıyormusunuz?", "Dikkat.", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            Exit Sub
        End If
        Dim eksik As Integer
        Dim kayit As Integer
        eksik = 0
        kayit = 0
        ' Grid column 0 is DURUM because listele adds that column style first. Loaded rows were
        ' rewritten to "Yüklendi.", so only pending rows still read "0". With 10 web rows and 8
        ' grid rows, for example, 8 rows are checked.
        While kayit < Math.Min(yuklenecekkalemsayisi, CType(dataGrid_URUN.DataSource, DataTable).Rows.Count)
            ' Counts grid rows whose DURUM column still reads "0". The bound comes from the web
            ' service row count (0 if that fetch failed), capped at the grid's row count.
            If dataGrid_URUN(kayit, 0).ToString = "0" Then eksik = eksik + 1
            kayit = kayit + 1
        End While
        ' Answering No keeps the form open with nothing sent. Answering Yes sends the lines
        ' anyway, unloaded ones included.
        If eksik > 0 Then
            If MessageBox.Show(eksik.ToString + " Kalem Yüklenmeyen Ürünler Var.Yüklensinmi", "Dikkat!", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1) = DialogResult.No Then
                Exit Sub
            End If
        End If
        merkeze_aktar()
    End Sub
    ''' <summary>
    ''' Sends the order's TUR '1' lines, with their loaded quantities and status, to the web
    ''' service. Local rows are deleted only after the service returns True, so a failed transfer
    ''' leaves them in place for a retry.
    ''' </summary>
    Private Sub merkeze_aktar()
        Dim DETAY_TABLO As New DataTable("tablom")
        ' LIKE with a parameter that holds no wildcard works here as an exact match on the order
        ' key.
        Dim DA_Detay As SqlCeDataAdapter = New SqlCeDataAdapter("SELECT LINE_LOGREF,DURUM,YUKLENENMIKTAR,MIKTAR FROM TBL_YUKLEMEDETAY WHERE FISLOGREF LIKE @FIS AND TUR LIKE'1' ", Frm_Menu.baglantim)
        DA_Detay.SelectCommand.Parameters.Add("@FIS", SqlDbType.NVarChar).Value = "T" + gelenYuklemeEmirNo
        Try
            DA_Detay.Fill(DETAY_TABLO)
        Catch mesaj As Exception
            MessageBox.Show(mesaj.Message)
            ' If the local read fails, nothing is sent and nothing is deleted.
            Exit Sub
        Finally
            DA_Detay.SelectCommand.Dispose()
            DA_Detay.Dispose()
        End Try


        '****************************
        Try
            ' A failure only shows a message. On success the local lines are deleted, the list
            ' form is refreshed and this form closes.
            Frm_Menu.depo_webservis.OturumAc()
            ' Any exception thrown here, including from the delete below, falls through to the
            ' outer Catch and shows the connection message.
            If Frm_Menu.depo_webservis.pda_yukleme_bilgi_al(DETAY_TABLO, "1", "T" + gelenYuklemeEmirNo, Frm_Menu.TerminalAdi, Frm_Menu.KullaniciAdi, Frm_Menu.FirmaNo, Frm_Menu.DonemNo, gelenPlaka, gelenYuklemeEmirNo, gelenSoforKod, Frm_Menu.Logo) Then
                Dim sil As New SqlCeCommand
                sil.Connection = Frm_Menu.baglantim
                sil.CommandText = "DELETE FROM TBL_YUKLEMEDETAY WHERE FISLOGREF LIKE @FIS AND TUR LIKE'1'  "
                sil.Parameters.Add("@FIS", SqlDbType.NVarChar).Value = "T" + gelenYuklemeEmirNo
                Try
                    sil.ExecuteNonQuery()
                Finally
                    sil.Dispose()
                    ' Runs in Finally, so the list form is refreshed and this form closes even if
                    ' the delete throws.
                    gelenaracyuklemeoturum.yenile()
                    Me.Close()
                End Try
            Else
                MessageBox.Show("Dikkat Merkeze Aktarımda Hata!!!")
            End If
        Catch
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı!", "Dikkat!")
        End Try

    End Sub
    ''' <summary>
    ''' Loads the order lines from the service, then decides whether to reuse the local rows left
    ''' from an earlier session or to replace them with fresh rows that have DURUM 0. If the service
    ''' call fails, the method exits before touching local data, and yuklenecekkalemsayisi stays 0.
    ''' </summary>
    Private Sub merkezden_yukleme_al()
        Dim webDATADETAY As New DataTable()
        Try
            Frm_Menu.depo_webservis.OturumAc()
            webDATADETAY = Frm_Menu.depo_webservis.pda_AracaYuklemeFisDetayiGetirTopluYukleme("1", gelenYuklemeEmirNo, Frm_Menu.FirmaNo)
        Catch
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı!", "Bağlantı Hatası!")
            Exit Sub
        End Try
        ' Saved for the completion check in menuItem4_Click.
        yuklenecekkalemsayisi = webDATADETAY.Rows.Count
        Dim DA_Detay As SqlCeDataAdapter = New SqlCeDataAdapter("SELECT URUNAD,MIKTAR,CARPAN,BARKOD1,BARKOD2,ID,DURUM,MIKTAR/CARPAN AS [KOLI],BRM1,BRM2 FROM TBL_YUKLEMEDETAY WHERE FISLOGREF LIKE @FIS ", Frm_Menu.baglantim)
        DA_Detay.SelectCommand.Parameters.Add("@FIS", SqlDbType.NVarChar).Value = "T" + gelenYuklemeEmirNo
        Dim tablodetay As New DataTable()
        Try
            DA_Detay.Fill(tablodetay)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            DA_Detay.SelectCommand.Dispose()
            DA_Detay.Dispose()
        End Try
        'Baya merkezden aktarım daha önce tabloya doldurulmuş mu ona bakılacaksa
        Dim merkezden_aktarılmış As Boolean = False
        ' Any local row for this order means an earlier session already seeded it.
        If tablodetay.Rows.Count > 0 Then
            merkezden_aktarılmış = True
        End If
        'eğer merkezden aktarılmadıysa
        If merkezden_aktarılmış = False Then
        Else 'Merkezden daha önce aktarılmış ise
            'Önceden merkezden aktarılmış ise üründen sonra merkezden gelen yüklenmesi için gelen ürün aktarılmış olabilir. Bunun kontrolünü yap
            If Not tablodetay.Rows.Count = webDATADETAY.Rows.Count Then
                MessageBox.Show("Bu Yüklemenin Önceki Kaydından Sonra İçinde Değişiklikler Yapılmış! " & vbLf & " Yüklemeyi Yeniden Yapınız! Kayıttan Devam Etmeniz Yüklemede Eksik Veya Fazla Ürün Yüklenmesine Sebep Olabilir.", "Dikkat!")
            End If
        End If
        If merkezden_aktarılmış = True Then
            ' Yes keeps the existing rows and their loaded status. No deletes the TUR '1' rows and
            ' reinserts every web line as not loaded.
            If MessageBox.Show("Bu Yükleme Önceden Kayıt Edilmiş Devam Etmek İstiyormusunuz?", "Dikkat", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1) = DialogResult.No Then
                Dim sil As New SqlCeCommand
                sil.Connection = Frm_Menu.baglantim
                sil.CommandText = "DELETE FROM TBL_YUKLEMEDETAY WHERE FISLOGREF LIKE @FIS AND TUR LIKE'1'  "
                sil.Parameters.Add("@FIS", SqlDbType.NVarChar).Value = "T" + gelenYuklemeEmirNo
                Try
                    sil.ExecuteNonQuery()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                    sil.Dispose()
                End Try
                Dim satirsayaci As Integer = 0
                While satirsayaci < webDATADETAY.Rows.Count
                    'Webservisten gelen yeni değer degerini oku
                    Dim LINE_LOGREF As String = ""
                    Dim URUNKOD As String = ""
                    Dim URUNAD As String = ""
                    Dim BARKOD1 As String = ""
                    Dim BARKOD2 As String = ""
                    ' Quantity and multiplier default to 1 when the web value is missing or does
                    ' not convert. The text fields default to empty.
                    Dim miktar As Double = 1
                    Dim carpan As Double = 1
                    Dim brm1 As String = ""
                    Dim brm2 As String = ""
                    ' Each field is read in its own Try, so one bad column leaves only that field
                    ' at its default.
                    Try : LINE_LOGREF = webDATADETAY.Rows(satirsayaci).Item(0).ToString : Catch : End Try
                    Try : URUNKOD = webDATADETAY.Rows(satirsayaci).Item(1).ToString : Catch : End Try
                    Try : URUNAD = webDATADETAY.Rows(satirsayaci).Item(2).ToString : Catch : End Try
                    Try : BARKOD1 = webDATADETAY.Rows(satirsayaci).Item(3).ToString : Catch : End Try
                    Try : BARKOD2 = webDATADETAY.Rows(satirsayaci).Item(4).ToString : Catch : End Try
                    Try : miktar = Convert.ToDouble(webDATADETAY.Rows(satirsayaci).Item(5).ToString) : Catch : End Try
                    Try : carpan = Convert.ToDouble(webDATADETAY.Rows(satirsayaci).Item(6).ToString) : Catch : End Try
                    ' These two reads are not guarded, so a service table with fewer than nine
                    ' columns raises out of this method and out of the startup handler.
                    brm1 = webDATADETAY.Rows(satirsayaci).Item(7).ToString
                    brm2 = webDATADETAY.Rows(satirsayaci).Item(8).ToString
                    '**************************************
                    Dim ekle As New SqlCeCommand
                    ekle.Connection = Frm_Menu.baglantim
                    ekle.CommandText = "INSERT INTO TBL_YUKLEMEDETAY (FISLOGREF,MIKTAR,URUNKOD,URUNAD,BARKOD1,BARKOD2,DURUM,CARPAN,LINE_LOGREF,TUR,BRM1,BRM2) VALUES (@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11,@P12)"
                    ekle.Parameters.Add("@P1", SqlDbType.NVarChar).Value = "T" + gelenYuklemeEmirNo
                    ekle.Parameters.Add("@P2", SqlDbType.Decimal).Value = miktar
                    ekle.Parameters.Add("@P3", SqlDbType.NVarChar).Value = URUNKOD
                    ekle.Parameters.Add("@P4", SqlDbType.NVarChar).Value = URUNAD
                    ekle.Parameters.Add("@P5", SqlDbType.NVarChar).Value = BARKOD1
                    ekle.Parameters.Add("@P6", SqlDbType.NVarChar).Value = BARKOD2
                    ' DURUM 0 marks the line as not yet loaded, and TUR "1" is the type that the
                    ' completion and delete statements filter on.
                    ekle.Parameters.Add("@P7", SqlDbType.NVarChar).Value = 0
                    ekle.Parameters.Add("@P8", SqlDbType.Decimal).Value = carpan
                    ekle.Parameters.Add("@P9", SqlDbType.NVarChar).Value = LINE_LOGREF
                    ekle.Parameters.Add("@P10", SqlDbType.NVarChar).Value = "1"
                    ekle.Parameters.Add("@P11", SqlDbType.NVarChar).Value = brm1
                    ekle.Parameters.Add("@P12", SqlDbType.NVarChar).Value = brm2
                    Try
                        ' A failed insert is reported. The local count then differs from the web
                        ' count, which triggers the change warning on the next open.
                        ekle.ExecuteNonQuery()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    Finally
                        ekle.Dispose()
                        ekle = Nothing
                    End Try
                    satirsayaci = satirsayaci + 1
                End While
            End If
        Else
            ' No local rows exist yet, so every web line is inserted as not loaded.
            Dim enedeger As Integer = 0
            While enedeger < webDATADETAY.Rows.Count
                Dim LINE_LOGREF As String = ""
                Dim URUNKOD As String = ""
                Dim URUNAD As String = ""
                Dim BARKOD1 As String = ""
                Dim BARKOD2 As String = ""
                Dim miktar As Double = 1
                Dim carpan As Double = 1
                Dim brm1 As String = ""
                Dim brm2 As String = ""
                Try : LINE_LOGREF = webDATADETAY.Rows(enedeger).Item(0).ToString : Catch : End Try
                Try : URUNKOD = webDATADETAY.Rows(enedeger).Item(1).ToString : Catch : End Try
                Try : URUNAD = webDATADETAY.Rows(enedeger).Item(2).ToString : Catch : End Try
                Try : BARKOD1 = webDATADETAY.Rows(enedeger).Item(3).ToString : Catch : End Try
                Try : BARKOD2 = webDATADETAY.Rows(enedeger).Item(4).ToString : Catch : End Try
                Try : miktar = Convert.ToDouble(webDATADETAY.Rows(enedeger).Item(5).ToString) : Catch : End Try
                Try : carpan = Convert.ToDouble(webDATADETAY.Rows(enedeger).Item(6).ToString) : Catch : End Try
                brm1 = webDATADETAY.Rows(enedeger).Item(7).ToString
                brm2 = webDATADETAY.Rows(enedeger).Item(8).ToString
                '**************************************
                'eğer hiç aktarım tablodaki web verisi yok ise bu verileri tabloya eklemeliyim.
                Dim ekle As New SqlCeCommand
                ekle.Connection = Frm_Menu.baglantim
                ekle.CommandText = "INSERT INTO TBL_YUKLEMEDETAY (FISLOGREF,MIKTAR,URUNKOD,URUNAD,BARKOD1,BARKOD2,DURUM,CARPAN,LINE_LOGREF,TUR,BRM1,BRM2) VALUES (@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11,@P12)"
                ekle.Parameters.Add("@P1", SqlDbType.NVarChar).Value = "T" + gelenYuklemeEmirNo
                ekle.Parameters.Add("@P2", SqlDbType.Decimal).Value = miktar
                ekle.Parameters.Add("@P3", SqlDbType.NVarChar).Value = URUNKOD
                ekle.Parameters.Add("@P4", SqlDbType.NVarChar).Value = URUNAD
                ekle.Parameters.Add("@P5", SqlDbType.NVarChar).Value = BARKOD1
                ekle.Parameters.Add("@P6", SqlDbType.NVarChar).Value = BARKOD2
                ekle.Parameters.Add("@P7", SqlDbType.NVarChar).Value = 0
                ekle.Parameters.Add("@P8", SqlDbType.Decimal).Value = carpan
                ekle.Parameters.Add("@P9", SqlDbType.NVarChar).Value = LINE_LOGREF
                ekle.Parameters.Add("@P10", SqlDbType.NVarChar).Value = "1"
                ekle.Parameters.Add("@P11", SqlDbType.NVarChar).Value = brm1
                ekle.Parameters.Add("@P12", SqlDbType.NVarChar).Value = brm2
                Try
                    ekle.ExecuteNonQuery()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                    ekle.Dispose()
                    ekle = Nothing
                End Try
                enedeger = enedeger + 1
            End While
        End If
        ''**************************************************
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from the local rows. ilklistele is True only for the first listing, which
    ''' also reports lines that have no barcode.
    ''' </summary>
    Private Sub listele(ByVal ilklistele As Boolean)
        'Veritabnındaki liste dataListview aktarılıyor burada'
        Dim DA_Detay As SqlCeDataAdapter = New SqlCeDataAdapter("SELECT URUNAD,MIKTAR,CARPAN,BARKOD1,BARKOD2,ID,DURUM,MIKTAR/CARPAN AS [KOLI],BRM1,BRM2 FROM TBL_YUKLEMEDETAY WHERE FISLOGREF LIKE @FIS ", Frm_Menu.baglantim)
        DA_Detay.SelectCommand.Parameters.Add("@FIS", SqlDbType.NVarChar).Value = "T" + gelenYuklemeEmirNo
        Dim tablodetay As New DataTable()
        Try
            DA_Detay.Fill(tablodetay)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            DA_Detay.SelectCommand.Dispose()
            DA_Detay.Dispose()
        End Try
        '**************************************

        dataGrid_URUN.DataSource = tablodetay
        ' The column order set here is what the numeric grid indexes elsewhere rely on: 0 for
        ' DURUM and 5 for ID.
        Dim tstyle As New DataGridTableStyle()
        dataGrid_URUN.TableStyles.Clear()
        Dim column_Uyari As New DataGridTextBoxColumn
        column_Uyari.MappingName = "DURUM"
        column_Uyari.Width = 45
        column_Uyari.HeaderText = "Durum"

        tstyle.GridColumnStyles.Add(column_Uyari)
        Dim column_URUNAD As New DataGridTextBoxColumn
        column_URUNAD.MappingName = "URUNAD"
        column_URUNAD.HeaderText = "Ürün Adı"
        column_URUNAD.Width = 280
        tstyle.GridColumnStyles.Add(column_URUNAD)
        Dim column_MIKTAR As New DataGridTextBoxColumn
        column_MIKTAR.MappingName = "MIKTAR"
        column_MIKTAR.HeaderText = "1.Brm"
        column_MIKTAR.Width = 50
        ' N0 shows the unit quantity with no decimals, and N2 below shows the case quantity with
        ' two decimals.
        column_MIKTAR.Format = "N0"
        tstyle.GridColumnStyles.Add(column_MIKTAR)
        Dim column_KOLI As New DataGridTextBoxColumn
        column_KOLI.MappingName = "KOLI"
        column_KOLI.Width = 50
        column_KOLI.HeaderText = "2.Brm"
        column_KOLI.Format = "N2"
        tstyle.GridColumnStyles.Add(column_KOLI)
        Dim column_BARKOD1 As New DataGridTextBoxColumn
        column_BARKOD1.MappingName = "BARKOD1"
        column_BARKOD1.Width = 75
        column_BARKOD1.HeaderText = "Barkod"
        tstyle.GridColumnStyles.Add(column_BARKOD1)
        Dim column_ID As New DataGridTextBoxColumn
        column_ID.MappingName = "ID"
        ' A width of 5 keeps the ID column almost hidden while it still exists for index 5
        ' lookups. BRM1 and BRM2 get width 0, which hides them fully.
        column_ID.Width = 5
        column_ID.HeaderText = "Ürün İd"
        tstyle.GridColumnStyles.Add(column_ID)
        Dim column_brm1 As New DataGridTextBoxColumn
        column_brm1.MappingName = "BRM1"
        column_brm1.Width = 5
        column_brm1.HeaderText = "Birim1"
        column_brm1.Width = 0
        tstyle.GridColumnStyles.Add(column_brm1)
        Dim column_brm2 As New DataGridTextBoxColumn
        column_brm2.MappingName = "BRM2"
        column_brm2.Width = 5
        column_brm2.HeaderText = "Birim2"
        column_brm2.Width = 0
        tstyle.GridColumnStyles.Add(column_brm2)


        dataGrid_URUN.TableStyles.Add(tstyle)
        '*************************************
        'başa dön ilk listelemeyse barkodsuz ürünler uysdı versin
        Dim sayac As Integer = 0
        Dim barkodsuzvaryeni As Boolean = False
        Dim tarasay As Integer = 0
        ' Changes only the in-memory table for display. The database keeps DURUM 1.
        While tarasay < tablodetay.Rows.Count
            If tablodetay.Rows(tarasay).Item(6).ToString.Trim = "1" Then
                tablodetay.Rows(tarasay).Item(6) = "Yüklendi."
            End If
            tarasay = tarasay + 1
        End While
        ' A line with an empty BARKOD1 shows BARKOD2 instead. Lines where both are empty are
        ' counted and reported once. These changes also stay in memory.
        If ilklistele Then
            Dim satirsay As Integer = 0
            While satirsay < tablodetay.Rows.Count
                If tablodetay.Rows(satirsay).Item(3).ToString.Trim = "" Then
                    If tablodetay.Rows(satirsay).Item(4).ToString.Trim = "" Then
                        sayac = sayac + 1
                        barkodsuzvaryeni = True
                    Else
                        tablodetay.Rows(satirsay).Item(3) = tablodetay.Rows(satirsay).Item(4)
                    End If
                End If
                satirsay = satirsay + 1
            End While
            If barkodsuzvaryeni = True Then
                MessageBox.Show(sayac.ToString + " Adet Barkodu Bulunmayan Ürün Var!")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Finds one pending line, either by its ID (idyegorebul True) or by the barcode text box, and
    ''' fills the detail fields with its quantity split into cases and units. It also stores the
    ''' line's ID and multiplier for Kaydet.
    ''' </summary>
    Private Sub urun_bul(ByVal id As String, ByVal idyegorebul As Boolean)
        ' Opens the shared connection if it is closed, because the adapter below runs on that
        ' connection.
        If Frm_Menu.baglantim.State.ToString = "Closed" Then Frm_Menu.baglantim.Open()
        Dim tablo As New DataTable
        Dim Data_Urun As SqlCeDataAdapter
        Dim varmi As Boolean = False
        Dim aranacakbarkod As String
        If idyegorebul = True Then 'eğer id ye göre gelmişse
            ' ID KULLANIYOR MUSUN BARKODMU BU SEFER
            aranacakbarkod = "ID LIKE @ID"
        Else 'eğer okunan barkod ise

            ' Each barcode is matched as a substring through the % wildcards added below. A scan
            ' of "123" would also match a stored "91234", which can produce several matches.
            aranacakbarkod = " BARKOD1  LIKE @B1 OR BARKOD2  LIKE @B2 OR BARKOD3  LIKE @B3 "
        End If
        ' DURUM=0 limits the search to pending lines, so a line that is already loaded is reported
        ' as not in the list, even when it is looked up by ID.
        Data_Urun = New SqlCeDataAdapter("SELECT  URUNKOD,URUNAD,MIKTAR,CARPAN,DURUM,ID,BRM1,BRM2 FROM TBL_YUKLEMEDETAY  WHERE FISLOGREF LIKE @FIS AND DURUM=0 AND(" + aranacakbarkod + " ) ", Frm_Menu.baglantim)
        Data_Urun.SelectCommand.Parameters.Add("@FIS", SqlDbType.NVarChar).Value = "T" + gelenYuklemeEmirNo
        If idyegorebul = True Then
            Data_Urun.SelectCommand.Parameters.Add("@ID", SqlDbType.NVarChar).Value = id
        Else
            Data_Urun.SelectCommand.Parameters.Add("@B1", SqlDbType.NVarChar).Value = "%" + textBox_barkod.Text + "%"
            Data_Urun.SelectCommand.Parameters.Add("@B2", SqlDbType.NVarChar).Value = "%" + textBox_barkod.Text + "%"
            Data_Urun.SelectCommand.Parameters.Add("@B3", SqlDbType.NVarChar).Value = "%" + textBox_barkod.Text + "%"
        End If
        Data_Urun.SelectCommand.Prepare()
        Try
            Data_Urun.Fill(tablo)
        Finally
            Data_Urun.SelectCommand.Dispose()
            Data_Urun.Dispose()
        End Try
        ' On no match the selection is cleared and a red warning is shown in the name box.
        If tablo.Rows.Count < 1 Then
            'İkinci defa girerken ürün id li gelmişe ürünü nasıl buluyorsam okutulan barkoddan burda bulundu sayılmaz de.
            textBox_adet.Text = "0"
            textBox_koli.Text = "0"
            textBox_adi.Text = "Bu Ürün Sevk Edilecek Listesinde Yok!!!"
            textBox_adi.BackColor = Color.Red
            textBox_adi.ForeColor = Color.White
            kontrolEdilenId = ""
            kontrolEdilenCarpan = 1
        Else
            ' With several matches only the first row is used, and the user is told to scan again
            ' for the remainder.
            If tablo.Rows.Count > 1 Then
                'eğer 2 tane aynı barkod varsa. iki tanede sevk miktarı birbrine eşitse kodlardan kaçının oklünduğu bilinmez bununla adaletsizlik oluşur.
                'sebebi o koda uygun bükme sınırının komple okunmamasi Bu nedenle uyarı verilmeli
                MessageBox.Show("Dikkat Fişte Bu Barkodlu Üründen Birden Fazla Satırda Var.", "Dikkat Önemli!!!")
                MessageBox.Show("Kontrol Et.Bedelsiz Satırı Var İse Kalan Kısmı 2.Kez Okut.", "Dikkat Önemli!!!")
            End If
            buttonKaydet.Enabled = True
            Dim miktar, carpan, kolimiktar As Decimal
            miktar = 0
            textBox_adi.BackColor = Color.White
            textBox_adi.ForeColor = Color.Black
            textBox_adi.Text = tablo.Rows(0).Item(1).ToString
            kontrolEdilenId = tablo.Rows(0).Item(5).ToString
            textBox_Kodu.Text = tablo.Rows(0).Item(0).ToString
            labelbrm1.Text = tablo.Rows(0).Item(6).ToString
            labelbrm2.Text = tablo.Rows(0).Item(7).ToString
            Try : miktar = Convert.ToDecimal(tablo.Rows(0).Item(2).ToString) : Catch : End Try
            ' If the multiplier does not parse, both copies fall back to 1, so the whole quantity
            ' counts as cases.
            Try : carpan = Convert.ToDecimal(tablo.Rows(0).Item(3).ToString) : kontrolEdilenCarpan = Convert.ToDouble(tablo.Rows(0).Item(3).ToString) : Catch : kontrolEdilenCarpan = 1 : carpan = 1 : End Try
            Try
                ' Example: quantity 25 with multiplier 12 gives 2.0833, which shows 2 cases and
                ' round(0.0833×12) = 1 unit. A multiplier of 0 throws here, and the Catch then
                ' shows the whole quantity as units with 0 cases.
                kolimiktar = Convert.ToDecimal(miktar / carpan)
                ' A negative quantity shows 0 cases and 0 units.
                If Not miktar < 0 Then
                    textBox_koli.Text = Decimal.Floor(kolimiktar).ToString
                    textBox_adet.Text = Decimal.Round(((kolimiktar - Decimal.Floor(kolimiktar))) * carpan, 0).ToString
                Else
                    textBox_adet.Text = "0"
                    textBox_koli.Text = "0"
                End If
            Catch
                textBox_koli.Text = "0"
                textBox_adet.Text = miktar.ToString()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs for each scan: the code puts the barcode in the text box, searches pending lines by it
    ''' and switches to the first tab.
    ''' </summary>
    Private Sub brc_BarcodeReadEvent(ByVal sender As Object, ByVal bre As BarcodeReadEventArgs)
        textBox_barkod.Text = bre.strDataBuffer 'Barkodu okutuğum zaman sayma kısmında barkodtextbox'ıma yazacak.
        urun_bul("", False)
        tabControl1.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Releases the scanner. Errors, including a scanner that was never created, are ignored.
    ''' </summary>
    Private Sub Frm_UrunKabul_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            brc.Dispose()
            brc = Nothing
        Catch
        End Try
    End Sub

    Private Sub button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        urun_bul("", False)
    End Sub
    Private Sub listView_Urunler_alim_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Converts the entered cases and units back to a quantity and records it as loaded for the
    ''' selected line. Example: 2 cases, 1 unit and a multiplier of 12 give 25. A field that does
    ''' not parse adds 0.
    ''' </summary>
    Private Sub buttonKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim eklenecek As Double = 0
        Try
            eklenecek = eklenecek + (Convert.ToDouble(textBox_koli.Text) * kontrolEdilenCarpan)
        Catch

        End Try
        Try
            eklenecek = eklenecek + Convert.ToDouble(textBox_adet.Text)
        Catch

        End Try

        Dim satıgüncelle As New SqlCeCommand
        satıgüncelle.Connection = Frm_Menu.baglantim
        ' Sets DURUM to 1, so urun_bul no longer finds this line and listele shows it as loaded.
        satıgüncelle.CommandText = "UPDATE TBL_YUKLEMEDETAY SET YUKLENENMIKTAR=@P1,DURUM=1 WHERE ID LIKE @P2 "
        satıgüncelle.Parameters.Add("@P1", SqlDbType.Decimal).Value = eklenecek
        satıgüncelle.Parameters.Add("@P2", SqlDbType.NVarChar).Value = kontrolEdilenId
        Try
            satıgüncelle.ExecuteNonQuery()
        Catch
            ' An update failure is swallowed. The grid is still refreshed and Kaydet is disabled,
            ' so a later lookup is needed before saving again.
            satıgüncelle = Nothing
        Finally
            If Not satıgüncelle Is Nothing Then satıgüncelle.Dispose()


            satıgüncelle = Nothing
            listele(False)
            buttonKaydet.Enabled = False
        End Try
    End Sub

    Private Sub listView_urunler_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Returns to a new instance of the session list form and keeps the local rows, so the loading
    ''' can be resumed later.
    ''' </summary>
    Private Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MessageBox.Show("Yüklemeyi İptal Etmek İstiyormusunuz?", "Dikkat!", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            Dim geri As New Frm_AracaYuklemeOturumagoreToplu
            geri.Show()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the highlighted row by the ID in grid column 5. The lookup still needs DURUM 0, so
    ''' choosing a loaded row shows the not-in-list warning.
    ''' </summary>
    Private Sub buttonSeciliKontrol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim secilisatirNo As Integer = dataGrid_URUN.CurrentCell.RowNumber
        Dim oldugusatir As Boolean = False
        Dim uid As String = ""

        uid = dataGrid_URUN(dataGrid_URUN.CurrentCell.RowNumber, 5).ToString
        urun_bul(uid, True)
        tabControl1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Cancels the loading by deleting the order's TUR '1' local rows. The form closes in Finally,
    ''' so it closes even if the delete throws.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MessageBox.Show("Yüklemeyi İptal Etmek İstiyormusunuz?", "Dikkat!", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            Dim sil As New SqlCeCommand
            sil.Connection = Frm_Menu.baglantim
            sil.CommandText = "DELETE FROM TBL_YUKLEMEDETAY WHERE FISLOGREF LIKE @FIS AND TUR LIKE'1'  "
            sil.Parameters.Add("@FIS", SqlDbType.NVarChar).Value = "T" + gelenYuklemeEmirNo
            Try
                sil.ExecuteNonQuery()
            Finally
                sil.Dispose()
                Me.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Goes back to a new instance of the session list form without confirmation and leaves the
    ''' local rows as they are.
    ''' </summary>
    Private Sub menuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim geri As New Frm_AracaYuklemeOturumagoreToplu
        geri.Show()
        Me.Close()
    End Sub

    Private Sub textBox_barkod_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
