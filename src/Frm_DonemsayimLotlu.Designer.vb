Partial Class Frm_DonemsayimLotlu
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btn_guncelle = New System.Windows.Forms.Button()
        Me.text_s_koli1 = New System.Windows.Forms.TextBox()
        Me.ınputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.text_s_adet1 = New System.Windows.Forms.TextBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.text_urunad = New System.Windows.Forms.TextBox()
        Me.dataGrid_URUN = New System.Windows.Forms.DataGrid()
        Me.tabControl1 = New System.Windows.Forms.TabControl()
        Me.tabPage1 = New System.Windows.Forms.TabPage()
        Me.checkBoxSecimotobarkod = New System.Windows.Forms.CheckBox()
        Me.buttonSayim = New System.Windows.Forms.Button()
        Me.combo_kategori = New System.Windows.Forms.ComboBox()
        Me.button1 = New System.Windows.Forms.Button()
        Me.textBox_aranan = New System.Windows.Forms.TextBox()
        Me.comboBox_altkategori = New System.Windows.Forms.ComboBox()
        Me.tabPage2 = New System.Windows.Forms.TabPage()
        Me.labelToplamAdet = New System.Windows.Forms.Label()
        Me.labelCarpani = New System.Windows.Forms.Label()
        Me.buttonLotBul = New System.Windows.Forms.Button()
        Me.textBoxLotno = New System.Windows.Forms.TextBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.buttonSil = New System.Windows.Forms.Button()
        Me.listViewLotlistesiSayimlar = New System.Windows.Forms.ListView()
        Me.columnHeaderID = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader27 = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader28 = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader29 = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader30 = New System.Windows.Forms.ColumnHeader()
        Me.text_barkod = New System.Windows.Forms.TextBox()
        Me.textBox_urunkod = New System.Windows.Forms.TextBox()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.text_topadet = New System.Windows.Forms.TextBox()
        Me.text_topkl = New System.Windows.Forms.TextBox()
        Me.label9 = New System.Windows.Forms.Label()
        Me.label7 = New System.Windows.Forms.Label()
        Me.menuItem3 = New System.Windows.Forms.MenuItem()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.tabControl1.SuspendLayout()
        Me.tabPage1.SuspendLayout()
        Me.tabPage2.SuspendLayout()
        Me.panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_guncelle
        '
        Me.btn_guncelle.Location = New System.Drawing.Point(172, 78)
        Me.btn_guncelle.Name = "btn_guncelle"
        Me.btn_guncelle.Size = New System.Drawing.Size(60, 36)
        Me.btn_guncelle.TabIndex = 2
        Me.btn_guncelle.Text = "Kaydet"
        '
        'text_s_koli1
        '
        Me.text_s_koli1.Location = New System.Drawing.Point(2, 93)
        Me.text_s_koli1.Name = "text_s_koli1"
        Me.text_s_koli1.Size = New System.Drawing.Size(57, 23)
        Me.text_s_koli1.TabIndex = 0
        '
        'text_s_adet1
        '
        Me.text_s_adet1.Location = New System.Drawing.Point(60, 93)
        Me.text_s_adet1.Name = "text_s_adet1"
        Me.text_s_adet1.Size = New System.Drawing.Size(59, 23)
        Me.text_s_adet1.TabIndex = 1
        '
        'label2
        '
        Me.label2.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.label2.Location = New System.Drawing.Point(4, 79)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(62, 14)
        Me.label2.Text = "Sayım Koli"
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.label1.Location = New System.Drawing.Point(60, 79)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(62, 12)
        Me.label1.Text = "Sayım Adet"
        '
        'text_urunad
        '
        Me.text_urunad.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.text_urunad.Location = New System.Drawing.Point(5, 41)
        Me.text_urunad.Multiline = True
        Me.text_urunad.Name = "text_urunad"
        Me.text_urunad.ReadOnly = True
        Me.text_urunad.Size = New System.Drawing.Size(232, 18)
        Me.text_urunad.TabIndex = 12
        '
        'dataGrid_URUN
        '
        Me.dataGrid_URUN.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dataGrid_URUN.BackgroundColor = System.Drawing.Color.FromArgb(128, 128, 128)
        Me.dataGrid_URUN.Font = New System.Drawing.Font("Tahoma", 7.5!, System.Drawing.FontStyle.Regular)
        Me.dataGrid_URUN.Location = New System.Drawing.Point(0, 65)
        Me.dataGrid_URUN.Name = "dataGrid_URUN"
        Me.dataGrid_URUN.PreferredRowHeight = 13
        Me.dataGrid_URUN.Size = New System.Drawing.Size(234, 132)
        Me.dataGrid_URUN.TabIndex = 9
        '
        'tabControl1
        '
        Me.tabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabControl1.Controls.Add(Me.tabPage1)
        Me.tabControl1.Controls.Add(Me.tabPage2)
        Me.tabControl1.Location = New System.Drawing.Point(0, 24)
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        Me.tabControl1.Size = New System.Drawing.Size(242, 253)
        Me.tabControl1.TabIndex = 18
        '
        'tabPage1
        '
        Me.tabPage1.Controls.Add(Me.checkBoxSecimotobarkod)
        Me.tabPage1.Controls.Add(Me.buttonSayim)
        Me.tabPage1.Controls.Add(Me.combo_kategori)
        Me.tabPage1.Controls.Add(Me.button1)
        Me.tabPage1.Controls.Add(Me.textBox_aranan)
        Me.tabPage1.Controls.Add(Me.comboBox_altkategori)
        Me.tabPage1.Controls.Add(Me.dataGrid_URUN)
        Me.tabPage1.Location = New System.Drawing.Point(4, 25)
        Me.tabPage1.Name = "tabPage1"
        Me.tabPage1.Size = New System.Drawing.Size(234, 224)
        Me.tabPage1.Text = "Ürünler"
        '
        'checkBoxSecimotobarkod
        '
        Me.checkBoxSecimotobarkod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.checkBoxSecimotobarkod.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.checkBoxSecimotobarkod.Location = New System.Drawing.Point(2, 201)
        Me.checkBoxSecimotobarkod.Name = "checkBoxSecimotobarkod"
        Me.checkBoxSecimotobarkod.Size = New System.Drawing.Size(93, 20)
        Me.checkBoxSecimotobarkod.TabIndex = 19
        Me.checkBoxSecimotobarkod.Text = "Oto Geçişler"
        '
        'buttonSayim
        '
        Me.buttonSayim.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonSayim.Location = New System.Drawing.Point(147, 200)
        Me.buttonSayim.Name = "buttonSayim"
        Me.buttonSayim.Size = New System.Drawing.Size(84, 21)
        Me.buttonSayim.TabIndex = 18
        Me.buttonSayim.Text = "Sayım"
        '
        'combo_kategori
        '
        Me.combo_kategori.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.combo_kategori.Location = New System.Drawing.Point(2, 23)
        Me.combo_kategori.Name = "combo_kategori"
        Me.combo_kategori.Size = New System.Drawing.Size(234, 19)
        Me.combo_kategori.TabIndex = 14
        '
        'button1
        '
        Me.button1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.button1.Location = New System.Drawing.Point(187, 2)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(48, 20)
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
        Me.comboBox_altkategori.Location = New System.Drawing.Point(2, 44)
        Me.comboBox_altkategori.Name = "comboBox_altkategori"
        Me.comboBox_altkategori.Size = New System.Drawing.Size(234, 19)
        Me.comboBox_altkategori.TabIndex = 10
        '
        'tabPage2
        '
        Me.tabPage2.Controls.Add(Me.labelToplamAdet)
        Me.tabPage2.Controls.Add(Me.labelCarpani)
        Me.tabPage2.Controls.Add(Me.buttonLotBul)
        Me.tabPage2.Controls.Add(Me.textBoxLotno)
        Me.tabPage2.Controls.Add(Me.label3)
        Me.tabPage2.Controls.Add(Me.buttonSil)
        Me.tabPage2.Controls.Add(Me.listViewLotlistesiSayimlar)
        Me.tabPage2.Controls.Add(Me.text_barkod)
        Me.tabPage2.Controls.Add(Me.text_urunad)
        Me.tabPage2.Controls.Add(Me.textBox_urunkod)
        Me.tabPage2.Controls.Add(Me.panel2)
        Me.tabPage2.Controls.Add(Me.btn_guncelle)
        Me.tabPage2.Controls.Add(Me.label1)
        Me.tabPage2.Controls.Add(Me.label2)
        Me.tabPage2.Controls.Add(Me.text_s_adet1)
        Me.tabPage2.Controls.Add(Me.text_s_koli1)
        Me.tabPage2.Location = New System.Drawing.Point(4, 25)
        Me.tabPage2.Name = "tabPage2"
        Me.tabPage2.Size = New System.Drawing.Size(232, 215)
        Me.tabPage2.Text = "Sayım"
        '
        'labelToplamAdet
        '
        Me.labelToplamAdet.BackColor = System.Drawing.Color.FromArgb(192, 192, 255)
        Me.labelToplamAdet.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labelToplamAdet.Location = New System.Drawing.Point(121, 93)
        Me.labelToplamAdet.Name = "labelToplamAdet"
        Me.labelToplamAdet.Size = New System.Drawing.Size(49, 21)
        Me.labelToplamAdet.Text = "T()"
        '
        'labelCarpani
        '
        Me.labelCarpani.BackColor = System.Drawing.Color.FromArgb(192, 192, 255)
        Me.labelCarpani.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labelCarpani.Location = New System.Drawing.Point(5, 61)
        Me.labelCarpani.Name = "labelCarpani"
        Me.labelCarpani.Size = New System.Drawing.Size(90, 16)
        Me.labelCarpani.Text = "Çarpan : 1"
        '
        'buttonLotBul
        '
        Me.buttonLotBul.Location = New System.Drawing.Point(176, 1)
        Me.buttonLotBul.Name = "buttonLotBul"
        Me.buttonLotBul.Size = New System.Drawing.Size(60, 19)
        Me.buttonLotBul.TabIndex = 32
        Me.buttonLotBul.Text = "Bul"
        '
        'textBoxLotno
        '
        Me.textBoxLotno.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBoxLotno.Location = New System.Drawing.Point(38, 1)
        Me.textBoxLotno.Name = "textBoxLotno"
        Me.textBoxLotno.Size = New System.Drawing.Size(132, 19)
        Me.textBoxLotno.TabIndex = 30
        '
        'label3
        '
        Me.label3.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.label3.Location = New System.Drawing.Point(5, 4)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(41, 13)
        Me.label3.Text = "Lot No"
        '
        'buttonSil
        '
        Me.buttonSil.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.buttonSil.Location = New System.Drawing.Point(-4, 188)
        Me.buttonSil.Name = "buttonSil"
        Me.buttonSil.Size = New System.Drawing.Size(43, 21)
        Me.buttonSil.TabIndex = 3
        Me.buttonSil.Text = "Sil"
        '
        'listViewLotlistesiSayimlar
        '
        Me.listViewLotlistesiSayimlar.Columns.Add(Me.columnHeaderID)
        Me.listViewLotlistesiSayimlar.Columns.Add(Me.columnHeader27)
        Me.listViewLotlistesiSayimlar.Columns.Add(Me.columnHeader28)
        Me.listViewLotlistesiSayimlar.Columns.Add(Me.columnHeader29)
        Me.listViewLotlistesiSayimlar.Columns.Add(Me.columnHeader30)
        Me.listViewLotlistesiSayimlar.Font = New System.Drawing.Font("Tahoma", 7.5!, System.Drawing.FontStyle.Regular)
        Me.listViewLotlistesiSayimlar.FullRowSelect = True
        Me.listViewLotlistesiSayimlar.Location = New System.Drawing.Point(2, 120)
        Me.listViewLotlistesiSayimlar.Name = "listViewLotlistesiSayimlar"
        Me.listViewLotlistesiSayimlar.Size = New System.Drawing.Size(236, 67)
        Me.listViewLotlistesiSayimlar.TabIndex = 28
        Me.listViewLotlistesiSayimlar.View = System.Windows.Forms.View.Details
        '
        'columnHeaderID
        '
        Me.columnHeaderID.Text = ""
        Me.columnHeaderID.Width = 1
        '
        'columnHeader27
        '
        Me.columnHeader27.Text = "Lot No"
        Me.columnHeader27.Width = 80
        '
        'columnHeader28
        '
        Me.columnHeader28.Text = "Koli"
        Me.columnHeader28.Width = 70
        '
        'columnHeader29
        '
        Me.columnHeader29.Text = "Adet"
        Me.columnHeader29.Width = 70
        '
        'columnHeader30
        '
        Me.columnHeader30.Text = "Adres"
        Me.columnHeader30.Width = 100
        '
        'text_barkod
        '
        Me.text_barkod.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.text_barkod.Location = New System.Drawing.Point(101, 60)
        Me.text_barkod.Name = "text_barkod"
        Me.text_barkod.ReadOnly = True
        Me.text_barkod.Size = New System.Drawing.Size(136, 18)
        Me.text_barkod.TabIndex = 24
        '
        'textBox_urunkod
        '
        Me.textBox_urunkod.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.textBox_urunkod.Location = New System.Drawing.Point(5, 21)
        Me.textBox_urunkod.Name = "textBox_urunkod"
        Me.textBox_urunkod.ReadOnly = True
        Me.textBox_urunkod.Size = New System.Drawing.Size(233, 18)
        Me.textBox_urunkod.TabIndex = 18
        '
        'panel2
        '
        Me.panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panel2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.panel2.Controls.Add(Me.text_topadet)
        Me.panel2.Controls.Add(Me.text_topkl)
        Me.panel2.Controls.Add(Me.label9)
        Me.panel2.Controls.Add(Me.label7)
        Me.panel2.Location = New System.Drawing.Point(45, 187)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(188, 25)
        '
        'text_topadet
        '
        Me.text_topadet.ForeColor = System.Drawing.Color.MediumBlue
        Me.text_topadet.Location = New System.Drawing.Point(134, 2)
        Me.text_topadet.Name = "text_topadet"
        Me.text_topadet.ReadOnly = True
        Me.text_topadet.Size = New System.Drawing.Size(51, 23)
        Me.text_topadet.TabIndex = 19
        '
        'text_topkl
        '
        Me.text_topkl.ForeColor = System.Drawing.Color.MediumBlue
        Me.text_topkl.Location = New System.Drawing.Point(52, 2)
        Me.text_topkl.Name = "text_topkl"
        Me.text_topkl.ReadOnly = True
        Me.text_topkl.Size = New System.Drawing.Size(54, 23)
        Me.text_topkl.TabIndex = 19
        '
        'label9
        '
        Me.label9.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label9.Location = New System.Drawing.Point(107, 6)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(27, 14)
        Me.label9.Text = "Adet"
        '
        'label7
        '
        Me.label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label7.Location = New System.Drawing.Point(3, 6)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(56, 16)
        Me.label7.Text = "Top. Koli"
        '
        'menuItem3
        '
        Me.menuItem3.Text = "Kapat"
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.menuItem3)
        '
        'Frm_DonemsayimLotlu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(242, 277)
        Me.Controls.Add(Me.tabControl1)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "Frm_DonemsayimLotlu"
        Me.Text = "Dönem Sonu Depo Sayımı"
        Me.tabControl1.ResumeLayout(False)
        Me.tabPage1.ResumeLayout(False)
        Me.tabPage2.ResumeLayout(False)
        Me.panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    'Windows Form Designer tarafından gerekli.
    Private components As System.ComponentModel.IContainer = Nothing

    Private WithEvents btn_guncelle As System.Windows.Forms.Button
    Private WithEvents text_s_koli1 As System.Windows.Forms.TextBox
    Private WithEvents ınputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Private WithEvents text_s_adet1 As System.Windows.Forms.TextBox
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents text_urunad As System.Windows.Forms.TextBox
    Private WithEvents dataGrid_URUN As System.Windows.Forms.DataGrid
    Private WithEvents tabControl1 As System.Windows.Forms.TabControl
    Private WithEvents tabPage1 As System.Windows.Forms.TabPage
    Private WithEvents tabPage2 As System.Windows.Forms.TabPage
    Private WithEvents textBox_urunkod As System.Windows.Forms.TextBox
    Private WithEvents comboBox_altkategori As System.Windows.Forms.ComboBox
    Private WithEvents button1 As System.Windows.Forms.Button
    Private WithEvents textBox_aranan As System.Windows.Forms.TextBox
    Private WithEvents text_barkod As System.Windows.Forms.TextBox
    Private WithEvents combo_kategori As System.Windows.Forms.ComboBox
    Private WithEvents panel2 As System.Windows.Forms.Panel
    Private WithEvents label7 As System.Windows.Forms.Label
    Private WithEvents text_topadet As System.Windows.Forms.TextBox
    Private WithEvents text_topkl As System.Windows.Forms.TextBox
    Private WithEvents label9 As System.Windows.Forms.Label
    Private WithEvents menuItem3 As System.Windows.Forms.MenuItem
    Private WithEvents mainMenu1 As System.Windows.Forms.MainMenu
    Private WithEvents checkBoxSecimotobarkod As System.Windows.Forms.CheckBox
    Private WithEvents buttonSayim As System.Windows.Forms.Button
    Private WithEvents listViewLotlistesiSayimlar As System.Windows.Forms.ListView
    Private WithEvents columnHeader27 As System.Windows.Forms.ColumnHeader
    Private WithEvents columnHeader28 As System.Windows.Forms.ColumnHeader
    Private WithEvents columnHeader29 As System.Windows.Forms.ColumnHeader
    Private WithEvents columnHeader30 As System.Windows.Forms.ColumnHeader
    Private WithEvents buttonSil As System.Windows.Forms.Button
    Private WithEvents columnHeaderID As System.Windows.Forms.ColumnHeader
    Private WithEvents textBoxLotno As System.Windows.Forms.TextBox
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents buttonLotBul As System.Windows.Forms.Button
    Private WithEvents labelCarpani As System.Windows.Forms.Label
    Private WithEvents labelToplamAdet As System.Windows.Forms.Label
End Class
