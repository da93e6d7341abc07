<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_UretimLotIslemleri
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.menuItem1 = New System.Windows.Forms.MenuItem
        Me.menuItem2 = New System.Windows.Forms.MenuItem
        Me.tabControl1 = New System.Windows.Forms.TabControl
        Me.tabPage4 = New System.Windows.Forms.TabPage
        Me.numericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.label2 = New System.Windows.Forms.Label
        Me.label11 = New System.Windows.Forms.Label
        Me.label5 = New System.Windows.Forms.Label
        Me.dateTimePickerUretimTarihi = New System.Windows.Forms.DateTimePicker
        Me.dateTimePickerSkt = New System.Windows.Forms.DateTimePicker
        Me.button_Kaydet = New System.Windows.Forms.Button
        Me.textBoxPartiNo = New System.Windows.Forms.TextBox
        Me.label12 = New System.Windows.Forms.Label
        Me.textBox_adet = New System.Windows.Forms.TextBox
        Me.label4 = New System.Windows.Forms.Label
        Me.textBox_koli = New System.Windows.Forms.TextBox
        Me.label3 = New System.Windows.Forms.Label
        Me.listViewUrun = New System.Windows.Forms.ListView
        Me.columnHeader19 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader20 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader25 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader21 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader22 = New System.Windows.Forms.ColumnHeader
        Me.buttonbul = New System.Windows.Forms.Button
        Me.textBox_barkodu = New System.Windows.Forms.TextBox
        Me.label15 = New System.Windows.Forms.Label
        Me.tabPage2 = New System.Windows.Forms.TabPage
        Me.panel2 = New System.Windows.Forms.Panel
        Me.textBoxLotKalan = New System.Windows.Forms.TextBox
        Me.label7 = New System.Windows.Forms.Label
        Me.textBoxLotUretimMiktari = New System.Windows.Forms.TextBox
        Me.label13 = New System.Windows.Forms.Label
        Me.radioButtonLotİptal = New System.Windows.Forms.RadioButton
        Me.radioButtonYerCikar = New System.Windows.Forms.RadioButton
        Me.radioButtonmiktardegistir = New System.Windows.Forms.RadioButton
        Me.buttonLotCikarIptali = New System.Windows.Forms.Button
        Me.buttonLotCikar = New System.Windows.Forms.Button
        Me.textBoxLotEksikMiktar = New System.Windows.Forms.TextBox
        Me.label8 = New System.Windows.Forms.Label
        Me.textBoxLotFazlaMiktar = New System.Windows.Forms.TextBox
        Me.label9 = New System.Windows.Forms.Label
        Me.listViewLotListesi = New System.Windows.Forms.ListView
        Me.columnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader23 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader24 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader26 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.panel1 = New System.Windows.Forms.Panel
        Me.checkBoxDetaylilotara = New System.Windows.Forms.CheckBox
        Me.button1 = New System.Windows.Forms.Button
        Me.textBoxLotBarkod = New System.Windows.Forms.TextBox
        Me.label6 = New System.Windows.Forms.Label
        Me.tabPage1 = New System.Windows.Forms.TabPage
        Me.panel4 = New System.Windows.Forms.Panel
        Me.listViewLotlistesiLotyerlestirme = New System.Windows.Forms.ListView
        Me.columnHeader27 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader28 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader29 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader30 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader31 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader32 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader33 = New System.Windows.Forms.ColumnHeader
        Me.buttonBulLotYerlestir = New System.Windows.Forms.Button
        Me.textBoxLotBarkodYerlestirme = New System.Windows.Forms.TextBox
        Me.label10 = New System.Windows.Forms.Label
        Me.panel3 = New System.Windows.Forms.Panel
        Me.buttonLotYerlestirIptal = New System.Windows.Forms.Button
        Me.buttonkaydetLotyerlestir = New System.Windows.Forms.Button
        Me.buttonAdresTemizle = New System.Windows.Forms.Button
        Me.listViewAdresler = New System.Windows.Forms.ListView
        Me.columnHeader18 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader16 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader17 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.buttonSorgula = New System.Windows.Forms.Button
        Me.comboBoxKat = New System.Windows.Forms.ComboBox
        Me.comboBoxRaf = New System.Windows.Forms.ComboBox
        Me.comboBoxblok = New System.Windows.Forms.ComboBox
        Me.comboBoxBolum = New System.Windows.Forms.ComboBox
        Me.label1 = New System.Windows.Forms.Label
        Me.tabControl1.SuspendLayout()
        Me.tabPage4.SuspendLayout()
        Me.tabPage2.SuspendLayout()
        Me.panel2.SuspendLayout()
        Me.panel1.SuspendLayout()
        Me.tabPage1.SuspendLayout()
        Me.panel4.SuspendLayout()
        Me.panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.menuItem1)
        Me.mainMenu1.MenuItems.Add(Me.menuItem2)
        '
        'menuItem1
        '
        Me.menuItem1.Text = "Ana Menü"
        AddHandler Me.menuItem1.Click, AddressOf Me.menuItem1_Click
        '
        'menuItem2
        '
        Me.menuItem2.Text = "Kapat"
        AddHandler Me.menuItem2.Click, AddressOf Me.menuItem2_Click
        '
        'tabControl1
        '
        Me.tabControl1.Controls.Add(Me.tabPage4)
        Me.tabControl1.Controls.Add(Me.tabPage2)
        Me.tabControl1.Controls.Add(Me.tabPage1)
        Me.tabControl1.Location = New System.Drawing.Point(0, 23)
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        Me.tabControl1.Size = New System.Drawing.Size(240, 245)
        Me.tabControl1.TabIndex = 0
        '
        'tabPage4
        '
        Me.tabPage4.Controls.Add(Me.numericUpDown1)
        Me.tabPage4.Controls.Add(Me.label2)
        Me.tabPage4.Controls.Add(Me.label11)
        Me.tabPage4.Controls.Add(Me.label5)
        Me.tabPage4.Controls.Add(Me.dateTimePickerUretimTarihi)
        Me.tabPage4.Controls.Add(Me.dateTimePickerSkt)
        Me.tabPage4.Controls.Add(Me.button_Kaydet)
        Me.tabPage4.Controls.Add(Me.textBoxPartiNo)
        Me.tabPage4.Controls.Add(Me.label12)
        Me.tabPage4.Controls.Add(Me.textBox_adet)
        Me.tabPage4.Controls.Add(Me.label4)
        Me.tabPage4.Controls.Add(Me.textBox_koli)
        Me.tabPage4.Controls.Add(Me.label3)
        Me.tabPage4.Controls.Add(Me.listViewUrun)
        Me.tabPage4.Controls.Add(Me.buttonbul)
        Me.tabPage4.Controls.Add(Me.textBox_barkodu)
        Me.tabPage4.Controls.Add(Me.label15)
        Me.tabPage4.Location = New System.Drawing.Point(4, 25)
        Me.tabPage4.Name = "tabPage4"
        Me.tabPage4.Size = New System.Drawing.Size(232, 216)
        Me.tabPage4.Text = "Lot Oluşturma"
        '
        'numericUpDown1
        '
        Me.numericUpDown1.Location = New System.Drawing.Point(92, 179)
        Me.numericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericUpDown1.Name = "numericUpDown1"
        Me.numericUpDown1.Size = New System.Drawing.Size(51, 24)
        Me.numericUpDown1.TabIndex = 6
        Me.numericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'label2
        '
        Me.label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label2.Location = New System.Drawing.Point(6, 178)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(91, 31)
        Me.label2.Text = "Oluşturulacak Miktar"
        '
        'label11
        '
        Me.label11.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label11.Location = New System.Drawing.Point(4, 105)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(109, 20)
        Me.label11.Text = "Üretim Tarihi"
        '
        'label5
        '
        Me.label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label5.Location = New System.Drawing.Point(5, 131)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(81, 20)
        Me.label5.Text = "Skt Tarihi"
        '
        'dateTimePickerUretimTarihi
        '
        Me.dateTimePickerUretimTarihi.CalendarFont = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.dateTimePickerUretimTarihi.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.dateTimePickerUretimTarihi.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dateTimePickerUretimTarihi.Location = New System.Drawing.Point(132, 105)
        Me.dateTimePickerUretimTarihi.Name = "dateTimePickerUretimTarihi"
        Me.dateTimePickerUretimTarihi.Size = New System.Drawing.Size(99, 20)
        Me.dateTimePickerUretimTarihi.TabIndex = 5
        '
        'dateTimePickerSkt
        '
        Me.dateTimePickerSkt.CalendarFont = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.dateTimePickerSkt.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.dateTimePickerSkt.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dateTimePickerSkt.Location = New System.Drawing.Point(133, 131)
        Me.dateTimePickerSkt.Name = "dateTimePickerSkt"
        Me.dateTimePickerSkt.Size = New System.Drawing.Size(99, 20)
        Me.dateTimePickerSkt.TabIndex = 5
        '
        'button_Kaydet
        '
        Me.button_Kaydet.Location = New System.Drawing.Point(149, 179)
        Me.button_Kaydet.Name = "button_Kaydet"
        Me.button_Kaydet.Size = New System.Drawing.Size(83, 30)
        Me.button_Kaydet.TabIndex = 7
        Me.button_Kaydet.Text = "Oluştur"
        AddHandler Me.button_Kaydet.Click, AddressOf Me.button_Kaydet_Click_3
        '
        'textBoxPartiNo
        '
        Me.textBoxPartiNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.textBoxPartiNo.ForeColor = System.Drawing.Color.Red
        Me.textBoxPartiNo.Location = New System.Drawing.Point(133, 152)
        Me.textBoxPartiNo.Name = "textBoxPartiNo"
        Me.textBoxPartiNo.Size = New System.Drawing.Size(83, 21)
        Me.textBoxPartiNo.TabIndex = 4
        AddHandler Me.textBoxPartiNo.TextChanged, AddressOf Me.textBox_adet_TextChanged_2
        '
        'label12
        '
        Me.label12.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label12.Location = New System.Drawing.Point(4, 154)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(123, 22)
        Me.label12.Text = "Üretim Parti No"
        '
        'textBox_adet
        '
        Me.textBox_adet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.textBox_adet.ForeColor = System.Drawing.Color.Red
        Me.textBox_adet.Location = New System.Drawing.Point(133, 83)
        Me.textBox_adet.Name = "textBox_adet"
        Me.textBox_adet.Size = New System.Drawing.Size(83, 21)
        Me.textBox_adet.TabIndex = 4
        AddHandler Me.textBox_adet.TextChanged, AddressOf Me.textBox_adet_TextChanged_2
        '
        'label4
        '
        Me.label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label4.Location = New System.Drawing.Point(4, 85)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(67, 22)
        Me.label4.Text = "Ana Miktar"
        '
        'textBox_koli
        '
        Me.textBox_koli.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.textBox_koli.ForeColor = System.Drawing.Color.Red
        Me.textBox_koli.Location = New System.Drawing.Point(133, 61)
        Me.textBox_koli.Name = "textBox_koli"
        Me.textBox_koli.Size = New System.Drawing.Size(83, 21)
        Me.textBox_koli.TabIndex = 3
        AddHandler Me.textBox_koli.TextChanged, AddressOf Me.textBox_koli_TextChanged_2
        '
        'label3
        '
        Me.label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label3.Location = New System.Drawing.Point(4, 64)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(57, 18)
        Me.label3.Text = "2.Brm"
        '
        'listViewUrun
        '
        Me.listViewUrun.Columns.Add(Me.columnHeader19)
        Me.listViewUrun.Columns.Add(Me.columnHeader20)
        Me.listViewUrun.Columns.Add(Me.columnHeader25)
        Me.listViewUrun.Columns.Add(Me.columnHeader21)
        Me.listViewUrun.Columns.Add(Me.columnHeader22)
        Me.listViewUrun.Font = New System.Drawing.Font("Tahoma", 7.5!, System.Drawing.FontStyle.Regular)
        Me.listViewUrun.FullRowSelect = True
        Me.listViewUrun.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.listViewUrun.Location = New System.Drawing.Point(3, 27)
        Me.listViewUrun.Name = "listViewUrun"
        Me.listViewUrun.Size = New System.Drawing.Size(232, 34)
        Me.listViewUrun.TabIndex = 2
        Me.listViewUrun.View = System.Windows.Forms.View.Details
        '
        'columnHeader19
        '
        Me.columnHeader19.Text = ""
        Me.columnHeader19.Width = 1
        '
        'columnHeader20
        '
        Me.columnHeader20.Text = "Ürün"
        Me.columnHeader20.Width = 250
        '
        'columnHeader25
        '
        Me.columnHeader25.Text = "Barkod"
        Me.columnHeader25.Width = 50
        '
        'columnHeader21
        '
        Me.columnHeader21.Text = "Carpan"
        Me.columnHeader21.Width = 60
        '
        'columnHeader22
        '
        Me.columnHeader22.Text = "Birim"
        Me.columnHeader22.Width = 60
        '
        'buttonbul
        '
        Me.buttonbul.Location = New System.Drawing.Point(209, 4)
        Me.buttonbul.Name = "buttonbul"
        Me.buttonbul.Size = New System.Drawing.Size(26, 19)
        Me.buttonbul.TabIndex = 1
        Me.buttonbul.Text = "Bul"
        AddHandler Me.buttonbul.Click, AddressOf Me.buttonbul_Click
        '
        'textBox_barkodu
        '
        Me.textBox_barkodu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.textBox_barkodu.ForeColor = System.Drawing.Color.Black
        Me.textBox_barkodu.Location = New System.Drawing.Point(51, 3)
        Me.textBox_barkodu.Name = "textBox_barkodu"
        Me.textBox_barkodu.Size = New System.Drawing.Size(157, 21)
        Me.textBox_barkodu.TabIndex = 0
        '
        'label15
        '
        Me.label15.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label15.Location = New System.Drawing.Point(3, 6)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(44, 18)
        Me.label15.Text = "Barkod"
        '
        'tabPage2
        '
        Me.tabPage2.Controls.Add(Me.panel2)
        Me.tabPage2.Controls.Add(Me.listViewLotListesi)
        Me.tabPage2.Controls.Add(Me.panel1)
        Me.tabPage2.Location = New System.Drawing.Point(4, 25)
        Me.tabPage2.Name = "tabPage2"
        Me.tabPage2.Size = New System.Drawing.Size(232, 216)
        Me.tabPage2.Text = "Ürün Lot Çıkar Ve İptal."
        '
        'panel2
        '
        Me.panel2.BackColor = System.Drawing.Color.Silver
        Me.panel2.Controls.Add(Me.textBoxLotKalan)
        Me.panel2.Controls.Add(Me.label7)
        Me.panel2.Controls.Add(Me.textBoxLotUretimMiktari)
        Me.panel2.Controls.Add(Me.label13)
        Me.panel2.Controls.Add(Me.radioButtonLotİptal)
        Me.panel2.Controls.Add(Me.radioButtonYerCikar)
        Me.panel2.Controls.Add(Me.radioButtonmiktardegistir)
        Me.panel2.Controls.Add(Me.buttonLotCikarIptali)
        Me.panel2.Controls.Add(Me.buttonLotCikar)
        Me.panel2.Controls.Add(Me.textBoxLotEksikMiktar)
        Me.panel2.Controls.Add(Me.label8)
        Me.panel2.Controls.Add(Me.textBoxLotFazlaMiktar)
        Me.panel2.Controls.Add(Me.label9)
        Me.panel2.Location = New System.Drawing.Point(0, 106)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(240, 108)
        '
        'textBoxLotKalan
        '
        Me.textBoxLotKalan.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.textBoxLotKalan.ForeColor = System.Drawing.Color.Red
        Me.textBoxLotKalan.Location = New System.Drawing.Point(65, 83)
        Me.textBoxLotKalan.Name = "textBoxLotKalan"
        Me.textBoxLotKalan.ReadOnly = True
        Me.textBoxLotKalan.Size = New System.Drawing.Size(64, 21)
        Me.textBoxLotKalan.TabIndex = 12
        '
        'label7
        '
        Me.label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label7.Location = New System.Drawing.Point(3, 84)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(81, 19)
        Me.label7.Text = "Kalan Miktar"
        '
        'textBoxLotUretimMiktari
        '
        Me.textBoxLotUretimMiktari.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.textBoxLotUretimMiktari.ForeColor = System.Drawing.Color.Red
        Me.textBoxLotUretimMiktari.Location = New System.Drawing.Point(65, 61)
        Me.textBoxLotUretimMiktari.Name = "textBoxLotUretimMiktari"
        Me.textBoxLotUretimMiktari.ReadOnly = True
        Me.textBoxLotUretimMiktari.Size = New System.Drawing.Size(64, 21)
        Me.textBoxLotUretimMiktari.TabIndex = 11
        '
        'label13
        '
        Me.label13.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label13.Location = New System.Drawing.Point(3, 63)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(81, 19)
        Me.label13.Text = "Üretim Mikt."
        '
        'radioButtonLotİptal
        '
        Me.radioButtonLotİptal.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.radioButtonLotİptal.Location = New System.Drawing.Point(6, 42)
        Me.radioButtonLotİptal.Name = "radioButtonLotİptal"
        Me.radioButtonLotİptal.Size = New System.Drawing.Size(107, 20)
        Me.radioButtonLotİptal.TabIndex = 2
        Me.radioButtonLotİptal.TabStop = False
        Me.radioButtonLotİptal.Text = "İptal Et"
        '
        'radioButtonYerCikar
        '
        Me.radioButtonYerCikar.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.radioButtonYerCikar.Location = New System.Drawing.Point(6, 22)
        Me.radioButtonYerCikar.Name = "radioButtonYerCikar"
        Me.radioButtonYerCikar.Size = New System.Drawing.Size(103, 20)
        Me.radioButtonYerCikar.TabIndex = 1
        Me.radioButtonYerCikar.TabStop = False
        Me.radioButtonYerCikar.Text = "Yerleşmemişe Al"
        '
        'radioButtonmiktardegistir
        '
        Me.radioButtonmiktardegistir.Checked = True
        Me.radioButtonmiktardegistir.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.radioButtonmiktardegistir.Location = New System.Drawing.Point(6, 1)
        Me.radioButtonmiktardegistir.Name = "radioButtonmiktardegistir"
        Me.radioButtonmiktardegistir.Size = New System.Drawing.Size(97, 20)
        Me.radioButtonmiktardegistir.TabIndex = 0
        Me.radioButtonmiktardegistir.Text = "Miktar Değiştir"
        '
        'buttonLotCikarIptali
        '
        Me.buttonLotCikarIptali.Location = New System.Drawing.Point(192, 73)
        Me.buttonLotCikarIptali.Name = "buttonLotCikarIptali"
        Me.buttonLotCikarIptali.Size = New System.Drawing.Size(37, 32)
        Me.buttonLotCikarIptali.TabIndex = 6
        Me.buttonLotCikarIptali.Text = "İptal"
        AddHandler Me.buttonLotCikarIptali.Click, AddressOf Me.buttonLotCikarIptali_Click
        '
        'buttonLotCikar
        '
        Me.buttonLotCikar.Location = New System.Drawing.Point(132, 74)
        Me.buttonLotCikar.Name = "buttonLotCikar"
        Me.buttonLotCikar.Size = New System.Drawing.Size(60, 32)
        Me.buttonLotCikar.TabIndex = 5
        Me.buttonLotCikar.Text = "Kaydet"
        AddHandler Me.buttonLotCikar.Click, AddressOf Me.button5_Click
        '
        'textBoxLotEksikMiktar
        '
        Me.textBoxLotEksikMiktar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.textBoxLotEksikMiktar.ForeColor = System.Drawing.Color.Red
        Me.textBoxLotEksikMiktar.Location = New System.Drawing.Point(153, 27)
        Me.textBoxLotEksikMiktar.Name = "textBoxLotEksikMiktar"
        Me.textBoxLotEksikMiktar.Size = New System.Drawing.Size(64, 21)
        Me.textBoxLotEksikMiktar.TabIndex = 4
        AddHandler Me.textBoxLotEksikMiktar.TextChanged, AddressOf Me.textBoxLotcikarBirim1_TextChanged
        '
        'label8
        '
        Me.label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label8.Location = New System.Drawing.Point(108, 26)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(67, 22)
        Me.label8.Text = "Eksik"
        '
        'textBoxLotFazlaMiktar
        '
        Me.textBoxLotFazlaMiktar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.textBoxLotFazlaMiktar.ForeColor = System.Drawing.Color.Red
        Me.textBoxLotFazlaMiktar.Location = New System.Drawing.Point(153, 5)
        Me.textBoxLotFazlaMiktar.Name = "textBoxLotFazlaMiktar"
        Me.textBoxLotFazlaMiktar.Size = New System.Drawing.Size(64, 21)
        Me.textBoxLotFazlaMiktar.TabIndex = 3
        AddHandler Me.textBoxLotFazlaMiktar.TextChanged, AddressOf Me.textBoxLotcikarbirim2_TextChanged
        '
        'label9
        '
        Me.label9.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label9.Location = New System.Drawing.Point(108, 5)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(57, 18)
        Me.label9.Text = "Fazla"
        '
        'listViewLotListesi
        '
        Me.listViewLotListesi.Columns.Add(Me.columnHeader6)
        Me.listViewLotListesi.Columns.Add(Me.columnHeader7)
        Me.listViewLotListesi.Columns.Add(Me.columnHeader8)
        Me.listViewLotListesi.Columns.Add(Me.columnHeader10)
        Me.listViewLotListesi.Columns.Add(Me.columnHeader23)
        Me.listViewLotListesi.Columns.Add(Me.columnHeader24)
        Me.listViewLotListesi.Columns.Add(Me.columnHeader26)
        Me.listViewLotListesi.Columns.Add(Me.columnHeader1)
        Me.listViewLotListesi.Columns.Add(Me.columnHeader2)
        Me.listViewLotListesi.Font = New System.Drawing.Font("Tahoma", 7.5!, System.Drawing.FontStyle.Regular)
        Me.listViewLotListesi.FullRowSelect = True
        Me.listViewLotListesi.Location = New System.Drawing.Point(0, 41)
        Me.listViewLotListesi.Name = "listViewLotListesi"
        Me.listViewLotListesi.Size = New System.Drawing.Size(236, 66)
        Me.listViewLotListesi.TabIndex = 0
        Me.listViewLotListesi.View = System.Windows.Forms.View.Details
        AddHandler Me.listViewLotListesi.SelectedIndexChanged, AddressOf Me.listViewLotListesi_SelectedIndexChanged
        '
        'columnHeader6
        '
        Me.columnHeader6.Text = "Lot No"
        Me.columnHeader6.Width = 61
        '
        'columnHeader7
        '
        Me.columnHeader7.Text = "Ürün"
        Me.columnHeader7.Width = 150
        '
        'columnHeader8
        '
        Me.columnHeader8.Text = "Stok Miktarı"
        Me.columnHeader8.Width = 85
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
        'columnHeader24
        '
        Me.columnHeader24.Text = "Birim 2 Çarpanı"
        Me.columnHeader24.Width = 60
        '
        'columnHeader26
        '
        Me.columnHeader26.Text = "Id"
        Me.columnHeader26.Width = 60
        '
        'columnHeader1
        '
        Me.columnHeader1.Text = "Ürün Kodu"
        Me.columnHeader1.Width = 60
        '
        'columnHeader2
        '
        Me.columnHeader2.Text = "Üretim Miktarı"
        Me.columnHeader2.Width = 60
        '
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.panel1.Controls.Add(Me.checkBoxDetaylilotara)
        Me.panel1.Controls.Add(Me.button1)
        Me.panel1.Controls.Add(Me.textBoxLotBarkod)
        Me.panel1.Controls.Add(Me.label6)
        Me.panel1.Location = New System.Drawing.Point(1, 3)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(236, 52)
        '
        'checkBoxDetaylilotara
        '
        Me.checkBoxDetaylilotara.Location = New System.Drawing.Point(67, 23)
        Me.checkBoxDetaylilotara.Name = "checkBoxDetaylilotara"
        Me.checkBoxDetaylilotara.Size = New System.Drawing.Size(165, 20)
        Me.checkBoxDetaylilotara.TabIndex = 3
        Me.checkBoxDetaylilotara.Text = "Detaylı Lot Arama"
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(207, 3)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(26, 19)
        Me.button1.TabIndex = 1
        Me.button1.Text = "Bul"
        AddHandler Me.button1.Click, AddressOf Me.button1_Click
        '
        'textBoxLotBarkod
        '
        Me.textBoxLotBarkod.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.textBoxLotBarkod.ForeColor = System.Drawing.Color.Black
        Me.textBoxLotBarkod.Location = New System.Drawing.Point(67, 2)
        Me.textBoxLotBarkod.Name = "textBoxLotBarkod"
        Me.textBoxLotBarkod.Size = New System.Drawing.Size(139, 21)
        Me.textBoxLotBarkod.TabIndex = 0
        '
        'label6
        '
        Me.label6.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label6.Location = New System.Drawing.Point(1, 2)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(71, 25)
        Me.label6.Text = "Lot Barkodu" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Veya Adres" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'tabPage1
        '
        Me.tabPage1.Controls.Add(Me.panel4)
        Me.tabPage1.Controls.Add(Me.panel3)
        Me.tabPage1.Location = New System.Drawing.Point(4, 25)
        Me.tabPage1.Name = "tabPage1"
        Me.tabPage1.Size = New System.Drawing.Size(232, 216)
        Me.tabPage1.Text = "Lot Yerleştirme"
        '
        'panel4
        '
        Me.panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.panel4.Controls.Add(Me.listViewLotlistesiLotyerlestirme)
        Me.panel4.Controls.Add(Me.buttonBulLotYerlestir)
        Me.panel4.Controls.Add(Me.textBoxLotBarkodYerlestirme)
        Me.panel4.Controls.Add(Me.label10)
        Me.panel4.Location = New System.Drawing.Point(1, 0)
        Me.panel4.Name = "panel4"
        Me.panel4.Size = New System.Drawing.Size(236, 83)
        '
        'listViewLotlistesiLotyerlestirme
        '
        Me.listViewLotlistesiLotyerlestirme.Columns.Add(Me.columnHeader27)
        Me.listViewLotlistesiLotyerlestirme.Columns.Add(Me.columnHeader28)
        Me.listViewLotlistesiLotyerlestirme.Columns.Add(Me.columnHeader29)
        Me.listViewLotlistesiLotyerlestirme.Columns.Add(Me.columnHeader30)
        Me.listViewLotlistesiLotyerlestirme.Columns.Add(Me.columnHeader31)
        Me.listViewLotlistesiLotyerlestirme.Columns.Add(Me.columnHeader32)
        Me.listViewLotlistesiLotyerlestirme.Columns.Add(Me.columnHeader33)
        Me.listViewLotlistesiLotyerlestirme.Font = New System.Drawing.Font("Tahoma", 7.5!, System.Drawing.FontStyle.Regular)
        Me.listViewLotlistesiLotyerlestirme.FullRowSelect = True
        Me.listViewLotlistesiLotyerlestirme.Location = New System.Drawing.Point(2, 28)
        Me.listViewLotlistesiLotyerlestirme.Name = "listViewLotlistesiLotyerlestirme"
        Me.listViewLotlistesiLotyerlestirme.Size = New System.Drawing.Size(236, 58)
        Me.listViewLotlistesiLotyerlestirme.TabIndex = 2
        Me.listViewLotlistesiLotyerlestirme.View = System.Windows.Forms.View.Details
        '
        'columnHeader27
        '
        Me.columnHeader27.Text = "Lot No"
        Me.columnHeader27.Width = 61
        '
        'columnHeader28
        '
        Me.columnHeader28.Text = "Ürün"
        Me.columnHeader28.Width = 150
        '
        'columnHeader29
        '
        Me.columnHeader29.Text = "Miktar"
        Me.columnHeader29.Width = 85
        '
        'columnHeader30
        '
        Me.columnHeader30.Text = "Adres"
        Me.columnHeader30.Width = 100
        '
        'columnHeader31
        '
        Me.columnHeader31.Text = "Birim2"
        Me.columnHeader31.Width = 60
        '
        'columnHeader32
        '
        Me.columnHeader32.Text = "Birim 2 Çarpanı"
        Me.columnHeader32.Width = 60
        '
        'columnHeader33
        '
        Me.columnHeader33.Text = "Id"
        Me.columnHeader33.Width = 60
        '
        'buttonBulLotYerlestir
        '
        Me.buttonBulLotYerlestir.Location = New System.Drawing.Point(206, 3)
        Me.buttonBulLotYerlestir.Name = "buttonBulLotYerlestir"
        Me.buttonBulLotYerlestir.Size = New System.Drawing.Size(27, 21)
        Me.buttonBulLotYerlestir.TabIndex = 1
        Me.buttonBulLotYerlestir.Text = "Bul"
        AddHandler Me.buttonBulLotYerlestir.Click, AddressOf Me.buttonBulLotYerlestir_Click
        '
        'textBoxLotBarkodYerlestirme
        '
        Me.textBoxLotBarkodYerlestirme.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.textBoxLotBarkodYerlestirme.ForeColor = System.Drawing.Color.Black
        Me.textBoxLotBarkodYerlestirme.Location = New System.Drawing.Point(62, 3)
        Me.textBoxLotBarkodYerlestirme.Name = "textBoxLotBarkodYerlestirme"
        Me.textBoxLotBarkodYerlestirme.Size = New System.Drawing.Size(139, 21)
        Me.textBoxLotBarkodYerlestirme.TabIndex = 0
        '
        'label10
        '
        Me.label10.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label10.Location = New System.Drawing.Point(1, 2)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(71, 25)
        Me.label10.Text = "Lot Barkodu" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Veya Adres" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'panel3
        '
        Me.panel3.BackColor = System.Drawing.Color.Silver
        Me.panel3.Controls.Add(Me.buttonLotYerlestirIptal)
        Me.panel3.Controls.Add(Me.buttonkaydetLotyerlestir)
        Me.panel3.Controls.Add(Me.buttonAdresTemizle)
        Me.panel3.Controls.Add(Me.listViewAdresler)
        Me.panel3.Controls.Add(Me.buttonSorgula)
        Me.panel3.Controls.Add(Me.comboBoxKat)
        Me.panel3.Controls.Add(Me.comboBoxRaf)
        Me.panel3.Controls.Add(Me.comboBoxblok)
        Me.panel3.Controls.Add(Me.comboBoxBolum)
        Me.panel3.Controls.Add(Me.label1)
        Me.panel3.Location = New System.Drawing.Point(-3, 83)
        Me.panel3.Name = "panel3"
        Me.panel3.Size = New System.Drawing.Size(240, 153)
        '
        'buttonLotYerlestirIptal
        '
        Me.buttonLotYerlestirIptal.Location = New System.Drawing.Point(152, 113)
        Me.buttonLotYerlestirIptal.Name = "buttonLotYerlestirIptal"
        Me.buttonLotYerlestirIptal.Size = New System.Drawing.Size(84, 21)
        Me.buttonLotYerlestirIptal.TabIndex = 6
        Me.buttonLotYerlestirIptal.Text = "İptal"
        '
        'buttonkaydetLotyerlestir
        '
        Me.buttonkaydetLotyerlestir.Location = New System.Drawing.Point(54, 113)
        Me.buttonkaydetLotyerlestir.Name = "buttonkaydetLotyerlestir"
        Me.buttonkaydetLotyerlestir.Size = New System.Drawing.Size(92, 21)
        Me.buttonkaydetLotyerlestir.TabIndex = 5
        Me.buttonkaydetLotyerlestir.Text = "Kaydet"
        AddHandler Me.buttonkaydetLotyerlestir.Click, AddressOf Me.buttonkaydetLotyerlestir_Click
        '
        'buttonAdresTemizle
        '
        Me.buttonAdresTemizle.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.buttonAdresTemizle.Location = New System.Drawing.Point(205, 23)
        Me.buttonAdresTemizle.Name = "buttonAdresTemizle"
        Me.buttonAdresTemizle.Size = New System.Drawing.Size(29, 20)
        Me.buttonAdresTemizle.TabIndex = 4
        Me.buttonAdresTemizle.Text = "Yeni"
        AddHandler Me.buttonAdresTemizle.Click, AddressOf Me.buttonAdresTemizle_Click
        '
        'listViewAdresler
        '
        Me.listViewAdresler.Columns.Add(Me.columnHeader18)
        Me.listViewAdresler.Columns.Add(Me.columnHeader9)
        Me.listViewAdresler.Columns.Add(Me.columnHeader13)
        Me.listViewAdresler.Columns.Add(Me.columnHeader16)
        Me.listViewAdresler.Columns.Add(Me.columnHeader17)
        Me.listViewAdresler.Columns.Add(Me.columnHeader14)
        Me.listViewAdresler.Columns.Add(Me.columnHeader15)
        Me.listViewAdresler.Font = New System.Drawing.Font("Tahoma", 7.5!, System.Drawing.FontStyle.Regular)
        Me.listViewAdresler.FullRowSelect = True
        Me.listViewAdresler.Location = New System.Drawing.Point(2, 45)
        Me.listViewAdresler.Name = "listViewAdresler"
        Me.listViewAdresler.Size = New System.Drawing.Size(233, 62)
        Me.listViewAdresler.TabIndex = 39
        Me.listViewAdresler.View = System.Windows.Forms.View.Details
        '
        'columnHeader18
        '
        Me.columnHeader18.Text = ""
        Me.columnHeader18.Width = 1
        '
        'columnHeader9
        '
        Me.columnHeader9.Text = "Bölüm"
        Me.columnHeader9.Width = 50
        '
        'columnHeader13
        '
        Me.columnHeader13.Text = "Blok"
        Me.columnHeader13.Width = 50
        '
        'columnHeader16
        '
        Me.columnHeader16.Text = "Raf"
        Me.columnHeader16.Width = 50
        '
        'columnHeader17
        '
        Me.columnHeader17.Text = "Kat"
        Me.columnHeader17.Width = 50
        '
        'columnHeader14
        '
        Me.columnHeader14.Text = "Hacim"
        Me.columnHeader14.Width = 61
        '
        'columnHeader15
        '
        Me.columnHeader15.Text = "Miktar"
        Me.columnHeader15.Width = 50
        '
        'buttonSorgula
        '
        Me.buttonSorgula.Location = New System.Drawing.Point(4, 21)
        Me.buttonSorgula.Name = "buttonSorgula"
        Me.buttonSorgula.Size = New System.Drawing.Size(54, 22)
        Me.buttonSorgula.TabIndex = 35
        Me.buttonSorgula.Text = "Sorgula"
        AddHandler Me.buttonSorgula.Click, AddressOf Me.buttonSorgula_Click_1
        '
        'comboBoxKat
        '
        Me.comboBoxKat.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.comboBoxKat.Location = New System.Drawing.Point(149, 23)
        Me.comboBoxKat.Name = "comboBoxKat"
        Me.comboBoxKat.Size = New System.Drawing.Size(55, 19)
        Me.comboBoxKat.TabIndex = 3
        AddHandler Me.comboBoxKat.SelectedIndexChanged, AddressOf Me.comboBoxKat_SelectedIndexChanged
        '
        'comboBoxRaf
        '
        Me.comboBoxRaf.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.comboBoxRaf.Location = New System.Drawing.Point(61, 23)
        Me.comboBoxRaf.Name = "comboBoxRaf"
        Me.comboBoxRaf.Size = New System.Drawing.Size(86, 19)
        Me.comboBoxRaf.TabIndex = 2
        AddHandler Me.comboBoxRaf.SelectedIndexChanged, AddressOf Me.comboBoxRaf_SelectedIndexChanged
        '
        'comboBoxblok
        '
        Me.comboBoxblok.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.comboBoxblok.Location = New System.Drawing.Point(149, 2)
        Me.comboBoxblok.Name = "comboBoxblok"
        Me.comboBoxblok.Size = New System.Drawing.Size(85, 19)
        Me.comboBoxblok.TabIndex = 1
        AddHandler Me.comboBoxblok.SelectedIndexChanged, AddressOf Me.comboBoxblok_SelectedIndexChanged
        '
        'comboBoxBolum
        '
        Me.comboBoxBolum.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.comboBoxBolum.Location = New System.Drawing.Point(61, 2)
        Me.comboBoxBolum.Name = "comboBoxBolum"
        Me.comboBoxBolum.Size = New System.Drawing.Size(86, 19)
        Me.comboBoxBolum.TabIndex = 0
        AddHandler Me.comboBoxBolum.SelectedIndexChanged, AddressOf Me.comboBoxBolum_SelectedIndexChanged
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label1.Location = New System.Drawing.Point(3, 3)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(42, 17)
        Me.label1.Text = "Adres"
        '
        'Frm_UretimLotIslemleri
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.tabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "Frm_UretimLotIslemleri"
        Me.Text = "Üretim Lotlama Ve Yerleştirme"
        AddHandler Me.Load, AddressOf Me.Frm_UrunYerlestirme_Load
        Me.tabControl1.ResumeLayout(False)
        Me.tabPage4.ResumeLayout(False)
        Me.tabPage2.ResumeLayout(False)
        Me.panel2.ResumeLayout(False)
        Me.panel1.ResumeLayout(False)
        Me.tabPage1.ResumeLayout(False)
        Me.panel4.ResumeLayout(False)
        Me.panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private menuItem1 As System.Windows.Forms.MenuItem
    Private menuItem2 As System.Windows.Forms.MenuItem
    Private tabControl1 As System.Windows.Forms.TabControl
    Private tabPage1 As System.Windows.Forms.TabPage
    Private panel3 As System.Windows.Forms.Panel
    Private buttonSorgula As System.Windows.Forms.Button
    Private comboBoxKat As System.Windows.Forms.ComboBox
    Private comboBoxRaf As System.Windows.Forms.ComboBox
    Private comboBoxblok As System.Windows.Forms.ComboBox
    Private comboBoxBolum As System.Windows.Forms.ComboBox
    Private label1 As System.Windows.Forms.Label
    Private tabPage2 As System.Windows.Forms.TabPage
    Private listViewLotListesi As System.Windows.Forms.ListView
    Private columnHeader6 As System.Windows.Forms.ColumnHeader
    Private columnHeader7 As System.Windows.Forms.ColumnHeader
    Private columnHeader8 As System.Windows.Forms.ColumnHeader
    Private columnHeader10 As System.Windows.Forms.ColumnHeader
    Private panel1 As System.Windows.Forms.Panel
    Private button1 As System.Windows.Forms.Button
    Private textBoxLotBarkod As System.Windows.Forms.TextBox
    Private label6 As System.Windows.Forms.Label
    Private panel2 As System.Windows.Forms.Panel
    Private buttonLotCikarIptali As System.Windows.Forms.Button
    Private buttonLotCikar As System.Windows.Forms.Button
    Private textBoxLotEksikMiktar As System.Windows.Forms.TextBox
    Private label8 As System.Windows.Forms.Label
    Private textBoxLotFazlaMiktar As System.Windows.Forms.TextBox
    Private label9 As System.Windows.Forms.Label
    Private radioButtonYerCikar As System.Windows.Forms.RadioButton
    Private radioButtonmiktardegistir As System.Windows.Forms.RadioButton
    Private radioButtonLotİptal As System.Windows.Forms.RadioButton
    Private listViewAdresler As System.Windows.Forms.ListView
    Private columnHeader9 As System.Windows.Forms.ColumnHeader
    Private columnHeader14 As System.Windows.Forms.ColumnHeader
    Private columnHeader15 As System.Windows.Forms.ColumnHeader
    Private columnHeader18 As System.Windows.Forms.ColumnHeader
    Private columnHeader13 As System.Windows.Forms.ColumnHeader
    Private columnHeader16 As System.Windows.Forms.ColumnHeader
    Private columnHeader17 As System.Windows.Forms.ColumnHeader
    Private buttonAdresTemizle As System.Windows.Forms.Button
    Private columnHeader23 As System.Windows.Forms.ColumnHeader
    Private columnHeader24 As System.Windows.Forms.ColumnHeader
    Private columnHeader26 As System.Windows.Forms.ColumnHeader
    Private tabPage4 As System.Windows.Forms.TabPage
    Private label5 As System.Windows.Forms.Label
    Private dateTimePickerSkt As System.Windows.Forms.DateTimePicker
    Private button_Kaydet As System.Windows.Forms.Button
    Private textBox_adet As System.Windows.Forms.TextBox
    Private label4 As System.Windows.Forms.Label
    Private textBox_koli As System.Windows.Forms.TextBox
    Private label3 As System.Windows.Forms.Label
    Private listViewUrun As System.Windows.Forms.ListView
    Private columnHeader19 As System.Windows.Forms.ColumnHeader
    Private columnHeader20 As System.Windows.Forms.ColumnHeader
    Private columnHeader25 As System.Windows.Forms.ColumnHeader
    Private columnHeader21 As System.Windows.Forms.ColumnHeader
    Private columnHeader22 As System.Windows.Forms.ColumnHeader
    Private buttonbul As System.Windows.Forms.Button
    Private textBox_barkodu As System.Windows.Forms.TextBox
    Private label15 As System.Windows.Forms.Label
    Private panel4 As System.Windows.Forms.Panel
    Private listViewLotlistesiLotyerlestirme As System.Windows.Forms.ListView
    Private columnHeader27 As System.Windows.Forms.ColumnHeader
    Private columnHeader28 As System.Windows.Forms.ColumnHeader
    Private columnHeader29 As System.Windows.Forms.ColumnHeader
    Private columnHeader30 As System.Windows.Forms.ColumnHeader
    Private columnHeader31 As System.Windows.Forms.ColumnHeader
    Private columnHeader32 As System.Windows.Forms.ColumnHeader
    Private columnHeader33 As System.Windows.Forms.ColumnHeader
    Private buttonBulLotYerlestir As System.Windows.Forms.Button
    Private textBoxLotBarkodYerlestirme As System.Windows.Forms.TextBox
    Private label10 As System.Windows.Forms.Label
    Private buttonLotYerlestirIptal As System.Windows.Forms.Button
    Private buttonkaydetLotyerlestir As System.Windows.Forms.Button
    Private columnHeader1 As System.Windows.Forms.ColumnHeader
    Private label2 As System.Windows.Forms.Label
    Private numericUpDown1 As System.Windows.Forms.NumericUpDown
    Private label11 As System.Windows.Forms.Label
    Private dateTimePickerUretimTarihi As System.Windows.Forms.DateTimePicker
    Private textBoxPartiNo As System.Windows.Forms.TextBox
    Private label12 As System.Windows.Forms.Label
    Private checkBoxDetaylilotara As System.Windows.Forms.CheckBox
    Private textBoxLotKalan As System.Windows.Forms.TextBox
    Private label7 As System.Windows.Forms.Label
    Private textBoxLotUretimMiktari As System.Windows.Forms.TextBox
    Private label13 As System.Windows.Forms.Label
    Private columnHeader2 As System.Windows.Forms.ColumnHeader
End Class
