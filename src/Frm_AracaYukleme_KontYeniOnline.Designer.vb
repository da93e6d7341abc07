Partial Public Class Frm_AracaYukleme_KontYeniOnline
    Inherits System.Windows.Forms.Form

    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private ınputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Private dataGrid_URUN As System.Windows.Forms.DataGrid
    Private menuItem3 As System.Windows.Forms.MenuItem
    Private tabControl1 As System.Windows.Forms.TabControl
    Private tabPage1 As System.Windows.Forms.TabPage
    Private tabPage2 As System.Windows.Forms.TabPage
    Private menuItem4 As System.Windows.Forms.MenuItem
    Private tabPage4 As System.Windows.Forms.TabPage
    Private panel4 As System.Windows.Forms.Panel
    Private textBox_bilgiaciklama As System.Windows.Forms.TextBox
    Private label6 As System.Windows.Forms.Label
    Private text_bilgino As System.Windows.Forms.TextBox
    Private label7 As System.Windows.Forms.Label
    Private label8 As System.Windows.Forms.Label
    Private dateTime_bilgitarih As System.Windows.Forms.DateTimePicker
    Private label9 As System.Windows.Forms.Label
    Private panel5 As System.Windows.Forms.Panel
    Private textBox_adet As System.Windows.Forms.TextBox
    Private labelbrm1 As System.Windows.Forms.Label
    Private textBox_koli As System.Windows.Forms.TextBox
    Private labelbrm2 As System.Windows.Forms.Label
    Private panel7 As System.Windows.Forms.Panel
    Private button3 As System.Windows.Forms.Button
    Private textBox_adi As System.Windows.Forms.TextBox
    Private label14 As System.Windows.Forms.Label
    Private textBox_barkod As System.Windows.Forms.TextBox
    Private label15 As System.Windows.Forms.Label
    Private textBox_bilgicari As System.Windows.Forms.TextBox
    Private textBox_bilgiililce As System.Windows.Forms.TextBox
    Private label1 As System.Windows.Forms.Label
    Private label2 As System.Windows.Forms.Label
    Private buttonKaydet As System.Windows.Forms.Button
    Private textBox_Kodu As System.Windows.Forms.TextBox
    Private label3 As System.Windows.Forms.Label
    Private textBox_bilgiAdres As System.Windows.Forms.TextBox
    Private label4 As System.Windows.Forms.Label
    Private listView_urunler As System.Windows.Forms.ListView
    Private columnHeader2 As System.Windows.Forms.ColumnHeader
    Private columnHeader3 As System.Windows.Forms.ColumnHeader
    Private columnHeader1 As System.Windows.Forms.ColumnHeader
    Private buttonSeciliKontrol As System.Windows.Forms.Button
    Private menuItem1 As System.Windows.Forms.MenuItem
    Private menuItem2 As System.Windows.Forms.MenuItem
    Private buttonKontrolIptali As System.Windows.Forms.Button
    Private checkBoxToplnmamislar As System.Windows.Forms.CheckBox
    Private textBoxKolimiktar As System.Windows.Forms.TextBox
    Private textBoxKoliIci As System.Windows.Forms.TextBox
    Private label5 As System.Windows.Forms.Label
    Private label10 As System.Windows.Forms.Label

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then

                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer = Nothing

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.menuItem3 = New System.Windows.Forms.MenuItem()
        Me.menuItem1 = New System.Windows.Forms.MenuItem()
        Me.menuItem2 = New System.Windows.Forms.MenuItem()
        Me.menuItem4 = New System.Windows.Forms.MenuItem()
        Me.ınputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.dataGrid_URUN = New System.Windows.Forms.DataGrid()
        Me.tabControl1 = New System.Windows.Forms.TabControl()
        Me.tabPage2 = New System.Windows.Forms.TabPage()
        Me.listView_urunler = New System.Windows.Forms.ListView()
        Me.columnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.panel5 = New System.Windows.Forms.Panel()
        Me.textBoxKoliIci = New System.Windows.Forms.TextBox()
        Me.textBoxKolimiktar = New System.Windows.Forms.TextBox()
        Me.label10 = New System.Windows.Forms.Label()
        Me.label5 = New System.Windows.Forms.Label()
        Me.buttonKaydet = New System.Windows.Forms.Button()
        Me.label2 = New System.Windows.Forms.Label()
        Me.textBox_adet = New System.Windows.Forms.TextBox()
        Me.labelbrm1 = New System.Windows.Forms.Label()
        Me.textBox_koli = New System.Windows.Forms.TextBox()
        Me.labelbrm2 = New System.Windows.Forms.Label()
        Me.panel7 = New System.Windows.Forms.Panel()
        Me.button3 = New System.Windows.Forms.Button()
        Me.textBox_adi = New System.Windows.Forms.TextBox()
        Me.label14 = New System.Windows.Forms.Label()
        Me.textBox_Kodu = New System.Windows.Forms.TextBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.textBox_barkod = New System.Windows.Forms.TextBox()
        Me.label15 = New System.Windows.Forms.Label()
        Me.tabPage1 = New System.Windows.Forms.TabPage()
        Me.checkBoxToplnmamislar = New System.Windows.Forms.CheckBox()
        Me.buttonKontrolIptali = New System.Windows.Forms.Button()
        Me.buttonSeciliKontrol = New System.Windows.Forms.Button()
        Me.tabPage4 = New System.Windows.Forms.TabPage()
        Me.panel4 = New System.Windows.Forms.Panel()
        Me.textBox_bilgiAdres = New System.Windows.Forms.TextBox()
        Me.textBox_bilgicari = New System.Windows.Forms.TextBox()
        Me.textBox_bilgiaciklama = New System.Windows.Forms.TextBox()
        Me.label6 = New System.Windows.Forms.Label()
        Me.textBox_bilgiililce = New System.Windows.Forms.TextBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.text_bilgino = New System.Windows.Forms.TextBox()
        Me.label7 = New System.Windows.Forms.Label()
        Me.label8 = New System.Windows.Forms.Label()
        Me.label4 = New System.Windows.Forms.Label()
        Me.dateTime_bilgitarih = New System.Windows.Forms.DateTimePicker()
        Me.label9 = New System.Windows.Forms.Label()
        Me.tabControl1.SuspendLayout()
        Me.tabPage2.SuspendLayout()
        Me.panel5.SuspendLayout()
        Me.panel7.SuspendLayout()
        Me.tabPage1.SuspendLayout()
        Me.tabPage4.SuspendLayout()
        Me.panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.menuItem3)
        Me.mainMenu1.MenuItems.Add(Me.menuItem4)
        '
        'menuItem3
        '
        Me.menuItem3.MenuItems.Add(Me.menuItem1)
        Me.menuItem3.MenuItems.Add(Me.menuItem2)
        Me.menuItem3.Text = "Menü"
        AddHandler Me.menuItem3.Click, AddressOf Me.menuItem3_Click
        '
        'menuItem1
        '
        Me.menuItem1.Text = "İptal"
        AddHandler Me.menuItem1.Click, AddressOf Me.menuItem1_Click
        '
        'menuItem2
        '
        Me.menuItem2.Text = "Kaydet Ve Çık "
        AddHandler Me.menuItem2.Click, AddressOf Me.menuItem2_Click_1
        '
        'menuItem4
        '
        Me.menuItem4.Text = "Bitir Ve Yükle"
        AddHandler Me.menuItem4.Click, AddressOf Me.menuItem4_Click
        '
        'dataGrid_URUN
        '
        Me.dataGrid_URUN.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.dataGrid_URUN.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dataGrid_URUN.Font = New System.Drawing.Font("Tahoma", 7.5!, System.Drawing.FontStyle.Regular)
        Me.dataGrid_URUN.Location = New System.Drawing.Point(1, 0)
        Me.dataGrid_URUN.Name = "dataGrid_URUN"
        Me.dataGrid_URUN.PreferredRowHeight = 13
        Me.dataGrid_URUN.Size = New System.Drawing.Size(231, 192)
        Me.dataGrid_URUN.TabIndex = 9
        '
        'tabControl1
        '
        Me.tabControl1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.tabControl1.Controls.Add(Me.tabPage2)
        Me.tabControl1.Controls.Add(Me.tabPage1)
        Me.tabControl1.Controls.Add(Me.tabPage4)
        Me.tabControl1.Location = New System.Drawing.Point(0, 15)
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        Me.tabControl1.Size = New System.Drawing.Size(240, 253)
        Me.tabControl1.TabIndex = 18
        '
        'tabPage2
        '
        Me.tabPage2.Controls.Add(Me.listView_urunler)
        Me.tabPage2.Controls.Add(Me.panel5)
        Me.tabPage2.Controls.Add(Me.panel7)
        Me.tabPage2.Location = New System.Drawing.Point(4, 25)
        Me.tabPage2.Name = "tabPage2"
        Me.tabPage2.Size = New System.Drawing.Size(232, 224)
        Me.tabPage2.Text = "Kontrol"
        '
        'listView_urunler
        '
        Me.listView_urunler.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.listView_urunler.Columns.Add(Me.columnHeader2)
        Me.listView_urunler.Columns.Add(Me.columnHeader1)
        Me.listView_urunler.Columns.Add(Me.columnHeader3)
        Me.listView_urunler.Font = New System.Drawing.Font("Tahoma", 7.5!, System.Drawing.FontStyle.Regular)
        Me.listView_urunler.FullRowSelect = True
        Me.listView_urunler.Location = New System.Drawing.Point(2, 160)
        Me.listView_urunler.Name = "listView_urunler"
        Me.listView_urunler.Size = New System.Drawing.Size(229, 65)
        Me.listView_urunler.TabIndex = 10
        Me.listView_urunler.View = System.Windows.Forms.View.Details
        '
        'columnHeader2
        '
        Me.columnHeader2.Text = "Adı"
        Me.columnHeader2.Width = 250
        '
        'columnHeader1
        '
        Me.columnHeader1.Text = "1.Brm Miktar"
        Me.columnHeader1.Width = 70
        '
        'columnHeader3
        '
        Me.columnHeader3.Text = "Id"
        Me.columnHeader3.Width = 1
        '
        'panel5
        '
        Me.panel5.BackColor = System.Drawing.Color.Silver
        Me.panel5.Controls.Add(Me.textBoxKoliIci)
        Me.panel5.Controls.Add(Me.textBoxKolimiktar)
        Me.panel5.Controls.Add(Me.label10)
        Me.panel5.Controls.Add(Me.label5)
        Me.panel5.Controls.Add(Me.buttonKaydet)
        Me.panel5.Controls.Add(Me.label2)
        Me.panel5.Controls.Add(Me.textBox_adet)
        Me.panel5.Controls.Add(Me.labelbrm1)
        Me.panel5.Controls.Add(Me.textBox_koli)
        Me.panel5.Controls.Add(Me.labelbrm2)
        Me.panel5.Location = New System.Drawing.Point(0, 82)
        Me.panel5.Name = "panel5"
        Me.panel5.Size = New System.Drawing.Size(237, 75)
        '
        'textBoxKoliIci
        '
        Me.textBoxKoliIci.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.textBoxKoliIci.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.textBoxKoliIci.ForeColor = System.Drawing.Color.Blue
        Me.textBoxKoliIci.Location = New System.Drawing.Point(89, 3)
        Me.textBoxKoliIci.Name = "textBoxKoliIci"
        Me.textBoxKoliIci.ReadOnly = True
        Me.textBoxKoliIci.Size = New System.Drawing.Size(39, 19)
        Me.textBoxKoliIci.TabIndex = 25
        '
        'textBoxKolimiktar
        '
        Me.textBoxKolimiktar.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.textBoxKolimiktar.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.textBoxKolimiktar.ForeColor = System.Drawing.Color.Blue
        Me.textBoxKolimiktar.Location = New System.Drawing.Point(171, 3)
        Me.textBoxKolimiktar.Name = "textBoxKolimiktar"
        Me.textBoxKolimiktar.ReadOnly = True
        Me.textBoxKolimiktar.Size = New System.Drawing.Size(60, 19)
        Me.textBoxKolimiktar.TabIndex = 24
        '
        'label10
        '
        Me.label10.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label10.Location = New System.Drawing.Point(127, 6)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(60, 15)
        Me.label10.Text = " Koli Mik."
        '
        'label5
        '
        Me.label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label5.Location = New System.Drawing.Point(51, 6)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(41, 15)
        Me.label5.Text = " Koli İçi"
        '
        'buttonKaydet
        '
        Me.buttonKaydet.Location = New System.Drawing.Point(145, 23)
        Me.buttonKaydet.Name = "buttonKaydet"
        Me.buttonKaydet.Size = New System.Drawing.Size(87, 49)
        Me.buttonKaydet.TabIndex = 0
        Me.buttonKaydet.Text = "Kaydet"
        AddHandler Me.buttonKaydet.Click, AddressOf Me.buttonKaydet_Click
        '
        'label2
        '
        Me.label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label2.Location = New System.Drawing.Point(2, 3)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(48, 19)
        Me.label2.Text = "Miktar"
        '
        'textBox_adet
        '
        Me.textBox_adet.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.textBox_adet.ForeColor = System.Drawing.Color.Blue
        Me.textBox_adet.Location = New System.Drawing.Point(56, 49)
        Me.textBox_adet.Name = "textBox_adet"
        Me.textBox_adet.Size = New System.Drawing.Size(84, 24)
        Me.textBox_adet.TabIndex = 21
        AddHandler Me.textBox_adet.GotFocus, AddressOf Me.text_GotFocus
        AddHandler Me.textBox_adet.LostFocus, AddressOf Me.text_LostFocus
        '
        'labelbrm1
        '
        Me.labelbrm1.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.labelbrm1.Location = New System.Drawing.Point(4, 50)
        Me.labelbrm1.Name = "labelbrm1"
        Me.labelbrm1.Size = New System.Drawing.Size(43, 18)
        Me.labelbrm1.Text = "1.Brm"
        '
        'textBox_koli
        '
        Me.textBox_koli.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.textBox_koli.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.textBox_koli.ForeColor = System.Drawing.Color.Blue
        Me.textBox_koli.Location = New System.Drawing.Point(56, 24)
        Me.textBox_koli.Name = "textBox_koli"
        Me.textBox_koli.Size = New System.Drawing.Size(84, 24)
        Me.textBox_koli.TabIndex = 21
        AddHandler Me.textBox_koli.GotFocus, AddressOf Me.text_GotFocus
        AddHandler Me.textBox_koli.LostFocus, AddressOf Me.text_LostFocus
        '
        'labelbrm2
        '
        Me.labelbrm2.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.labelbrm2.Location = New System.Drawing.Point(4, 26)
        Me.labelbrm2.Name = "labelbrm2"
        Me.labelbrm2.Size = New System.Drawing.Size(39, 18)
        Me.labelbrm2.Text = "2.Brm"
        '
        'panel7
        '
        Me.panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.panel7.Controls.Add(Me.button3)
        Me.panel7.Controls.Add(Me.textBox_adi)
        Me.panel7.Controls.Add(Me.label14)
        Me.panel7.Controls.Add(Me.textBox_Kodu)
        Me.panel7.Controls.Add(Me.label3)
        Me.panel7.Controls.Add(Me.textBox_barkod)
        Me.panel7.Controls.Add(Me.label15)
        Me.panel7.Location = New System.Drawing.Point(1, 3)
        Me.panel7.Name = "panel7"
        Me.panel7.Size = New System.Drawing.Size(236, 79)
        '
        'button3
        '
        Me.button3.Location = New System.Drawing.Point(207, 3)
        Me.button3.Name = "button3"
        Me.button3.Size = New System.Drawing.Size(26, 19)
        Me.button3.TabIndex = 26
        Me.button3.Text = "Bul"
        AddHandler Me.button3.Click, AddressOf Me.button3_Click
        '
        'textBox_adi
        '
        Me.textBox_adi.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.textBox_adi.ForeColor = System.Drawing.Color.Black
        Me.textBox_adi.Location = New System.Drawing.Point(43, 41)
        Me.textBox_adi.Multiline = True
        Me.textBox_adi.Name = "textBox_adi"
        Me.textBox_adi.ReadOnly = True
        Me.textBox_adi.Size = New System.Drawing.Size(190, 35)
        Me.textBox_adi.TabIndex = 23
        '
        'label14
        '
        Me.label14.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label14.Location = New System.Drawing.Point(2, 42)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(36, 17)
        Me.label14.Text = "Adı"
        '
        'textBox_Kodu
        '
        Me.textBox_Kodu.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBox_Kodu.ForeColor = System.Drawing.Color.Black
        Me.textBox_Kodu.Location = New System.Drawing.Point(44, 21)
        Me.textBox_Kodu.Name = "textBox_Kodu"
        Me.textBox_Kodu.Size = New System.Drawing.Size(95, 19)
        Me.textBox_Kodu.TabIndex = 19
        '
        'label3
        '
        Me.label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label3.Location = New System.Drawing.Point(1, 21)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(40, 19)
        Me.label3.Text = "Kodu"
        '
        'textBox_barkod
        '
        Me.textBox_barkod.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.textBox_barkod.ForeColor = System.Drawing.Color.Black
        Me.textBox_barkod.Location = New System.Drawing.Point(44, 2)
        Me.textBox_barkod.Name = "textBox_barkod"
        Me.textBox_barkod.Size = New System.Drawing.Size(95, 19)
        Me.textBox_barkod.TabIndex = 19
        AddHandler Me.textBox_barkod.TextChanged, AddressOf Me.textBox_barkod_TextChanged
        '
        'label15
        '
        Me.label15.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label15.Location = New System.Drawing.Point(1, 5)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(44, 16)
        Me.label15.Text = "Barkod"
        '
        'tabPage1
        '
        Me.tabPage1.Controls.Add(Me.checkBoxToplnmamislar)
        Me.tabPage1.Controls.Add(Me.buttonKontrolIptali)
        Me.tabPage1.Controls.Add(Me.buttonSeciliKontrol)
        Me.tabPage1.Controls.Add(Me.dataGrid_URUN)
        Me.tabPage1.Location = New System.Drawing.Point(4, 25)
        Me.tabPage1.Name = "tabPage1"
        Me.tabPage1.Size = New System.Drawing.Size(232, 218)
        Me.tabPage1.Text = "Ürünler"
        '
        'checkBoxToplnmamislar
        '
        Me.checkBoxToplnmamislar.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.checkBoxToplnmamislar.Checked = True
        Me.checkBoxToplnmamislar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkBoxToplnmamislar.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.checkBoxToplnmamislar.Location = New System.Drawing.Point(74, 193)
        Me.checkBoxToplnmamislar.Name = "checkBoxToplnmamislar"
        Me.checkBoxToplnmamislar.Size = New System.Drawing.Size(92, 25)
        Me.checkBoxToplnmamislar.TabIndex = 2
        Me.checkBoxToplnmamislar.Text = "Yüklenmemişler Lis"
        AddHandler Me.checkBoxToplnmamislar.CheckStateChanged, AddressOf Me.checkBoxToplnmamislar_CheckStateChanged
        '
        'buttonKontrolIptali
        '
        Me.buttonKontrolIptali.Anchor = System.Windows.Forms.AnchorStyles.Right Or System.Windows.Forms.AnchorStyles.Bottom
        Me.buttonKontrolIptali.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.buttonKontrolIptali.Location = New System.Drawing.Point(1, 193)
        Me.buttonKontrolIptali.Name = "buttonKontrolIptali"
        Me.buttonKontrolIptali.Size = New System.Drawing.Size(65, 25)
        Me.buttonKontrolIptali.TabIndex = 1
        Me.buttonKontrolIptali.Text = "Kont. İptali"
        AddHandler Me.buttonKontrolIptali.Click, AddressOf Me.buttonKontrolIptali_Click_1
        '
        'buttonSeciliKontrol
        '
        Me.buttonSeciliKontrol.Anchor = System.Windows.Forms.AnchorStyles.Right Or System.Windows.Forms.AnchorStyles.Bottom
        Me.buttonSeciliKontrol.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.buttonSeciliKontrol.Location = New System.Drawing.Point(178, 193)
        Me.buttonSeciliKontrol.Name = "buttonSeciliKontrol"
        Me.buttonSeciliKontrol.Size = New System.Drawing.Size(52, 25)
        Me.buttonSeciliKontrol.TabIndex = 0
        Me.buttonSeciliKontrol.Text = "Kont.Et"
        AddHandler Me.buttonSeciliKontrol.Click, AddressOf Me.buttonSeciliKontrol_Click
        '
        'tabPage4
        '
        Me.tabPage4.Controls.Add(Me.panel4)
        Me.tabPage4.Location = New System.Drawing.Point(4, 25)
        Me.tabPage4.Name = "tabPage4"
        Me.tabPage4.Size = New System.Drawing.Size(232, 218)
        Me.tabPage4.Text = "Fiş Bilgisi"
        '
        'panel4
        '
        Me.panel4.BackColor = System.Drawing.Color.Silver
        Me.panel4.Controls.Add(Me.textBox_bilgiAdres)
        Me.panel4.Controls.Add(Me.textBox_bilgicari)
        Me.panel4.Controls.Add(Me.textBox_bilgiaciklama)
        Me.panel4.Controls.Add(Me.label6)
        Me.panel4.Controls.Add(Me.textBox_bilgiililce)
        Me.panel4.Controls.Add(Me.label1)
        Me.panel4.Controls.Add(Me.text_bilgino)
        Me.panel4.Controls.Add(Me.label7)
        Me.panel4.Controls.Add(Me.label8)
        Me.panel4.Controls.Add(Me.label4)
        Me.panel4.Controls.Add(Me.dateTime_bilgitarih)
        Me.panel4.Controls.Add(Me.label9)
        Me.panel4.Location = New System.Drawing.Point(2, 0)
        Me.panel4.Name = "panel4"
        Me.panel4.Size = New System.Drawing.Size(238, 242)
        '
        'textBox_bilgiAdres
        '
        Me.textBox_bilgiAdres.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.textBox_bilgiAdres.Location = New System.Drawing.Point(68, 106)
        Me.textBox_bilgiAdres.Multiline = True
        Me.textBox_bilgiAdres.Name = "textBox_bilgiAdres"
        Me.textBox_bilgiAdres.ReadOnly = True
        Me.textBox_bilgiAdres.Size = New System.Drawing.Size(167, 57)
        Me.textBox_bilgiAdres.TabIndex = 13
        '
        'textBox_bilgicari
        '
        Me.textBox_bilgicari.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.textBox_bilgicari.Location = New System.Drawing.Point(68, 51)
        Me.textBox_bilgicari.Multiline = True
        Me.textBox_bilgicari.Name = "textBox_bilgicari"
        Me.textBox_bilgicari.ReadOnly = True
        Me.textBox_bilgicari.Size = New System.Drawing.Size(167, 53)
        Me.textBox_bilgicari.TabIndex = 13
        '
        'textBox_bilgiaciklama
        '
        Me.textBox_bilgiaciklama.Location = New System.Drawing.Point(68, 188)
        Me.textBox_bilgiaciklama.Multiline = True
        Me.textBox_bilgiaciklama.Name = "textBox_bilgiaciklama"
        Me.textBox_bilgiaciklama.Size = New System.Drawing.Size(167, 51)
        Me.textBox_bilgiaciklama.TabIndex = 7
        '
        'label6
        '
        Me.label6.Location = New System.Drawing.Point(1, 188)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(62, 20)
        Me.label6.Text = "Açıklama"
        '
        'textBox_bilgiililce
        '
        Me.textBox_bilgiililce.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.textBox_bilgiililce.Location = New System.Drawing.Point(68, 165)
        Me.textBox_bilgiililce.Name = "textBox_bilgiililce"
        Me.textBox_bilgiililce.ReadOnly = True
        Me.textBox_bilgiililce.Size = New System.Drawing.Size(167, 23)
        Me.textBox_bilgiililce.TabIndex = 7
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(1, 167)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(62, 20)
        Me.label1.Text = "İlçe / İl"
        '
        'text_bilgino
        '
        Me.text_bilgino.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.text_bilgino.Location = New System.Drawing.Point(68, 3)
        Me.text_bilgino.Name = "text_bilgino"
        Me.text_bilgino.ReadOnly = True
        Me.text_bilgino.Size = New System.Drawing.Size(167, 23)
        Me.text_bilgino.TabIndex = 7
        '
        'label7
        '
        Me.label7.Location = New System.Drawing.Point(1, 4)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(62, 20)
        Me.label7.Text = "Fiş No"
        '
        'label8
        '
        Me.label8.Location = New System.Drawing.Point(1, 27)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(62, 20)
        Me.label8.Text = "Tarih"
        '
        'label4
        '
        Me.label4.Location = New System.Drawing.Point(1, 106)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(62, 31)
        Me.label4.Text = "Adres"
        '
        'dateTime_bilgitarih
        '
        Me.dateTime_bilgitarih.Enabled = False
        Me.dateTime_bilgitarih.Location = New System.Drawing.Point(68, 27)
        Me.dateTime_bilgitarih.Name = "dateTime_bilgitarih"
        Me.dateTime_bilgitarih.Size = New System.Drawing.Size(167, 24)
        Me.dateTime_bilgitarih.TabIndex = 3
        '
        'label9
        '
        Me.label9.Location = New System.Drawing.Point(1, 52)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(62, 31)
        Me.label9.Text = "Cari Hesap"
        '
        'Frm_AracaYukleme_KontYeniOnline
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.tabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "Frm_AracaYukleme_KontYeniOnline"
        Me.Text = "Araca Yükleme"
        AddHandler Me.Load, AddressOf Me.Frm_sayim_Load
        AddHandler Me.Closing, AddressOf Me.Frm_UrunKabul_Closing
        Me.tabControl1.ResumeLayout(False)
        Me.tabPage2.ResumeLayout(False)
        Me.panel5.ResumeLayout(False)
        Me.panel7.ResumeLayout(False)
        Me.tabPage1.ResumeLayout(False)
        Me.tabPage4.ResumeLayout(False)
        Me.panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
