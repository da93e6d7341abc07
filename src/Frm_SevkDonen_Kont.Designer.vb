Partial Public Class Frm_SevkDonen_Kont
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
    Private components As System.ComponentModel.IContainer = Nothing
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
    Private text_bilgino As System.Windows.Forms.TextBox
    Private label7 As System.Windows.Forms.Label
    Private label8 As System.Windows.Forms.Label
    Private dateTime_bilgitarih As System.Windows.Forms.DateTimePicker
    Private label9 As System.Windows.Forms.Label
    Private panel5 As System.Windows.Forms.Panel
    Private textBox_adet As System.Windows.Forms.TextBox
    Private label11 As System.Windows.Forms.Label
    Private textBox_koli As System.Windows.Forms.TextBox
    Private label12 As System.Windows.Forms.Label
    Private panel6 As System.Windows.Forms.Panel
    Private label13 As System.Windows.Forms.Label
    Private panel7 As System.Windows.Forms.Panel
    Private button3 As System.Windows.Forms.Button
    Private textBox_adi As System.Windows.Forms.TextBox
    Private label14 As System.Windows.Forms.Label
    Private textBox_barkod As System.Windows.Forms.TextBox
    Private label15 As System.Windows.Forms.Label
    Private textBox_bilgicari As System.Windows.Forms.TextBox
    Private label2 As System.Windows.Forms.Label
    Private buttonKaydet As System.Windows.Forms.Button
    Private textBox_Kodu As System.Windows.Forms.TextBox
    Private label3 As System.Windows.Forms.Label
    Private buttonSeciliKontrol As System.Windows.Forms.Button
    Private textBoxNeden As System.Windows.Forms.TextBox
    Private label1 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.menuItem3 = New System.Windows.Forms.MenuItem
        Me.menuItem4 = New System.Windows.Forms.MenuItem
        Me.ınputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.dataGrid_URUN = New System.Windows.Forms.DataGrid
        Me.tabControl1 = New System.Windows.Forms.TabControl
        Me.tabPage2 = New System.Windows.Forms.TabPage
        Me.panel5 = New System.Windows.Forms.Panel
        Me.buttonKaydet = New System.Windows.Forms.Button
        Me.label2 = New System.Windows.Forms.Label
        Me.textBox_adet = New System.Windows.Forms.TextBox
        Me.label11 = New System.Windows.Forms.Label
        Me.textBox_koli = New System.Windows.Forms.TextBox
        Me.label12 = New System.Windows.Forms.Label
        Me.panel6 = New System.Windows.Forms.Panel
        Me.label13 = New System.Windows.Forms.Label
        Me.panel7 = New System.Windows.Forms.Panel
        Me.button3 = New System.Windows.Forms.Button
        Me.textBox_adi = New System.Windows.Forms.TextBox
        Me.label14 = New System.Windows.Forms.Label
        Me.textBox_Kodu = New System.Windows.Forms.TextBox
        Me.label3 = New System.Windows.Forms.Label
        Me.textBox_barkod = New System.Windows.Forms.TextBox
        Me.label15 = New System.Windows.Forms.Label
        Me.tabPage1 = New System.Windows.Forms.TabPage
        Me.buttonSeciliKontrol = New System.Windows.Forms.Button
        Me.tabPage4 = New System.Windows.Forms.TabPage
        Me.panel4 = New System.Windows.Forms.Panel
        Me.textBoxNeden = New System.Windows.Forms.TextBox
        Me.label1 = New System.Windows.Forms.Label
        Me.textBox_bilgicari = New System.Windows.Forms.TextBox
        Me.text_bilgino = New System.Windows.Forms.TextBox
        Me.label7 = New System.Windows.Forms.Label
        Me.label8 = New System.Windows.Forms.Label
        Me.dateTime_bilgitarih = New System.Windows.Forms.DateTimePicker
        Me.label9 = New System.Windows.Forms.Label
        Me.tabControl1.SuspendLayout()
        Me.tabPage2.SuspendLayout()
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
        Me.menuItem3.Text = "İptal"
        AddHandler Me.menuItem3.Click, AddressOf Me.menuItem3_Click
        '
        'menuItem4
        '
        Me.menuItem4.Text = "Bitir Ve Teslim Al"
        AddHandler Me.menuItem4.Click, AddressOf Me.menuItem4_Click
        '
        'dataGrid_URUN
        '
        Me.dataGrid_URUN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dataGrid_URUN.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dataGrid_URUN.Font = New System.Drawing.Font("Tahoma", 7.5!, System.Drawing.FontStyle.Regular)
        Me.dataGrid_URUN.Location = New System.Drawing.Point(1, 0)
        Me.dataGrid_URUN.Name = "dataGrid_URUN"
        Me.dataGrid_URUN.PreferredRowHeight = 13
        Me.dataGrid_URUN.Size = New System.Drawing.Size(231, 184)
        Me.dataGrid_URUN.TabIndex = 9
        '
        'tabControl1
        '
        Me.tabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabControl1.Controls.Add(Me.tabPage2)
        Me.tabControl1.Controls.Add(Me.tabPage1)
        Me.tabControl1.Controls.Add(Me.tabPage4)
        Me.tabControl1.Location = New System.Drawing.Point(0, 21)
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        Me.tabControl1.Size = New System.Drawing.Size(240, 247)
        Me.tabControl1.TabIndex = 18
        '
        'tabPage2
        '
        Me.tabPage2.Controls.Add(Me.panel5)
        Me.tabPage2.Controls.Add(Me.panel6)
        Me.tabPage2.Controls.Add(Me.panel7)
        Me.tabPage2.Location = New System.Drawing.Point(4, 25)
        Me.tabPage2.Name = "tabPage2"
        Me.tabPage2.Size = New System.Drawing.Size(232, 218)
        Me.tabPage2.Text = "Kontrol"
        '
        'panel5
        '
        Me.panel5.BackColor = System.Drawing.Color.Silver
        Me.panel5.Controls.Add(Me.buttonKaydet)
        Me.panel5.Controls.Add(Me.label2)
        Me.panel5.Controls.Add(Me.textBox_adet)
        Me.panel5.Controls.Add(Me.label11)
        Me.panel5.Controls.Add(Me.textBox_koli)
        Me.panel5.Controls.Add(Me.label12)
        Me.panel5.Location = New System.Drawing.Point(1, 126)
        Me.panel5.Name = "panel5"
        Me.panel5.Size = New System.Drawing.Size(237, 117)
        '
        'buttonKaydet
        '
        Me.buttonKaydet.Location = New System.Drawing.Point(145, 22)
        Me.buttonKaydet.Name = "buttonKaydet"
        Me.buttonKaydet.Size = New System.Drawing.Size(87, 49)
        Me.buttonKaydet.TabIndex = 27
        Me.buttonKaydet.Text = "Kaydet"
        AddHandler Me.buttonKaydet.Click, AddressOf Me.buttonKaydet_Click
        '
        'label2
        '
        Me.label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label2.Location = New System.Drawing.Point(2, 4)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(117, 12)
        Me.label2.Text = "Gelen Miktar"
        '
        'textBox_adet
        '
        Me.textBox_adet.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.textBox_adet.ForeColor = System.Drawing.Color.Blue
        Me.textBox_adet.Location = New System.Drawing.Point(56, 47)
        Me.textBox_adet.Name = "textBox_adet"
        Me.textBox_adet.Size = New System.Drawing.Size(84, 24)
        Me.textBox_adet.TabIndex = 21
        AddHandler Me.textBox_adet.GotFocus, AddressOf Me.text_GotFocus
        AddHandler Me.textBox_adet.LostFocus, AddressOf Me.text_LostFocus
        '
        'label11
        '
        Me.label11.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.label11.Location = New System.Drawing.Point(3, 50)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(43, 18)
        Me.label11.Text = "Adet"
        '
        'textBox_koli
        '
        Me.textBox_koli.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.textBox_koli.ForeColor = System.Drawing.Color.Blue
        Me.textBox_koli.Location = New System.Drawing.Point(56, 22)
        Me.textBox_koli.Name = "textBox_koli"
        Me.textBox_koli.Size = New System.Drawing.Size(84, 24)
        Me.textBox_koli.TabIndex = 21
        AddHandler Me.textBox_koli.GotFocus, AddressOf Me.text_GotFocus
        AddHandler Me.textBox_koli.LostFocus, AddressOf Me.text_LostFocus
        '
        'label12
        '
        Me.label12.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.label12.Location = New System.Drawing.Point(3, 25)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(39, 18)
        Me.label12.Text = "Koli"
        '
        'panel6
        '
        Me.panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.panel6.Controls.Add(Me.label13)
        Me.panel6.Location = New System.Drawing.Point(1, 0)
        Me.panel6.Name = "panel6"
        Me.panel6.Size = New System.Drawing.Size(238, 19)
        '
        'label13
        '
        Me.label13.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.label13.Location = New System.Drawing.Point(4, -1)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(232, 20)
        Me.label13.Text = "Sevkiyattan Dönen Kontrolü"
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
        Me.panel7.Size = New System.Drawing.Size(236, 104)
        '
        'button3
        '
        Me.button3.Location = New System.Drawing.Point(207, 7)
        Me.button3.Name = "button3"
        Me.button3.Size = New System.Drawing.Size(26, 19)
        Me.button3.TabIndex = 26
        Me.button3.Text = "Bul"
        AddHandler Me.button3.Click, AddressOf Me.button3_Click
        '
        'textBox_adi
        '
        Me.textBox_adi.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBox_adi.ForeColor = System.Drawing.Color.Black
        Me.textBox_adi.Location = New System.Drawing.Point(44, 56)
        Me.textBox_adi.Multiline = True
        Me.textBox_adi.Name = "textBox_adi"
        Me.textBox_adi.ReadOnly = True
        Me.textBox_adi.Size = New System.Drawing.Size(190, 45)
        Me.textBox_adi.TabIndex = 23
        '
        'label14
        '
        Me.label14.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label14.Location = New System.Drawing.Point(2, 57)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(36, 17)
        Me.label14.Text = "Adı"
        '
        'textBox_Kodu
        '
        Me.textBox_Kodu.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBox_Kodu.ForeColor = System.Drawing.Color.Black
        Me.textBox_Kodu.Location = New System.Drawing.Point(44, 33)
        Me.textBox_Kodu.Name = "textBox_Kodu"
        Me.textBox_Kodu.Size = New System.Drawing.Size(188, 19)
        Me.textBox_Kodu.TabIndex = 19
        '
        'label3
        '
        Me.label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label3.Location = New System.Drawing.Point(1, 33)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(40, 19)
        Me.label3.Text = "Kodu"
        '
        'textBox_barkod
        '
        Me.textBox_barkod.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.textBox_barkod.ForeColor = System.Drawing.Color.Black
        Me.textBox_barkod.Location = New System.Drawing.Point(44, 6)
        Me.textBox_barkod.Name = "textBox_barkod"
        Me.textBox_barkod.Size = New System.Drawing.Size(162, 21)
        Me.textBox_barkod.TabIndex = 19
        '
        'label15
        '
        Me.label15.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label15.Location = New System.Drawing.Point(1, 9)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(44, 16)
        Me.label15.Text = "Barkod"
        '
        'tabPage1
        '
        Me.tabPage1.Controls.Add(Me.buttonSeciliKontrol)
        Me.tabPage1.Controls.Add(Me.dataGrid_URUN)
        Me.tabPage1.Location = New System.Drawing.Point(4, 25)
        Me.tabPage1.Name = "tabPage1"
        Me.tabPage1.Size = New System.Drawing.Size(232, 210)
        Me.tabPage1.Text = "Ürünler"
        '
        'buttonSeciliKontrol
        '
        Me.buttonSeciliKontrol.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonSeciliKontrol.Location = New System.Drawing.Point(100, 185)
        Me.buttonSeciliKontrol.Name = "buttonSeciliKontrol"
        Me.buttonSeciliKontrol.Size = New System.Drawing.Size(130, 25)
        Me.buttonSeciliKontrol.TabIndex = 10
        Me.buttonSeciliKontrol.Text = "Seçileni Kontrol Et"
        AddHandler Me.buttonSeciliKontrol.Click, AddressOf Me.buttonSeciliKontrol_Click
        '
        'tabPage4
        '
        Me.tabPage4.Controls.Add(Me.panel4)
        Me.tabPage4.Location = New System.Drawing.Point(4, 25)
        Me.tabPage4.Name = "tabPage4"
        Me.tabPage4.Size = New System.Drawing.Size(232, 210)
        Me.tabPage4.Text = "Fiş Bilgisi"
        '
        'panel4
        '
        Me.panel4.BackColor = System.Drawing.Color.Silver
        Me.panel4.Controls.Add(Me.textBoxNeden)
        Me.panel4.Controls.Add(Me.label1)
        Me.panel4.Controls.Add(Me.textBox_bilgicari)
        Me.panel4.Controls.Add(Me.text_bilgino)
        Me.panel4.Controls.Add(Me.label7)
        Me.panel4.Controls.Add(Me.label8)
        Me.panel4.Controls.Add(Me.dateTime_bilgitarih)
        Me.panel4.Controls.Add(Me.label9)
        Me.panel4.Location = New System.Drawing.Point(2, 0)
        Me.panel4.Name = "panel4"
        Me.panel4.Size = New System.Drawing.Size(238, 242)
        '
        'textBoxNeden
        '
        Me.textBoxNeden.Location = New System.Drawing.Point(68, 110)
        Me.textBoxNeden.Multiline = True
        Me.textBoxNeden.Name = "textBoxNeden"
        Me.textBoxNeden.Size = New System.Drawing.Size(167, 51)
        Me.textBoxNeden.TabIndex = 19
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(1, 111)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(62, 50)
        Me.label1.Text = "Teslim Edememe Nedeni"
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
        'Frm_SevkDonen_Kont
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.tabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "Frm_SevkDonen_Kont"
        Me.Text = "Sevkiyattan Dönen Fatura"
        AddHandler Me.Load, AddressOf Me.Frm_sayim_Load
        AddHandler Me.Closing, AddressOf Me.Frm_UrunKabul_Closing
        Me.tabControl1.ResumeLayout(False)
        Me.tabPage2.ResumeLayout(False)
        Me.panel5.ResumeLayout(False)
        Me.panel6.ResumeLayout(False)
        Me.panel7.ResumeLayout(False)
        Me.tabPage1.ResumeLayout(False)
        Me.tabPage4.ResumeLayout(False)
        Me.panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
