Partial Class Frm_Toplama_Filtre

#Region " Windows Form Designer generated code "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub 'Dispose


    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private comboBolge As System.Windows.Forms.ComboBox
    Private panel1 As System.Windows.Forms.Panel
    Private menuItem1 As System.Windows.Forms.MenuItem
    Private label1 As System.Windows.Forms.Label
    Private listv_liste As System.Windows.Forms.ListView
    Private columnHeader1 As System.Windows.Forms.ColumnHeader
    Private columnHeader2 As System.Windows.Forms.ColumnHeader
    Private columnHeader3 As System.Windows.Forms.ColumnHeader
    Private btnYukle As System.Windows.Forms.Button
    Private columnHeader4 As System.Windows.Forms.ColumnHeader
    Private columnHeader5 As System.Windows.Forms.ColumnHeader
    Private columnHeader7 As System.Windows.Forms.ColumnHeader
    Private columnHeader6 As System.Windows.Forms.ColumnHeader
    Private columnHeader8 As System.Windows.Forms.ColumnHeader
    Private tabControl1 As System.Windows.Forms.TabControl
    Private tabPage1 As System.Windows.Forms.TabPage
    Private label4 As System.Windows.Forms.Label
    Private tabPage2 As System.Windows.Forms.TabPage
    Private textBoxNo As System.Windows.Forms.TextBox
    Private buttonBul As System.Windows.Forms.Button
    Private textBoxTl As System.Windows.Forms.TextBox
    Private label5 As System.Windows.Forms.Label
    Private textBoxKg As System.Windows.Forms.TextBox
    Private label2 As System.Windows.Forms.Label
    Private columnHeader9 As System.Windows.Forms.ColumnHeader
    Private columnHeader10 As System.Windows.Forms.ColumnHeader
    Private buttonGuncelle As System.Windows.Forms.Button
    Private textBoxHacim As System.Windows.Forms.TextBox
    Private label6 As System.Windows.Forms.Label
    Private textBoxBrutAgirlik As System.Windows.Forms.TextBox
    Private label3 As System.Windows.Forms.Label
    Private columnHeader11 As System.Windows.Forms.ColumnHeader
    Private columnHeader12 As System.Windows.Forms.ColumnHeader
    Private components As System.ComponentModel.IContainer = Nothing
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Toplama_Filtre))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.menuItem1 = New System.Windows.Forms.MenuItem()
        Me.comboBolge = New System.Windows.Forms.ComboBox()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.label4 = New System.Windows.Forms.Label()
        Me.buttonBul = New System.Windows.Forms.Button()
        Me.label1 = New System.Windows.Forms.Label()
        Me.textBoxNo = New System.Windows.Forms.TextBox()
        Me.listv_liste = New System.Windows.Forms.ListView()
        Me.columnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.btnYukle = New System.Windows.Forms.Button()
        Me.tabControl1 = New System.Windows.Forms.TabControl()
        Me.tabPage1 = New System.Windows.Forms.TabPage()
        Me.tabPage2 = New System.Windows.Forms.TabPage()
        Me.textBoxHacim = New System.Windows.Forms.TextBox()
        Me.label6 = New System.Windows.Forms.Label()
        Me.textBoxTl = New System.Windows.Forms.TextBox()
        Me.label5 = New System.Windows.Forms.Label()
        Me.textBoxBrutAgirlik = New System.Windows.Forms.TextBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.textBoxKg = New System.Windows.Forms.TextBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.buttonGuncelle = New System.Windows.Forms.Button()
        Me.panel1.SuspendLayout()
        Me.tabControl1.SuspendLayout()
        Me.tabPage1.SuspendLayout()
        Me.tabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.menuItem1)
        '
        'menuItem1
        '
        Me.menuItem1.Text = "Ana Menü"
        AddHandler Me.menuItem1.Click, AddressOf Me.menuItem1_Click
        '
        'comboBolge
        '
        Me.comboBolge.Location = New System.Drawing.Point(69, 1)
        Me.comboBolge.Name = "comboBolge"
        Me.comboBolge.Size = New System.Drawing.Size(166, 23)
        Me.comboBolge.TabIndex = 1
        AddHandler Me.comboBolge.SelectedIndexChanged, AddressOf Me.comboBolge_SelectedIndexChanged
        '
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.Color.Silver
        Me.panel1.Controls.Add(Me.label4)
        Me.panel1.Controls.Add(Me.buttonBul)
        Me.panel1.Controls.Add(Me.label1)
        Me.panel1.Controls.Add(Me.textBoxNo)
        Me.panel1.Controls.Add(Me.comboBolge)
        Me.panel1.Location = New System.Drawing.Point(1, 18)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(238, 45)
        '
        'label4
        '
        Me.label4.Location = New System.Drawing.Point(1, 26)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(66, 17)
        Me.label4.Text = "Aranan No"
        '
        'buttonBul
        '
        Me.buttonBul.Location = New System.Drawing.Point(191, 24)
        Me.buttonBul.Name = "buttonBul"
        Me.buttonBul.Size = New System.Drawing.Size(44, 21)
        Me.buttonBul.TabIndex = 8
        Me.buttonBul.Text = "Bul"
        AddHandler Me.buttonBul.Click, AddressOf Me.buttonBul_Click
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(1, 5)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(46, 20)
        Me.label1.Text = "Bölge"
        '
        'textBoxNo
        '
        Me.textBoxNo.Location = New System.Drawing.Point(69, 24)
        Me.textBoxNo.Name = "textBoxNo"
        Me.textBoxNo.Size = New System.Drawing.Size(121, 23)
        Me.textBoxNo.TabIndex = 7
        '
        'listv_liste
        '
        Me.listv_liste.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.listv_liste.Columns.Add(Me.columnHeader3)
        Me.listv_liste.Columns.Add(Me.columnHeader1)
        Me.listv_liste.Columns.Add(Me.columnHeader2)
        Me.listv_liste.Columns.Add(Me.columnHeader5)
        Me.listv_liste.Columns.Add(Me.columnHeader7)
        Me.listv_liste.Columns.Add(Me.columnHeader6)
        Me.listv_liste.Columns.Add(Me.columnHeader4)
        Me.listv_liste.Columns.Add(Me.columnHeader8)
        Me.listv_liste.Columns.Add(Me.columnHeader9)
        Me.listv_liste.Columns.Add(Me.columnHeader10)
        Me.listv_liste.Columns.Add(Me.columnHeader11)
        Me.listv_liste.Columns.Add(Me.columnHeader12)
        Me.listv_liste.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.listv_liste.FullRowSelect = True
        Me.listv_liste.Location = New System.Drawing.Point(3, 1)
        Me.listv_liste.Name = "listv_liste"
        Me.listv_liste.Size = New System.Drawing.Size(229, 149)
        Me.listv_liste.TabIndex = 5
        Me.listv_liste.View = System.Windows.Forms.View.Details
        '
        'columnHeader3
        '
        Me.columnHeader3.Text = "No"
        Me.columnHeader3.Width = 85
        '
        'columnHeader1
        '
        Me.columnHeader1.Text = "Tarih"
        Me.columnHeader1.Width = 75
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
        Me.columnHeader9.Text = "Ağırlık"
        Me.columnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.columnHeader9.Width = 75
        '
        'columnHeader10
        '
        Me.columnHeader10.Text = "Tutar"
        Me.columnHeader10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.columnHeader10.Width = 85
        '
        'columnHeader11
        '
        Me.columnHeader11.Text = "BrütKg"
        Me.columnHeader11.Width = 60
        '
        'columnHeader12
        '
        Me.columnHeader12.Text = "Hacim"
        Me.columnHeader12.Width = 60
        '
        'btnYukle
        '
        Me.btnYukle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnYukle.Location = New System.Drawing.Point(129, 246)
        Me.btnYukle.Name = "btnYukle"
        Me.btnYukle.Size = New System.Drawing.Size(110, 22)
        Me.btnYukle.TabIndex = 0
        Me.btnYukle.Text = "Ürünleri Topla"
        AddHandler Me.btnYukle.Click, AddressOf Me.btnYukle_Click
        '
        'tabControl1
        '
        Me.tabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tabControl1.Controls.Add(Me.tabPage1)
        Me.tabControl1.Controls.Add(Me.tabPage2)
        Me.tabControl1.Location = New System.Drawing.Point(0, 63)
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        Me.tabControl1.Size = New System.Drawing.Size(240, 182)
        Me.tabControl1.TabIndex = 7
        '
        'tabPage1
        '
        Me.tabPage1.Controls.Add(Me.listv_liste)
        Me.tabPage1.Location = New System.Drawing.Point(4, 25)
        Me.tabPage1.Name = "tabPage1"
        Me.tabPage1.Size = New System.Drawing.Size(232, 153)
        Me.tabPage1.Text = "Faturalar"
        '
        'tabPage2
        '
        Me.tabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tabPage2.Controls.Add(Me.textBoxHacim)
        Me.tabPage2.Controls.Add(Me.label6)
        Me.tabPage2.Controls.Add(Me.textBoxTl)
        Me.tabPage2.Controls.Add(Me.label5)
        Me.tabPage2.Controls.Add(Me.textBoxBrutAgirlik)
        Me.tabPage2.Controls.Add(Me.label3)
        Me.tabPage2.Controls.Add(Me.textBoxKg)
        Me.tabPage2.Controls.Add(Me.label2)
        Me.tabPage2.Location = New System.Drawing.Point(4, 25)
        Me.tabPage2.Name = "tabPage2"
        Me.tabPage2.Size = New System.Drawing.Size(232, 153)
        Me.tabPage2.Text = "Toplamlar"
        '
        'textBoxHacim
        '
        Me.textBoxHacim.Location = New System.Drawing.Point(87, 115)
        Me.textBoxHacim.Name = "textBoxHacim"
        Me.textBoxHacim.ReadOnly = True
        Me.textBoxHacim.Size = New System.Drawing.Size(104, 23)
        Me.textBoxHacim.TabIndex = 1
        '
        'label6
        '
        Me.label6.Location = New System.Drawing.Point(9, 120)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(72, 16)
        Me.label6.Text = "Hacim"
        '
        'textBoxTl
        '
        Me.textBoxTl.Location = New System.Drawing.Point(87, 88)
        Me.textBoxTl.Name = "textBoxTl"
        Me.textBoxTl.ReadOnly = True
        Me.textBoxTl.Size = New System.Drawing.Size(104, 23)
        Me.textBoxTl.TabIndex = 1
        '
        'label5
        '
        Me.label5.Location = New System.Drawing.Point(9, 93)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(72, 16)
        Me.label5.Text = "Toplam TL"
        '
        'textBoxBrutAgirlik
        '
        Me.textBoxBrutAgirlik.Location = New System.Drawing.Point(87, 34)
        Me.textBoxBrutAgirlik.Name = "textBoxBrutAgirlik"
        Me.textBoxBrutAgirlik.ReadOnly = True
        Me.textBoxBrutAgirlik.Size = New System.Drawing.Size(104, 23)
        Me.textBoxBrutAgirlik.TabIndex = 1
        '
        'label3
        '
        Me.label3.Location = New System.Drawing.Point(9, 38)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(72, 20)
        Me.label3.Text = "Brüt Ağırlık"
        '
        'textBoxKg
        '
        Me.textBoxKg.Location = New System.Drawing.Point(87, 61)
        Me.textBoxKg.Name = "textBoxKg"
        Me.textBoxKg.ReadOnly = True
        Me.textBoxKg.Size = New System.Drawing.Size(104, 23)
        Me.textBoxKg.TabIndex = 1
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(9, 65)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(61, 17)
        Me.label2.Text = "Net Ağırlık"
        '
        'buttonGuncelle
        '
        Me.buttonGuncelle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonGuncelle.Location = New System.Drawing.Point(1, 246)
        Me.buttonGuncelle.Name = "buttonGuncelle"
        Me.buttonGuncelle.Size = New System.Drawing.Size(109, 22)
        Me.buttonGuncelle.TabIndex = 0
        Me.buttonGuncelle.Text = "Güncelle"
        AddHandler Me.buttonGuncelle.Click, AddressOf Me.button1_Click
        '
        'Frm_Toplama_Filtre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.tabControl1)
        Me.Controls.Add(Me.panel1)
        Me.Controls.Add(Me.buttonGuncelle)
        Me.Controls.Add(Me.btnYukle)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mainMenu1
        Me.Name = "Frm_Toplama_Filtre"
        AddHandler Me.Load, AddressOf Me.Frm_sayim_filtre_Load
        AddHandler Me.Closing, AddressOf Me.Frm_Yukleme_filtre_Closing
        Me.panel1.ResumeLayout(False)
        Me.tabControl1.ResumeLayout(False)
        Me.tabPage1.ResumeLayout(False)
        Me.tabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
