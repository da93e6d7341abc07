<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Urun
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form Designer için gerekli
    Private components As System.ComponentModel.IContainer

    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir.
    'Bunu Windows Form Tasarımcısı kullanarak değiştirebilirsiniz.  
    'Kod düzenleyicisini kullanarak değiştirmeyin.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.menuItem3 = New System.Windows.Forms.MenuItem
        Me.btn_guncelle = New System.Windows.Forms.Button
        Me.ınputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.text_urunad = New System.Windows.Forms.TextBox
        Me.mainMenu2 = New System.Windows.Forms.MainMenu
        Me.menuItem1 = New System.Windows.Forms.MenuItem
        Me.menuItem2 = New System.Windows.Forms.MenuItem
        Me.dataGrid_URUN = New System.Windows.Forms.DataGrid
        Me.panel1 = New System.Windows.Forms.Panel
        Me.label5 = New System.Windows.Forms.Label
        Me.text_sistem_stok_ade = New System.Windows.Forms.TextBox
        Me.text_sistem_stok_kl = New System.Windows.Forms.TextBox
        Me.label4 = New System.Windows.Forms.Label
        Me.label6 = New System.Windows.Forms.Label
        Me.tabControl1 = New System.Windows.Forms.TabControl
        Me.tabPage1 = New System.Windows.Forms.TabPage
        Me.combo_kategori = New System.Windows.Forms.ComboBox
        Me.button1 = New System.Windows.Forms.Button
        Me.textBox_aranan = New System.Windows.Forms.TextBox
        Me.comboBox_altkategori = New System.Windows.Forms.ComboBox
        Me.tabPage2 = New System.Windows.Forms.TabPage
        Me.panel2 = New System.Windows.Forms.Panel
        Me.buttonOnlineBarkodGuncelleme = New System.Windows.Forms.Button
        Me.textBoxKoliAgirlik = New System.Windows.Forms.TextBox
        Me.label16 = New System.Windows.Forms.Label
        Me.textBoxYukseklik = New System.Windows.Forms.TextBox
        Me.textBoxboy = New System.Windows.Forms.TextBox
        Me.textBoxEn = New System.Windows.Forms.TextBox
        Me.label15 = New System.Windows.Forms.Label
        Me.textBox_yeninot = New System.Windows.Forms.TextBox
        Me.textBox_yenicarpan = New System.Windows.Forms.TextBox
        Me.textBox_yenibarkod2 = New System.Windows.Forms.TextBox
        Me.label10 = New System.Windows.Forms.Label
        Me.label9 = New System.Windows.Forms.Label
        Me.textBox_yenibarkod1 = New System.Windows.Forms.TextBox
        Me.label8 = New System.Windows.Forms.Label
        Me.textBox_yeniad = New System.Windows.Forms.TextBox
        Me.label7 = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.label3 = New System.Windows.Forms.Label
        Me.text_barkod2 = New System.Windows.Forms.TextBox
        Me.text_barkod = New System.Windows.Forms.TextBox
        Me.textBox_urunkod = New System.Windows.Forms.TextBox
        Me.label1 = New System.Windows.Forms.Label
        Me.tabPage4 = New System.Windows.Forms.TabPage
        Me.textBoxLotluStokKoli = New System.Windows.Forms.TextBox
        Me.textBoxToplamStokKoli = New System.Windows.Forms.TextBox
        Me.textBoxToplamStokAdet = New System.Windows.Forms.TextBox
        Me.textBoxLotluStokAdet = New System.Windows.Forms.TextBox
        Me.label18 = New System.Windows.Forms.Label
        Me.label17 = New System.Windows.Forms.Label
        Me.textBoxLotUrunadi = New System.Windows.Forms.TextBox
        Me.listViewLotListesi = New System.Windows.Forms.ListView
        Me.columnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader23 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader26 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.buttonLotSorgula = New System.Windows.Forms.Button
        Me.tabPage3 = New System.Windows.Forms.TabPage
        Me.panel3 = New System.Windows.Forms.Panel
        Me.buttonAdresKaydet = New System.Windows.Forms.Button
        Me.comboBoxAdresBolum = New System.Windows.Forms.ComboBox
        Me.comboBoxAdresKat = New System.Windows.Forms.ComboBox
        Me.comboBoxAdresRaf = New System.Windows.Forms.ComboBox
        Me.label14 = New System.Windows.Forms.Label
        Me.label11 = New System.Windows.Forms.Label
        Me.label13 = New System.Windows.Forms.Label
        Me.label12 = New System.Windows.Forms.Label
        Me.comboBoxAdresBlok = New System.Windows.Forms.ComboBox
        Me.panel1.SuspendLayout()
        Me.tabControl1.SuspendLayout()
        Me.tabPage1.SuspendLayout()
        Me.tabPage2.SuspendLayout()
        Me.panel2.SuspendLayout()
        Me.tabPage4.SuspendLayout()
        Me.tabPage3.SuspendLayout()
        Me.panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.menuItem3)
        '
        'menuItem3
        '
        Me.menuItem3.Text = "Ana Menü"
        '
        'btn_guncelle
        '
        Me.btn_guncelle.Location = New System.Drawing.Point(149, 185)
        Me.btn_guncelle.Name = "btn_guncelle"
        Me.btn_guncelle.Size = New System.Drawing.Size(84, 36)
        Me.btn_guncelle.TabIndex = 4
        Me.btn_guncelle.Text = "Kaydet"
        '
        'text_urunad
        '
        Me.text_urunad.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.text_urunad.Location = New System.Drawing.Point(4, 18)
        Me.text_urunad.Multiline = True
        Me.text_urunad.Name = "text_urunad"
        Me.text_urunad.ReadOnly = True
        Me.text_urunad.Size = New System.Drawing.Size(232, 20)
        Me.text_urunad.TabIndex = 1
        '
        'mainMenu2
        '
        Me.mainMenu2.MenuItems.Add(Me.menuItem1)
        Me.mainMenu2.MenuItems.Add(Me.menuItem2)
        '
        'menuItem1
        '
        Me.menuItem1.Text = "Ana Menu"
        '
        'menuItem2
        '
        Me.menuItem2.Text = "Kapat"
        '
        'dataGrid_URUN
        '
        Me.dataGrid_URUN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dataGrid_URUN.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dataGrid_URUN.Font = New System.Drawing.Font("Tahoma", 7.5!, System.Drawing.FontStyle.Regular)
        Me.dataGrid_URUN.Location = New System.Drawing.Point(1, 66)
        Me.dataGrid_URUN.Name = "dataGrid_URUN"
        Me.dataGrid_URUN.PreferredRowHeight = 13
        Me.dataGrid_URUN.Size = New System.Drawing.Size(231, 149)
        Me.dataGrid_URUN.TabIndex = 9
        '
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.panel1.Controls.Add(Me.label5)
        Me.panel1.Controls.Add(Me.text_sistem_stok_ade)
        Me.panel1.Controls.Add(Me.text_sistem_stok_kl)
        Me.panel1.Controls.Add(Me.label4)
        Me.panel1.Controls.Add(Me.label6)
        Me.panel1.Location = New System.Drawing.Point(4, 181)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(143, 43)
        '
        'label5
        '
        Me.label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label5.ForeColor = System.Drawing.Color.Red
        Me.label5.Location = New System.Drawing.Point(45, 7)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(25, 16)
        Me.label5.Text = "Koli"
        '
        'text_sistem_stok_ade
        '
        Me.text_sistem_stok_ade.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.text_sistem_stok_ade.ForeColor = System.Drawing.Color.Red
        Me.text_sistem_stok_ade.Location = New System.Drawing.Point(76, 22)
        Me.text_sistem_stok_ade.Name = "text_sistem_stok_ade"
        Me.text_sistem_stok_ade.ReadOnly = True
        Me.text_sistem_stok_ade.Size = New System.Drawing.Size(64, 19)
        Me.text_sistem_stok_ade.TabIndex = 1
        '
        'text_sistem_stok_kl
        '
        Me.text_sistem_stok_kl.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.text_sistem_stok_kl.ForeColor = System.Drawing.Color.Red
        Me.text_sistem_stok_kl.Location = New System.Drawing.Point(76, 3)
        Me.text_sistem_stok_kl.Name = "text_sistem_stok_kl"
        Me.text_sistem_stok_kl.ReadOnly = True
        Me.text_sistem_stok_kl.Size = New System.Drawing.Size(64, 19)
        Me.text_sistem_stok_kl.TabIndex = 0
        '
        'label4
        '
        Me.label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label4.ForeColor = System.Drawing.Color.Red
        Me.label4.Location = New System.Drawing.Point(3, 10)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(36, 29)
        Me.label4.Text = "Ofline Stok"
        '
        'label6
        '
        Me.label6.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label6.ForeColor = System.Drawing.Color.Red
        Me.label6.Location = New System.Drawing.Point(45, 25)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(36, 17)
        Me.label6.Text = "Adet"
        '
        'tabControl1
        '
        Me.tabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabControl1.Controls.Add(Me.tabPage1)
        Me.tabControl1.Controls.Add(Me.tabPage2)
        Me.tabControl1.Controls.Add(Me.tabPage4)
        Me.tabControl1.Controls.Add(Me.tabPage3)
        Me.tabControl1.Location = New System.Drawing.Point(1, 24)
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        Me.tabControl1.Size = New System.Drawing.Size(237, 244)
        Me.tabControl1.TabIndex = 0
        '
        'tabPage1
        '
        Me.tabPage1.Controls.Add(Me.combo_kategori)
        Me.tabPage1.Controls.Add(Me.button1)
        Me.tabPage1.Controls.Add(Me.textBox_aranan)
        Me.tabPage1.Controls.Add(Me.comboBox_altkategori)
        Me.tabPage1.Controls.Add(Me.dataGrid_URUN)
        Me.tabPage1.Location = New System.Drawing.Point(4, 25)
        Me.tabPage1.Name = "tabPage1"
        Me.tabPage1.Size = New System.Drawing.Size(229, 215)
        Me.tabPage1.Text = "Ürünler"
        '
        'combo_kategori
        '
        Me.combo_kategori.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.combo_kategori.Location = New System.Drawing.Point(2, 23)
        Me.combo_kategori.Name = "combo_kategori"
        Me.combo_kategori.Size = New System.Drawing.Size(234, 19)
        Me.combo_kategori.TabIndex = 13
        '
        'button1
        '
        Me.button1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.button1.Location = New System.Drawing.Point(187, 2)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(49, 20)
        Me.button1.TabIndex = 12
        Me.button1.Text = "Bul"
        '
        'textBox_aranan
        '
        Me.textBox_aranan.Location = New System.Drawing.Point(2, 1)
        Me.textBox_aranan.Name = "textBox_aranan"
        Me.textBox_aranan.Size = New System.Drawing.Size(182, 23)
        Me.textBox_aranan.TabIndex = 11
        '
        'comboBox_altkategori
        '
        Me.comboBox_altkategori.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.comboBox_altkategori.Location = New System.Drawing.Point(2, 45)
        Me.comboBox_altkategori.Name = "comboBox_altkategori"
        Me.comboBox_altkategori.Size = New System.Drawing.Size(234, 19)
        Me.comboBox_altkategori.TabIndex = 10
        '
        'tabPage2
        '
        Me.tabPage2.Controls.Add(Me.panel2)
        Me.tabPage2.Controls.Add(Me.text_barkod2)
        Me.tabPage2.Controls.Add(Me.text_barkod)
        Me.tabPage2.Controls.Add(Me.text_urunad)
        Me.tabPage2.Controls.Add(Me.textBox_urunkod)
        Me.tabPage2.Controls.Add(Me.panel1)
        Me.tabPage2.Controls.Add(Me.btn_guncelle)
        Me.tabPage2.Controls.Add(Me.label1)
        Me.tabPage2.Location = New System.Drawing.Point(4, 25)
        Me.tabPage2.Name = "tabPage2"
        Me.tabPage2.Size = New System.Drawing.Size(229, 215)
        Me.tabPage2.Text = "Bilgi Güncelleme"
        '
        'panel2
        '
        Me.panel2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.panel2.Controls.Add(Me.buttonOnlineBarkodGuncelleme)
        Me.panel2.Controls.Add(Me.textBoxKoliAgirlik)
        Me.panel2.Controls.Add(Me.label16)
        Me.panel2.Controls.Add(Me.textBoxYukseklik)
        Me.panel2.Controls.Add(Me.textBoxboy)
        Me.panel2.Controls.Add(Me.textBoxEn)
        Me.panel2.Controls.Add(Me.label15)
        Me.panel2.Controls.Add(Me.textBox_yeninot)
        Me.panel2.Controls.Add(Me.textBox_yenicarpan)
        Me.panel2.Controls.Add(Me.textBox_yenibarkod2)
        Me.panel2.Controls.Add(Me.label10)
        Me.panel2.Controls.Add(Me.label9)
        Me.panel2.Controls.Add(Me.textBox_yenibarkod1)
        Me.panel2.Controls.Add(Me.label8)
        Me.panel2.Controls.Add(Me.textBox_yeniad)
        Me.panel2.Controls.Add(Me.label7)
        Me.panel2.Controls.Add(Me.label2)
        Me.panel2.Controls.Add(Me.label3)
        Me.panel2.Location = New System.Drawing.Point(5, 53)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(232, 130)
        '
        'buttonOnlineBarkodGuncelleme
        '
        Me.buttonOnlineBarkodGuncelleme.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.buttonOnlineBarkodGuncelleme.Location = New System.Drawing.Point(169, 34)
        Me.buttonOnlineBarkodGuncelleme.Name = "buttonOnlineBarkodGuncelleme"
        Me.buttonOnlineBarkodGuncelleme.Size = New System.Drawing.Size(55, 38)
        Me.buttonOnlineBarkodGuncelleme.TabIndex = 16
        Me.buttonOnlineBarkodGuncelleme.Text = "Onl.Ba.Günc."
        '
        'textBoxKoliAgirlik
        '
        Me.textBoxKoliAgirlik.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.textBoxKoliAgirlik.Location = New System.Drawing.Point(183, 73)
        Me.textBoxKoliAgirlik.Name = "textBoxKoliAgirlik"
        Me.textBoxKoliAgirlik.Size = New System.Drawing.Size(47, 18)
        Me.textBoxKoliAgirlik.TabIndex = 4
        '
        'label16
        '
        Me.label16.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label16.Location = New System.Drawing.Point(106, 75)
        Me.label16.Name = "label16"
        Me.label16.Size = New System.Drawing.Size(73, 16)
        Me.label16.Text = "Koli Ağırlık Kg"
        '
        'textBoxYukseklik
        '
        Me.textBoxYukseklik.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.textBoxYukseklik.Location = New System.Drawing.Point(184, 111)
        Me.textBoxYukseklik.Name = "textBoxYukseklik"
        Me.textBoxYukseklik.Size = New System.Drawing.Size(45, 18)
        Me.textBoxYukseklik.TabIndex = 8
        '
        'textBoxboy
        '
        Me.textBoxboy.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.textBoxboy.Location = New System.Drawing.Point(134, 111)
        Me.textBoxboy.Name = "textBoxboy"
        Me.textBoxboy.Size = New System.Drawing.Size(45, 18)
        Me.textBoxboy.TabIndex = 7
        '
        'textBoxEn
        '
        Me.textBoxEn.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.textBoxEn.Location = New System.Drawing.Point(86, 112)
        Me.textBoxEn.Name = "textBoxEn"
        Me.textBoxEn.Size = New System.Drawing.Size(45, 18)
        Me.textBoxEn.TabIndex = 6
        '
        'label15
        '
        Me.label15.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label15.Location = New System.Drawing.Point(3, 113)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(77, 15)
        Me.label15.Text = "En-Boy-Yükseklik"
        '
        'textBox_yeninot
        '
        Me.textBox_yeninot.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.textBox_yeninot.Location = New System.Drawing.Point(27, 93)
        Me.textBox_yeninot.Name = "textBox_yeninot"
        Me.textBox_yeninot.Size = New System.Drawing.Size(202, 18)
        Me.textBox_yeninot.TabIndex = 5
        '
        'textBox_yenicarpan
        '
        Me.textBox_yenicarpan.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.textBox_yenicarpan.Location = New System.Drawing.Point(44, 73)
        Me.textBox_yenicarpan.Name = "textBox_yenicarpan"
        Me.textBox_yenicarpan.Size = New System.Drawing.Size(45, 18)
        Me.textBox_yenicarpan.TabIndex = 3
        '
        'textBox_yenibarkod2
        '
        Me.textBox_yenibarkod2.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.textBox_yenibarkod2.Location = New System.Drawing.Point(44, 54)
        Me.textBox_yenibarkod2.Name = "textBox_yenibarkod2"
        Me.textBox_yenibarkod2.Size = New System.Drawing.Size(124, 18)
        Me.textBox_yenibarkod2.TabIndex = 2
        '
        'label10
        '
        Me.label10.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label10.Location = New System.Drawing.Point(3, 95)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(25, 16)
        Me.label10.Text = "Not"
        '
        'label9
        '
        Me.label9.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label9.Location = New System.Drawing.Point(3, 77)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(47, 16)
        Me.label9.Text = "Koli İçi"
        '
        'textBox_yenibarkod1
        '
        Me.textBox_yenibarkod1.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.textBox_yenibarkod1.Location = New System.Drawing.Point(44, 33)
        Me.textBox_yenibarkod1.Name = "textBox_yenibarkod1"
        Me.textBox_yenibarkod1.Size = New System.Drawing.Size(124, 18)
        Me.textBox_yenibarkod1.TabIndex = 1
        '
        'label8
        '
        Me.label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label8.Location = New System.Drawing.Point(3, 56)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(47, 16)
        Me.label8.Text = "Barkod2"
        '
        'textBox_yeniad
        '
        Me.textBox_yeniad.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.textBox_yeniad.Location = New System.Drawing.Point(26, 14)
        Me.textBox_yeniad.Name = "textBox_yeniad"
        Me.textBox_yeniad.Size = New System.Drawing.Size(205, 18)
        Me.textBox_yeniad.TabIndex = 0
        '
        'label7
        '
        Me.label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label7.Location = New System.Drawing.Point(3, 35)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(47, 16)
        Me.label7.Text = "Barkod1"
        '
        'label2
        '
        Me.label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label2.Location = New System.Drawing.Point(3, 1)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(71, 13)
        Me.label2.Text = "Yeni Bilgiler"
        '
        'label3
        '
        Me.label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label3.Location = New System.Drawing.Point(3, 16)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(25, 16)
        Me.label3.Text = "Adı"
        '
        'text_barkod2
        '
        Me.text_barkod2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.text_barkod2.Location = New System.Drawing.Point(145, 36)
        Me.text_barkod2.Name = "text_barkod2"
        Me.text_barkod2.ReadOnly = True
        Me.text_barkod2.Size = New System.Drawing.Size(94, 19)
        Me.text_barkod2.TabIndex = 3
        '
        'text_barkod
        '
        Me.text_barkod.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.text_barkod.Location = New System.Drawing.Point(48, 36)
        Me.text_barkod.Name = "text_barkod"
        Me.text_barkod.ReadOnly = True
        Me.text_barkod.Size = New System.Drawing.Size(94, 19)
        Me.text_barkod.TabIndex = 2
        '
        'textBox_urunkod
        '
        Me.textBox_urunkod.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.textBox_urunkod.Location = New System.Drawing.Point(5, 0)
        Me.textBox_urunkod.Name = "textBox_urunkod"
        Me.textBox_urunkod.ReadOnly = True
        Me.textBox_urunkod.Size = New System.Drawing.Size(233, 18)
        Me.textBox_urunkod.TabIndex = 0
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.label1.Location = New System.Drawing.Point(6, 40)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(51, 18)
        Me.label1.Text = "Barkodlar"
        '
        'tabPage4
        '
        Me.tabPage4.Controls.Add(Me.textBoxLotluStokKoli)
        Me.tabPage4.Controls.Add(Me.textBoxToplamStokKoli)
        Me.tabPage4.Controls.Add(Me.textBoxToplamStokAdet)
        Me.tabPage4.Controls.Add(Me.textBoxLotluStokAdet)
        Me.tabPage4.Controls.Add(Me.label18)
        Me.tabPage4.Controls.Add(Me.label17)
        Me.tabPage4.Controls.Add(Me.textBoxLotUrunadi)
        Me.tabPage4.Controls.Add(Me.listViewLotListesi)
        Me.tabPage4.Controls.Add(Me.buttonLotSorgula)
        Me.tabPage4.Location = New System.Drawing.Point(4, 25)
        Me.tabPage4.Name = "tabPage4"
        Me.tabPage4.Size = New System.Drawing.Size(229, 215)
        Me.tabPage4.Text = "Lotlar"
        '
        'textBoxLotluStokKoli
        '
        Me.textBoxLotluStokKoli.Location = New System.Drawing.Point(150, 157)
        Me.textBoxLotluStokKoli.Name = "textBoxLotluStokKoli"
        Me.textBoxLotluStokKoli.Size = New System.Drawing.Size(76, 23)
        Me.textBoxLotluStokKoli.TabIndex = 4
        '
        'textBoxToplamStokKoli
        '
        Me.textBoxToplamStokKoli.Location = New System.Drawing.Point(150, 186)
        Me.textBoxToplamStokKoli.Name = "textBoxToplamStokKoli"
        Me.textBoxToplamStokKoli.Size = New System.Drawing.Size(76, 23)
        Me.textBoxToplamStokKoli.TabIndex = 6
        '
        'textBoxToplamStokAdet
        '
        Me.textBoxToplamStokAdet.Location = New System.Drawing.Point(68, 186)
        Me.textBoxToplamStokAdet.Name = "textBoxToplamStokAdet"
        Me.textBoxToplamStokAdet.Size = New System.Drawing.Size(76, 23)
        Me.textBoxToplamStokAdet.TabIndex = 5
        '
        'textBoxLotluStokAdet
        '
        Me.textBoxLotluStokAdet.Location = New System.Drawing.Point(68, 157)
        Me.textBoxLotluStokAdet.Name = "textBoxLotluStokAdet"
        Me.textBoxLotluStokAdet.Size = New System.Drawing.Size(76, 23)
        Me.textBoxLotluStokAdet.TabIndex = 3
        '
        'label18
        '
        Me.label18.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label18.Location = New System.Drawing.Point(6, 180)
        Me.label18.Name = "label18"
        Me.label18.Size = New System.Drawing.Size(61, 30)
        Me.label18.Text = "Toplam Stok Miktarı"
        '
        'label17
        '
        Me.label17.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label17.Location = New System.Drawing.Point(3, 154)
        Me.label17.Name = "label17"
        Me.label17.Size = New System.Drawing.Size(61, 33)
        Me.label17.Text = "Lotlu Miktar"
        '
        'textBoxLotUrunadi
        '
        Me.textBoxLotUrunadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.textBoxLotUrunadi.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBoxLotUrunadi.Location = New System.Drawing.Point(2, 3)
        Me.textBoxLotUrunadi.Multiline = True
        Me.textBoxLotUrunadi.Name = "textBoxLotUrunadi"
        Me.textBoxLotUrunadi.ReadOnly = True
        Me.textBoxLotUrunadi.Size = New System.Drawing.Size(232, 21)
        Me.textBoxLotUrunadi.TabIndex = 0
        '
        'listViewLotListesi
        '
        Me.listViewLotListesi.Columns.Add(Me.columnHeader6)
        Me.listViewLotListesi.Columns.Add(Me.columnHeader8)
        Me.listViewLotListesi.Columns.Add(Me.columnHeader10)
        Me.listViewLotListesi.Columns.Add(Me.columnHeader23)
        Me.listViewLotListesi.Columns.Add(Me.columnHeader26)
        Me.listViewLotListesi.Columns.Add(Me.columnHeader1)
        Me.listViewLotListesi.Font = New System.Drawing.Font("Tahoma", 7.5!, System.Drawing.FontStyle.Regular)
        Me.listViewLotListesi.FullRowSelect = True
        Me.listViewLotListesi.Location = New System.Drawing.Point(2, 49)
        Me.listViewLotListesi.Name = "listViewLotListesi"
        Me.listViewLotListesi.Size = New System.Drawing.Size(232, 99)
        Me.listViewLotListesi.TabIndex = 2
        Me.listViewLotListesi.View = System.Windows.Forms.View.Details
        '
        'columnHeader6
        '
        Me.columnHeader6.Text = "Lot No"
        Me.columnHeader6.Width = 87
        '
        'columnHeader8
        '
        Me.columnHeader8.Text = "Miktar"
        Me.columnHeader8.Width = 56
        '
        'columnHeader10
        '
        Me.columnHeader10.Text = "Adres"
        Me.columnHeader10.Width = 100
        '
        'columnHeader23
        '
        Me.columnHeader23.Text = "Birim2"
        Me.columnHeader23.Width = 60
        '
        'columnHeader26
        '
        Me.columnHeader26.Text = ""
        Me.columnHeader26.Width = 0
        '
        'columnHeader1
        '
        Me.columnHeader1.Text = "Skt Tarihi"
        Me.columnHeader1.Width = 80
        '
        'buttonLotSorgula
        '
        Me.buttonLotSorgula.Location = New System.Drawing.Point(2, 26)
        Me.buttonLotSorgula.Name = "buttonLotSorgula"
        Me.buttonLotSorgula.Size = New System.Drawing.Size(232, 21)
        Me.buttonLotSorgula.TabIndex = 1
        Me.buttonLotSorgula.Text = "Online Lot Ve Stok Sorgula"
        '
        'tabPage3
        '
        Me.tabPage3.Controls.Add(Me.panel3)
        Me.tabPage3.Location = New System.Drawing.Point(4, 25)
        Me.tabPage3.Name = "tabPage3"
        Me.tabPage3.Size = New System.Drawing.Size(229, 215)
        Me.tabPage3.Text = "Depo Adresleme"
        '
        'panel3
        '
        Me.panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.panel3.Controls.Add(Me.buttonAdresKaydet)
        Me.panel3.Controls.Add(Me.comboBoxAdresBolum)
        Me.panel3.Controls.Add(Me.comboBoxAdresKat)
        Me.panel3.Controls.Add(Me.comboBoxAdresRaf)
        Me.panel3.Controls.Add(Me.label14)
        Me.panel3.Controls.Add(Me.label11)
        Me.panel3.Controls.Add(Me.label13)
        Me.panel3.Controls.Add(Me.label12)
        Me.panel3.Controls.Add(Me.comboBoxAdresBlok)
        Me.panel3.Location = New System.Drawing.Point(7, 7)
        Me.panel3.Name = "panel3"
        Me.panel3.Size = New System.Drawing.Size(222, 170)
        '
        'buttonAdresKaydet
        '
        Me.buttonAdresKaydet.Location = New System.Drawing.Point(128, 126)
        Me.buttonAdresKaydet.Name = "buttonAdresKaydet"
        Me.buttonAdresKaydet.Size = New System.Drawing.Size(72, 31)
        Me.buttonAdresKaydet.TabIndex = 4
        Me.buttonAdresKaydet.Text = "Kaydet"
        '
        'comboBoxAdresBolum
        '
        Me.comboBoxAdresBolum.Location = New System.Drawing.Point(85, 12)
        Me.comboBoxAdresBolum.Name = "comboBoxAdresBolum"
        Me.comboBoxAdresBolum.Size = New System.Drawing.Size(115, 23)
        Me.comboBoxAdresBolum.TabIndex = 1
        '
        'comboBoxAdresKat
        '
        Me.comboBoxAdresKat.Location = New System.Drawing.Point(85, 96)
        Me.comboBoxAdresKat.Name = "comboBoxAdresKat"
        Me.comboBoxAdresKat.Size = New System.Drawing.Size(115, 23)
        Me.comboBoxAdresKat.TabIndex = 1
        '
        'comboBoxAdresRaf
        '
        Me.comboBoxAdresRaf.Location = New System.Drawing.Point(85, 68)
        Me.comboBoxAdresRaf.Name = "comboBoxAdresRaf"
        Me.comboBoxAdresRaf.Size = New System.Drawing.Size(115, 23)
        Me.comboBoxAdresRaf.TabIndex = 1
        '
        'label14
        '
        Me.label14.Location = New System.Drawing.Point(17, 98)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(62, 20)
        Me.label14.Text = "Katlar"
        '
        'label11
        '
        Me.label11.Location = New System.Drawing.Point(17, 14)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(62, 20)
        Me.label11.Text = "Bölüm"
        '
        'label13
        '
        Me.label13.Location = New System.Drawing.Point(17, 70)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(62, 20)
        Me.label13.Text = "Raf"
        '
        'label12
        '
        Me.label12.Location = New System.Drawing.Point(17, 42)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(62, 20)
        Me.label12.Text = "Blok"
        '
        'comboBoxAdresBlok
        '
        Me.comboBoxAdresBlok.Location = New System.Drawing.Point(85, 40)
        Me.comboBoxAdresBlok.Name = "comboBoxAdresBlok"
        Me.comboBoxAdresBlok.Size = New System.Drawing.Size(115, 23)
        Me.comboBoxAdresBlok.TabIndex = 1
        '
        'Frm_Urun
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.tabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "Frm_Urun"
        Me.Text = "Ürünler"
        Me.panel1.ResumeLayout(False)
        Me.tabControl1.ResumeLayout(False)
        Me.tabPage1.ResumeLayout(False)
        Me.tabPage2.ResumeLayout(False)
        Me.panel2.ResumeLayout(False)
        Me.tabPage4.ResumeLayout(False)
        Me.tabPage3.ResumeLayout(False)
        Me.panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents btn_guncelle As System.Windows.Forms.Button
    Friend WithEvents ınputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents text_urunad As System.Windows.Forms.TextBox
    Friend WithEvents mainMenu2 As System.Windows.Forms.MainMenu
    Friend WithEvents menuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents dataGrid_URUN As System.Windows.Forms.DataGrid
    Friend WithEvents panel1 As System.Windows.Forms.Panel
    Friend WithEvents text_sistem_stok_ade As System.Windows.Forms.TextBox
    Friend WithEvents text_sistem_stok_kl As System.Windows.Forms.TextBox
    Friend WithEvents label4 As System.Windows.Forms.Label
    Friend WithEvents label6 As System.Windows.Forms.Label
    Friend WithEvents label5 As System.Windows.Forms.Label
    Friend WithEvents menuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents tabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents tabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents textBox_urunkod As System.Windows.Forms.TextBox
    Friend WithEvents comboBox_altkategori As System.Windows.Forms.ComboBox
    Friend WithEvents button1 As System.Windows.Forms.Button
    Friend WithEvents textBox_aranan As System.Windows.Forms.TextBox
    Friend WithEvents text_barkod As System.Windows.Forms.TextBox
    Friend WithEvents combo_kategori As System.Windows.Forms.ComboBox
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents text_barkod2 As System.Windows.Forms.TextBox
    Friend WithEvents panel2 As System.Windows.Forms.Panel
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents textBox_yeniad As System.Windows.Forms.TextBox
    Friend WithEvents textBox_yenibarkod2 As System.Windows.Forms.TextBox
    Friend WithEvents textBox_yenibarkod1 As System.Windows.Forms.TextBox
    Friend WithEvents label8 As System.Windows.Forms.Label
    Friend WithEvents label7 As System.Windows.Forms.Label
    Friend WithEvents textBox_yeninot As System.Windows.Forms.TextBox
    Friend WithEvents textBox_yenicarpan As System.Windows.Forms.TextBox
    Friend WithEvents label10 As System.Windows.Forms.Label
    Friend WithEvents label9 As System.Windows.Forms.Label
    Friend WithEvents tabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents label11 As System.Windows.Forms.Label
    Friend WithEvents panel3 As System.Windows.Forms.Panel
    Friend WithEvents comboBoxAdresBolum As System.Windows.Forms.ComboBox
    Friend WithEvents comboBoxAdresRaf As System.Windows.Forms.ComboBox
    Friend WithEvents label13 As System.Windows.Forms.Label
    Friend WithEvents label12 As System.Windows.Forms.Label
    Friend WithEvents comboBoxAdresBlok As System.Windows.Forms.ComboBox
    Friend WithEvents buttonAdresKaydet As System.Windows.Forms.Button
    Friend WithEvents comboBoxAdresKat As System.Windows.Forms.ComboBox
    Friend WithEvents label14 As System.Windows.Forms.Label
    Friend WithEvents textBoxKoliAgirlik As System.Windows.Forms.TextBox
    Friend WithEvents label16 As System.Windows.Forms.Label
    Friend WithEvents textBoxYukseklik As System.Windows.Forms.TextBox
    Friend WithEvents textBoxboy As System.Windows.Forms.TextBox
    Friend WithEvents textBoxEn As System.Windows.Forms.TextBox
    Friend WithEvents label15 As System.Windows.Forms.Label
    Friend WithEvents tabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents buttonLotSorgula As System.Windows.Forms.Button
    Friend WithEvents textBoxLotUrunadi As System.Windows.Forms.TextBox
    Friend WithEvents listViewLotListesi As System.Windows.Forms.ListView
    Friend WithEvents columnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnHeader26 As System.Windows.Forms.ColumnHeader
    Friend WithEvents textBoxToplamStokAdet As System.Windows.Forms.TextBox
    Friend WithEvents textBoxLotluStokAdet As System.Windows.Forms.TextBox
    Friend WithEvents label18 As System.Windows.Forms.Label
    Friend WithEvents label17 As System.Windows.Forms.Label
    Friend WithEvents textBoxToplamStokKoli As System.Windows.Forms.TextBox
    Friend WithEvents textBoxLotluStokKoli As System.Windows.Forms.TextBox
    Friend WithEvents columnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents buttonOnlineBarkodGuncelleme As System.Windows.Forms.Button

End Class
