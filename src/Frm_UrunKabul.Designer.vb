<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_UrunKabul
    Inherits System.Windows.Forms.Form

    'Form dispose'ları liste temizlemek için kullanır.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form Tasarımcısı için gereklidir.
    Private components As System.ComponentModel.IContainer

    'NOT: Aşağıdaki prosedür Windows Form Tasarımcısı için gereklidir.
    'Windows Form Tasarımcısını kullanarak değiştirin. 
    'Kod düzenleyicisini kullanarak değiştirmeyin.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.menuItem3 = New System.Windows.Forms.MenuItem
        Me.menuItem4 = New System.Windows.Forms.MenuItem
        Me.ınputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.mainMenu2 = New System.Windows.Forms.MainMenu
        Me.menuItem1 = New System.Windows.Forms.MenuItem
        Me.menuItem2 = New System.Windows.Forms.MenuItem
        Me.dataGrid_URUN = New System.Windows.Forms.DataGrid
        Me.tabControl1 = New System.Windows.Forms.TabControl
        Me.tabPage3 = New System.Windows.Forms.TabPage
        Me.panel10 = New System.Windows.Forms.Panel
        Me.listView_urunler_iade = New System.Windows.Forms.ListView
        Me.columnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.label25 = New System.Windows.Forms.Label
        Me.label26 = New System.Windows.Forms.Label
        Me.textBoxFazlaIadeAdet = New System.Windows.Forms.TextBox
        Me.textBoxEksikIadeAdet = New System.Windows.Forms.TextBox
        Me.label27 = New System.Windows.Forms.Label
        Me.textBoxFazlaIadeKoli = New System.Windows.Forms.TextBox
        Me.textBoxEksikiadekoli = New System.Windows.Forms.TextBox
        Me.label28 = New System.Windows.Forms.Label
        Me.panel3 = New System.Windows.Forms.Panel
        Me.button6 = New System.Windows.Forms.Button
        Me.button_iptal = New System.Windows.Forms.Button
        Me.button_kaydet_iade = New System.Windows.Forms.Button
        Me.textBox_adet_iade = New System.Windows.Forms.TextBox
        Me.label4 = New System.Windows.Forms.Label
        Me.textBox_koli_iade = New System.Windows.Forms.TextBox
        Me.label3 = New System.Windows.Forms.Label
        Me.checkBox_giristuru_iade = New System.Windows.Forms.CheckBox
        Me.panel2 = New System.Windows.Forms.Panel
        Me.label2 = New System.Windows.Forms.Label
        Me.panel1 = New System.Windows.Forms.Panel
        Me.button_bul = New System.Windows.Forms.Button
        Me.textBox_adi_iade = New System.Windows.Forms.TextBox
        Me.label1 = New System.Windows.Forms.Label
        Me.text_Barkodu_iade = New System.Windows.Forms.TextBox
        Me.label5 = New System.Windows.Forms.Label
        Me.checkBoxYeniUrunIade = New System.Windows.Forms.CheckBox
        Me.tabPage2 = New System.Windows.Forms.TabPage
        Me.panel9 = New System.Windows.Forms.Panel
        Me.listView_Urunler_alim = New System.Windows.Forms.ListView
        Me.columnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.label23 = New System.Windows.Forms.Label
        Me.label22 = New System.Windows.Forms.Label
        Me.label21 = New System.Windows.Forms.Label
        Me.textBoxHasarliAdet = New System.Windows.Forms.TextBox
        Me.textBoxFazlaAdet = New System.Windows.Forms.TextBox
        Me.textBoxEksikAdet = New System.Windows.Forms.TextBox
        Me.label19 = New System.Windows.Forms.Label
        Me.textBoxHasarliKoli = New System.Windows.Forms.TextBox
        Me.textBoxFazlaKoli = New System.Windows.Forms.TextBox
        Me.textBoxEksikKoli = New System.Windows.Forms.TextBox
        Me.label20 = New System.Windows.Forms.Label
        Me.panel8 = New System.Windows.Forms.Panel
        Me.button4 = New System.Windows.Forms.Button
        Me.textBox_bekleyen_adet = New System.Windows.Forms.TextBox
        Me.label18 = New System.Windows.Forms.Label
        Me.label16 = New System.Windows.Forms.Label
        Me.textBox_bekleyen_koli = New System.Windows.Forms.TextBox
        Me.label17 = New System.Windows.Forms.Label
        Me.panel5 = New System.Windows.Forms.Panel
        Me.button5 = New System.Windows.Forms.Button
        Me.button1 = New System.Windows.Forms.Button
        Me.button2 = New System.Windows.Forms.Button
        Me.textBox_adet_alim = New System.Windows.Forms.TextBox
        Me.label11 = New System.Windows.Forms.Label
        Me.textBox_koli_alim = New System.Windows.Forms.TextBox
        Me.label12 = New System.Windows.Forms.Label
        Me.panel6 = New System.Windows.Forms.Panel
        Me.label13 = New System.Windows.Forms.Label
        Me.panel7 = New System.Windows.Forms.Panel
        Me.textBox_adi_alim = New System.Windows.Forms.TextBox
        Me.button3 = New System.Windows.Forms.Button
        Me.label14 = New System.Windows.Forms.Label
        Me.textBox_barkodu_alim = New System.Windows.Forms.TextBox
        Me.label15 = New System.Windows.Forms.Label
        Me.checkBoxyeniUrunalim = New System.Windows.Forms.CheckBox
        Me.tabPage1 = New System.Windows.Forms.TabPage
        Me.button_sil = New System.Windows.Forms.Button
        Me.button_duzenle = New System.Windows.Forms.Button
        Me.tabPage4 = New System.Windows.Forms.TabPage
        Me.panel4 = New System.Windows.Forms.Panel
        Me.textBox_bilgitur = New System.Windows.Forms.TextBox
        Me.textBox_bilgiambar = New System.Windows.Forms.TextBox
        Me.textBox_bilgiaciklama = New System.Windows.Forms.TextBox
        Me.label6 = New System.Windows.Forms.Label
        Me.text_bilgino = New System.Windows.Forms.TextBox
        Me.label7 = New System.Windows.Forms.Label
        Me.label8 = New System.Windows.Forms.Label
        Me.dateTime_bilgitarih = New System.Windows.Forms.DateTimePicker
        Me.label9 = New System.Windows.Forms.Label
        Me.label10 = New System.Windows.Forms.Label
        Me.tabControl1.SuspendLayout()
        Me.tabPage3.SuspendLayout()
        Me.panel10.SuspendLayout()
        Me.panel3.SuspendLayout()
        Me.panel2.SuspendLayout()
        Me.panel1.SuspendLayout()
        Me.tabPage2.SuspendLayout()
        Me.panel9.SuspendLayout()
        Me.panel8.SuspendLayout()
        Me.panel5.SuspendLayout()
        Me.panel6.SuspendLayout()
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
        Me.menuItem3.Text = "Ana Menü"
        AddHandler Me.menuItem3.Click, AddressOf Me.menuItem3_Click
        '
        'menuItem4
        '
        Me.menuItem4.Text = "Bitir Ve Aktar"
        AddHandler Me.menuItem4.Click, AddressOf Me.menuItem4_Click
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
        AddHandler Me.menuItem2.Click, AddressOf Me.menuItem2_Click
        '
        'dataGrid_URUN
        '
        Me.dataGrid_URUN.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dataGrid_URUN.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dataGrid_URUN.Font = New System.Drawing.Font("Tahoma", 7.5!, System.Drawing.FontStyle.Regular)
        Me.dataGrid_URUN.Location = New System.Drawing.Point(1, 0)
        Me.dataGrid_URUN.Name = "dataGrid_URUN"
        Me.dataGrid_URUN.PreferredRowHeight = 13
        Me.dataGrid_URUN.Size = New System.Drawing.Size(231, 188)
        Me.dataGrid_URUN.TabIndex = 9
        '
        'tabControl1
        '
        Me.tabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabControl1.Controls.Add(Me.tabPage3)
        Me.tabControl1.Controls.Add(Me.tabPage2)
        Me.tabControl1.Controls.Add(Me.tabPage1)
        Me.tabControl1.Controls.Add(Me.tabPage4)
        Me.tabControl1.Location = New System.Drawing.Point(0, 19)
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        Me.tabControl1.Size = New System.Drawing.Size(240, 246)
        Me.tabControl1.TabIndex = 18
        '
        'tabPage3
        '
        Me.tabPage3.Controls.Add(Me.panel10)
        Me.tabPage3.Controls.Add(Me.panel3)
        Me.tabPage3.Controls.Add(Me.panel2)
        Me.tabPage3.Controls.Add(Me.panel1)
        Me.tabPage3.Location = New System.Drawing.Point(4, 25)
        Me.tabPage3.Name = "tabPage3"
        Me.tabPage3.Size = New System.Drawing.Size(232, 217)
        Me.tabPage3.Text = "İade Kabul"
        '
        'panel10
        '
        Me.panel10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panel10.BackColor = System.Drawing.Color.Silver
        Me.panel10.Controls.Add(Me.listView_urunler_iade)
        Me.panel10.Controls.Add(Me.label25)
        Me.panel10.Controls.Add(Me.label26)
        Me.panel10.Controls.Add(Me.textBoxFazlaIadeAdet)
        Me.panel10.Controls.Add(Me.textBoxEksikIadeAdet)
        Me.panel10.Controls.Add(Me.label27)
        Me.panel10.Controls.Add(Me.textBoxFazlaIadeKoli)
        Me.panel10.Controls.Add(Me.textBoxEksikiadekoli)
        Me.panel10.Controls.Add(Me.label28)
        Me.panel10.Location = New System.Drawing.Point(2, 141)
        Me.panel10.Name = "panel10"
        Me.panel10.Size = New System.Drawing.Size(230, 76)
        '
        'listView_urunler_iade
        '
        Me.listView_urunler_iade.Columns.Add(Me.columnHeader1)
        Me.listView_urunler_iade.Columns.Add(Me.columnHeader2)
        Me.listView_urunler_iade.Columns.Add(Me.columnHeader4)
        Me.listView_urunler_iade.Columns.Add(Me.columnHeader5)
        Me.listView_urunler_iade.Columns.Add(Me.columnHeader3)
        Me.listView_urunler_iade.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listView_urunler_iade.Font = New System.Drawing.Font("Tahoma", 7.5!, System.Drawing.FontStyle.Regular)
        Me.listView_urunler_iade.FullRowSelect = True
        Me.listView_urunler_iade.Location = New System.Drawing.Point(0, 0)
        Me.listView_urunler_iade.Name = "listView_urunler_iade"
        Me.listView_urunler_iade.Size = New System.Drawing.Size(230, 76)
        Me.listView_urunler_iade.TabIndex = 3
        Me.listView_urunler_iade.View = System.Windows.Forms.View.Details
        AddHandler Me.listView_urunler_iade.SelectedIndexChanged, AddressOf Me.listView_urunler_SelectedIndexChanged
        '
        'columnHeader1
        '
        Me.columnHeader1.Text = "Kodu"
        Me.columnHeader1.Width = 75
        '
        'columnHeader2
        '
        Me.columnHeader2.Text = "Adı"
        Me.columnHeader2.Width = 290
        '
        'columnHeader4
        '
        Me.columnHeader4.Text = "Barkodu"
        Me.columnHeader4.Width = 85
        '
        'columnHeader5
        '
        Me.columnHeader5.Text = "K.İçi"
        Me.columnHeader5.Width = 40
        '
        'columnHeader3
        '
        Me.columnHeader3.Text = "Logicalref"
        Me.columnHeader3.Width = 1
        '
        'label25
        '
        Me.label25.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label25.Location = New System.Drawing.Point(107, 2)
        Me.label25.Name = "label25"
        Me.label25.Size = New System.Drawing.Size(39, 30)
        Me.label25.Text = "Fazla Miktar"
        Me.label25.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'label26
        '
        Me.label26.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label26.Location = New System.Drawing.Point(48, 2)
        Me.label26.Name = "label26"
        Me.label26.Size = New System.Drawing.Size(39, 30)
        Me.label26.Text = "Eksik Miktar"
        Me.label26.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'textBoxFazlaIadeAdet
        '
        Me.textBoxFazlaIadeAdet.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBoxFazlaIadeAdet.ForeColor = System.Drawing.Color.Red
        Me.textBoxFazlaIadeAdet.Location = New System.Drawing.Point(102, 55)
        Me.textBoxFazlaIadeAdet.Name = "textBoxFazlaIadeAdet"
        Me.textBoxFazlaIadeAdet.Size = New System.Drawing.Size(53, 19)
        Me.textBoxFazlaIadeAdet.TabIndex = 21
        '
        'textBoxEksikIadeAdet
        '
        Me.textBoxEksikIadeAdet.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBoxEksikIadeAdet.ForeColor = System.Drawing.Color.Red
        Me.textBoxEksikIadeAdet.Location = New System.Drawing.Point(43, 55)
        Me.textBoxEksikIadeAdet.Name = "textBoxEksikIadeAdet"
        Me.textBoxEksikIadeAdet.Size = New System.Drawing.Size(53, 19)
        Me.textBoxEksikIadeAdet.TabIndex = 21
        '
        'label27
        '
        Me.label27.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label27.Location = New System.Drawing.Point(2, 57)
        Me.label27.Name = "label27"
        Me.label27.Size = New System.Drawing.Size(40, 17)
        Me.label27.Text = "Adet"
        '
        'textBoxFazlaIadeKoli
        '
        Me.textBoxFazlaIadeKoli.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBoxFazlaIadeKoli.ForeColor = System.Drawing.Color.Red
        Me.textBoxFazlaIadeKoli.Location = New System.Drawing.Point(102, 35)
        Me.textBoxFazlaIadeKoli.Name = "textBoxFazlaIadeKoli"
        Me.textBoxFazlaIadeKoli.Size = New System.Drawing.Size(53, 19)
        Me.textBoxFazlaIadeKoli.TabIndex = 21
        '
        'textBoxEksikiadekoli
        '
        Me.textBoxEksikiadekoli.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBoxEksikiadekoli.ForeColor = System.Drawing.Color.Red
        Me.textBoxEksikiadekoli.Location = New System.Drawing.Point(43, 35)
        Me.textBoxEksikiadekoli.Name = "textBoxEksikiadekoli"
        Me.textBoxEksikiadekoli.Size = New System.Drawing.Size(53, 19)
        Me.textBoxEksikiadekoli.TabIndex = 21
        '
        'label28
        '
        Me.label28.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label28.Location = New System.Drawing.Point(2, 38)
        Me.label28.Name = "label28"
        Me.label28.Size = New System.Drawing.Size(34, 18)
        Me.label28.Text = "Koli"
        '
        'panel3
        '
        Me.panel3.BackColor = System.Drawing.Color.Silver
        Me.panel3.Controls.Add(Me.button6)
        Me.panel3.Controls.Add(Me.button_iptal)
        Me.panel3.Controls.Add(Me.button_kaydet_iade)
        Me.panel3.Controls.Add(Me.textBox_adet_iade)
        Me.panel3.Controls.Add(Me.label4)
        Me.panel3.Controls.Add(Me.textBox_koli_iade)
        Me.panel3.Controls.Add(Me.label3)
        Me.panel3.Controls.Add(Me.checkBox_giristuru_iade)
        Me.panel3.Location = New System.Drawing.Point(2, 91)
        Me.panel3.Name = "panel3"
        Me.panel3.Size = New System.Drawing.Size(238, 49)
        '
        'button6
        '
        Me.button6.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.button6.Location = New System.Drawing.Point(181, 1)
        Me.button6.Name = "button6"
        Me.button6.Size = New System.Drawing.Size(54, 20)
        Me.button6.TabIndex = 28
        Me.button6.Text = "Eksik/Fazla"
        AddHandler Me.button6.Click, AddressOf Me.button6_Click
        '
        'button_iptal
        '
        Me.button_iptal.Location = New System.Drawing.Point(181, 22)
        Me.button_iptal.Name = "button_iptal"
        Me.button_iptal.Size = New System.Drawing.Size(54, 26)
        Me.button_iptal.TabIndex = 24
        Me.button_iptal.Text = "İptal"
        AddHandler Me.button_iptal.Click, AddressOf Me.button_iptal_Click
        '
        'button_kaydet_iade
        '
        Me.button_kaydet_iade.Location = New System.Drawing.Point(109, 22)
        Me.button_kaydet_iade.Name = "button_kaydet_iade"
        Me.button_kaydet_iade.Size = New System.Drawing.Size(70, 26)
        Me.button_kaydet_iade.TabIndex = 24
        Me.button_kaydet_iade.Text = "Kaydet"
        AddHandler Me.button_kaydet_iade.Click, AddressOf Me.button_kaydet_Click
        '
        'textBox_adet_iade
        '
        Me.textBox_adet_iade.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.textBox_adet_iade.ForeColor = System.Drawing.Color.Red
        Me.textBox_adet_iade.Location = New System.Drawing.Point(35, 25)
        Me.textBox_adet_iade.Name = "textBox_adet_iade"
        Me.textBox_adet_iade.Size = New System.Drawing.Size(73, 21)
        Me.textBox_adet_iade.TabIndex = 21
        AddHandler Me.textBox_adet_iade.TextChanged, AddressOf Me.textBox_adet_TextChanged
        AddHandler Me.textBox_adet_iade.GotFocus, AddressOf Me.text_GotFocus
        AddHandler Me.textBox_adet_iade.LostFocus, AddressOf Me.text_LostFocus
        '
        'label4
        '
        Me.label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label4.Location = New System.Drawing.Point(3, 28)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(40, 18)
        Me.label4.Text = "Adet"
        '
        'textBox_koli_iade
        '
        Me.textBox_koli_iade.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.textBox_koli_iade.ForeColor = System.Drawing.Color.Red
        Me.textBox_koli_iade.Location = New System.Drawing.Point(35, 3)
        Me.textBox_koli_iade.Name = "textBox_koli_iade"
        Me.textBox_koli_iade.Size = New System.Drawing.Size(73, 21)
        Me.textBox_koli_iade.TabIndex = 21
        AddHandler Me.textBox_koli_iade.TextChanged, AddressOf Me.textBox_koli_TextChanged
        AddHandler Me.textBox_koli_iade.GotFocus, AddressOf Me.text_GotFocus
        AddHandler Me.textBox_koli_iade.LostFocus, AddressOf Me.text_LostFocus
        '
        'label3
        '
        Me.label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label3.Location = New System.Drawing.Point(3, 6)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(40, 18)
        Me.label3.Text = "Koli"
        '
        'checkBox_giristuru_iade
        '
        Me.checkBox_giristuru_iade.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.checkBox_giristuru_iade.Location = New System.Drawing.Point(109, 3)
        Me.checkBox_giristuru_iade.Name = "checkBox_giristuru_iade"
        Me.checkBox_giristuru_iade.Size = New System.Drawing.Size(81, 18)
        Me.checkBox_giristuru_iade.TabIndex = 0
        Me.checkBox_giristuru_iade.Text = "Otamatik"
        AddHandler Me.checkBox_giristuru_iade.CheckStateChanged, AddressOf Me.checkBox_giristuru_CheckStateChanged
        '
        'panel2
        '
        Me.panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.panel2.Controls.Add(Me.label2)
        Me.panel2.Location = New System.Drawing.Point(2, 1)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(236, 19)
        '
        'label2
        '
        Me.label2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.label2.Location = New System.Drawing.Point(44, 1)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(155, 20)
        Me.label2.Text = "İade Kabul İşlemi"
        '
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.panel1.Controls.Add(Me.button_bul)
        Me.panel1.Controls.Add(Me.textBox_adi_iade)
        Me.panel1.Controls.Add(Me.label1)
        Me.panel1.Controls.Add(Me.text_Barkodu_iade)
        Me.panel1.Controls.Add(Me.label5)
        Me.panel1.Controls.Add(Me.checkBoxYeniUrunIade)
        Me.panel1.Location = New System.Drawing.Point(2, 21)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(236, 68)
        '
        'button_bul
        '
        Me.button_bul.Location = New System.Drawing.Point(207, 3)
        Me.button_bul.Name = "button_bul"
        Me.button_bul.Size = New System.Drawing.Size(26, 19)
        Me.button_bul.TabIndex = 26
        Me.button_bul.Text = "Bul"
        AddHandler Me.button_bul.Click, AddressOf Me.button_bul_Click
        '
        'textBox_adi_iade
        '
        Me.textBox_adi_iade.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBox_adi_iade.ForeColor = System.Drawing.Color.Red
        Me.textBox_adi_iade.Location = New System.Drawing.Point(44, 24)
        Me.textBox_adi_iade.Multiline = True
        Me.textBox_adi_iade.Name = "textBox_adi_iade"
        Me.textBox_adi_iade.ReadOnly = True
        Me.textBox_adi_iade.Size = New System.Drawing.Size(190, 41)
        Me.textBox_adi_iade.TabIndex = 23
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label1.Location = New System.Drawing.Point(1, 24)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(36, 17)
        Me.label1.Text = "Adı"
        '
        'text_Barkodu_iade
        '
        Me.text_Barkodu_iade.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.text_Barkodu_iade.ForeColor = System.Drawing.Color.Red
        Me.text_Barkodu_iade.Location = New System.Drawing.Point(44, 2)
        Me.text_Barkodu_iade.Name = "text_Barkodu_iade"
        Me.text_Barkodu_iade.Size = New System.Drawing.Size(162, 21)
        Me.text_Barkodu_iade.TabIndex = 19
        AddHandler Me.text_Barkodu_iade.KeyDown, AddressOf Me.text_Barkodu_KeyDown
        '
        'label5
        '
        Me.label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label5.Location = New System.Drawing.Point(1, 5)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(44, 18)
        Me.label5.Text = "Barkod"
        '
        'checkBoxYeniUrunIade
        '
        Me.checkBoxYeniUrunIade.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.checkBoxYeniUrunIade.Location = New System.Drawing.Point(-1, 40)
        Me.checkBoxYeniUrunIade.Name = "checkBoxYeniUrunIade"
        Me.checkBoxYeniUrunIade.Size = New System.Drawing.Size(51, 25)
        Me.checkBoxYeniUrunIade.TabIndex = 31
        Me.checkBoxYeniUrunIade.Text = "Yeni"
        AddHandler Me.checkBoxYeniUrunIade.CheckStateChanged, AddressOf Me.checkBox2_CheckStateChanged
        '
        'tabPage2
        '
        Me.tabPage2.Controls.Add(Me.panel9)
        Me.tabPage2.Controls.Add(Me.panel8)
        Me.tabPage2.Controls.Add(Me.panel5)
        Me.tabPage2.Controls.Add(Me.panel6)
        Me.tabPage2.Controls.Add(Me.panel7)
        Me.tabPage2.Location = New System.Drawing.Point(4, 25)
        Me.tabPage2.Name = "tabPage2"
        Me.tabPage2.Size = New System.Drawing.Size(232, 217)
        Me.tabPage2.Text = "Alım Kabul"
        '
        'panel9
        '
        Me.panel9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panel9.BackColor = System.Drawing.Color.Silver
        Me.panel9.Controls.Add(Me.listView_Urunler_alim)
        Me.panel9.Controls.Add(Me.label23)
        Me.panel9.Controls.Add(Me.label22)
        Me.panel9.Controls.Add(Me.label21)
        Me.panel9.Controls.Add(Me.textBoxHasarliAdet)
        Me.panel9.Controls.Add(Me.textBoxFazlaAdet)
        Me.panel9.Controls.Add(Me.textBoxEksikAdet)
        Me.panel9.Controls.Add(Me.label19)
        Me.panel9.Controls.Add(Me.textBoxHasarliKoli)
        Me.panel9.Controls.Add(Me.textBoxFazlaKoli)
        Me.panel9.Controls.Add(Me.textBoxEksikKoli)
        Me.panel9.Controls.Add(Me.label20)
        Me.panel9.Location = New System.Drawing.Point(2, 156)
        Me.panel9.Name = "panel9"
        Me.panel9.Size = New System.Drawing.Size(226, 61)
        '
        'listView_Urunler_alim
        '
        Me.listView_Urunler_alim.Columns.Add(Me.columnHeader6)
        Me.listView_Urunler_alim.Columns.Add(Me.columnHeader7)
        Me.listView_Urunler_alim.Columns.Add(Me.columnHeader8)
        Me.listView_Urunler_alim.Columns.Add(Me.columnHeader9)
        Me.listView_Urunler_alim.Columns.Add(Me.columnHeader10)
        Me.listView_Urunler_alim.Columns.Add(Me.columnHeader11)
        Me.listView_Urunler_alim.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listView_Urunler_alim.Font = New System.Drawing.Font("Tahoma", 7.5!, System.Drawing.FontStyle.Regular)
        Me.listView_Urunler_alim.FullRowSelect = True
        Me.listView_Urunler_alim.Location = New System.Drawing.Point(0, 0)
        Me.listView_Urunler_alim.Name = "listView_Urunler_alim"
        Me.listView_Urunler_alim.Size = New System.Drawing.Size(226, 61)
        Me.listView_Urunler_alim.TabIndex = 7
        Me.listView_Urunler_alim.View = System.Windows.Forms.View.Details
        AddHandler Me.listView_Urunler_alim.SelectedIndexChanged, AddressOf Me.listView_Urunler_alim_SelectedIndexChanged
        '
        'columnHeader6
        '
        Me.columnHeader6.Text = "Kodu"
        Me.columnHeader6.Width = 110
        '
        'columnHeader7
        '
        Me.columnHeader7.Text = "Adı"
        Me.columnHeader7.Width = 280
        '
        'columnHeader8
        '
        Me.columnHeader8.Text = "Barkodu"
        Me.columnHeader8.Width = 85
        '
        'columnHeader9
        '
        Me.columnHeader9.Text = "K.İçi"
        Me.columnHeader9.Width = 40
        '
        'columnHeader10
        '
        Me.columnHeader10.Text = "Logicalref"
        Me.columnHeader10.Width = 1
        '
        'columnHeader11
        '
        Me.columnHeader11.Text = "Bekleyen Adet"
        Me.columnHeader11.Width = 60
        '
        'label23
        '
        Me.label23.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label23.Location = New System.Drawing.Point(166, 2)
        Me.label23.Name = "label23"
        Me.label23.Size = New System.Drawing.Size(39, 30)
        Me.label23.Text = "Hasarlı Miktar"
        Me.label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'label22
        '
        Me.label22.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label22.Location = New System.Drawing.Point(107, 2)
        Me.label22.Name = "label22"
        Me.label22.Size = New System.Drawing.Size(39, 30)
        Me.label22.Text = "Fazla Miktar"
        Me.label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'label21
        '
        Me.label21.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label21.Location = New System.Drawing.Point(48, 2)
        Me.label21.Name = "label21"
        Me.label21.Size = New System.Drawing.Size(39, 30)
        Me.label21.Text = "Eksik Miktar"
        Me.label21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'textBoxHasarliAdet
        '
        Me.textBoxHasarliAdet.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBoxHasarliAdet.ForeColor = System.Drawing.Color.Red
        Me.textBoxHasarliAdet.Location = New System.Drawing.Point(161, 55)
        Me.textBoxHasarliAdet.Name = "textBoxHasarliAdet"
        Me.textBoxHasarliAdet.Size = New System.Drawing.Size(53, 19)
        Me.textBoxHasarliAdet.TabIndex = 21
        '
        'textBoxFazlaAdet
        '
        Me.textBoxFazlaAdet.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBoxFazlaAdet.ForeColor = System.Drawing.Color.Red
        Me.textBoxFazlaAdet.Location = New System.Drawing.Point(102, 55)
        Me.textBoxFazlaAdet.Name = "textBoxFazlaAdet"
        Me.textBoxFazlaAdet.Size = New System.Drawing.Size(53, 19)
        Me.textBoxFazlaAdet.TabIndex = 21
        '
        'textBoxEksikAdet
        '
        Me.textBoxEksikAdet.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBoxEksikAdet.ForeColor = System.Drawing.Color.Red
        Me.textBoxEksikAdet.Location = New System.Drawing.Point(43, 55)
        Me.textBoxEksikAdet.Name = "textBoxEksikAdet"
        Me.textBoxEksikAdet.Size = New System.Drawing.Size(53, 19)
        Me.textBoxEksikAdet.TabIndex = 21
        '
        'label19
        '
        Me.label19.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label19.Location = New System.Drawing.Point(2, 57)
        Me.label19.Name = "label19"
        Me.label19.Size = New System.Drawing.Size(40, 17)
        Me.label19.Text = "Adet"
        '
        'textBoxHasarliKoli
        '
        Me.textBoxHasarliKoli.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBoxHasarliKoli.ForeColor = System.Drawing.Color.Red
        Me.textBoxHasarliKoli.Location = New System.Drawing.Point(161, 35)
        Me.textBoxHasarliKoli.Name = "textBoxHasarliKoli"
        Me.textBoxHasarliKoli.Size = New System.Drawing.Size(53, 19)
        Me.textBoxHasarliKoli.TabIndex = 21
        '
        'textBoxFazlaKoli
        '
        Me.textBoxFazlaKoli.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBoxFazlaKoli.ForeColor = System.Drawing.Color.Red
        Me.textBoxFazlaKoli.Location = New System.Drawing.Point(102, 35)
        Me.textBoxFazlaKoli.Name = "textBoxFazlaKoli"
        Me.textBoxFazlaKoli.Size = New System.Drawing.Size(53, 19)
        Me.textBoxFazlaKoli.TabIndex = 21
        '
        'textBoxEksikKoli
        '
        Me.textBoxEksikKoli.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBoxEksikKoli.ForeColor = System.Drawing.Color.Red
        Me.textBoxEksikKoli.Location = New System.Drawing.Point(43, 35)
        Me.textBoxEksikKoli.Name = "textBoxEksikKoli"
        Me.textBoxEksikKoli.Size = New System.Drawing.Size(53, 19)
        Me.textBoxEksikKoli.TabIndex = 21
        '
        'label20
        '
        Me.label20.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label20.Location = New System.Drawing.Point(2, 38)
        Me.label20.Name = "label20"
        Me.label20.Size = New System.Drawing.Size(34, 18)
        Me.label20.Text = "Koli"
        '
        'panel8
        '
        Me.panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.panel8.Controls.Add(Me.button4)
        Me.panel8.Controls.Add(Me.textBox_bekleyen_adet)
        Me.panel8.Controls.Add(Me.label18)
        Me.panel8.Controls.Add(Me.label16)
        Me.panel8.Controls.Add(Me.textBox_bekleyen_koli)
        Me.panel8.Controls.Add(Me.label17)
        Me.panel8.Location = New System.Drawing.Point(0, 79)
        Me.panel8.Name = "panel8"
        Me.panel8.Size = New System.Drawing.Size(82, 73)
        '
        'button4
        '
        Me.button4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.button4.Location = New System.Drawing.Point(3, 53)
        Me.button4.Name = "button4"
        Me.button4.Size = New System.Drawing.Size(36, 20)
        Me.button4.TabIndex = 32
        Me.button4.Text = "Yenile"
        AddHandler Me.button4.Click, AddressOf Me.button4_Click
        '
        'textBox_bekleyen_adet
        '
        Me.textBox_bekleyen_adet.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBox_bekleyen_adet.ForeColor = System.Drawing.Color.Red
        Me.textBox_bekleyen_adet.Location = New System.Drawing.Point(31, 33)
        Me.textBox_bekleyen_adet.Name = "textBox_bekleyen_adet"
        Me.textBox_bekleyen_adet.Size = New System.Drawing.Size(43, 19)
        Me.textBox_bekleyen_adet.TabIndex = 30
        '
        'label18
        '
        Me.label18.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label18.Location = New System.Drawing.Point(2, 35)
        Me.label18.Name = "label18"
        Me.label18.Size = New System.Drawing.Size(34, 18)
        Me.label18.Text = "Adet"
        '
        'label16
        '
        Me.label16.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label16.Location = New System.Drawing.Point(2, 18)
        Me.label16.Name = "label16"
        Me.label16.Size = New System.Drawing.Size(23, 18)
        Me.label16.Text = "Koli"
        '
        'textBox_bekleyen_koli
        '
        Me.textBox_bekleyen_koli.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBox_bekleyen_koli.ForeColor = System.Drawing.Color.Red
        Me.textBox_bekleyen_koli.Location = New System.Drawing.Point(31, 14)
        Me.textBox_bekleyen_koli.Name = "textBox_bekleyen_koli"
        Me.textBox_bekleyen_koli.Size = New System.Drawing.Size(43, 19)
        Me.textBox_bekleyen_koli.TabIndex = 21
        '
        'label17
        '
        Me.label17.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label17.Location = New System.Drawing.Point(2, 1)
        Me.label17.Name = "label17"
        Me.label17.Size = New System.Drawing.Size(78, 18)
        Me.label17.Text = "Bekleyen Sip."
        '
        'panel5
        '
        Me.panel5.BackColor = System.Drawing.Color.Silver
        Me.panel5.Controls.Add(Me.button5)
        Me.panel5.Controls.Add(Me.button1)
        Me.panel5.Controls.Add(Me.button2)
        Me.panel5.Controls.Add(Me.textBox_adet_alim)
        Me.panel5.Controls.Add(Me.label11)
        Me.panel5.Controls.Add(Me.textBox_koli_alim)
        Me.panel5.Controls.Add(Me.label12)
        Me.panel5.Location = New System.Drawing.Point(83, 78)
        Me.panel5.Name = "panel5"
        Me.panel5.Size = New System.Drawing.Size(152, 74)
        '
        'button5
        '
        Me.button5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.button5.Location = New System.Drawing.Point(105, 2)
        Me.button5.Name = "button5"
        Me.button5.Size = New System.Drawing.Size(46, 43)
        Me.button5.TabIndex = 27
        Me.button5.Text = "Kusurlu"
        AddHandler Me.button5.Click, AddressOf Me.button5_Click
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(105, 46)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(46, 26)
        Me.button1.TabIndex = 24
        Me.button1.Text = "İptal"
        AddHandler Me.button1.Click, AddressOf Me.button1_Click
        '
        'button2
        '
        Me.button2.Location = New System.Drawing.Point(3, 46)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(101, 26)
        Me.button2.TabIndex = 24
        Me.button2.Text = "Kaydet"
        AddHandler Me.button2.Click, AddressOf Me.button2_Click
        '
        'textBox_adet_alim
        '
        Me.textBox_adet_alim.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.textBox_adet_alim.ForeColor = System.Drawing.Color.Red
        Me.textBox_adet_alim.Location = New System.Drawing.Point(34, 24)
        Me.textBox_adet_alim.Name = "textBox_adet_alim"
        Me.textBox_adet_alim.Size = New System.Drawing.Size(70, 21)
        Me.textBox_adet_alim.TabIndex = 21
        '
        'label11
        '
        Me.label11.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label11.Location = New System.Drawing.Point(2, 26)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(40, 18)
        Me.label11.Text = "Adet"
        '
        'textBox_koli_alim
        '
        Me.textBox_koli_alim.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.textBox_koli_alim.ForeColor = System.Drawing.Color.Red
        Me.textBox_koli_alim.Location = New System.Drawing.Point(34, 2)
        Me.textBox_koli_alim.Name = "textBox_koli_alim"
        Me.textBox_koli_alim.Size = New System.Drawing.Size(70, 21)
        Me.textBox_koli_alim.TabIndex = 21
        '
        'label12
        '
        Me.label12.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label12.Location = New System.Drawing.Point(2, 4)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(40, 18)
        Me.label12.Text = "Koli"
        '
        'panel6
        '
        Me.panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.panel6.Controls.Add(Me.label13)
        Me.panel6.Location = New System.Drawing.Point(1, 0)
        Me.panel6.Name = "panel6"
        Me.panel6.Size = New System.Drawing.Size(236, 19)
        '
        'label13
        '
        Me.label13.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.label13.Location = New System.Drawing.Point(44, 1)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(155, 20)
        Me.label13.Text = "Mal Kabul İşlemi"
        '
        'panel7
        '
        Me.panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.panel7.Controls.Add(Me.textBox_adi_alim)
        Me.panel7.Controls.Add(Me.button3)
        Me.panel7.Controls.Add(Me.label14)
        Me.panel7.Controls.Add(Me.textBox_barkodu_alim)
        Me.panel7.Controls.Add(Me.label15)
        Me.panel7.Controls.Add(Me.checkBoxyeniUrunalim)
        Me.panel7.Location = New System.Drawing.Point(1, 20)
        Me.panel7.Name = "panel7"
        Me.panel7.Size = New System.Drawing.Size(236, 63)
        '
        'textBox_adi_alim
        '
        Me.textBox_adi_alim.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBox_adi_alim.ForeColor = System.Drawing.Color.Black
        Me.textBox_adi_alim.Location = New System.Drawing.Point(49, 24)
        Me.textBox_adi_alim.Multiline = True
        Me.textBox_adi_alim.Name = "textBox_adi_alim"
        Me.textBox_adi_alim.ReadOnly = True
        Me.textBox_adi_alim.Size = New System.Drawing.Size(185, 28)
        Me.textBox_adi_alim.TabIndex = 23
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
        'label14
        '
        Me.label14.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label14.Location = New System.Drawing.Point(1, 22)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(36, 17)
        Me.label14.Text = "Adı"
        '
        'textBox_barkodu_alim
        '
        Me.textBox_barkodu_alim.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.textBox_barkodu_alim.ForeColor = System.Drawing.Color.Black
        Me.textBox_barkodu_alim.Location = New System.Drawing.Point(49, 2)
        Me.textBox_barkodu_alim.Name = "textBox_barkodu_alim"
        Me.textBox_barkodu_alim.Size = New System.Drawing.Size(157, 21)
        Me.textBox_barkodu_alim.TabIndex = 19
        '
        'label15
        '
        Me.label15.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label15.Location = New System.Drawing.Point(1, 5)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(44, 18)
        Me.label15.Text = "Barkod"
        '
        'checkBoxyeniUrunalim
        '
        Me.checkBoxyeniUrunalim.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.checkBoxyeniUrunalim.Location = New System.Drawing.Point(1, 34)
        Me.checkBoxyeniUrunalim.Name = "checkBoxyeniUrunalim"
        Me.checkBoxyeniUrunalim.Size = New System.Drawing.Size(51, 26)
        Me.checkBoxyeniUrunalim.TabIndex = 30
        Me.checkBoxyeniUrunalim.Text = "Yeni"
        AddHandler Me.checkBoxyeniUrunalim.CheckStateChanged, AddressOf Me.checkBox1_CheckStateChanged
        '
        'tabPage1
        '
        Me.tabPage1.Controls.Add(Me.button_sil)
        Me.tabPage1.Controls.Add(Me.button_duzenle)
        Me.tabPage1.Controls.Add(Me.dataGrid_URUN)
        Me.tabPage1.Location = New System.Drawing.Point(4, 25)
        Me.tabPage1.Name = "tabPage1"
        Me.tabPage1.Size = New System.Drawing.Size(232, 217)
        Me.tabPage1.Text = "Alınan Ürünler"
        '
        'button_sil
        '
        Me.button_sil.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.button_sil.Location = New System.Drawing.Point(157, 191)
        Me.button_sil.Name = "button_sil"
        Me.button_sil.Size = New System.Drawing.Size(72, 23)
        Me.button_sil.TabIndex = 10
        Me.button_sil.Text = "Sil"
        AddHandler Me.button_sil.Click, AddressOf Me.button_sil_Click
        '
        'button_duzenle
        '
        Me.button_duzenle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.button_duzenle.Location = New System.Drawing.Point(79, 191)
        Me.button_duzenle.Name = "button_duzenle"
        Me.button_duzenle.Size = New System.Drawing.Size(72, 23)
        Me.button_duzenle.TabIndex = 10
        Me.button_duzenle.Text = "Düzenle"
        AddHandler Me.button_duzenle.Click, AddressOf Me.button_duzenle_Click
        '
        'tabPage4
        '
        Me.tabPage4.Controls.Add(Me.panel4)
        Me.tabPage4.Location = New System.Drawing.Point(4, 25)
        Me.tabPage4.Name = "tabPage4"
        Me.tabPage4.Size = New System.Drawing.Size(232, 217)
        Me.tabPage4.Text = "Fiş Bilgisi"
        '
        'panel4
        '
        Me.panel4.BackColor = System.Drawing.Color.Silver
        Me.panel4.Controls.Add(Me.textBox_bilgitur)
        Me.panel4.Controls.Add(Me.textBox_bilgiambar)
        Me.panel4.Controls.Add(Me.textBox_bilgiaciklama)
        Me.panel4.Controls.Add(Me.label6)
        Me.panel4.Controls.Add(Me.text_bilgino)
        Me.panel4.Controls.Add(Me.label7)
        Me.panel4.Controls.Add(Me.label8)
        Me.panel4.Controls.Add(Me.dateTime_bilgitarih)
        Me.panel4.Controls.Add(Me.label9)
        Me.panel4.Controls.Add(Me.label10)
        Me.panel4.Location = New System.Drawing.Point(3, 7)
        Me.panel4.Name = "panel4"
        Me.panel4.Size = New System.Drawing.Size(238, 196)
        '
        'textBox_bilgitur
        '
        Me.textBox_bilgitur.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.textBox_bilgitur.Location = New System.Drawing.Point(69, 2)
        Me.textBox_bilgitur.Name = "textBox_bilgitur"
        Me.textBox_bilgitur.ReadOnly = True
        Me.textBox_bilgitur.Size = New System.Drawing.Size(166, 23)
        Me.textBox_bilgitur.TabIndex = 13
        '
        'textBox_bilgiambar
        '
        Me.textBox_bilgiambar.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.textBox_bilgiambar.Location = New System.Drawing.Point(69, 25)
        Me.textBox_bilgiambar.Name = "textBox_bilgiambar"
        Me.textBox_bilgiambar.ReadOnly = True
        Me.textBox_bilgiambar.Size = New System.Drawing.Size(166, 23)
        Me.textBox_bilgiambar.TabIndex = 13
        '
        'textBox_bilgiaciklama
        '
        Me.textBox_bilgiaciklama.Location = New System.Drawing.Point(69, 74)
        Me.textBox_bilgiaciklama.Multiline = True
        Me.textBox_bilgiaciklama.Name = "textBox_bilgiaciklama"
        Me.textBox_bilgiaciklama.Size = New System.Drawing.Size(166, 92)
        Me.textBox_bilgiaciklama.TabIndex = 7
        '
        'label6
        '
        Me.label6.Location = New System.Drawing.Point(3, 73)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(62, 20)
        Me.label6.Text = "Açıklama"
        '
        'text_bilgino
        '
        Me.text_bilgino.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.text_bilgino.Location = New System.Drawing.Point(69, 170)
        Me.text_bilgino.Name = "text_bilgino"
        Me.text_bilgino.ReadOnly = True
        Me.text_bilgino.Size = New System.Drawing.Size(166, 23)
        Me.text_bilgino.TabIndex = 7
        '
        'label7
        '
        Me.label7.Location = New System.Drawing.Point(1, 171)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(62, 20)
        Me.label7.Text = "No"
        '
        'label8
        '
        Me.label8.Location = New System.Drawing.Point(3, 51)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(62, 20)
        Me.label8.Text = "Tarih"
        '
        'dateTime_bilgitarih
        '
        Me.dateTime_bilgitarih.Enabled = False
        Me.dateTime_bilgitarih.Location = New System.Drawing.Point(69, 49)
        Me.dateTime_bilgitarih.Name = "dateTime_bilgitarih"
        Me.dateTime_bilgitarih.Size = New System.Drawing.Size(166, 24)
        Me.dateTime_bilgitarih.TabIndex = 3
        '
        'label9
        '
        Me.label9.Location = New System.Drawing.Point(1, 28)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(62, 20)
        Me.label9.Text = "Ambar"
        '
        'label10
        '
        Me.label10.Location = New System.Drawing.Point(1, 5)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(68, 20)
        Me.label10.Text = "Kabul Türü"
        '
        'Frm_UrunKabul
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.tabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "Frm_UrunKabul"
        Me.Text = "Ürün Kabul"
        AddHandler MyBase.Load, AddressOf Me.Frm_sayim_Load
        AddHandler MyBase.Closing, AddressOf Me.Frm_UrunKabul_Closing
        Me.tabControl1.ResumeLayout(False)
        Me.tabPage3.ResumeLayout(False)
        Me.panel10.ResumeLayout(False)
        Me.panel3.ResumeLayout(False)
        Me.panel2.ResumeLayout(False)
        Me.panel1.ResumeLayout(False)
        Me.tabPage2.ResumeLayout(False)
        Me.panel9.ResumeLayout(False)
        Me.panel8.ResumeLayout(False)
        Me.panel5.ResumeLayout(False)
        Me.panel6.ResumeLayout(False)
        Me.panel7.ResumeLayout(False)
        Me.tabPage1.ResumeLayout(False)
        Me.tabPage4.ResumeLayout(False)
        Me.panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private ınputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Private mainMenu2 As System.Windows.Forms.MainMenu
    Private menuItem1 As System.Windows.Forms.MenuItem
    Private menuItem2 As System.Windows.Forms.MenuItem
    Private dataGrid_URUN As System.Windows.Forms.DataGrid
    Private menuItem3 As System.Windows.Forms.MenuItem
    Private tabControl1 As System.Windows.Forms.TabControl
    Private tabPage1 As System.Windows.Forms.TabPage
    Private tabPage3 As System.Windows.Forms.TabPage
    Private tabPage2 As System.Windows.Forms.TabPage
    Private panel1 As System.Windows.Forms.Panel
    Private label5 As System.Windows.Forms.Label
    Private text_Barkodu_iade As System.Windows.Forms.TextBox
    Private textBox_adi_iade As System.Windows.Forms.TextBox
    Private label1 As System.Windows.Forms.Label
    Private panel2 As System.Windows.Forms.Panel
    Private label2 As System.Windows.Forms.Label
    Private listView_urunler_iade As System.Windows.Forms.ListView
    Private columnHeader1 As System.Windows.Forms.ColumnHeader
    Private columnHeader2 As System.Windows.Forms.ColumnHeader
    Private panel3 As System.Windows.Forms.Panel
    Private checkBox_giristuru_iade As System.Windows.Forms.CheckBox
    Private textBox_adet_iade As System.Windows.Forms.TextBox
    Private label4 As System.Windows.Forms.Label
    Private textBox_koli_iade As System.Windows.Forms.TextBox
    Private label3 As System.Windows.Forms.Label
    Private button_kaydet_iade As System.Windows.Forms.Button
    Private menuItem4 As System.Windows.Forms.MenuItem
    Private button_bul As System.Windows.Forms.Button
    Private columnHeader3 As System.Windows.Forms.ColumnHeader
    Private columnHeader4 As System.Windows.Forms.ColumnHeader
    Private columnHeader5 As System.Windows.Forms.ColumnHeader
    Private tabPage4 As System.Windows.Forms.TabPage
    Private button_duzenle As System.Windows.Forms.Button
    Private button_sil As System.Windows.Forms.Button
    Private panel4 As System.Windows.Forms.Panel
    Private textBox_bilgiaciklama As System.Windows.Forms.TextBox
    Private label6 As System.Windows.Forms.Label
    Private text_bilgino As System.Windows.Forms.TextBox
    Private label7 As System.Windows.Forms.Label
    Private label8 As System.Windows.Forms.Label
    Private dateTime_bilgitarih As System.Windows.Forms.DateTimePicker
    Private label9 As System.Windows.Forms.Label
    Private label10 As System.Windows.Forms.Label
    Private textBox_bilgitur As System.Windows.Forms.TextBox
    Private textBox_bilgiambar As System.Windows.Forms.TextBox
    Private button_iptal As System.Windows.Forms.Button
    Private panel5 As System.Windows.Forms.Panel
    Private button1 As System.Windows.Forms.Button
    Private button2 As System.Windows.Forms.Button
    Private textBox_adet_alim As System.Windows.Forms.TextBox
    Private label11 As System.Windows.Forms.Label
    Private textBox_koli_alim As System.Windows.Forms.TextBox
    Private label12 As System.Windows.Forms.Label
    Private listView_Urunler_alim As System.Windows.Forms.ListView
    Private columnHeader6 As System.Windows.Forms.ColumnHeader
    Private columnHeader7 As System.Windows.Forms.ColumnHeader
    Private columnHeader8 As System.Windows.Forms.ColumnHeader
    Private columnHeader9 As System.Windows.Forms.ColumnHeader
    Private columnHeader10 As System.Windows.Forms.ColumnHeader
    Private panel6 As System.Windows.Forms.Panel
    Private label13 As System.Windows.Forms.Label
    Private panel7 As System.Windows.Forms.Panel
    Private button3 As System.Windows.Forms.Button
    Private textBox_adi_alim As System.Windows.Forms.TextBox
    Private label14 As System.Windows.Forms.Label
    Private textBox_barkodu_alim As System.Windows.Forms.TextBox
    Private label15 As System.Windows.Forms.Label
    Private panel8 As System.Windows.Forms.Panel
    Private textBox_bekleyen_koli As System.Windows.Forms.TextBox
    Private label17 As System.Windows.Forms.Label
    Private textBox_bekleyen_adet As System.Windows.Forms.TextBox
    Private label18 As System.Windows.Forms.Label
    Private label16 As System.Windows.Forms.Label
    Private button4 As System.Windows.Forms.Button
    Private columnHeader11 As System.Windows.Forms.ColumnHeader
    Private button5 As System.Windows.Forms.Button
    Private panel9 As System.Windows.Forms.Panel
    Private textBoxEksikAdet As System.Windows.Forms.TextBox
    Private label19 As System.Windows.Forms.Label
    Private textBoxEksikKoli As System.Windows.Forms.TextBox
    Private label20 As System.Windows.Forms.Label
    Private textBoxHasarliAdet As System.Windows.Forms.TextBox
    Private textBoxFazlaAdet As System.Windows.Forms.TextBox
    Private textBoxHasarliKoli As System.Windows.Forms.TextBox
    Private textBoxFazlaKoli As System.Windows.Forms.TextBox
    Private label23 As System.Windows.Forms.Label
    Private label22 As System.Windows.Forms.Label
    Private label21 As System.Windows.Forms.Label
    Private panel10 As System.Windows.Forms.Panel
    Private label25 As System.Windows.Forms.Label
    Private label26 As System.Windows.Forms.Label
    Private textBoxFazlaIadeAdet As System.Windows.Forms.TextBox
    Private textBoxEksikIadeAdet As System.Windows.Forms.TextBox
    Private label27 As System.Windows.Forms.Label
    Private textBoxFazlaIadeKoli As System.Windows.Forms.TextBox
    Private textBoxEksikiadekoli As System.Windows.Forms.TextBox
    Private label28 As System.Windows.Forms.Label
    Private button6 As System.Windows.Forms.Button
    Private checkBoxyeniUrunalim As System.Windows.Forms.CheckBox
    Private checkBoxYeniUrunIade As System.Windows.Forms.CheckBox

End Class
