' Test helper: the first-run steps a new user takes, through the program's own start and forms.
Imports System.Data.SqlServerCe

Public Module Kurulum
    Public ReadOnly Port As String = If(Environment.GetEnvironmentVariable("MOBILDEPO_PORT"), "12256")
    Public ReadOnly Tablolar As String() = {"TBL_AMBAR", "TBL_KULLANICI", "TBL_MUSTERI", "TBL_NUMARA_SABLON", "TBL_SAYIM", "TBL_STOK", "TBL_URUN", "TBL_URUNGUNCELBILGI", "TBL_URUNKABUL", "TBL_VERSIYON", "TBL_MERKEZ", "TBL_YUKLEME", "TBL_YUKLEMEDETAY", "TBL_TOPLAMA", "TBL_TOPLAMADETAY", "TBL_DSONUSAYIM", "TBL_ADRESTANIM", "TBL_DSONUSAYIMDETAY", "TBL_PALETSAYIMDETAY", "TBL_PALETSAYIMFIS"}
    Private hazir As Boolean

    Public ReadOnly Property Veritabani As String
        Get
            Return Path.Combine(Path.GetDirectoryName(New Uri(GetType(Frm_Menu).Assembly.CodeBase).LocalPath), "Veritabani.sdf")
        End Get
    End Property

    ' The program's start: the form it opens first.
    Public Function Baslat() As Form
        Dim f As Form = Program.IlkFormuAc()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' First start on a new machine: no database, so Frm_sql_yapilandir creates it.
    Public Sub IlkBaslatma()
        If Frm_Menu.baglantim IsNot Nothing Then Frm_Menu.baglantim.Close()
        Frm_Menu.baglantim = Nothing
        File.Delete(Veritabani)
        hazir = False
        Mesajlar.Clear()
        Assert.IsType(Of Frm_sql_yapilandir)(Baslat())
        Assert.True(MesajGeldi("İşlemler Tamamlandı"))
    End Sub

    ' "Merkez Ayarları": the central service on this machine, warehouse 1 in use.
    Public Sub MerkezAyarla()
        Tikla(Baslat(), "menuItem4")
        Dim ayar As Frm_Ayar = Acik(Of Frm_Ayar)()
        CType(Alan(ayar, "textBox_ipno"), TextBox).Text = "127.0.0.1"
        CType(Alan(ayar, "textBox_webservisportu"), TextBox).Text = Port
        CType(Alan(ayar, "checkBoxAmbar1"), CheckBox).Checked = True
        Tikla(ayar, "menuItem1")
        Assert.True(MesajGeldi("Kayıt Edildi"))
    End Sub

    ' The whole first run once per test run: database, settings, parameters, products.
    Public Function Menu() As Frm_Menu
        Calistir(Sub()
                     If Not hazir Then
                         IlkBaslatma()
                         MerkezAyarla()
                         Tikla(Baslat(), "menuItem5")
                         Assert.True(MesajGeldi("Paremetre Aktarımları Tamamlandı"))
                         UrunleriAl()
                         hazir = True
                     End If
                 End Sub)
        Dim acilan As Frm_Menu = Nothing
        Calistir(Sub() acilan = CType(Baslat(), Frm_Menu))
        Return acilan
    End Function

    ' "Bilgi Alma": the products come down into TBL_URUN.
    Private Sub UrunleriAl()
        MenudenAc("6")
        Dim bilgi As Frm_Bilgi_Al = Acik(Of Frm_Bilgi_Al)()
        Tikla(bilgi, "btn_bilgial")
        Assert.True(MesajGeldi("Aktarım Tamamlandı"))
    End Sub

    ' Taps the menu item with this tag.
    Public Sub MenudenAc(ByVal etiket As String)
        Dim liste As ListView = CType(Alan(Baslat(), "listView1"), ListView)
        Sec(liste, liste.Items.Cast(Of ListViewItem)().First(Function(o) o.Tag.ToString() = etiket))
    End Sub

    ' "Sayım İçin Seçim Yapınız", opened: the first warehouse and this product group chosen.
    Public Function SayimFiltresi(ByVal grup As String) As Frm_sayim_filtre
        Dim filtre As Frm_sayim_filtre = Acik(Of Frm_sayim_filtre)()
        Ogesi(Of ComboBox)(filtre, "comboBox_ambar").SelectedIndex = 0
        SecKutu(Ogesi(Of ComboBox)(filtre, "comboBox1"), grup)
        Return filtre
    End Function

    ' "Sayım (Dönem Sonu Stoksuz)" (tag 11): this session tapped, then "Sayıma Başla".
    Public Function DonemSayiminiAc(ByVal no As String) As Frm_Donemsayim
        MenudenAc("11")
        Dim fis As Frm_DonemSayimFis = Acik(Of Frm_DonemSayimFis)()
        Dim oturumlar As ListView = Ogesi(Of ListView)(fis, "listv_liste")
        Dokun(oturumlar, oturumlar.Items.Cast(Of ListViewItem).First(Function(o) o.Text = no))
        Tikla(fis, "buttonSayimaBasla")
        Return Acik(Of Frm_Donemsayim)()
    End Function

    Public Function Sorgu(ByVal sql As String) As DataTable
        Return kutuphanem.SqlceDatatableDoldur(sql, False)
    End Function
End Module
