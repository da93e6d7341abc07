Partial Class Frm_Toplama_KontYeni
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    Friend WithEvents mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents ınputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents dataGrid_URUN As System.Windows.Forms.DataGrid
    Friend WithEvents menuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents tabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents tabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents menuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents tabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents panel4 As System.Windows.Forms.Panel
    Friend WithEvents textBox_bilgiaciklama As System.Windows.Forms.TextBox
    Friend WithEvents label6 As System.Windows.Forms.Label
    Friend WithEvents text_bilgino As System.Windows.Forms.TextBox
    Friend WithEvents label7 As System.Windows.Forms.Label
    Friend WithEvents label8 As System.Windows.Forms.Label
    Friend WithEvents dateTime_bilgitarih As System.Windows.Forms.DateTimePicker
    Friend WithEvents label9 As System.Windows.Forms.Label
    Friend WithEvents panel5 As System.Windows.Forms.Panel
    Friend WithEvents textBox_adet As System.Windows.Forms.TextBox
    Friend WithEvents labelbrm1 As System.Windows.Forms.Label
    Friend WithEvents textBox_koli As System.Windows.Forms.TextBox
    Friend WithEvents labelbrm2 As System.Windows.Forms.Label
    Friend WithEvents panel6 As System.Windows.Forms.Panel
    Friend WithEvents label13 As System.Windows.Forms.Label
    Friend WithEvents panel7 As System.Windows.Forms.Panel
    Friend WithEvents button3 As System.Windows.Forms.Button
    Friend WithEvents textBox_adi As System.Windows.Forms.TextBox
    Friend WithEvents label14 As System.Windows.Forms.Label
    Friend WithEvents textBox_barkod As System.Windows.Forms.TextBox
    Friend WithEvents label15 As System.Windows.Forms.Label
    Friend WithEvents textBox_bilgicari As System.Windows.Forms.TextBox
    Friend WithEvents textBox_bilgiililce As System.Windows.Forms.TextBox
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents buttonKaydet As System.Windows.Forms.Button
    Friend WithEvents textBox_Kodu As System.Windows.Forms.TextBox
    Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents textBox_bilgiAdres As System.Windows.Forms.TextBox
    Friend WithEvents label4 As System.Windows.Forms.Label
    Friend WithEvents listView_urunler As System.Windows.Forms.ListView
    Friend WithEvents columnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents buttonSeciliKontrol As System.Windows.Forms.Button
    Friend WithEvents menuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents label5 As System.Windows.Forms.Label
    Friend WithEvents label10 As System.Windows.Forms.Label
    Friend WithEvents textBoxUrun As System.Windows.Forms.TextBox
    Friend WithEvents textBoxAdres As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.menuItem3 = New System.Windows.Forms.MenuItem()
        Me.menuItem1 = New System.Windows.Forms.MenuItem()
        Me.menuItem2 = New System.Windows.Forms.MenuItem()
        Me.menuItem4 = New System.Windows.Forms.MenuItem()
        Me.ınputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.dataGrid_URUN = New System.Windows.Forms.DataGrid()
        Me.tabControl1 = New System.Windows.Forms.TabControl()
        Me.tabPage1 = New System.Windows.Forms.TabPage()
        Me.label10 = New System.Windows.Forms.Label()
        Me.textBoxUrun = New System.Windows.Forms.TextBox()
        Me.textBoxAdres = New System.Windows.Forms.TextBox()
        Me.label5 = New System.Windows.Forms.Label()
        Me.buttonSeciliKontrol = New System.Windows.Forms.Button()
        Me.tabPage2 = New System.Windows.Forms.TabPage()
        Me.listView_urunler = New System.Windows.Forms.ListView()
        Me.columnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.panel5 = New System.Windows.Forms.Panel()
        Me.buttonKaydet = New System.Windows.Forms.Button()
        Me.label2 = New System.Windows.Forms.Label()
        Me.textBox_adet = New System.Windows.Forms.TextBox()
        Me.labelbrm1 = New System.Windows.Forms.Label()
        Me.textBox_koli = New System.Windows.Forms.TextBox()
        Me.labelbrm2 = New System.Windows.Forms.Label()
        Me.panel6 = New System.Windows.Forms.Panel()
        Me.label13 = New System.Windows.Forms.Label()
        Me.panel7 = New System.Windows.Forms.Panel()
        Me.button3 = New System.Windows.Forms.Button()
        Me.textBox_adi = New System.Windows.Forms.TextBox()
        Me.label14 = New System.Windows.Forms.Label()
        Me.textBox_Kodu = New System.Windows.Forms.TextBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.textBox_barkod = New System.Windows.Forms.TextBox()
        Me.label15 = New System.Windows.Forms.Label()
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
        Me.tabPage1.SuspendLayout()
        Me.tabPage2.SuspendLayout()
        Me.panel5.SuspendLayout()
        Me.panel6.SuspendLayout()
        Me.panel7.SuspendLayout()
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
        '
        'menuItem1
        '
        Me.menuItem1.Text = "İptal"
        '
        'menuItem2
        '
        Me.menuItem2.Text = "Kaydet Ve Çık "
        '
        'menuItem4
        '
        Me.menuItem4.Text = "Bitir Ve Kaydet"
        '
        'dataGrid_URUN
        '
        Me.dataGrid_URUN.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dataGrid_URUN.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dataGrid_URUN.Location = New System.Drawing.Point(1, 43)
        Me.dataGrid_URUN.Name = "dataGrid_URUN"
        Me.dataGrid_URUN.PreferredRowHeight = 13
        Me.dataGrid_URUN.Size = New System.Drawing.Size(231, 150)
        Me.dataGrid_URUN.TabIndex = 9
        '
        'tabControl1
        '
        Me.tabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabControl1.Controls.Add(Me.tabPage1)
        Me.tabControl1.Controls.Add(Me.tabPage2)
        Me.tabControl1.Controls.Add(Me.tabPage4)
        Me.tabControl1.Location = New System.Drawing.Point(0, 26)
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        Me.tabControl1.Size = New System.Drawing.Size(240, 248)
        Me.tabControl1.TabIndex = 18
        '
        'tabPage1
        '
        Me.tabPage1.Controls.Add(Me.label10)
        Me.tabPage1.Controls.Add(Me.textBoxUrun)
        Me.tabPage1.Controls.Add(Me.textBoxAdres)
        Me.tabPage1.Controls.Add(Me.label5)
        Me.tabPage1.Controls.Add(Me.buttonSeciliKontrol)
        Me.tabPage1.Controls.Add(Me.dataGrid_URUN)
        Me.tabPage1.Location = New System.Drawing.Point(4, 25)
        Me.tabPage1.Name = "tabPage1"
        Me.tabPage1.Size = New System.Drawing.Size(232, 219)
        Me.tabPage1.Text = "Ürünler"
        '
        'label10
        '
        Me.label10.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label10.Location = New System.Drawing.Point(0, 22)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(28, 18)
        Me.label10.Text = "Ürün"
        '
        'textBoxUrun
        '
        Me.textBoxUrun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.textBoxUrun.Location = New System.Drawing.Point(28, 22)
        Me.textBoxUrun.Name = "textBoxUrun"
        Me.textBoxUrun.ReadOnly = True
        Me.textBoxUrun.Size = New System.Drawing.Size(212, 23)
        Me.textBoxUrun.TabIndex = 12
        '
        'textBoxAdres
        '
        Me.textBoxAdres.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.textBoxAdres.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.textBoxAdres.Location = New System.Drawing.Point(51, 0)
        Me.textBoxAdres.Name = "textBoxAdres"
        Me.textBoxAdres.ReadOnly = True
        Me.textBoxAdres.Size = New System.Drawing.Size(189, 21)
        Me.textBoxAdres.TabIndex = 12
        '
        'label5
        '
        Me.label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label5.Location = New System.Drawing.Point(0, 1)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(39, 16)
        Me.label5.Text = "Adres"
        '
        'buttonSeciliKontrol
        '
        Me.buttonSeciliKontrol.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonSeciliKontrol.Location = New System.Drawing.Point(100, 194)
        Me.buttonSeciliKontrol.Name = "buttonSeciliKontrol"
        Me.buttonSeciliKontrol.Size = New System.Drawing.Size(130, 25)
        Me.buttonSeciliKontrol.TabIndex = 10
        Me.buttonSeciliKontrol.Text = "Seçileni Kontrol Et"
        '
        'tabPage2
        '
        Me.tabPage2.Controls.Add(Me.listView_urunler)
        Me.tabPage2.Controls.Add(Me.panel5)
        Me.tabPage2.Controls.Add(Me.panel6)
        Me.tabPage2.Controls.Add(Me.panel7)
        Me.tabPage2.Location = New System.Drawing.Point(4, 25)
        Me.tabPage2.Name = "tabPage2"
        Me.tabPage2.Size = New System.Drawing.Size(232, 219)
        Me.tabPage2.Text = "Kontrol"
        '
        'listView_urunler
        '
        Me.listView_urunler.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.listView_urunler.Columns.Add(Me.columnHeader2)
        Me.listView_urunler.Columns.Add(Me.columnHeader1)
        Me.listView_urunler.Columns.Add(Me.columnHeader3)
        Me.listView_urunler.Font = New System.Drawing.Font("Tahoma", 7.5!, System.Drawing.FontStyle.Regular)
        Me.listView_urunler.FullRowSelect = True
        Me.listView_urunler.Location = New System.Drawing.Point(-1, 163)
        Me.listView_urunler.Name = "listView_urunler"
        Me.listView_urunler.Size = New System.Drawing.Size(233, 53)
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
        Me.panel5.Controls.Add(Me.buttonKaydet)
        Me.panel5.Controls.Add(Me.label2)
        Me.panel5.Controls.Add(Me.textBox_adet)
        Me.panel5.Controls.Add(Me.labelbrm1)
        Me.panel5.Controls.Add(Me.textBox_koli)
        Me.panel5.Controls.Add(Me.labelbrm2)
        Me.panel5.Location = New System.Drawing.Point(0, 99)
        Me.panel5.Name = "panel5"
        Me.panel5.Size = New System.Drawing.Size(237, 66)
        '
        'buttonKaydet
        '
        Me.buttonKaydet.Location = New System.Drawing.Point(145, 15)
        Me.buttonKaydet.Name = "buttonKaydet"
        Me.buttonKaydet.Size = New System.Drawing.Size(87, 49)
        Me.buttonKaydet.TabIndex = 27
        Me.buttonKaydet.Text = "Kaydet"
        '
        'label2
        '
        Me.label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label2.Location = New System.Drawing.Point(2, 1)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(117, 12)
        Me.label2.Text = "Miktar"
        '
        'textBox_adet
        '
        Me.textBox_adet.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.textBox_adet.ForeColor = System.Drawing.Color.Blue
        Me.textBox_adet.Location = New System.Drawing.Point(56, 40)
        Me.textBox_adet.Name = "textBox_adet"
        Me.textBox_adet.Size = New System.Drawing.Size(84, 24)
        Me.textBox_adet.TabIndex = 21
        '
        'labelbrm1
        '
        Me.labelbrm1.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.labelbrm1.Location = New System.Drawing.Point(3, 43)
        Me.labelbrm1.Name = "labelbrm1"
        Me.labelbrm1.Size = New System.Drawing.Size(43, 18)
        Me.labelbrm1.Text = "1.Brm"
        '
        'textBox_koli
        '
        Me.textBox_koli.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.textBox_koli.ForeColor = System.Drawing.Color.Blue
        Me.textBox_koli.Location = New System.Drawing.Point(56, 15)
        Me.textBox_koli.Name = "textBox_koli"
        Me.textBox_koli.Size = New System.Drawing.Size(84, 24)
        Me.textBox_koli.TabIndex = 21
        '
        'labelbrm2
        '
        Me.labelbrm2.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.labelbrm2.Location = New System.Drawing.Point(3, 18)
        Me.labelbrm2.Name = "labelbrm2"
        Me.labelbrm2.Size = New System.Drawing.Size(39, 18)
        Me.labelbrm2.Text = "2.Brm"
        '
        'panel6
        '
        Me.panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.panel6.Controls.Add(Me.label13)
        Me.panel6.Location = New System.Drawing.Point(1, 0)
        Me.panel6.Name = "panel6"
        Me.panel6.Size = New System.Drawing.Size(236, 19)
        '
        'label13
        '
        Me.label13.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.label13.Location = New System.Drawing.Point(2, -1)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(230, 20)
        Me.label13.Text = "Ürün Toplama Ve Kontrol"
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
        Me.panel7.Location = New System.Drawing.Point(1, 20)
        Me.panel7.Name = "panel7"
        Me.panel7.Size = New System.Drawing.Size(236, 76)
        '
        'button3
        '
        Me.button3.Location = New System.Drawing.Point(207, 3)
        Me.button3.Name = "button3"
        Me.button3.Size = New System.Drawing.Size(26, 19)
        Me.button3.TabIndex = 26
        Me.button3.Text = "Bul"
        '
        'textBox_adi
        '
        Me.textBox_adi.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBox_adi.ForeColor = System.Drawing.Color.Black
        Me.textBox_adi.Location = New System.Drawing.Point(44, 44)
        Me.textBox_adi.Multiline = True
        Me.textBox_adi.Name = "textBox_adi"
        Me.textBox_adi.ReadOnly = True
        Me.textBox_adi.Size = New System.Drawing.Size(190, 29)
        Me.textBox_adi.TabIndex = 23
        '
        'label14
        '
        Me.label14.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label14.Location = New System.Drawing.Point(2, 45)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(36, 17)
        Me.label14.Text = "Adı"
        '
        'textBox_Kodu
        '
        Me.textBox_Kodu.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBox_Kodu.ForeColor = System.Drawing.Color.Black
        Me.textBox_Kodu.Location = New System.Drawing.Point(44, 24)
        Me.textBox_Kodu.Name = "textBox_Kodu"
        Me.textBox_Kodu.Size = New System.Drawing.Size(188, 19)
        Me.textBox_Kodu.TabIndex = 19
        '
        'label3
        '
        Me.label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label3.Location = New System.Drawing.Point(1, 24)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(40, 19)
        Me.label3.Text = "Kodu"
        '
        'textBox_barkod
        '
        Me.textBox_barkod.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.textBox_barkod.ForeColor = System.Drawing.Color.Black
        Me.textBox_barkod.Location = New System.Drawing.Point(44, 2)
        Me.textBox_barkod.Name = "textBox_barkod"
        Me.textBox_barkod.Size = New System.Drawing.Size(162, 21)
        Me.textBox_barkod.TabIndex = 19
        '
        'label15
        '
        Me.label15.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label15.Location = New System.Drawing.Point(1, 5)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(44, 16)
        Me.label15.Text = "Barkod"
        '
        'tabPage4
        '
        Me.tabPage4.Controls.Add(Me.panel4)
        Me.tabPage4.Location = New System.Drawing.Point(4, 25)
        Me.tabPage4.Name = "tabPage4"
        Me.tabPage4.Size = New System.Drawing.Size(232, 219)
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
        Me.textBox_bilgiaciklama.Size = New System.Drawing.Size(163, 32)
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
        'Frm_Toplama_KontYeni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 274)
        Me.Controls.Add(Me.tabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "Frm_Toplama_KontYeni"
        Me.tabControl1.ResumeLayout(False)
        Me.tabPage1.ResumeLayout(False)
        Me.tabPage2.ResumeLayout(False)
        Me.panel5.ResumeLayout(False)
        Me.panel6.ResumeLayout(False)
        Me.panel7.ResumeLayout(False)
        Me.tabPage4.ResumeLayout(False)
        Me.panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
