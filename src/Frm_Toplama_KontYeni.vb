' Runs the picking-check screen for one slip on a handheld. On load it pulls the slip's lines from
' head office through Frm_Menu.depo_webservis, stores them in the local SQL CE table
' TBL_TOPLAMADETAY (or resumes rows already there), and shows them in dataGrid_URUN. Each scanned
' or typed barcode goes through urun_bul, which finds one still-open line and fills the quantity
' boxes; buttonKaydet then writes the collected quantity, marks that line done, and listele
' redraws the grid. The menu actions either send every local line back to head office and delete
' the local copy, or tell head office the picking was abandoned; each path then calls yenile on
' the shared gelentoplamaoturumagore object and closes the form. All database work uses the shared
' connection Frm_Menu.baglantim and is keyed by the shared fields gelen_fislogref and gelen_tur.
Imports System.Data.SqlServerCe

Public Class Frm_Toplama_KontYeni

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Try
            ' If building the reader throws, the empty Catch leaves brc as Nothing and the form
            ' still works with typed barcodes; the Closing handler copes with a Nothing reader.
            brc = New Intermec.DataCollection.BarcodeReader
            'If its not null attach the read handler
            If Not (brc Is Nothing) Then
                ' Each scan raises BarcodeRead, which runs brc_BarcodeReadEvent: a barcode lookup
                ' followed by a switch to the detail tab.
                AddHandler brc.BarcodeRead, AddressOf brc_BarcodeReadEvent
                ' Infrared alıcı bağlaması yapılıyor.
                brc.ThreadedRead(True)
            End If

        Catch
        End Try


    End Sub

    ''' <summary>
    ''' The caller sets these shared fields before showing the form, because Load reads them.
    ''' gelentoplamaoturumagore (Frm_ToplamaOturumagoreYeni or Frm_Toplama_Filtre, both with a
    ''' public yenile) must be set before any path that calls yenile.
    ''' </summary>
    Public Shared gelen_no As String
    Public Shared gelen_tarih As Date
    Public Shared gelen_cari As String
    Public Shared gelen_adres As String
    Public Shared gelen_ililce As String
    Public Shared gelen_aciklama As String
    Public Shared gelen_tur As String
    Public Shared gelen_fislogref As String
    Public Shared gelen_YuklemeEmirNo As String
    ''' <summary>
    ''' Declared As Object, so the yenile calls on it are late-bound and resolved at run time on
    ''' whichever form was assigned.
    ''' </summary>
    Public Shared gelentoplamaoturumagore As Object
    ''' <summary>
    ''' Stays Nothing when the constructor could not create the reader.
    ''' </summary>
    Dim brc As Intermec.DataCollection.BarcodeReader
    ''' <summary>
    ''' Holds the number of lines head office returned; it stays 0 if the fetch fails before the
    ''' count is set.
    ''' </summary>
    Dim yuklenecekkalemsayisi As Integer

    ''' <summary>
    ''' ID of the local line matched by the last successful urun_bul, which is the row
    ''' buttonKaydet_Click updates; it is reset to empty after a miss.
    ''' </summary>
    Dim kontrolEdilenId As String
    ''' <summary>
    ''' Units per carton for that line, used to turn the carton count back into units on save; it
    ''' falls back to 1 on a miss or an unparsable value.
    ''' </summary>
    Dim kontrolEdilenCarpan As Double

    ''' <summary>
    ''' Load order matters: merkezden_yukleme_al must fill or confirm the local rows before listele
    ''' reads them. Save stays disabled until a lookup matches a line.
    ''' </summary>
    Private Sub Frm_sayim_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        kontrolEdilenId = ""
        kontrolEdilenCarpan = 1
        buttonKaydet.Enabled = False
        merkezden_yukleme_al()
        textBox_bilgicari.Text = gelen_cari
        dateTime_bilgitarih.Value = gelen_tarih
        textBox_bilgiaciklama.Text = gelen_aciklama
        text_bilgino.Text = gelen_no
        textBox_bilgiililce.Text = gelen_ililce
        ' True asks listele for the one-time check and message about lines with no barcode.
        listele(True)
    End Sub

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3.Click
    End Sub

    Private Sub menuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Succeeds only for text that Integer.Parse accepts, so decimal text such as "1.5", empty text
    ''' and values beyond Int32 all give False.
    ''' </summary>
    Function IsNumeric(ByVal strDeger As String) As Boolean
        Try
            Integer.Parse(strDeger)
        Catch
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' One handler serves both quantity boxes; the input panel is enabled only while one of them
    ''' has focus.
    ''' </summary>
    Private Sub text_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textBox_adet.GotFocus, textBox_koli.GotFocus
        ınputPanel1.Enabled = True
    End Sub

    Private Sub text_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textBox_adet.LostFocus, textBox_koli.LostFocus
        ınputPanel1.Enabled = False
    End Sub

    ''' <summary>
    ''' Finish action: asks for confirmation, counts grid rows still marked "B" (not collected),
    ''' asks again if any remain, then hands off to merkeze_aktar. For example, with 8 head-office
    ''' lines and 3 still "B", the prompt shows 3, and answering No keeps the form open.
    ''' </summary>
    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4.Click

        If Not MessageBox.Show("Toplandı Olarak Bildirilecek.Onaylıyormusunuz?", "Dikkat.", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            Return
        End If
        Dim bosetaKalemsayisi As Integer = 0
        For i As Integer = 0 To Math.Min(yuklenecekkalemsayisi, CType(dataGrid_URUN.DataSource, DataTable).Rows.Count) - 1 Step 1
            ' Grid column 0 is DURUM, which listele turned into "T" or "B". The loop bound is the
            ' head-office line count, capped at the number of rows the grid holds.
            If dataGrid_URUN.Item(i, 0).ToString = "B" Then
                bosetaKalemsayisi = bosetaKalemsayisi + 1
            End If
        Next
        If bosetaKalemsayisi > 0 Then
            If MessageBox.Show(bosetaKalemsayisi.ToString + " Kalem Toplanmayan Ürünler Var.Tamamlansınmı?", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                Exit Sub
            End If
        End If
        merkeze_aktar()
    End Sub

    ''' <summary>
    ''' Sends every local line of this slip (line reference, status, collected and ordered quantity)
    ''' to head office through pda_kontrol_bilgi_al. Only a True reply deletes the local header row
    ''' in TBL_TOPLAMA (matched on FISTUR) and the detail rows, refreshes the parent list and closes
    ''' the form. A False reply leaves the local data in place.
    ''' </summary>
    Private Sub merkeze_aktar()
        Dim tblyuklenen As New DataTable("tablom")
        Dim da As New SqlCeDataAdapter("SELECT LINE_LOGREF,DURUM,YUKLENENMIKTAR,MIKTAR FROM TBL_TOPLAMADETAY WHERE FISLOGREF LIKE @P1 AND TUR LIKE @P2 ", Frm_Menu.baglantim)
        da.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = If(gelen_fislogref, "")
        da.SelectCommand.Parameters.Add("@P2", SqlDbType.NVarChar).Value = If(gelen_tur, "")
        Try
            ' If this read fails, the message is shown and nothing is sent to head office.
            da.Fill(tblyuklenen)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        Finally
            da.SelectCommand.Dispose()
            da.Dispose()
        End Try
        Try
            ' The session is opened immediately before the service call, as with each head-office
            ' call in this form.
            Frm_Menu.depo_webservis.OturumAc()
            If Frm_Menu.depo_webservis.pda_kontrol_bilgi_al(tblyuklenen, gelen_tur, gelen_fislogref, Frm_Menu.TerminalAdi, Frm_Menu.KullaniciAdi, Frm_Menu.FirmaNo, Frm_Menu.DonemNo) = True Then

                Dim cmd As New SqlCeCommand
                cmd.Connection = Frm_Menu.baglantim
                cmd.CommandText = "DELETE FROM TBL_TOPLAMA WHERE FISLOGREF LIKE @P1 AND FISTUR LIKE @P2  "
                cmd.Parameters.Add("@P1", SqlDbType.NVarChar).Value = If(gelen_fislogref, "")
                cmd.Parameters.Add("@P2", SqlDbType.NVarChar).Value = If(gelen_tur, "")
                ' The nested Finally blocks run the detail delete, the parent refresh and the
                ' close even if the header delete throws; that exception then reaches the outer
                ' Catch and shows the connection message.
                Try
                    cmd.ExecuteNonQuery()
                Finally
                    cmd.Dispose()
                    Dim cmd2 As New SqlCeCommand
                    cmd2.Connection = Frm_Menu.baglantim
                    cmd2.CommandText = "DELETE FROM TBL_TOPLAMADETAY WHERE FISLOGREF LIKE @P1 AND TUR LIKE @P2  "
                    cmd2.Parameters.Add("@P1", SqlDbType.NVarChar).Value = If(gelen_fislogref, "")
                    cmd2.Parameters.Add("@P2", SqlDbType.NVarChar).Value = If(gelen_tur, "")
                    Try
                        cmd2.ExecuteNonQuery()
                    Finally
                        cmd2.Dispose()
                        ' Late-bound call on the caller's list form, so it re-reads its slips once
                        ' this one is gone.
                        gelentoplamaoturumagore.yenile()
                        Me.Close()
                    End Try
                End Try
            Else
                MessageBox.Show("Dikkat Merkeze Aktarımda Hata!!!")
                Return
            End If
        Catch
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı!", "Dikkat!")
            Return
        End Try

    End Sub
    ''' <summary>
    ''' Fetches the slip's lines from head office and makes sure TBL_TOPLAMADETAY holds them. With
    ''' no local rows it inserts them all. With local rows it warns if the counts differ and then
    ''' asks whether to continue: No deletes the rows and reinserts them from the fetched table,
    ''' while Yes keeps the saved progress. A failed fetch shows a message and returns before any
    ''' local change.
    ''' </summary>
    Private Sub merkezden_yukleme_al()

        Dim tblyuklenen As New DataTable
        Try
            Frm_Menu.depo_webservis.OturumAc()

            tblyuklenen = Frm_Menu.depo_webservis.pda_ToplamaFisDetayiGetir(gelen_tur, gelen_fislogref, Frm_Menu.FirmaNo, Frm_Menu.Logo)
        Catch
            MessageBox.Show("Merkez İle Bağlantı Kurulamadı!", "Bağlantı Hatası!")
            Exit Sub
        End Try

        ' Recorded before any local work; menuItem4_Click uses it as the upper bound when counting
        ' uncollected lines.
        yuklenecekkalemsayisi = tblyuklenen.Rows.Count
        'veritabanında önceden kismi kayit varsa yenilemiyoruz toplamaya devam ediyor.
        Dim tbl As New DataTable
        ' The existing-progress check filters on FISLOGREF and TUR, as the deletes do.
        Dim da1 As New SqlCeDataAdapter("SELECT URUNAD,MIKTAR,CARPAN,BARKOD1,BARKOD2,ID,DURUM,MIKTAR/CARPAN AS [KOLI],BRM1,BRM2,ADRES FROM TBL_TOPLAMADETAY WHERE FISLOGREF LIKE @P1 AND TUR LIKE @P2 ", Frm_Menu.baglantim)
        da1.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = If(gelen_fislogref, "")
        da1.SelectCommand.Parameters.Add("@P2", SqlDbType.NVarChar).Value = If(gelen_tur, "")
        Try
            da1.Fill(tbl)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            da1.SelectCommand.Dispose()
            da1.Dispose()
        End Try
        Dim mevcutKayitvar As Boolean = False
        ' Any local row for this slip and type counts as earlier progress.
        If tbl.Rows.Count > 0 Then
            mevcutKayitvar = True
        End If
        If mevcutKayitvar = False Then
        ElseIf Not tbl.Rows.Count = tblyuklenen.Rows.Count Then
            MessageBox.Show("Bu Toplamanın Önceki Kaydından Sonra İçinde Değişiklikler Yapılmış! " + vbLf + " Toplamayı Yeniden Yapınız! Kayıttan Devam Etmeniz Toplamada Eksik Veya Fazla Ürün Toplanmasına Sebep Olabilir.", "Dikkat!")
        End If
        ' The warning above does not stop the flow; the user still chooses here whether to keep
        ' the saved rows.
        If mevcutKayitvar = False Then
        ElseIf MessageBox.Show("Bu Toplama Önceden Kayıt Edilmiş Devam Etmek İstiyormusunuz?", "Dikkat", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            Dim cmd2 As New SqlCeCommand
            cmd2.Connection = Frm_Menu.baglantim
            cmd2.CommandText = "DELETE FROM TBL_TOPLAMADETAY WHERE FISLOGREF LIKE @P1 AND TUR LIKE @P2  "
            cmd2.Parameters.Add("@P1", SqlDbType.NVarChar).Value = If(gelen_fislogref, "")
            cmd2.Parameters.Add("@P2", SqlDbType.NVarChar).Value = If(gelen_tur, "")
            Try
                cmd2.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                cmd2.Dispose()
            End Try

            ' Rebuilds the local rows from the fetched table after the user chose not to continue;
            ' the first-load loop below uses the same mapping.
            For i As Integer = 0 To tblyuklenen.Rows.Count - 1 Step 1
                Dim ANAhAriciId As String = ""
                Dim urunkod As String = ""
                Dim urunad As String = ""
                Dim barkod1 As String = ""
                Dim barkod2 As String = ""
                ' These defaults of 1 stay in place when a quantity or multiplier cell is missing
                ' or not a number.
                Dim miktar As Double = 1
                Dim carpan As Double = 1
                Dim ADET1BIRIMI As String = ""
                Dim KOLI1BIRIMI As String = ""
                Dim ADRESLERI As String = ""
                ' Columns are read by position: 0 line reference, 1 product code, 2 name, 3 and 4
                ' barcodes, 5 quantity, 6 multiplier. Each read sits in its own Try, so one bad
                ' cell keeps its default.
                Try
                    ANAhAriciId = tblyuklenen.Rows(i).Item(0).ToString()
                Catch
                End Try
                Try
                    urunkod = tblyuklenen.Rows(i).Item(1).ToString()
                Catch
                End Try
                Try
                    urunad = tblyuklenen.Rows(i).Item(2).ToString()
                Catch
                End Try
                Try
                    barkod1 = tblyuklenen.Rows(i).Item(3).ToString()
                Catch
                End Try
                Try
                    barkod2 = tblyuklenen.Rows(i).Item(4).ToString()
                Catch
                End Try
                Try
                    miktar = Convert.ToDouble(tblyuklenen.Rows(i).Item(5).ToString())
                Catch
                End Try
                Try
                    carpan = Convert.ToDouble(tblyuklenen.Rows(i).Item(6).ToString())
                Catch
                End Try
                ' Columns 7 to 9 are read without a Try, so a fetched table with fewer than ten
                ' columns throws out of this method here. Column 7 is stored in BRM1 and column 8
                ' in BRM2.
                KOLI1BIRIMI = tblyuklenen.Rows(i).Item(7).ToString()
                ADET1BIRIMI = tblyuklenen.Rows(i).Item(8).ToString()
                ADRESLERI = tblyuklenen.Rows(i).Item(9).ToString()

                Dim cmd3 As New SqlCeCommand
                cmd3.Connection = Frm_Menu.baglantim
                cmd3.CommandText = "INSERT INTO TBL_TOPLAMADETAY (FISLOGREF,MIKTAR,URUNKOD,URUNAD,BARKOD1,BARKOD2,DURUM,CARPAN,LINE_LOGREF,TUR,BRM1,BRM2,ADRES) VALUES (@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11,@P12,@P13)"
                cmd3.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_fislogref
                cmd3.Parameters.Add("@P2", SqlDbType.Decimal).Value = miktar
                cmd3.Parameters.Add("@P3", SqlDbType.NVarChar).Value = urunkod
                cmd3.Parameters.Add("@P4", SqlDbType.NVarChar).Value = urunad
                cmd3.Parameters.Add("@P5", SqlDbType.NVarChar).Value = barkod1
                cmd3.Parameters.Add("@P6", SqlDbType.NVarChar).Value = barkod2
                ' Every line starts with DURUM 0, the value urun_bul requires; buttonKaydet_Click
                ' later sets it to 1.
                cmd3.Parameters.Add("@P7", SqlDbType.NVarChar).Value = 0
                cmd3.Parameters.Add("@P8", SqlDbType.Decimal).Value = carpan
                cmd3.Parameters.Add("@P9", SqlDbType.NVarChar).Value = ANAhAriciId
                cmd3.Parameters.Add("@P10", SqlDbType.NVarChar).Value = gelen_tur
                cmd3.Parameters.Add("@P11", SqlDbType.NVarChar).Value = KOLI1BIRIMI
                cmd3.Parameters.Add("@P12", SqlDbType.NVarChar).Value = ADET1BIRIMI
                cmd3.Parameters.Add("@P13", SqlDbType.NVarChar).Value = ADRESLERI

                Try
                    ' A failed insert is shown to the user. The line is then missing locally, and
                    ' the count check above reports it on the next load.
                    cmd3.ExecuteNonQuery()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                    cmd3.Dispose()
                    cmd3 = Nothing
                End Try

            Next
        End If

        ' First load for this slip: every fetched line is inserted with the same column mapping as
        ' the rebuild loop above.
        If mevcutKayitvar = False Then
            For i As Integer = 0 To tblyuklenen.Rows.Count - 1 Step 1
                Dim ANAhAriciId As String = ""
                Dim urunkod As String = ""
                Dim urunad As String = ""
                Dim barkod1 As String = ""
                Dim barkod2 As String = ""
                Dim miktar As Double = 1
                Dim carpan As Double = 1
                Dim ADET1BIRIMI As String = ""
                Dim KOLI1BIRIMI As String = ""
                Dim ADRESLERI As String = ""
                Try
                    ANAhAriciId = tblyuklenen.Rows(i).Item(0).ToString()
                Catch
                End Try
                Try
                    urunkod = tblyuklenen.Rows(i).Item(1).ToString()
                Catch
                End Try
                Try
                    urunad = tblyuklenen.Rows(i).Item(2).ToString()
                Catch
                End Try
                Try
                    barkod1 = tblyuklenen.Rows(i).Item(3).ToString()
                Catch
                End Try
                Try
                    barkod2 = tblyuklenen.Rows(i).Item(4).ToString()
                Catch
                End Try
                Try
                    miktar = Convert.ToDouble(tblyuklenen.Rows(i).Item(5).ToString())
                Catch
                End Try
                Try
                    carpan = Convert.ToDouble(tblyuklenen.Rows(i).Item(6).ToString())
                Catch
                End Try
                KOLI1BIRIMI = tblyuklenen.Rows(i).Item(7).ToString()
                ADET1BIRIMI = tblyuklenen.Rows(i).Item(8).ToString()
                ADRESLERI = tblyuklenen.Rows(i).Item(9).ToString()

                Dim cmd3 As New SqlCeCommand
                cmd3.Connection = Frm_Menu.baglantim
                cmd3.CommandText = "INSERT INTO TBL_TOPLAMADETAY (FISLOGREF,MIKTAR,URUNKOD,URUNAD,BARKOD1,BARKOD2,DURUM,CARPAN,LINE_LOGREF,TUR,BRM1,BRM2,ADRES) VALUES (@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11,@P12,@P13)"
                cmd3.Parameters.Add("@P1", SqlDbType.NVarChar).Value = gelen_fislogref
                cmd3.Parameters.Add("@P2", SqlDbType.Decimal).Value = miktar
                cmd3.Parameters.Add("@P3", SqlDbType.NVarChar).Value = urunkod
                cmd3.Parameters.Add("@P4", SqlDbType.NVarChar).Value = urunad
                cmd3.Parameters.Add("@P5", SqlDbType.NVarChar).Value = barkod1
                cmd3.Parameters.Add("@P6", SqlDbType.NVarChar).Value = barkod2
                cmd3.Parameters.Add("@P7", SqlDbType.NVarChar).Value = 0
                cmd3.Parameters.Add("@P8", SqlDbType.Decimal).Value = carpan
                cmd3.Parameters.Add("@P9", SqlDbType.NVarChar).Value = ANAhAriciId
                cmd3.Parameters.Add("@P10", SqlDbType.NVarChar).Value = gelen_tur
                cmd3.Parameters.Add("@P11", SqlDbType.NVarChar).Value = KOLI1BIRIMI
                cmd3.Parameters.Add("@P12", SqlDbType.NVarChar).Value = ADET1BIRIMI
                cmd3.Parameters.Add("@P13", SqlDbType.NVarChar).Value = ADRESLERI

                Try
                    cmd3.ExecuteNonQuery()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                    cmd3.Dispose()
                    cmd3 = Nothing
                End Try

            Next
        End If

    End Sub

    ''' <summary>
    ''' Binds the slip's local rows to dataGrid_URUN through a table style whose column order fixes
    ''' the grid indexes the other handlers use: 0 DURUM, 1 ADRES, 2 URUNAD, 3 MIKTAR, 4 KOLI, 5
    ''' BARKOD1, 6 ID, then the hidden BRM1 and BRM2. A False argument only refreshes; True also
    ''' checks for lines with no barcode.
    ''' </summary>
    Private Sub listele(ByVal ilklistele As Boolean)
        Dim tbl As New DataTable

        ' KOLI is computed in the query as quantity divided by multiplier; for example, 25 / 12 is
        ' shown as 2.08 with format N2.
        Dim da1 As New SqlCeDataAdapter("SELECT URUNAD,MIKTAR,CARPAN,BARKOD1,BARKOD2,ID,DURUM,MIKTAR/CARPAN AS [KOLI],BRM1,BRM2,ADRES FROM TBL_TOPLAMADETAY WHERE FISLOGREF LIKE @P1 AND TUR LIKE @P2 ", Frm_Menu.baglantim)
        da1.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = If(gelen_fislogref, "")
        da1.SelectCommand.Parameters.Add("@P2", SqlDbType.NVarChar).Value = If(gelen_tur, "")
        Try
            da1.Fill(tbl)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            da1.SelectCommand.Dispose()
            da1.Dispose()
        End Try
        ' The grid shows this bound table itself, so the status and barcode edits made to tbl
        ' below still reach the display.
        dataGrid_URUN.DataSource = tbl
        Dim myTablestyle1 As New DataGridTableStyle
        dataGrid_URUN.TableStyles.Clear()

        Dim TColdurum As New DataGridTextBoxColumn
        TColdurum.MappingName = "DURUM"
        TColdurum.Width = 10
        TColdurum.HeaderText = "Durum"
        myTablestyle1.GridColumnStyles.Add(TColdurum)

        Dim TColadres As New DataGridTextBoxColumn
        TColadres.MappingName = "ADRES"
        TColadres.Width = 50
        TColadres.HeaderText = "Adres"
        myTablestyle1.GridColumnStyles.Add(TColadres)

        Dim TColkalemadi As New DataGridTextBoxColumn
        TColkalemadi.MappingName = "URUNAD"
        TColkalemadi.HeaderText = "Ürün Adı"
        TColkalemadi.Width = 280
        myTablestyle1.GridColumnStyles.Add(TColkalemadi)

        Dim TColmiktar As New DataGridTextBoxColumn
        TColmiktar.MappingName = "MIKTAR"
        TColmiktar.HeaderText = "1.Brm"
        TColmiktar.Width = 50
        TColmiktar.Format = "N0"
        myTablestyle1.GridColumnStyles.Add(TColmiktar)

        Dim TColiMiktar As New DataGridTextBoxColumn
        TColiMiktar.MappingName = "KOLI"
        TColiMiktar.Width = 50
        TColiMiktar.HeaderText = "2.Brm"
        TColiMiktar.Format = "N2"
        myTablestyle1.GridColumnStyles.Add(TColiMiktar)


        Dim Tcolbarkod As New DataGridTextBoxColumn
        Tcolbarkod.MappingName = "BARKOD1"
        Tcolbarkod.Width = 75
        Tcolbarkod.HeaderText = "Barkod"
        myTablestyle1.GridColumnStyles.Add(Tcolbarkod)


        Dim TcolId As New DataGridTextBoxColumn
        TcolId.MappingName = "ID"
        TcolId.Width = 5
        TcolId.HeaderText = "Ürün İd"
        myTablestyle1.GridColumnStyles.Add(TcolId)

        Dim TcolBRM1 As New DataGridTextBoxColumn
        TcolBRM1.MappingName = "BRM1"
        TcolBRM1.Width = 5
        TcolBRM1.HeaderText = "Birim1"
        ' Width 0 overrides the 5 set above, so the unit columns stay in the style but out of
        ' view.
        TcolBRM1.Width = 0
        myTablestyle1.GridColumnStyles.Add(TcolBRM1)

        Dim TcolBRM2 As New DataGridTextBoxColumn
        TcolBRM2.MappingName = "BRM2"
        TcolBRM2.Width = 5
        TcolBRM2.HeaderText = "Birim2"
        TcolBRM2.Width = 0
        myTablestyle1.GridColumnStyles.Add(TcolBRM2)


        dataGrid_URUN.TableStyles.Add(myTablestyle1)
        dataGrid_URUN.RowHeadersVisible = False
        Dim barkodsuzsayisi As Integer = 0
        Dim barkodsuzbulundu As Boolean = False
        ' Status becomes "T" for DURUM 1 and "B" for any other value, including 0 and empty. The
        ' change is made only in this in-memory table; the database keeps 0 or 1.
        For i As Integer = 0 To tbl.Rows.Count - 1 Step 1
            If tbl.Rows(i).Item(6).ToString.Trim = "1" Then
                tbl.Rows(i).Item(6) = "T"
            Else
                tbl.Rows(i).Item(6) = "B"
            End If
        Next
        If Not ilklistele = True Then Return
        For i As Integer = 0 To tbl.Rows.Count - 1 Step 1
            ' A line with a blank first barcode shows its second barcode in the grid instead. Only
            ' lines with both barcodes blank are counted; for example, two such lines give a count
            ' of 2 in the message.
            If tbl.Rows(i).Item(3).ToString.Trim = "" Then
                If tbl.Rows(i).Item(4).ToString.Trim = "" Then
                    barkodsuzsayisi = barkodsuzsayisi + 1
                    barkodsuzbulundu = True
                Else
                    tbl.Rows(i).Item(3) = tbl.Rows(i).Item(4)
                End If
            End If
        Next
        If Not barkodsuzbulundu = True Then Return
        MessageBox.Show(barkodsuzsayisi.ToString + " Adet Barkodu Bulunmayan Ürün Var!")
    End Sub

    ''' <summary>
    ''' Looks up one still-open line (DURUM=0) of this slip, either by exact ID when idyegorebul is
    ''' True or by barcode text in either barcode column. The match is loaded into the detail fields
    ''' and into kontrolEdilenId and kontrolEdilenCarpan. Lines already saved as collected are not
    ''' found, so they show the not-in-list message.
    ''' </summary>
    Private Sub urun_bul(ByVal id As String, ByVal idyegorebul As Boolean)
        Dim paryalarihtable As DataTable
        Dim da As SqlCeDataAdapter
        ' Opens the shared connection if it is closed and leaves it open afterwards.
        If Frm_Menu.baglantim.State.ToString = "Closed" Then
            Frm_Menu.baglantim.Open()
        End If
        paryalarihtable = New DataTable
        Dim bulmaalanadi As String
        If idyegorebul = True Then
            bulmaalanadi = "ID LIKE @P2"
        Else
            bulmaalanadi = " BARKOD1  LIKE @P2 OR BARKOD2  LIKE @P3 "
        End If
        ' Only fixed text is joined into the SQL; the scanned barcode and the ID travel as
        ' parameters. @P3 exists only in the barcode variant.
        da = New SqlCeDataAdapter("SELECT  URUNKOD,URUNAD,MIKTAR,CARPAN,DURUM,ID,BRM1,BRM2,ADRES FROM TBL_TOPLAMADETAY  WHERE FISLOGREF LIKE @P1 AND TUR LIKE @P4 AND DURUM=0 AND(" & bulmaalanadi & " ) ", Frm_Menu.baglantim)
        da.SelectCommand.Parameters.Add("@P1", SqlDbType.NVarChar).Value = If(gelen_fislogref, "")
        da.SelectCommand.Parameters.Add("@P4", SqlDbType.NVarChar).Value = If(gelen_tur, "")
        If idyegorebul = True Then
            da.SelectCommand.Parameters.Add("@P2", SqlDbType.NVarChar).Value = If(id, "")
        Else
            ' The % wildcards make this a contains match, so a scan of "123" also matches a stored
            ' "01234"; this is one way several rows can come back.
            da.SelectCommand.Parameters.Add("@P2", SqlDbType.NVarChar).Value = "%" & textBox_barkod.Text & "%"
            da.SelectCommand.Parameters.Add("@P3", SqlDbType.NVarChar).Value = "%" & textBox_barkod.Text & "%"
        End If
        da.SelectCommand.Prepare()
        Try
            ' There is no Catch here, so a query error propagates to the calling event handler.
            da.Fill(paryalarihtable)
        Finally
            da.SelectCommand.Dispose()
            da.Dispose()
        End Try
        ' A miss resets kontrolEdilenId and kontrolEdilenCarpan, zeroes the quantity boxes and
        ' turns the name box red.
        If paryalarihtable.Rows.Count < 1 Then
            textBox_adet.Text = "0"
            textBox_koli.Text = "0"
            textBox_adi.Text = "Bu Ürün Sevk Edilecek Listesinde Yok!!!"
            textBox_adi.BackColor = Color.Red
            textBox_adi.ForeColor = Color.White
            kontrolEdilenId = ""
            kontrolEdilenCarpan = 1
            Return
        End If
        ' With several matches the user is warned twice, and row 0 of the result is still used.
        If paryalarihtable.Rows.Count > 1 Then
            MessageBox.Show("Dikkat Fişte Bu Barkodlu Üründen Birden Fazla Satırda Var.", "Dikkat Önemli!!!")
            MessageBox.Show("Kontrol Et.Bedelsiz Satırı Var İse Kalan Kısmı 2.Kez Okut.", "Dikkat Önemli!!!")
        End If
        ' Save is enabled only here, after a match; buttonKaydet_Click turns it off again.
        buttonKaydet.Enabled = True
        Dim miktar As Decimal = 0
        textBox_adi.BackColor = System.Drawing.Color.White
        textBox_adi.ForeColor = Color.Black
        textBox_adi.Text = paryalarihtable.Rows(0).Item(1).ToString()
        kontrolEdilenId = paryalarihtable.Rows(0).Item(5).ToString()
        textBox_Kodu.Text = paryalarihtable.Rows(0).Item(0).ToString()
        labelbrm1.Text = paryalarihtable.Rows(0).Item(6).ToString()
        labelbrm2.Text = paryalarihtable.Rows(0).Item(7).ToString()
        ' An unparsable quantity leaves 0. An unparsable multiplier falls back to 1 for both the
        ' display split and the save conversion.
        Try
            miktar = Convert.ToDecimal(paryalarihtable.Rows(0).Item(2).ToString())
        Catch
        End Try
        Dim carpan As Decimal
        Try
            carpan = Convert.ToDecimal(paryalarihtable.Rows(0).Item(3).ToString())
            kontrolEdilenCarpan = Convert.ToDouble(paryalarihtable.Rows(0).Item(3).ToString())
        Catch
            kontrolEdilenCarpan = 1
            carpan = 1
        End Try
        Dim koliadeti As Decimal
        Try
            ' Splits the ordered quantity into whole cartons and leftover units. For example,
            ' miktar 25 with carpan 12 gives 2.0833, so 2 goes to textBox_koli and Round(0.0833 ×
            ' 12) = 1 goes to textBox_adet. If carpan is 0 the division throws, and the Catch
            ' shows the whole quantity as units.
            koliadeti = Convert.ToDecimal(miktar / carpan)
            ' A negative quantity shows zero cartons and zero units.
            If miktar >= 0 Then

                textBox_koli.Text = Decimal.Floor(koliadeti).ToString

                Dim kac As String = Decimal.Round(((koliadeti - Decimal.Floor(koliadeti)) * carpan), 0).ToString()
                textBox_adet.Text = kac

            Else
                textBox_adet.Text = "0"
                textBox_koli.Text = "0"
            End If
        Catch
            textBox_koli.Text = "0"
            textBox_adet.Text = miktar.ToString()
        End Try

    End Sub


    ''' <summary>
    ''' Scanner callback: the scanned text replaces textBox_barkod and goes through the same barcode
    ''' lookup as button3, then the detail tab (index 1) is shown.
    ''' </summary>
    Private Sub brc_BarcodeReadEvent(ByVal sender As Object, ByVal bre As Intermec.DataCollection.BarcodeReadEventArgs)
        'Read the next piece of data
        textBox_barkod.Text = bre.strDataBuffer
        urun_bul("", False)
        tabControl1.SelectedIndex = 1
    End Sub


    ''' <summary>
    ''' Releases the scanner when the form closes. If brc is Nothing, the Dispose call throws and
    ''' the Catch just clears the field.
    ''' </summary>
    Private Sub Frm_UrunKabul_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            brc.Dispose()
            brc = Nothing
        Catch
            brc = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' Manual lookup with whatever is typed in textBox_barkod. An empty box becomes the pattern %%,
    ''' which matches any open line with a non-null barcode.
    ''' </summary>
    Private Sub button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button3.Click
        urun_bul("", False)
    End Sub

    Private Sub listView_Urunler_alim_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Saves the lookup result as units = cartons × kontrolEdilenCarpan + loose units; for example,
    ''' 2 cartons at 12 plus 1 gives 25. A box that does not parse adds nothing. The row is matched
    ''' by kontrolEdilenId and marked DURUM=1, which removes it from later urun_bul lookups and
    ''' shows it as "T".
    ''' </summary>
    Private Sub buttonKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonKaydet.Click
        Dim toplamMiktar As Double = 0
        Try
            toplamMiktar = toplamMiktar + Convert.ToDouble(textBox_koli.Text) * kontrolEdilenCarpan
        Catch
        End Try
        Try
            toplamMiktar = toplamMiktar + Convert.ToDouble(textBox_adet.Text)
        Catch
        End Try

        Dim cmd As New SqlCeCommand
        cmd.Connection = Frm_Menu.baglantim
        cmd.CommandText = "UPDATE TBL_TOPLAMADETAY SET YUKLENENMIKTAR=@P1,DURUM=1 WHERE ID LIKE @P2 "
        cmd.Parameters.Add("@P1", SqlDbType.Decimal).Value = toplamMiktar
        cmd.Parameters.Add("@P2", SqlDbType.NVarChar).Value = If(kontrolEdilenId, "")
        ' An update error is caught without a message. The Finally still refreshes the grid and
        ' disables save, so in that case the row stays "B".
        Try
            cmd.ExecuteNonQuery()
        Catch
            cmd = Nothing
        Finally
            If Not cmd Is Nothing Then cmd.Dispose()
            cmd = Nothing
            listele(False)
            buttonKaydet.Enabled = False

        End Try

    End Sub

    Private Sub listView_urunler_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Cancel variant: tells head office the picking was not done, refreshes the parent and closes.
    ''' It leaves the local rows in place, so the next load offers to resume them.
    ''' </summary>
    Private Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If Not MessageBox.Show("Toplamayı İptal Etmek İstiyormusunuz?", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            Return
        End If
        MerkezeYuklemeyiIptalEttiBilgisiVer()
        gelentoplamaoturumagore.yenile()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Grid column 6 is ID in the table style, so the lookup runs by ID even though the value is
    ''' stored in barkod.
    ''' </summary>
    Private Sub buttonSeciliKontrol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonSeciliKontrol.Click
        Dim seciliSatir As Integer = dataGrid_URUN.CurrentCell.RowNumber
        Dim barkod As String
        Dim VarsaBarkod As Boolean = False
        barkod = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 6).ToString()
        urun_bul(barkod, True)
        tabControl1.SelectedIndex = 1

    End Sub

    ''' <summary>
    ''' Tells head office through pda_Toplamayi_Toplanmadi_KonumaAl that this slip was not picked. A
    ''' failure only shows a message; the callers refresh and close either way.
    ''' </summary>
    Private Sub MerkezeYuklemeyiIptalEttiBilgisiVer()
        Try
            Frm_Menu.depo_webservis.OturumAc()
            If Frm_Menu.depo_webservis.pda_Toplamayi_Toplanmadi_KonumaAl(gelen_tur, gelen_fislogref, Frm_Menu.FirmaNo) = False Then
                MessageBox.Show("Hata Oluştu :" + gelen_no + " Nolu Belgeyi ")
            End If
        Catch
            MessageBox.Show("Hata Oluştu : Bağlantı Hatası!")
        End Try
    End Sub

    ''' <summary>
    ''' Confirmed cancel: notifies head office, deletes the local detail rows for this slip (not the
    ''' TBL_TOPLAMA header), refreshes the parent and closes. Because of the Finally, the refresh
    ''' and close happen even if the delete throws.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1.Click
        If Not MessageBox.Show("Toplamayı İptal Etmek İstiyormusunuz?", "Dikkat!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            Exit Sub
        End If
        MerkezeYuklemeyiIptalEttiBilgisiVer()
        Dim cmd2 As New SqlCeCommand
        cmd2.Connection = Frm_Menu.baglantim
        cmd2.CommandText = "DELETE FROM TBL_TOPLAMADETAY WHERE FISLOGREF LIKE @P1 AND TUR LIKE @P2  "
        cmd2.Parameters.Add("@P1", SqlDbType.NVarChar).Value = If(gelen_fislogref, "")
        cmd2.Parameters.Add("@P2", SqlDbType.NVarChar).Value = If(gelen_tur, "")
        Try
            cmd2.ExecuteNonQuery()
        Finally
            cmd2.Dispose()
            gelentoplamaoturumagore.yenile()
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs without a confirmation prompt: notifies head office and closes, but keeps the local
    ''' rows, so reopening the slip asks whether to continue.
    ''' </summary>
    Private Sub menuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem2.Click
        MerkezeYuklemeyiIptalEttiBilgisiVer()
        gelentoplamaoturumagore.yenile()
        Me.Close()
    End Sub

    Private Sub textBox_barkod_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textBox_barkod.TextChanged

    End Sub

    ''' <summary>
    ''' Mirrors the current row's address (grid column 1) and product name (column 2) into the info
    ''' boxes; any exception from reading the cells is ignored.
    ''' </summary>
    Private Sub dataGrid_URUN_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dataGrid_URUN.CurrentCellChanged

        Try
            textBoxAdres.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 1).ToString()
            textBoxUrun.Text = dataGrid_URUN.Item(dataGrid_URUN.CurrentCell.RowNumber, 2).ToString()
        Catch
        End Try

    End Sub
End Class
