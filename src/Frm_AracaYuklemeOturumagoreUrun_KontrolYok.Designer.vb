<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_AracaYuklemeOturumagoreUrun_KontrolYok
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer = Nothing

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_AracaYuklemeOturumagoreUrun_KontrolYok))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.menuItem1 = New System.Windows.Forms.MenuItem
        Me.comboArac = New System.Windows.Forms.ComboBox
        Me.panel1 = New System.Windows.Forms.Panel
        Me.label9 = New System.Windows.Forms.Label
        Me.textBoxSoforKod = New System.Windows.Forms.TextBox
        Me.textBoxArackod = New System.Windows.Forms.TextBox
        Me.label3 = New System.Windows.Forms.Label
        Me.comboBoxSofor = New System.Windows.Forms.ComboBox
        Me.btnAracaYukle = New System.Windows.Forms.Button
        Me.labelbolge = New System.Windows.Forms.Label
        Me.label1 = New System.Windows.Forms.Label
        Me.comboBoxBolgeler = New System.Windows.Forms.ComboBox
        Me.comboBoxoturumNo = New System.Windows.Forms.ComboBox
        Me.listv_Yuklenmemisler = New System.Windows.Forms.ListView
        Me.columnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader21 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader22 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader25 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader26 = New System.Windows.Forms.ColumnHeader
        Me.tabControl1 = New System.Windows.Forms.TabControl
        Me.tabPage3 = New System.Windows.Forms.TabPage
        Me.panel3 = New System.Windows.Forms.Panel
        Me.label11 = New System.Windows.Forms.Label
        Me.textBoxBolgeYuklenmemisBrutKg = New System.Windows.Forms.TextBox
        Me.label12 = New System.Windows.Forms.Label
        Me.textBoxBolgeYuklenmemisHacim = New System.Windows.Forms.TextBox
        Me.label13 = New System.Windows.Forms.Label
        Me.panel2 = New System.Windows.Forms.Panel
        Me.label7 = New System.Windows.Forms.Label
        Me.label5 = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.textBoxAracYuklenenBrutKg = New System.Windows.Forms.TextBox
        Me.textBoxHacimYuklenenArac = New System.Windows.Forms.TextBox
        Me.textBoxBrutArakKgKapasite = New System.Windows.Forms.TextBox
        Me.label8 = New System.Windows.Forms.Label
        Me.textBoxHacimKapasiteArac = New System.Windows.Forms.TextBox
        Me.label6 = New System.Windows.Forms.Label
        Me.tabPage1 = New System.Windows.Forms.TabPage
        Me.textBoxArananFaturano = New System.Windows.Forms.TextBox
        Me.buttonGuncelle = New System.Windows.Forms.Button
        Me.buttonCikar = New System.Windows.Forms.Button
        Me.buttonEkle = New System.Windows.Forms.Button
        Me.listViewYuklenmisler = New System.Windows.Forms.ListView
        Me.columnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader16 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader17 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader18 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader19 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader20 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader23 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader24 = New System.Windows.Forms.ColumnHeader
        Me.label4 = New System.Windows.Forms.Label
        Me.checkBox1 = New System.Windows.Forms.CheckBox
        Me.panel1.SuspendLayout()
        Me.tabControl1.SuspendLayout()
        Me.tabPage3.SuspendLayout()
        Me.panel3.SuspendLayout()
        Me.panel2.SuspendLayout()
        Me.tabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.menuItem1)
        '
        'menuItem1
        '
        Me.menuItem1.Text = "Ana Menü"
        AddHandler menuItem1.Click, AddressOf Me.menuItem1_Click
        '
        'comboArac
        '
        Me.comboArac.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.comboArac.Location = New System.Drawing.Point(42, 21)
        Me.comboArac.Name = "comboArac"
        Me.comboArac.Size = New System.Drawing.Size(101, 19)
        Me.comboArac.TabIndex = 1
        AddHandler comboArac.SelectedIndexChanged, AddressOf Me.comboArac_SelectedIndexChanged
        '
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.Color.Silver
        Me.panel1.Controls.Add(Me.label9)
        Me.panel1.Controls.Add(Me.textBoxSoforKod)
        Me.panel1.Controls.Add(Me.textBoxArackod)
        Me.panel1.Controls.Add(Me.label3)
        Me.panel1.Controls.Add(Me.comboBoxSofor)
        Me.panel1.Controls.Add(Me.btnAracaYukle)
        Me.panel1.Controls.Add(Me.labelbolge)
        Me.panel1.Controls.Add(Me.label1)
        Me.panel1.Controls.Add(Me.comboBoxBolgeler)
        Me.panel1.Controls.Add(Me.comboBoxoturumNo)
        Me.panel1.Controls.Add(Me.comboArac)
        Me.panel1.Location = New System.Drawing.Point(1, 1)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(238, 108)
        '
        'label9
        '
        Me.label9.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label9.Location = New System.Drawing.Point(3, 64)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(36, 37)
        Me.label9.Text = "Sevk. Bölge"
        AddHandler label9.ParentChanged, AddressOf Me.label9_ParentChanged
        '
        'textBoxSoforKod
        '
        Me.textBoxSoforKod.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBoxSoforKod.Location = New System.Drawing.Point(149, 42)
        Me.textBoxSoforKod.Name = "textBoxSoforKod"
        Me.textBoxSoforKod.ReadOnly = True
        Me.textBoxSoforKod.Size = New System.Drawing.Size(80, 19)
        Me.textBoxSoforKod.TabIndex = 14
        '
        'textBoxArackod
        '
        Me.textBoxArackod.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBoxArackod.Location = New System.Drawing.Point(149, 22)
        Me.textBoxArackod.Name = "textBoxArackod"
        Me.textBoxArackod.ReadOnly = True
        Me.textBoxArackod.Size = New System.Drawing.Size(80, 19)
        Me.textBoxArackod.TabIndex = 14
        '
        'label3
        '
        Me.label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label3.Location = New System.Drawing.Point(4, 43)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(35, 18)
        Me.label3.Text = "Şöför"
        '
        'comboBoxSofor
        '
        Me.comboBoxSofor.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.comboBoxSofor.Location = New System.Drawing.Point(42, 42)
        Me.comboBoxSofor.Name = "comboBoxSofor"
        Me.comboBoxSofor.Size = New System.Drawing.Size(101, 19)
        Me.comboBoxSofor.TabIndex = 11
        AddHandler comboBoxSofor.SelectedIndexChanged, AddressOf Me.comboBoxSofor_SelectedIndexChanged_1
        '
        'btnAracaYukle
        '
        Me.btnAracaYukle.Location = New System.Drawing.Point(150, 85)
        Me.btnAracaYukle.Name = "btnAracaYukle"
        Me.btnAracaYukle.Size = New System.Drawing.Size(80, 20)
        Me.btnAracaYukle.TabIndex = 0
        Me.btnAracaYukle.Text = ">>>"
        AddHandler btnAracaYukle.Click, AddressOf Me.btnYukle_Click
        '
        'labelbolge
        '
        Me.labelbolge.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labelbolge.Location = New System.Drawing.Point(4, 4)
        Me.labelbolge.Name = "labelbolge"
        Me.labelbolge.Size = New System.Drawing.Size(35, 18)
        Me.labelbolge.Text = "Bölge"
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label1.Location = New System.Drawing.Point(4, 22)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(35, 18)
        Me.label1.Text = "Araç"
        '
        'comboBoxBolgeler
        '
        Me.comboBoxBolgeler.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.comboBoxBolgeler.Location = New System.Drawing.Point(42, 63)
        Me.comboBoxBolgeler.Name = "comboBoxBolgeler"
        Me.comboBoxBolgeler.Size = New System.Drawing.Size(187, 19)
        Me.comboBoxBolgeler.TabIndex = 1
        AddHandler comboBoxBolgeler.SelectedIndexChanged, AddressOf Me.comboBolge_SelectedIndexChanged
        '
        'comboBoxoturumNo
        '
        Me.comboBoxoturumNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.comboBoxoturumNo.Location = New System.Drawing.Point(42, 2)
        Me.comboBoxoturumNo.Name = "comboBoxoturumNo"
        Me.comboBoxoturumNo.Size = New System.Drawing.Size(188, 19)
        Me.comboBoxoturumNo.TabIndex = 1
        AddHandler comboBoxoturumNo.SelectedIndexChanged, AddressOf Me.comboBolge_SelectedIndexChanged
        '
        'listv_Yuklenmemisler
        '
        Me.listv_Yuklenmemisler.Columns.Add(Me.columnHeader3)
        Me.listv_Yuklenmemisler.Columns.Add(Me.columnHeader1)
        Me.listv_Yuklenmemisler.Columns.Add(Me.columnHeader2)
        Me.listv_Yuklenmemisler.Columns.Add(Me.columnHeader5)
        Me.listv_Yuklenmemisler.Columns.Add(Me.columnHeader7)
        Me.listv_Yuklenmemisler.Columns.Add(Me.columnHeader6)
        Me.listv_Yuklenmemisler.Columns.Add(Me.columnHeader4)
        Me.listv_Yuklenmemisler.Columns.Add(Me.columnHeader8)
        Me.listv_Yuklenmemisler.Columns.Add(Me.columnHeader9)
        Me.listv_Yuklenmemisler.Columns.Add(Me.columnHeader10)
        Me.listv_Yuklenmemisler.Columns.Add(Me.columnHeader21)
        Me.listv_Yuklenmemisler.Columns.Add(Me.columnHeader22)
        Me.listv_Yuklenmemisler.Columns.Add(Me.columnHeader25)
        Me.listv_Yuklenmemisler.Columns.Add(Me.columnHeader26)
        Me.listv_Yuklenmemisler.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.listv_Yuklenmemisler.FullRowSelect = True
        Me.listv_Yuklenmemisler.Location = New System.Drawing.Point(2, 25)
        Me.listv_Yuklenmemisler.Name = "listv_Yuklenmemisler"
        Me.listv_Yuklenmemisler.Size = New System.Drawing.Size(237, 102)
        Me.listv_Yuklenmemisler.TabIndex = 5
        Me.listv_Yuklenmemisler.View = System.Windows.Forms.View.Details
        '
        'columnHeader3
        '
        Me.columnHeader3.Text = "No"
        Me.columnHeader3.Width = 75
        '
        'columnHeader1
        '
        Me.columnHeader1.Text = "Tarih"
        Me.columnHeader1.Width = 65
        '
        'columnHeader2
        '
        Me.columnHeader2.Text = "Türü"
        Me.columnHeader2.Width = 60
        '
        'columnHeader5
        '
        Me.columnHeader5.Text = "Cari Hesap"
        Me.columnHeader5.Width = 200
        '
        'columnHeader7
        '
        Me.columnHeader7.Text = "Adres"
        Me.columnHeader7.Width = 200
        '
        'columnHeader6
        '
        Me.columnHeader6.Text = "İl-İlçe"
        Me.columnHeader6.Width = 100
        '
        'columnHeader4
        '
        Me.columnHeader4.Text = "Açıklama"
        Me.columnHeader4.Width = 200
        '
        'columnHeader8
        '
        Me.columnHeader8.Text = "Fislogref"
        Me.columnHeader8.Width = 5
        '
        'columnHeader9
        '
        Me.columnHeader9.Text = "Net Kg"
        Me.columnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.columnHeader9.Width = 75
        '
        'columnHeader10
        '
        Me.columnHeader10.Text = "Belge Tutarı"
        Me.columnHeader10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.columnHeader10.Width = 85
        '
        'columnHeader21
        '
        Me.columnHeader21.Text = "Brüt Kg"
        Me.columnHeader21.Width = 60
        '
        'columnHeader22
        '
        Me.columnHeader22.Text = "Hacim"
        Me.columnHeader22.Width = 60
        '
        'columnHeader25
        '
        Me.columnHeader25.Text = "Şb"
        Me.columnHeader25.Width = 200
        '
        'columnHeader26
        '
        Me.columnHeader26.Text = "Sevk Adresi"
        Me.columnHeader26.Width = 400
        '
        'tabControl1
        '
        Me.tabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabControl1.Controls.Add(Me.tabPage3)
        Me.tabControl1.Controls.Add(Me.tabPage1)
        Me.tabControl1.Location = New System.Drawing.Point(0, 21)
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        Me.tabControl1.Size = New System.Drawing.Size(247, 255)
        Me.tabControl1.TabIndex = 7
        '
        'tabPage3
        '
        Me.tabPage3.Controls.Add(Me.panel3)
        Me.tabPage3.Controls.Add(Me.panel2)
        Me.tabPage3.Controls.Add(Me.panel1)
        Me.tabPage3.Location = New System.Drawing.Point(4, 25)
        Me.tabPage3.Name = "tabPage3"
        Me.tabPage3.Size = New System.Drawing.Size(239, 226)
        Me.tabPage3.Text = "Filtre"
        '
        'panel3
        '
        Me.panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.panel3.Controls.Add(Me.label11)
        Me.panel3.Controls.Add(Me.textBoxBolgeYuklenmemisBrutKg)
        Me.panel3.Controls.Add(Me.label12)
        Me.panel3.Controls.Add(Me.textBoxBolgeYuklenmemisHacim)
        Me.panel3.Controls.Add(Me.label13)
        Me.panel3.Location = New System.Drawing.Point(0, 181)
        Me.panel3.Name = "panel3"
        Me.panel3.Size = New System.Drawing.Size(235, 45)
        '
        'label11
        '
        Me.label11.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label11.Location = New System.Drawing.Point(2, 6)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(82, 29)
        Me.label11.Text = "Yüklenmemiş" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Toplamları"
        '
        'textBoxBolgeYuklenmemisBrutKg
        '
        Me.textBoxBolgeYuklenmemisBrutKg.Location = New System.Drawing.Point(147, 23)
        Me.textBoxBolgeYuklenmemisBrutKg.Name = "textBoxBolgeYuklenmemisBrutKg"
        Me.textBoxBolgeYuklenmemisBrutKg.ReadOnly = True
        Me.textBoxBolgeYuklenmemisBrutKg.Size = New System.Drawing.Size(84, 23)
        Me.textBoxBolgeYuklenmemisBrutKg.TabIndex = 15
        '
        'label12
        '
        Me.label12.Location = New System.Drawing.Point(90, 24)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(51, 19)
        Me.label12.Text = "Brüt Kg"
        '
        'textBoxBolgeYuklenmemisHacim
        '
        Me.textBoxBolgeYuklenmemisHacim.Location = New System.Drawing.Point(147, 1)
        Me.textBoxBolgeYuklenmemisHacim.Name = "textBoxBolgeYuklenmemisHacim"
        Me.textBoxBolgeYuklenmemisHacim.ReadOnly = True
        Me.textBoxBolgeYuklenmemisHacim.Size = New System.Drawing.Size(84, 23)
        Me.textBoxBolgeYuklenmemisHacim.TabIndex = 15
        '
        'label13
        '
        Me.label13.Location = New System.Drawing.Point(90, 3)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(41, 19)
        Me.label13.Text = "Hacim"
        '
        'panel2
        '
        Me.panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.panel2.Controls.Add(Me.label7)
        Me.panel2.Controls.Add(Me.label5)
        Me.panel2.Controls.Add(Me.label2)
        Me.panel2.Controls.Add(Me.textBoxAracYuklenenBrutKg)
        Me.panel2.Controls.Add(Me.textBoxHacimYuklenenArac)
        Me.panel2.Controls.Add(Me.textBoxBrutArakKgKapasite)
        Me.panel2.Controls.Add(Me.label8)
        Me.panel2.Controls.Add(Me.textBoxHacimKapasiteArac)
        Me.panel2.Controls.Add(Me.label6)
        Me.panel2.Location = New System.Drawing.Point(0, 112)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(235, 66)
        '
        'label7
        '
        Me.label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label7.Location = New System.Drawing.Point(147, 4)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(59, 16)
        Me.label7.Text = "Yükleme"
        '
        'label5
        '
        Me.label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label5.Location = New System.Drawing.Point(55, 5)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(51, 15)
        Me.label5.Text = "Kapasite"
        '
        'label2
        '
        Me.label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label2.Location = New System.Drawing.Point(3, 4)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(41, 18)
        Me.label2.Text = "Araç"
        '
        'textBoxAracYuklenenBrutKg
        '
        Me.textBoxAracYuklenenBrutKg.Location = New System.Drawing.Point(147, 44)
        Me.textBoxAracYuklenenBrutKg.Name = "textBoxAracYuklenenBrutKg"
        Me.textBoxAracYuklenenBrutKg.ReadOnly = True
        Me.textBoxAracYuklenenBrutKg.Size = New System.Drawing.Size(85, 23)
        Me.textBoxAracYuklenenBrutKg.TabIndex = 15
        '
        'textBoxHacimYuklenenArac
        '
        Me.textBoxHacimYuklenenArac.Location = New System.Drawing.Point(147, 21)
        Me.textBoxHacimYuklenenArac.Name = "textBoxHacimYuklenenArac"
        Me.textBoxHacimYuklenenArac.ReadOnly = True
        Me.textBoxHacimYuklenenArac.Size = New System.Drawing.Size(85, 23)
        Me.textBoxHacimYuklenenArac.TabIndex = 15
        '
        'textBoxBrutArakKgKapasite
        '
        Me.textBoxBrutArakKgKapasite.Location = New System.Drawing.Point(55, 44)
        Me.textBoxBrutArakKgKapasite.Name = "textBoxBrutArakKgKapasite"
        Me.textBoxBrutArakKgKapasite.ReadOnly = True
        Me.textBoxBrutArakKgKapasite.Size = New System.Drawing.Size(87, 23)
        Me.textBoxBrutArakKgKapasite.TabIndex = 15
        '
        'label8
        '
        Me.label8.Location = New System.Drawing.Point(3, 44)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(51, 19)
        Me.label8.Text = "Brüt Kg"
        '
        'textBoxHacimKapasiteArac
        '
        Me.textBoxHacimKapasiteArac.Location = New System.Drawing.Point(55, 21)
        Me.textBoxHacimKapasiteArac.Name = "textBoxHacimKapasiteArac"
        Me.textBoxHacimKapasiteArac.ReadOnly = True
        Me.textBoxHacimKapasiteArac.Size = New System.Drawing.Size(87, 23)
        Me.textBoxHacimKapasiteArac.TabIndex = 15
        '
        'label6
        '
        Me.label6.Location = New System.Drawing.Point(3, 21)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(41, 19)
        Me.label6.Text = "Hacim"
        '
        'tabPage1
        '
        Me.tabPage1.Controls.Add(Me.textBoxArananFaturano)
        Me.tabPage1.Controls.Add(Me.buttonGuncelle)
        Me.tabPage1.Controls.Add(Me.buttonCikar)
        Me.tabPage1.Controls.Add(Me.buttonEkle)
        Me.tabPage1.Controls.Add(Me.listViewYuklenmisler)
        Me.tabPage1.Controls.Add(Me.listv_Yuklenmemisler)
        Me.tabPage1.Controls.Add(Me.label4)
        Me.tabPage1.Controls.Add(Me.checkBox1)
        Me.tabPage1.Location = New System.Drawing.Point(4, 25)
        Me.tabPage1.Name = "tabPage1"
        Me.tabPage1.Size = New System.Drawing.Size(239, 226)
        Me.tabPage1.Text = "Fişler"
        '
        'textBoxArananFaturano
        '
        Me.textBoxArananFaturano.Location = New System.Drawing.Point(139, 3)
        Me.textBoxArananFaturano.Name = "textBoxArananFaturano"
        Me.textBoxArananFaturano.Size = New System.Drawing.Size(98, 23)
        Me.textBoxArananFaturano.TabIndex = 10
        AddHandler textBoxArananFaturano.KeyDown, AddressOf Me.textBoxArananFaturano_KeyDown
        AddHandler textBoxArananFaturano.LostFocus, AddressOf Me.textBoxArananFaturano_LostFocus
        '
        'buttonGuncelle
        '
        Me.buttonGuncelle.Location = New System.Drawing.Point(2, 128)
        Me.buttonGuncelle.Name = "buttonGuncelle"
        Me.buttonGuncelle.Size = New System.Drawing.Size(68, 18)
        Me.buttonGuncelle.TabIndex = 9
        Me.buttonGuncelle.Text = "Güncelle"
        AddHandler buttonGuncelle.Click, AddressOf Me.buttonGuncelle_Click_1
        '
        'buttonCikar
        '
        Me.buttonCikar.Location = New System.Drawing.Point(170, 128)
        Me.buttonCikar.Name = "buttonCikar"
        Me.buttonCikar.Size = New System.Drawing.Size(68, 18)
        Me.buttonCikar.TabIndex = 8
        Me.buttonCikar.Text = "Çıkar"
        AddHandler buttonCikar.Click, AddressOf Me.buttonCikar_Click
        '
        'buttonEkle
        '
        Me.buttonEkle.Location = New System.Drawing.Point(86, 128)
        Me.buttonEkle.Name = "buttonEkle"
        Me.buttonEkle.Size = New System.Drawing.Size(68, 18)
        Me.buttonEkle.TabIndex = 7
        Me.buttonEkle.Text = "Yükle"
        AddHandler buttonEkle.Click, AddressOf Me.buttonEkle_Click
        '
        'listViewYuklenmisler
        '
        Me.listViewYuklenmisler.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.listViewYuklenmisler.Columns.Add(Me.columnHeader11)
        Me.listViewYuklenmisler.Columns.Add(Me.columnHeader12)
        Me.listViewYuklenmisler.Columns.Add(Me.columnHeader13)
        Me.listViewYuklenmisler.Columns.Add(Me.columnHeader14)
        Me.listViewYuklenmisler.Columns.Add(Me.columnHeader15)
        Me.listViewYuklenmisler.Columns.Add(Me.columnHeader16)
        Me.listViewYuklenmisler.Columns.Add(Me.columnHeader17)
        Me.listViewYuklenmisler.Columns.Add(Me.columnHeader18)
        Me.listViewYuklenmisler.Columns.Add(Me.columnHeader19)
        Me.listViewYuklenmisler.Columns.Add(Me.columnHeader20)
        Me.listViewYuklenmisler.Columns.Add(Me.columnHeader23)
        Me.listViewYuklenmisler.Columns.Add(Me.columnHeader24)
        Me.listViewYuklenmisler.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.listViewYuklenmisler.FullRowSelect = True
        Me.listViewYuklenmisler.Location = New System.Drawing.Point(3, 146)
        Me.listViewYuklenmisler.Name = "listViewYuklenmisler"
        Me.listViewYuklenmisler.Size = New System.Drawing.Size(236, 80)
        Me.listViewYuklenmisler.TabIndex = 6
        Me.listViewYuklenmisler.View = System.Windows.Forms.View.Details
        '
        'columnHeader11
        '
        Me.columnHeader11.Text = "No"
        Me.columnHeader11.Width = 85
        '
        'columnHeader12
        '
        Me.columnHeader12.Text = "Tarih"
        Me.columnHeader12.Width = 75
        '
        'columnHeader13
        '
        Me.columnHeader13.Text = "Türü"
        Me.columnHeader13.Width = 60
        '
        'columnHeader14
        '
        Me.columnHeader14.Text = "Cari Hesap"
        Me.columnHeader14.Width = 200
        '
        'columnHeader15
        '
        Me.columnHeader15.Text = "Adres"
        Me.columnHeader15.Width = 200
        '
        'columnHeader16
        '
        Me.columnHeader16.Text = "İl-İlçe"
        Me.columnHeader16.Width = 100
        '
        'columnHeader17
        '
        Me.columnHeader17.Text = "Açıklama"
        Me.columnHeader17.Width = 200
        '
        'columnHeader18
        '
        Me.columnHeader18.Text = "Fislogref"
        Me.columnHeader18.Width = 5
        '
        'columnHeader19
        '
        Me.columnHeader19.Text = "Ağırlık"
        Me.columnHeader19.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.columnHeader19.Width = 75
        '
        'columnHeader20
        '
        Me.columnHeader20.Text = "BelgeTutarı"
        Me.columnHeader20.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.columnHeader20.Width = 85
        '
        'columnHeader23
        '
        Me.columnHeader23.Text = "Brüt Kg"
        Me.columnHeader23.Width = 60
        '
        'columnHeader24
        '
        Me.columnHeader24.Text = "Hacim"
        Me.columnHeader24.Width = 60
        '
        'label4
        '
        Me.label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label4.Location = New System.Drawing.Point(88, 5)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(56, 19)
        Me.label4.Text = "Fatura No"
        '
        'checkBox1
        '
        Me.checkBox1.Checked = True
        Me.checkBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkBox1.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.checkBox1.Location = New System.Drawing.Point(-1, 3)
        Me.checkBox1.Name = "checkBox1"
        Me.checkBox1.Size = New System.Drawing.Size(89, 20)
        Me.checkBox1.TabIndex = 11
        Me.checkBox1.Text = "Tüm Faturalar"
        AddHandler checkBox1.CheckStateChanged, AddressOf Me.checkBox1_CheckStateChanged
        '
        'Frm_AracaYuklemeOturumagoreUrun_KontrolYok
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(250, 279)
        Me.Controls.Add(Me.tabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mainMenu1
        Me.Name = "Frm_AracaYuklemeOturumagoreUrun_KontrolYok"
        Me.Text = "Araca Yükleme"
        AddHandler Load, AddressOf Me.Frm_sayim_filtre_Load
        AddHandler Closing, AddressOf Me.Frm_Yukleme_filtre_Closing
        Me.panel1.ResumeLayout(False)
        Me.tabControl1.ResumeLayout(False)
        Me.tabPage3.ResumeLayout(False)
        Me.panel3.ResumeLayout(False)
        Me.panel2.ResumeLayout(False)
        Me.tabPage1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private comboArac As System.Windows.Forms.ComboBox
    Private panel1 As System.Windows.Forms.Panel
    Private menuItem1 As System.Windows.Forms.MenuItem
    Private label1 As System.Windows.Forms.Label
    Private listv_Yuklenmemisler As System.Windows.Forms.ListView
    Private columnHeader1 As System.Windows.Forms.ColumnHeader
    Private columnHeader2 As System.Windows.Forms.ColumnHeader
    Private columnHeader3 As System.Windows.Forms.ColumnHeader
    Private btnAracaYukle As System.Windows.Forms.Button
    Private columnHeader4 As System.Windows.Forms.ColumnHeader
    Private columnHeader5 As System.Windows.Forms.ColumnHeader
    Private columnHeader7 As System.Windows.Forms.ColumnHeader
    Private columnHeader6 As System.Windows.Forms.ColumnHeader
    Private columnHeader8 As System.Windows.Forms.ColumnHeader
    Private tabControl1 As System.Windows.Forms.TabControl
    Private tabPage1 As System.Windows.Forms.TabPage
    Private columnHeader9 As System.Windows.Forms.ColumnHeader
    Private columnHeader10 As System.Windows.Forms.ColumnHeader
    Private label3 As System.Windows.Forms.Label
    Private comboBoxSofor As System.Windows.Forms.ComboBox
    Private listViewYuklenmisler As System.Windows.Forms.ListView
    Private columnHeader11 As System.Windows.Forms.ColumnHeader
    Private columnHeader12 As System.Windows.Forms.ColumnHeader
    Private columnHeader13 As System.Windows.Forms.ColumnHeader
    Private columnHeader14 As System.Windows.Forms.ColumnHeader
    Private columnHeader15 As System.Windows.Forms.ColumnHeader
    Private columnHeader16 As System.Windows.Forms.ColumnHeader
    Private columnHeader17 As System.Windows.Forms.ColumnHeader
    Private columnHeader18 As System.Windows.Forms.ColumnHeader
    Private columnHeader19 As System.Windows.Forms.ColumnHeader
    Private columnHeader20 As System.Windows.Forms.ColumnHeader
    Private tabPage3 As System.Windows.Forms.TabPage
    Private labelbolge As System.Windows.Forms.Label
    Private comboBoxoturumNo As System.Windows.Forms.ComboBox
    Private textBoxHacimKapasiteArac As System.Windows.Forms.TextBox
    Private label6 As System.Windows.Forms.Label
    Private panel2 As System.Windows.Forms.Panel
    Private label7 As System.Windows.Forms.Label
    Private label5 As System.Windows.Forms.Label
    Private label2 As System.Windows.Forms.Label
    Private textBoxAracYuklenenBrutKg As System.Windows.Forms.TextBox
    Private textBoxHacimYuklenenArac As System.Windows.Forms.TextBox
    Private textBoxBrutArakKgKapasite As System.Windows.Forms.TextBox
    Private label8 As System.Windows.Forms.Label
    Private panel3 As System.Windows.Forms.Panel
    Private label11 As System.Windows.Forms.Label
    Private textBoxBolgeYuklenmemisBrutKg As System.Windows.Forms.TextBox
    Private label12 As System.Windows.Forms.Label
    Private textBoxBolgeYuklenmemisHacim As System.Windows.Forms.TextBox
    Private label13 As System.Windows.Forms.Label
    Private buttonCikar As System.Windows.Forms.Button
    Private buttonEkle As System.Windows.Forms.Button
    Private textBoxSoforKod As System.Windows.Forms.TextBox
    Private textBoxArackod As System.Windows.Forms.TextBox
    Private buttonGuncelle As System.Windows.Forms.Button
    Private columnHeader21 As System.Windows.Forms.ColumnHeader
    Private columnHeader22 As System.Windows.Forms.ColumnHeader
    Private columnHeader23 As System.Windows.Forms.ColumnHeader
    Private columnHeader24 As System.Windows.Forms.ColumnHeader
    Private columnHeader25 As System.Windows.Forms.ColumnHeader
    Private columnHeader26 As System.Windows.Forms.ColumnHeader
    Private textBoxArananFaturano As System.Windows.Forms.TextBox
    Private label4 As System.Windows.Forms.Label
    Private label9 As System.Windows.Forms.Label
    Private comboBoxBolgeler As System.Windows.Forms.ComboBox
    Private checkBox1 As System.Windows.Forms.CheckBox

End Class
