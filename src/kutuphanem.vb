''' <summary>
''' Shared helpers for SQL Server Compact access, number and date formatting, Turkish
''' number-to-words conversion, string splitting and joining, and barcode reader release. The three
''' SqlCe methods share the connection Frm_Menu.baglantim. They open it only when its state reads
''' Closed and never close it, so it stays open across calls. They also swallow query errors,
''' showing the message only when mesajgoster is True. sayıyı_yazıya_dondur_para splits an amount at
''' the comma and sends each part through sayıyı_yazıya_dondur, which uses birsorunu.
''' </summary>
Public Class kutuphanem

    ''' <summary>
    ''' Returns the first column of the first row as text, or an empty string when the query returns
    ''' no rows or fails. Prepare runs outside the Try, so an error raised there reaches the caller
    ''' whatever mesajgoster says.
    ''' </summary>
    Public Shared Function SqlceKayitoku(ByVal sorgu As String, ByVal mesajgoster As Boolean) As String
        If (Frm_Menu.baglantim.State.ToString = "Closed") Then
            Frm_Menu.baglantim.Open()
        End If

        Dim _dt As DataTable
        Dim _da As System.Data.SqlServerCe.SqlCeDataAdapter
        _dt = New DataTable
        _da = New System.Data.SqlServerCe.SqlCeDataAdapter(sorgu, Frm_Menu.baglantim)
        _da.SelectCommand.Prepare()
        Try
            _da.Fill(_dt)
        Catch ex As Exception
            If mesajgoster = True Then
                MessageBox.Show(ex.Message)
            End If
        Finally
            _da.SelectCommand.Dispose()
            _da.Dispose()
            _da = Nothing
        End Try
        If _dt.Rows.Count > 0 Then
            Return _dt.Rows(0).Item(0).ToString
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Both branches return the same table, so a failed query yields an empty DataTable rather than
    ''' Nothing.
    ''' </summary>
    Public Shared Function SqlceDatatableDoldur(ByVal sorgu As String, ByVal mesajgoster As Boolean) As DataTable
        If (Frm_Menu.baglantim.State.ToString = "Closed") Then
            Frm_Menu.baglantim.Open()
        End If
        Dim _dt As DataTable
        Dim _da As System.Data.SqlServerCe.SqlCeDataAdapter
        _dt = New DataTable
        _da = New System.Data.SqlServerCe.SqlCeDataAdapter(sorgu, Frm_Menu.baglantim)
        _da.SelectCommand.Prepare()
        Try
            _da.Fill(_dt)
        Catch ex As Exception
            If mesajgoster = True Then
                MessageBox.Show(ex.Message)
            End If
        Finally
            _da.SelectCommand.Dispose()
            _da.Dispose()
            _da = Nothing
        End Try
        If _dt.Rows.Count > 0 Then
            Return _dt
        Else
            Return _dt
        End If
    End Function
    ''' <summary>
    ''' The affected-row count is discarded, so callers cannot tell success from a swallowed
    ''' failure.
    ''' </summary>
    Public Shared Sub SqlceKomutCalistir(ByVal sorgu As String, ByVal mesajgoster As Boolean)

        If (Frm_Menu.baglantim.State.ToString = "Closed") Then
            Frm_Menu.baglantim.Open()
        End If
        Dim cmd As System.Data.SqlServerCe.SqlCeCommand
        cmd = New System.Data.SqlServerCe.SqlCeCommand
        cmd.Connection = Frm_Menu.baglantim
        cmd.CommandText = sorgu
        cmd.CommandType = CommandType.Text
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            If mesajgoster = True Then
                MessageBox.Show(ex.Message)
            End If
        Finally
            cmd.Dispose()
            cmd = Nothing
        End Try
    End Sub
    Public Shared Function checkInternet() As Boolean
        Try
            ' Success only shows that DNS can resolve the name; no connection to the host is
            ' attempted.
            Dim m_ipHostEntry As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry("www.google.com")
            Return True
        Catch
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Wraps VB Right and Left, so a count larger than the string returns the whole string.
    ''' </summary>
    Public Shared Function Sagdan(ByVal giren As String, ByVal karektersayisi As Integer) As String
        Return Right(giren, karektersayisi)
    End Function
    Public Shared Function Soldan(ByVal giren As String, ByVal karektersayisi As Integer) As String
        Return Left(giren, karektersayisi)
    End Function
    Public Shared Function saat_to_sqlsaat1(ByVal Girdi As DateTime, ByVal Ayrac As String) As String
        ' Prefixing "0" and keeping two characters pads single digits, so 9:05 with ":" gives
        ' "09:05".
        Return Right("0" & Girdi.Hour.ToString, 2) & Ayrac & Right("0" & Girdi.Minute.ToString, 2)
    End Function
    ''' <summary>
    ''' Reads only row 1 of a two-dimensional array whose indexes start at 1 in both dimensions. The
    ''' second dimension's length sets the result size, and Nothing cells become empty strings.
    ''' </summary>
    Public Shared Function ConvertToStringArray(ByVal values As System.Array) As String()
        ' create a new string array
        Dim theArray As String() = New String(values.GetLength(1) - 1) {}
        Dim i As Integer
        For i = 1 To values.GetLength(1)
            If values.GetValue(1, i) Is Nothing Then
                theArray(i - 1) = ""
            Else
                theArray(i - 1) = values.GetValue(1, i).ToString()
            End If
        Next
        Return theArray
    End Function
    Public Shared Function tarihdonsqltarih(ByVal Girdi As Date) As String
        Dim Strtir As String
        ' Month and day are padded to two digits, so 3 and 7 become "03" and "07"; the year is
        ' written as is.
        Strtir = Girdi.Year.ToString & "-" & Right("0" & Girdi.Month.ToString, 2) & "-" & Right("0" & Girdi.Day.ToString, 2)
        Return Strtir
    End Function
    ''' <summary>
    ''' "1,234.56" gives "1.234,56": before the first dot, commas become dots, and that dot becomes
    ''' a comma. With no dot after position 0, every comma becomes a dot, so "12,5" gives "12.5".
    ''' </summary>
    Public Shared Function noktalıdoublevirguldonustur(ByVal Girdi As String) As String
         If Girdi.IndexOf     (".")>0 Then
            Dim temp1 As String
            temp1 = Girdi.Substring(0,Girdi.IndexOf     ("."))
            Dim temp2 As String
            temp2 = Girdi.Substring(Girdi.IndexOf     (".")+1)
            Return (temp1.replace(",",".") & "," & temp2)
        Else
            Return Girdi.replace("," ,".")
        End If
    End Function

    ''' <summary>
    ''' The inverse mapping: "1.234,56" gives "1,234.56", and input with no comma has every dot
    ''' turned into a comma.
    ''' </summary>
    Public Shared Function virgulludoublenoktalıdonus(ByVal Girdi As String) As String
        If Girdi.IndexOf(",") > 0 Then
            Dim temp1 As String
            temp1 = Girdi.Substring(0, Girdi.IndexOf(","))
            Dim temp2 As String
            temp2 = Girdi.Substring(Girdi.IndexOf(",") + 1)
            Return (temp1.Replace(".", ",") & "." & temp2)
        Else
            Return Girdi.Replace(".", ",")
        End If


    End Function
    ''' <summary>
    ''' Dots before the first comma are dropped and that comma becomes a dot, so "1.234,56" gives
    ''' "1234.56". Input with no comma after position 0 is returned unchanged.
    ''' </summary>
    Public Shared Function double_to_sqldecimal(ByVal Girdi As String) As String
        If Girdi.IndexOf(",") > 0 Then
                    Dim temp1 As String
                    temp1 = Girdi.Substring(0,Girdi.IndexOf     (","))
                    Dim temp2 As String
                    temp2 = Girdi.Substring(Girdi.IndexOf     (",")+1)
            Return (temp1.replace(".", "") & "." & temp2)
        Else
            Return Girdi
        End If


    End Function
    Public Shared Function YaziyaCevirYeni(ByVal tutar As Decimal) As String
        ' F2 rounds to two decimals, and the replace makes the separator a comma whether the
        ' culture wrote a dot or a comma.
        Dim sayi As String = tutar.ToString("F2").Replace("."c, ","c)
        Dim Sayi1 As String = sayi.Substring(0,sayi.IndexOf(","))
        Dim Sayi2 As String = sayi.Substring(sayi.IndexOf(",")+1,2)

        Dim yaziSayi1 As String = ""
        Dim birinciBasamaklar As String() = New String() {"", "BİR", "İKİ", "ÜÇ", "DÖRT", "BEŞ", "ALTI", _
         "YEDİ", "SEKİZ", "DOKUZ"}
        Dim ikinciBasamaklar As String() = New String() {"", "ON", "YİRMİ", "OTUZ", "KIRK", "ELLİ", "ALTMIŞ", _
         "YETMİŞ", "SEKSEN", "DOKSAN"}
        Dim ekler As String() = New String() {"KATRİLYON", "TRİLYON", "MİLYAR", "MİLYON", "BİN", ""}

        Dim basamak As Integer = 6
        ' Padding to 18 digits lets the loop read six three-digit groups, each matched to ekler by
        ' i \ 3, so only whole parts up to 18 digits fit.
        Sayi1 = Sayi1.PadLeft(basamak * 3, "0"c)

        For i As Integer = 0 To basamak * 3 - 1 Step 3
            Dim bol As String = ""

            If Sayi1.Substring(i, 1) <> "0" Then
                bol += birinciBasamaklar(Convert.ToInt32(Sayi1.Substring(i, 1))) + "YÜZ"
            End If

            ' A hundreds digit of 1 reads as plain YÜZ, not BİRYÜZ.
            If bol = "BİRYÜZ" Then
                bol = "YÜZ"
            End If

            bol += ikinciBasamaklar(Convert.ToInt32(Sayi1.Substring(i + 1, 1)))
            bol += birinciBasamaklar(Convert.ToInt32(Sayi1.Substring(i + 2, 1)))

            If bol <> "" Then
                bol += ekler(i \ 3)
            End If

            ' A thousands group of exactly one reads as BİN. For 1250.50, groups 001 and 250 give
            ' BİN and İKİYÜZELLİ, and kuruş 50 adds ELLİ, returning "BİNİKİYÜZELLİ TL ELLİ Kr.".
            If bol = "BİRBİN" Then
                bol = "BİN"
            End If

            yaziSayi1 += bol
        Next


        If yaziSayi1 <> "" Then
            yaziSayi1 += " TL "
        End If


        ' t records the length before the kuruş words, so " Kr." is added only when a kuruş digit
        ' is non-zero; a zero amount returns an empty string.
        Dim t As Integer = yaziSayi1.Length
        If Sayi2.Substring(0,1) <> "0" Then
            yaziSayi1 += ikinciBasamaklar(Convert.ToInt32(Sayi2.Substring(0,1)))
        End If
        If Sayi2.Substring(1,1) <> "0" Then
            yaziSayi1 += birinciBasamaklar(Convert.ToInt32(Sayi2.Substring(1,1)))
        End If
        If yaziSayi1.Length > t Then
            yaziSayi1 += " Kr."
        Else
            yaziSayi1 += ""
        End If


        Return yaziSayi1

    End Function
    Public Shared Function sayıyı_yazıya_dondur(ByVal sayi As String) As String
        Try
            ' A parse failure returns the exception message as the result text instead of
            ' throwing.
            sayi = Convert.ToDouble(sayi).ToString
        Catch ex As Exception
            Return ex.Message
        End Try
        Dim dokuzyüz(9) As String
        Dim doksan(9) As String
        Dim dokuz(9) As String
        Dim sonekler(4) As String
        Dim suan_onuzekler(4) As String
        dokuzyüz.SetValue("dokuzyüz", 9)
        dokuzyüz.SetValue("sekizyüz", 8)
        dokuzyüz.SetValue("yediyüz", 7)
        dokuzyüz.SetValue("altıyüz", 6)
        dokuzyüz.SetValue("beşyüz", 5)
        dokuzyüz.SetValue("dörtyüz", 4)
        dokuzyüz.SetValue("üçyüz", 3)
        dokuzyüz.SetValue("ikiyüz", 2)
        dokuzyüz.SetValue("yüz", 1)
        dokuzyüz.SetValue("", 0)
        doksan.SetValue("doksan", 9)
        doksan.SetValue("seksen", 8)
        doksan.SetValue("yetmiş", 7)
        doksan.SetValue("altmış", 6)
        doksan.SetValue("elli", 5)
        doksan.SetValue("kırk", 4)
        doksan.SetValue("otuz", 3)
        doksan.SetValue("yirmi", 2)
        doksan.SetValue("on", 1)
        doksan.SetValue("", 0)
        dokuz.SetValue("dokuz", 9)
        dokuz.SetValue("sekiz", 8)
        dokuz.SetValue("yedi", 7)
        dokuz.SetValue("altı", 6)
        dokuz.SetValue("beş", 5)
        dokuz.SetValue("dört", 4)
        dokuz.SetValue("üç", 3)
        dokuz.SetValue("iki", 2)
        dokuz.SetValue("bir", 1)
        dokuz.SetValue("", 0)
        sonekler.SetValue("", 0)
        sonekler.SetValue("", 1)
        sonekler.SetValue("", 2)
        sonekler.SetValue("", 3)
        sonekler.SetValue("", 4)
        Dim uzunlukk As Integer = sayi.Length
        If uzunlukk > 15 Then
            Return "Hata girilen değerin uzunluğu en fazla 15 olmalı"
        End If
        Dim sayil As Long
        Try
            ' Converting the text to Int64 rejects fractional input such as 12.5, again by
            ' returning the exception message.
            sayil = Convert.ToInt64(Convert.ToDouble(sayi).ToString)
        Catch ex As Exception
            Return ex.Message.ToString
        End Try

        ' Prepending 15 zeros and starting at the original length keeps the last 15 characters, so
        ' "1500" becomes 000000000001500, split into five groups of three.
        sayi = "000000000000000" & sayi
        sayi = sayi.Substring(uzunlukk, 15)
        suan_onuzekler.SetValue(sayi.Substring(0, 3), 0)
        suan_onuzekler.SetValue(sayi.Substring(3, 3), 1)
        suan_onuzekler.SetValue(sayi.Substring(6, 3), 2)
        suan_onuzekler.SetValue(sayi.Substring(9, 3), 3)
        suan_onuzekler.SetValue(sayi.Substring(12, 3), 4)
        ' A scale word is set only for a non-zero group, and the last group never gets one.
        If suan_onuzekler(0).ToString <> "000" Then sonekler.SetValue("trilyon", 0)
        If suan_onuzekler(1).ToString <> "000" Then sonekler.SetValue("milyar", 1)
        If suan_onuzekler(2).ToString <> "000" Then sonekler.SetValue("milyon", 2)
        If suan_onuzekler(3).ToString <> "000" Then sonekler.SetValue("bin", 3)
        Dim donenyazi As String = ""
        For i As Integer = 0 To 4
            ' The trailing space lets birsorunu match "birbin ", and TrimEnd then drops it. For
            ' 1500, groups 001 and 500 give "bin" and "beşyüz", so the result is "binbeşyüz".
            donenyazi += birsorunu(dokuzyüz(Convert.ToInt16(suan_onuzekler(i)(0).ToString)) + doksan(Convert.ToInt16(suan_onuzekler(i)(1).ToString)) + dokuz(Convert.ToInt16(suan_onuzekler(i)(2).ToString)) + sonekler(i) + " ").TrimEnd()
        Next
        Return donenyazi
    End Function
    Public Shared Function karekterekadar(ByVal Girdi As String, ByVal Karekter As Char) As String
        If Girdi.ToString = "" Then Return ""
        Try
            ' When the character is absent, IndexOf gives -1 and Substring throws, so the whole
            ' input is returned.
            Return Girdi.Substring(0, Girdi.IndexOf(Karekter))
        Catch
            Return Girdi
        End Try

    End Function
    Public Shared Function karakterdensonrası(ByVal Girdi As String, ByVal Karekter As Char) As String
        If Girdi.ToString = "" Then Return ""
        Try
            ' An absent character gives IndexOf -1, so Substring(0) returns the whole input.
            Return Girdi.Substring(Girdi.IndexOf(Karekter) + 1)
        Catch
            Return Nothing
        End Try
    End Function
    Public Shared Function sayıyı_yazıya_dondur_para(ByVal sayi As String, ByVal B_K As String, ByVal anapara As String, ByVal kucukpara As String) As String
        Dim Donenstr As String = ""
        Dim Gelenbirinci As String = karekterekadar(sayi, Convert.ToChar(","))
        ' With no comma the fraction is "0". PadRight makes a single digit into tenths, so "12,5"
        ' reads its fraction as "50", elli; a fraction longer than two digits is converted whole.
        Dim Gelenikinci As String = If(sayi.IndexOf(","c) >= 0, karakterdensonrası(sayi, Convert.ToChar(",")), "0")


        Gelenbirinci = kutuphanem.sayıyı_yazıya_dondur(Gelenbirinci)
        Gelenikinci = kutuphanem.sayıyı_yazıya_dondur(Gelenikinci.PadRight(2, "0"c))

        ' "B" upper-cases both word parts with the current culture; any other value leaves them
        ' lower-case.
        If B_K = "B" Then
            Donenstr = (Gelenbirinci).ToUpper & anapara & "," & Gelenikinci.ToUpper & kucukpara
        Else
            Donenstr = (Gelenbirinci) & anapara & "," & Gelenikinci & kucukpara
        End If

        Return Donenstr
    End Function
    Public Shared Function yazıyı_araya_dondur(ByVal girdi As String, ByVal ayrac As String) As String()
        If girdi.ToString = "" Then Return Nothing

        Try
            ' Text comparison matches the separator without regard to case, and -1 returns every
            ' piece; empty input gives Nothing, not an empty array.
            Return Split(girdi, ayrac, -1, CompareMethod.Text)
        Catch
            Return Nothing
        End Try

    End Function
    Public Shared Function arayi_stringe_dondur(ByVal array As String(), ByVal ayrac As String) As String
        Dim donenstring As String = ""
        Try
            For Each eleman As String In array
                donenstring += eleman & ayrac
            Next
            ' Removes the separator added after the last element, so {"a","b"} with ";" gives
            ' "a;b". An empty array with a non-empty separator makes Substring throw and ends in
            ' the message box and Nothing.
            If Not ayrac = "" Then
                donenstring = donenstring.Substring(0, donenstring.Length - ayrac.Length)
            End If
            Return donenstring
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Hata")
            Return Nothing
        End Try
    End Function
    Public Shared ReadOnly Property AssemblyVersion() As String
        Get
            ' Reads the version of the assembly that contains this class.
            Return Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString()
        End Get
    End Property
    ''' <summary>
    ''' Only the exact text "birbin ", trailing space included, is changed to "bin "; anything else
    ''' passes through.
    ''' </summary>
    Public Shared Function birsorunu(ByVal sorun As String) As String
      Dim Donen As String = ""
        If sorun = "birbin " Then
            Donen = "bin "
        Else
            Donen = sorun
        End If
    Return Donen
    End Function
    ''' <summary>
    ''' Releases a form's scanner when the form closes: the form's handler is removed, the threaded
    ''' read stopped and the reader disposed. A reader that was never created is left alone.
    ''' </summary>
    Public Shared Sub OkuyucuyuKapat(ByVal okuyucu As Intermec.DataCollection.BarcodeReader, ByVal olay As Intermec.DataCollection.BarcodeReadEventHandler)
        If okuyucu Is Nothing Then Return
        RemoveHandler okuyucu.BarcodeRead, olay
        okuyucu.ThreadedRead(False)
        okuyucu.Dispose()
    End Sub
End Class
