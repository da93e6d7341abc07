' Refreshes the handheld's local SQL Server CE product table from a central web service when a
' button is pressed. The click handler opens a session through Frm_Menu.depo_webservis and fetches
' the category list. Only after both succeed does it empty TBL_URUN and TBL_STOK. It then pulls
' each category's products in turn, plus one last batch requested with category "0", and inserts
' the rows into TBL_URUN. Progress lines go to listBox1 and progressBar1. The remote parameters
' and the SqlCeConnection are all reached through Frm_Menu, and two menu handlers either return to
' a new Frm_Menu or show the selected log line.
Imports System.Data.SqlServerCe

Public Class Frm_Bilgi_Al
    Public Sub New()
        MyBase.New()
        'Form Nesnelerini başlat.
        InitializeComponent()
        'Formun başlatılmasından sonra gerekli olan kodları ekleyin.
    End Sub


    ''' <summary>
    ''' Runs the transfer in a fixed order: session, category list, local delete, per-category
    ''' import, then the uncategorized import. A failure in either of the first two steps logs to
    ''' listBox1 and ends the handler, so local data is cleared only after the server has answered.
    ''' Later fetch failures are logged and treated as an empty table, so the remaining steps still
    ''' run.
    ''' </summary>
    Private Sub btn_bilgial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        listBox1.Items.Clear()
        'ürün
        Dim urun_Table As New DataTable
        Dim urun_ozellik_Table As New DataTable
        Dim kategori_Table As New DataTable

        Try
        ' The session call comes before any data request; if it throws, the message is shown and
        ' nothing local has been touched.
        Frm_Menu.depo_webservis.OturumAc()
        Catch ex As Exception
            listBox1.Items.Add("Merkeze Bağlanılamadı!...")
            listBox1.Items.Add(ex.Message)
            Exit Sub
        End Try

        ' The connection is shared through Frm_Menu, so it is opened only when its state text
        ' reads "Closed"; this handler never closes it.
        If Frm_Menu.baglantim.State.ToString() = "Closed" Then
            Frm_Menu.baglantim.Open()
        End If

        Try
            ' If this call fails, nothing is deleted and the local product data stays.
            kategori_Table = Frm_Menu.depo_webservis.pda_kategori_Liste_Getir(Frm_Menu.FirmaNo, Frm_Menu.Logo)
        Catch ex As Exception
            listBox1.Items.Add("Merkeze Bağlanılamadı!...")
            listBox1.Items.Add(ex.Message)
            Exit Sub
        End Try

        listBox1.Items.Add("Veritabanı Düzenleniyor...")
        Dim komut6 As New SqlCeCommand
        komut6.Connection = Frm_Menu.baglantim

        ' Delete errors are swallowed, so the import goes ahead even if a table could not be
        ' emptied. Both tables are cleared, but only TBL_URUN is refilled here.
        komut6.CommandText = "DELETE FROM TBL_URUN "
        komut6.CommandType = CommandType.Text
        Try
            komut6.ExecuteNonQuery()
        Catch

        End Try
        ' The same command object is reused for the second delete, with only its text changed.
        komut6.Parameters.Clear()
        komut6.CommandText = "DELETE FROM TBL_STOK "
        komut6.CommandType = CommandType.Text
        Try
            komut6.ExecuteNonQuery()
        Catch

        Finally
            komut6.Dispose()
            komut6.Dispose()
        End Try


        ' Column 0 of each category row is the category key; it is sent as the filter and also
        ' appears in the log lines.
        For kategori_sayisi As Integer = 0 To kategori_Table.Rows.Count - 1

            Try
                ' "0" and "H" are fixed arguments; the warehouse values and their ambarNkul
                ' companions come from Frm_Menu, and the checkbox state is passed last. On failure
                ' the table is replaced with an empty one, so the row loop does nothing and the
                ' summary reports 0.
                urun_Table = Frm_Menu.depo_webservis.pda_Urun_Liste_Getir_kategroiye_gore(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, "0", "H", kategori_Table.Rows(kategori_sayisi)(0).ToString(), Frm_Menu.ambar1, Frm_Menu.ambar2, Frm_Menu.ambar3, Frm_Menu.ambar4, Frm_Menu.ambar5, Frm_Menu.Logo, Frm_Menu.ambar1kul, Frm_Menu.ambar2kul, Frm_Menu.ambar3kul, Frm_Menu.ambar4kul, Frm_Menu.ambar5kul, checkBox1.Checked)
                listBox1.Items.Add("Merkezden Bilgi Aktarılıyor...")
            Catch ex As Exception
                listBox1.Items.Add("Merkeze Bağlanılamadı!...")
                listBox1.Items.Add("Hata pda_Urun_Liste_Getir_kategroiye_gore : " & ex.Message)
                urun_Table = New DataTable
            End Try
            ' The connection is checked again before each category's inserts.
            If Frm_Menu.baglantim.State.ToString() = "Closed" Then
                Frm_Menu.baglantim.Open()
            End If
            progressBar1.Value = 5

            Try
                progressBar1.Value = 10

                ' Spreads 78 progress points over the rows. With 40 rows the step is 78/39 = 2, so
                ' the bar reads 22 after the first row and 100 after the last. With one row the
                ' divisor is 0, the Double result is infinite, and the Convert.ToInt32 at the
                ' progress update throws into its empty Catch.
                Dim progrs_yuzde As Double = 78 / Convert.ToDouble(urun_Table.Rows.Count - 1)
                Dim suan_dolan As Double = 0
                listBox1.Items.Add(kategori_Table.Rows(kategori_sayisi)(0).ToString() & " Grubu Malzemeleri Veritabanına Aktarılıyor...")
                ' An exception from an insert leaves this loop for the Catch below, so the rest of
                ' this category is skipped and the next category still runs.
                For s1 As Integer = 0 To urun_Table.Rows.Count - 1
                    suan_dolan = suan_dolan + progrs_yuzde
                    Dim komut3 As New SqlCeCommand
                    Dim komut4 As New SqlCeCommand
                    komut3.Connection = Frm_Menu.baglantim
                    komut4.Connection = Frm_Menu.baglantim
                    ' Each source row is read by position: 0–2 are reference, code and name, 3–12
                    ' are stock figures, 13–15 and 17 are the grouping texts, 16 is the pack
                    ' quantity and 18–20 are barcodes.
                    komut3.CommandText = "INSERT TBL_URUN (LOGICALREF,KODU,ADI,KOLIICI,BARKODU,KATEGORI,MARKA,SINIF,ALTKATEGORI,STOK1,STOK2,STOK3,STOK4,STOK5,BARKODU2,BARKODU3)"
                    komut3.CommandText = komut3.CommandText & " VALUES(@P1,@P2,@P3,@P4,@P5BARKOD,@P6,@P7,@P8,@P9,@P10,@P11,@P12,@P13,@P14,@P15BARKOD,@P16BARKOD) "
                    komut3.Parameters.Add("@P1", SqlDbType.NVarChar).Value = urun_Table.Rows(s1)(0).ToString()
                    komut3.Parameters.Add("@P2", SqlDbType.NVarChar).Value = urun_Table.Rows(s1)(1).ToString() 'Kodu
                    komut3.Parameters.Add("@P3", SqlDbType.NVarChar).Value = urun_Table.Rows(s1)(2).ToString() 'adı
                    ' KOLIICI defaults to 1 when column 16 cannot be converted to a number.
                    Dim kolii As Double = 1
                    Try
                        kolii = Convert.ToDouble(urun_Table.Rows(s1)(16).ToString())
                    Catch
                    End Try
                    komut3.Parameters.Add("@P4", SqlDbType.Decimal).Value = kolii
                    komut3.Parameters.Add("@P5BARKOD", SqlDbType.NVarChar).Value = urun_Table.Rows(s1)(18).ToString()
                    ' Column 14 feeds KATEGORI, 13 MARKA, 17 SINIF and 15 ALTKATEGORI; the
                    ' parameter order does not follow the column order.
                    komut3.Parameters.Add("@P6", SqlDbType.NVarChar).Value = urun_Table.Rows(s1)(14).ToString()
                    komut3.Parameters.Add("@P7", SqlDbType.NVarChar).Value = urun_Table.Rows(s1)(13).ToString()
                    komut3.Parameters.Add("@P8", SqlDbType.NVarChar).Value = urun_Table.Rows(s1)(17).ToString()
                    komut3.Parameters.Add("@P9", SqlDbType.NVarChar).Value = urun_Table.Rows(s1)(15).ToString()
                    komut3.Parameters.Add("@P15BARKOD", SqlDbType.NVarChar).Value = urun_Table.Rows(s1)(19).ToString()
                    ' Only the third barcode is read inside a Try. A table without column 20
                    ' stores an empty string rather than failing the row.
                    Dim P16BARKOD As String = ""
                    Try
                        P16BARKOD = urun_Table.Rows(s1)(20).ToString()
                    Catch
                    End Try

                    komut3.Parameters.Add("@P16BARKOD", SqlDbType.NVarChar).Value = P16BARKOD

                    ' Each STOKn is the sum of two adjacent columns: 3+4, 5+6, 7+8, 9+10 and
                    ' 11+12.
                    Dim stok1 As Double = 0
                    Dim stok2 As Double = 0
                    Dim stok3 As Double = 0
                    Dim stok4 As Double = 0
                    Dim stok5 As Double = 0
                    ' Each half is parsed on its own, so an unparsable value just leaves the
                    ' running total. For example, "12" and "abc" give stok1 = 12, and "x" and "5"
                    ' give 5.
                    Try
                        stok1 = Convert.ToDouble(urun_Table.Rows(s1)(3).ToString())

                    Catch
                    End Try
                    Try
                        stok1 = stok1 + Convert.ToDouble(urun_Table.Rows(s1)(4).ToString())


                    Catch
                    End Try

                    Try
                        stok2 = Convert.ToDouble(urun_Table.Rows(s1)(5).ToString())


                    Catch
                    End Try

                    Try
                        stok2 = stok2 + Convert.ToDouble(urun_Table.Rows(s1)(6).ToString())


                    Catch
                    End Try

                    Try
                        stok3 = Convert.ToDouble(urun_Table.Rows(s1)(7).ToString())


                    Catch
                    End Try

                    Try
                        stok3 = stok3 + Convert.ToDouble(urun_Table.Rows(s1)(8).ToString())


                    Catch
                    End Try

                    Try
                        stok4 = Convert.ToDouble(urun_Table.Rows(s1)(9).ToString())


                    Catch
                    End Try

                    Try
                        stok4 = stok4 + Convert.ToDouble(urun_Table.Rows(s1)(10).ToString())


                    Catch
                    End Try

                    Try
                        stok5 = Convert.ToDouble(urun_Table.Rows(s1)(11).ToString())


                    Catch
                    End Try

                    Try
                        stok5 = stok5 + Convert.ToDouble(urun_Table.Rows(s1)(12).ToString())


                    Catch
                    End Try


                    ' The summed stock values are written as Decimal parameters.
                    komut3.Parameters.Add("@P10", SqlDbType.Decimal).Value = stok1
                    komut3.Parameters.Add("@P11", SqlDbType.Decimal).Value = stok2
                    komut3.Parameters.Add("@P12", SqlDbType.Decimal).Value = stok3
                    komut3.Parameters.Add("@P13", SqlDbType.Decimal).Value = stok4
                    komut3.Parameters.Add("@P14", SqlDbType.Decimal).Value = stok5

                    ' Finally releases the command even when the insert throws, and the exception
                    ' still reaches the category-level Catch.
                    Try
                        komut3.ExecuteNonQuery()
                    Finally
                        komut3.Dispose()
                    End Try

                    ' Progress is 20 plus the accumulated share; any error setting the value is
                    ' ignored, so a bad value never stops the import.
                    Try
                        progressBar1.Value = 20 + Convert.ToInt32(suan_dolan)
                    Catch
                    End Try


                Next

                ' Reached only if every row of the category was inserted, and it reports the
                ' fetched row count.
                listBox1.Items.Add(urun_Table.Rows.Count.ToString() & " Adet " & kategori_Table.Rows(kategori_sayisi)(0).ToString() & " Grubu Malzeme Veritabanına Aktarıldı.")
            Catch ex As Exception
                ' A message box is shown per failing category, and the outer loop continues with
                ' the next category.
                MessageBox.Show("Hata Oluştu : " & ex.Message)
            End Try
        Next

        Try
            ' Requests category "0" for items with no category. True is passed where the category
            ' loop passes Frm_Menu.Logo, and on failure the table is emptied as before.
            urun_Table = Frm_Menu.depo_webservis.pda_Urun_Liste_Getir_kategroiye_gore(Frm_Menu.FirmaNo, Frm_Menu.DonemNo, "0", "H", "0", Frm_Menu.ambar1, Frm_Menu.ambar2, Frm_Menu.ambar3, Frm_Menu.ambar4, Frm_Menu.ambar5, True, Frm_Menu.ambar1kul, Frm_Menu.ambar2kul, Frm_Menu.ambar3kul, Frm_Menu.ambar4kul, Frm_Menu.ambar5kul, checkBox1.Checked)
            listBox1.Items.Add("Merkezden Bilgi Aktarılıyor...")
        Catch ex As Exception
            listBox1.Items.Add("Merkeze Bağlanılamadı!...")
            listBox1.Items.Add("Hata pda_Urun_Liste_Getir_kategroiye_gore : " & ex.Message)
            urun_Table = New DataTable
        End Try
        If Frm_Menu.baglantim.State.ToString() = "Closed" Then
            Frm_Menu.baglantim.Open()
        End If
        progressBar1.Value = 5

        Try
            progressBar1.Value = 10

            ' Same progress arithmetic as the category loop, restarted for this batch.
            Dim progrs_yuzde As Double = 78 / Convert.ToDouble(urun_Table.Rows.Count - 1)
            Dim suan_dolan As Double = 0
            listBox1.Items.Add("Kategoriye Ayrılmamış Malzemeler Veritabanına Aktarılıyor...")
            ' Inserts with the same column mapping, defaults and stock sums as the category loop.
            For s1 As Integer = 0 To urun_Table.Rows.Count - 1
                suan_dolan = suan_dolan + progrs_yuzde
                Dim komut3 As New SqlCeCommand
                Dim komut4 As New SqlCeCommand
                komut3.Connection = Frm_Menu.baglantim
                komut4.Connection = Frm_Menu.baglantim
                komut3.CommandText = "INSERT TBL_URUN (LOGICALREF,KODU,ADI,KOLIICI,BARKODU,KATEGORI,MARKA,SINIF,ALTKATEGORI,STOK1,STOK2,STOK3,STOK4,STOK5,BARKODU2,BARKODU3)"
                komut3.CommandText = komut3.CommandText & " VALUES(@P1,@P2,@P3,@P4,@P5BARKOD,@P6,@P7,@P8,@P9,@P10,@P11,@P12,@P13,@P14,@P15BARKOD,@P16BARKOD) "
                komut3.Parameters.Add("@P1", SqlDbType.NVarChar).Value = urun_Table.Rows(s1)(0).ToString()
                komut3.Parameters.Add("@P2", SqlDbType.NVarChar).Value = urun_Table.Rows(s1)(1).ToString() 'Kodu
                komut3.Parameters.Add("@P3", SqlDbType.NVarChar).Value = urun_Table.Rows(s1)(2).ToString() 'adı
                Dim kolii As Double = 1
                Try
                    kolii = Convert.ToDouble(urun_Table.Rows(s1)(16).ToString())
                Catch
                End Try
                komut3.Parameters.Add("@P4", SqlDbType.Decimal).Value = kolii
                komut3.Parameters.Add("@P5BARKOD", SqlDbType.NVarChar).Value = urun_Table.Rows(s1)(18).ToString()
                komut3.Parameters.Add("@P6", SqlDbType.NVarChar).Value = urun_Table.Rows(s1)(14).ToString()
                komut3.Parameters.Add("@P7", SqlDbType.NVarChar).Value = urun_Table.Rows(s1)(13).ToString()
                komut3.Parameters.Add("@P8", SqlDbType.NVarChar).Value = urun_Table.Rows(s1)(17).ToString()
                komut3.Parameters.Add("@P9", SqlDbType.NVarChar).Value = urun_Table.Rows(s1)(15).ToString()

                komut3.Parameters.Add("@P15BARKOD", SqlDbType.NVarChar).Value = urun_Table.Rows(s1)(19).ToString()
                Dim P16BARKOD As String = ""

                Try
                    P16BARKOD = urun_Table.Rows(s1)(20).ToString()
                Catch
                End Try

                komut3.Parameters.Add("@P16BARKOD", SqlDbType.NVarChar).Value = P16BARKOD
                Dim stok1 As Double = 0
                Dim stok2 As Double = 0
                Dim stok3 As Double = 0
                Dim stok4 As Double = 0
                Dim stok5 As Double = 0
                Try
                    stok1 = Convert.ToDouble(urun_Table.Rows(s1)(3).ToString())

                Catch
                End Try
                Try
                    stok1 = stok1 + Convert.ToDouble(urun_Table.Rows(s1)(4).ToString())

                Catch
                End Try

                Try
                    stok2 = Convert.ToDouble(urun_Table.Rows(s1)(5).ToString())

                Catch
                End Try

                Try
                    stok2 = stok2 + Convert.ToDouble(urun_Table.Rows(s1)(6).ToString())

                Catch
                End Try

                Try
                    stok3 = Convert.ToDouble(urun_Table.Rows(s1)(7).ToString())

                Catch
                End Try

                Try
                    stok3 = stok3 + Convert.ToDouble(urun_Table.Rows(s1)(8).ToString())

                Catch
                End Try

                Try
                    stok4 = Convert.ToDouble(urun_Table.Rows(s1)(9).ToString())

                Catch
                End Try

                Try
                    stok4 = stok4 + Convert.ToDouble(urun_Table.Rows(s1)(10).ToString())

                Catch
                End Try

                Try
                    stok5 = Convert.ToDouble(urun_Table.Rows(s1)(11).ToString())

                Catch
                End Try

                Try
                    stok5 = stok5 + Convert.ToDouble(urun_Table.Rows(s1)(12).ToString())

                Catch
                End Try

                komut3.Parameters.Add("@P10", SqlDbType.Decimal).Value = stok1
                komut3.Parameters.Add("@P11", SqlDbType.Decimal).Value = stok2
                komut3.Parameters.Add("@P12", SqlDbType.Decimal).Value = stok3
                komut3.Parameters.Add("@P13", SqlDbType.Decimal).Value = stok4
                komut3.Parameters.Add("@P14", SqlDbType.Decimal).Value = stok5
                Try
                    komut3.ExecuteNonQuery()
                Finally
                    komut3.Dispose()

                End Try

                Try
                    progressBar1.Value = 20 + Convert.ToInt32(suan_dolan)
                Catch
                End Try


            Next

            listBox1.Items.Add(urun_Table.Rows.Count.ToString() & " Adet Katagoriye Ayrılmamış Malzeme Veritabanına Aktarıldı.")
        Catch ex As Exception
            MessageBox.Show("Hata Oluştu : " & ex.Message)
        End Try
        ' Disposal errors are ignored so the completion steps always run.
        Try
            kategori_Table.Dispose()
            urun_Table.Dispose()
            urun_ozellik_Table.Dispose()
        Catch
        End Try

        ' The completion messages appear even if some categories or the uncategorized batch
        ' failed; those failures are only visible in the list and earlier message boxes.
        progressBar1.Value = 100
        listBox1.Items.Add("Malzeme Aktarım Tamamlandı.")
        listBox1.Items.Add("Aktarım Tamamlandı.")
        MessageBox.Show("Aktarım Tamamlandı.")
    End Sub

    Private Sub listBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Returns to a fresh menu form and closes this one.
        Dim form As New Frm_Menu()
        form.Show()
        Me.Close()
    End Sub

    Private Sub menuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' With nothing selected, nothing happens. Otherwise the full text of the chosen log line
        ' is shown, which helps with long error messages.
        If listBox1.SelectedItem Is Nothing Then

        Else
            MessageBox.Show(listBox1.SelectedItem.ToString())
        End If

    End Sub
End Class
