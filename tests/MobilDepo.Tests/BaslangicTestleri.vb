' The start (issue 2) and the SQL Server Compact stand-in under it (issue 3).
Public Class BaslangicTestleri
    <Fact>
    Public Sub IlkBaslatmaVeritabaniniKurarIkincisiMenuyuAyarlarlaAcar()
        Calistir(Sub()
                     IlkBaslatma()
                     MerkezAyarla()
                     For Each tablo As String In Tablolar
                         Assert.Equal(1, Sorgu("SELECT COUNT(*) FROM " & tablo).Rows.Count)
                     Next
                     Assert.Equal("0.0.0.0", kutuphanem.SqlceKayitoku("SELECT VERSIYON FROM TBL_VERSIYON", False))
                     Assert.IsType(Of Frm_Menu)(Baslat())
                     Assert.Equal("http://127.0.0.1:" & Port & "/deposerviceerp.asmx", Frm_Menu.depo_webservis.Url)
                     Assert.True(Frm_Menu.ambar1kul)
                     Assert.False(Frm_Menu.ambar2kul)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ResimliFormlarKurulur()
        Calistir(Sub()
                     For Each f As Form In New Form() {New Frm_Menu, New Frm_BorcListe, New Frm_Onaylama, New Frm_AracaYuklemeOturumagore, New Frm_AracaYuklemeOturumagoreToplu, New Frm_AracaYuklemeOturumagoreUrun_KontrolYok, New Frm_sayim_filtre, New Frm_SevkiyattanDonen_Filtre, New Frm_ToplamaOturumagoreYeni, New Frm_Toplama_Filtre, New Frm_YuklemeKontrolOturumagore}
                         Assert.NotNull(f.Icon)
                         f.Dispose()
                     Next
                 End Sub)
    End Sub

    <Fact>
    Public Sub TaramaFormunIsleyicisineVeOkuyuculareUlasir()
        Dim gelen As New List(Of String)
        Calistir(Sub()
                     Dim m3 As New M3
                     AddHandler m3.Ev_Event, Sub(b) gelen.Add("m3:" & b)
                     Tara("111")
                     Assert.True(Bekle(Function() gelen.Contains("m3:111")))
                     m3.kapat = True
                     Dim symbol As New SymbolReader
                     AddHandler symbol.Ev_Event, Sub(b) gelen.Add("symbol:" & b)
                     Tara("222")
                     Tara("333")
                     Assert.True(Bekle(Function() gelen.Contains("symbol:333")))
                     Assert.Contains("symbol:222", gelen)
                     symbol.kapat = True
                 End Sub)
    End Sub
End Class
