Partial Class Frm_Donemsayim
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private WithEvents btn_guncelle As System.Windows.Forms.Button
    Private WithEvents text_s_koli1 As System.Windows.Forms.TextBox
    Private ınputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Private WithEvents text_s_adet1 As System.Windows.Forms.TextBox
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents text_urunad As System.Windows.Forms.TextBox
    Private WithEvents dataGrid_URUN As System.Windows.Forms.DataGrid
    Private WithEvents text_s_koli2 As System.Windows.Forms.TextBox
    Private WithEvents text_s_koli3 As System.Windows.Forms.TextBox
    Private WithEvents text_s_koli4 As System.Windows.Forms.TextBox
    Private WithEvents text_s_koli5 As System.Windows.Forms.TextBox
    Private WithEvents text_s_adet2 As System.Windows.Forms.TextBox
    Private WithEvents text_s_adet3 As System.Windows.Forms.TextBox
    Private WithEvents text_s_adet4 As System.Windows.Forms.TextBox
    Private WithEvents text_s_adet5 As System.Windows.Forms.TextBox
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
    Private WithEvents label8 As System.Windows.Forms.Label
    Private WithEvents label9 As System.Windows.Forms.Label
    Private WithEvents menuItem3 As System.Windows.Forms.MenuItem
    Private WithEvents mainMenu1 As System.Windows.Forms.MainMenu
    Private WithEvents checkBoxSecimotobarkod As System.Windows.Forms.CheckBox
    Private WithEvents buttonSayim As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private components As System.ComponentModel.IContainer = Nothing

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.btn_guncelle = New System.Windows.Forms.Button
        Me.text_s_koli1 = New System.Windows.Forms.TextBox
        Me.ınputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.text_s_adet1 = New System.Windows.Forms.TextBox
        Me.label2 = New System.Windows.Forms.Label
        Me.label1 = New System.Windows.Forms.Label
        Me.text_urunad = New System.Windows.Forms.TextBox
        Me.dataGrid_URUN = New System.Windows.Forms.DataGrid
        Me.text_s_koli2 = New System.Windows.Forms.TextBox
        Me.text_s_koli3 = New System.Windows.Forms.TextBox
        Me.text_s_koli4 = New System.Windows.Forms.TextBox
        Me.text_s_koli5 = New System.Windows.Forms.TextBox
        Me.text_s_adet2 = New System.Windows.Forms.TextBox
        Me.text_s_adet3 = New System.Windows.Forms.TextBox
        Me.text_s_adet4 = New System.Windows.Forms.TextBox
        Me.text_s_adet5 = New System.Windows.Forms.TextBox
        Me.tabControl1 = New System.Windows.Forms.TabControl
        Me.tabPage1 = New System.Windows.Forms.TabPage
        Me.checkBoxSecimotobarkod = New System.Windows.Forms.CheckBox
        Me.buttonSayim = New System.Windows.Forms.Button
        Me.combo_kategori = New System.Windows.Forms.ComboBox
        Me.button1 = New System.Windows.Forms.Button
        Me.textBox_aranan = New System.Windows.Forms.TextBox
        Me.comboBox_altkategori = New System.Windows.Forms.ComboBox
        Me.tabPage2 = New System.Windows.Forms.TabPage
        Me.text_barkod = New System.Windows.Forms.TextBox
        Me.textBox_urunkod = New System.Windows.Forms.TextBox
        Me.panel2 = New System.Windows.Forms.Panel
        Me.label7 = New System.Windows.Forms.Label
        Me.text_topadet = New System.Windows.Forms.TextBox
        Me.text_topkl = New System.Windows.Forms.TextBox
        Me.label8 = New System.Windows.Forms.Label
        Me.label9 = New System.Windows.Forms.Label
        Me.menuItem3 = New System.Windows.Forms.MenuItem
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.tabControl1.SuspendLayout()
        Me.tabPage1.SuspendLayout()
        Me.tabPage2.SuspendLayout()
        Me.panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_guncelle
        '
        Me.btn_guncelle.Location = New System.Drawing.Point(141, 140)
        Me.btn_guncelle.Name = "btn_guncelle"
        Me.btn_guncelle.Size = New System.Drawing.Size(84, 62)
        Me.btn_guncelle.TabIndex = 15
        Me.btn_guncelle.Text = "Kaydet"
        '
        'text_s_koli1
        '
        Me.text_s_koli1.Location = New System.Drawing.Point(7, 77)
        Me.text_s_koli1.Name = "text_s_koli1"
        Me.text_s_koli1.Size = New System.Drawing.Size(39, 23)
        Me.text_s_koli1.TabIndex = 14
        '
        'text_s_adet1
        '
        Me.text_s_adet1.Location = New System.Drawing.Point(6, 113)
        Me.text_s_adet1.Name = "text_s_adet1"
        Me.text_s_adet1.Size = New System.Drawing.Size(39, 23)
        Me.text_s_adet1.TabIndex = 13
        '
        'label2
        '
        Me.label2.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.label2.Location = New System.Drawing.Point(6, 63)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(62, 14)
        Me.label2.Text = "Sayım Koli"
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.label1.Location = New System.Drawing.Point(6, 100)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(62, 12)
        Me.label1.Text = "Sayım Adet"
        '
        'text_urunad
        '
        Me.text_urunad.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.text_urunad.Location = New System.Drawing.Point(5, 21)
        Me.text_urunad.Multiline = True
        Me.text_urunad.Name = "text_urunad"
        Me.text_urunad.ReadOnly = True
        Me.text_urunad.Size = New System.Drawing.Size(233, 33)
        Me.text_urunad.TabIndex = 12
        '
        'dataGrid_URUN
        '
        Me.dataGrid_URUN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dataGrid_URUN.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dataGrid_URUN.Font = New System.Drawing.Font("Tahoma", 7.5!, System.Drawing.FontStyle.Regular)
        Me.dataGrid_URUN.Location = New System.Drawing.Point(0, 65)
        Me.dataGrid_URUN.Name = "dataGrid_URUN"
        Me.dataGrid_URUN.PreferredRowHeight = 13
        Me.dataGrid_URUN.Size = New System.Drawing.Size(232, 115)
        Me.dataGrid_URUN.TabIndex = 9
        '
        'text_s_koli2
        '
        Me.text_s_koli2.Location = New System.Drawing.Point(52, 77)
        Me.text_s_koli2.Name = "text_s_koli2"
        Me.text_s_koli2.Size = New System.Drawing.Size(39, 23)
        Me.text_s_koli2.TabIndex = 14
        '
        'text_s_koli3
        '
        Me.text_s_koli3.Location = New System.Drawing.Point(96, 77)
        Me.text_s_koli3.Name = "text_s_koli3"
        Me.text_s_koli3.Size = New System.Drawing.Size(39, 23)
        Me.text_s_koli3.TabIndex = 14
        '
        'text_s_koli4
        '
        Me.text_s_koli4.Location = New System.Drawing.Point(141, 77)
        Me.text_s_koli4.Name = "text_s_koli4"
        Me.text_s_koli4.Size = New System.Drawing.Size(39, 23)
        Me.text_s_koli4.TabIndex = 14
        '
        'text_s_koli5
        '
        Me.text_s_koli5.Location = New System.Drawing.Point(186, 77)
        Me.text_s_koli5.Name = "text_s_koli5"
        Me.text_s_koli5.Size = New System.Drawing.Size(39, 23)
        Me.text_s_koli5.TabIndex = 14
        '
        'text_s_adet2
        '
        Me.text_s_adet2.Location = New System.Drawing.Point(52, 113)
        Me.text_s_adet2.Name = "text_s_adet2"
        Me.text_s_adet2.Size = New System.Drawing.Size(39, 23)
        Me.text_s_adet2.TabIndex = 13
        '
        'text_s_adet3
        '
        Me.text_s_adet3.Location = New System.Drawing.Point(96, 113)
        Me.text_s_adet3.Name = "text_s_adet3"
        Me.text_s_adet3.Size = New System.Drawing.Size(39, 23)
        Me.text_s_adet3.TabIndex = 13
        '
        'text_s_adet4
        '
        Me.text_s_adet4.Location = New System.Drawing.Point(141, 113)
        Me.text_s_adet4.Name = "text_s_adet4"
        Me.text_s_adet4.Size = New System.Drawing.Size(39, 23)
        Me.text_s_adet4.TabIndex = 13
        '
        'text_s_adet5
        '
        Me.text_s_adet5.Location = New System.Drawing.Point(186, 113)
        Me.text_s_adet5.Name = "text_s_adet5"
        Me.text_s_adet5.Size = New System.Drawing.Size(39, 23)
        Me.text_s_adet5.TabIndex = 13
        '
        'tabControl1
        '
        Me.tabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabControl1.Controls.Add(Me.tabPage1)
        Me.tabControl1.Controls.Add(Me.tabPage2)
        Me.tabControl1.Location = New System.Drawing.Point(0, 21)
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        Me.tabControl1.Size = New System.Drawing.Size(240, 236)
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
        Me.tabPage1.Size = New System.Drawing.Size(232, 207)
        Me.tabPage1.Text = "Ürünler"
        '
        'checkBoxSecimotobarkod
        '
        Me.checkBoxSecimotobarkod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.checkBoxSecimotobarkod.Checked = True
        Me.checkBoxSecimotobarkod.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkBoxSecimotobarkod.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.checkBoxSecimotobarkod.Location = New System.Drawing.Point(2, 185)
        Me.checkBoxSecimotobarkod.Name = "checkBoxSecimotobarkod"
        Me.checkBoxSecimotobarkod.Size = New System.Drawing.Size(143, 20)
        Me.checkBoxSecimotobarkod.TabIndex = 19
        Me.checkBoxSecimotobarkod.Text = "Barkod Okuyunca Oto Seç"
        '
        'buttonSayim
        '
        Me.buttonSayim.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonSayim.Location = New System.Drawing.Point(151, 183)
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
        Me.tabPage2.Controls.Add(Me.text_barkod)
        Me.tabPage2.Controls.Add(Me.text_urunad)
        Me.tabPage2.Controls.Add(Me.textBox_urunkod)
        Me.tabPage2.Controls.Add(Me.panel2)
        Me.tabPage2.Controls.Add(Me.btn_guncelle)
        Me.tabPage2.Controls.Add(Me.label1)
        Me.tabPage2.Controls.Add(Me.label2)
        Me.tabPage2.Controls.Add(Me.text_s_adet1)
        Me.tabPage2.Controls.Add(Me.text_s_koli5)
        Me.tabPage2.Controls.Add(Me.text_s_adet2)
        Me.tabPage2.Controls.Add(Me.text_s_koli4)
        Me.tabPage2.Controls.Add(Me.text_s_adet3)
        Me.tabPage2.Controls.Add(Me.text_s_koli3)
        Me.tabPage2.Controls.Add(Me.text_s_adet4)
        Me.tabPage2.Controls.Add(Me.text_s_koli2)
        Me.tabPage2.Controls.Add(Me.text_s_adet5)
        Me.tabPage2.Controls.Add(Me.text_s_koli1)
        Me.tabPage2.Location = New System.Drawing.Point(4, 25)
        Me.tabPage2.Name = "tabPage2"
        Me.tabPage2.Size = New System.Drawing.Size(232, 207)
        Me.tabPage2.Text = "Sayım"
        '
        'text_barkod
        '
        Me.text_barkod.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.text_barkod.Location = New System.Drawing.Point(95, 55)
        Me.text_barkod.Name = "text_barkod"
        Me.text_barkod.ReadOnly = True
        Me.text_barkod.Size = New System.Drawing.Size(142, 19)
        Me.text_barkod.TabIndex = 24
        '
        'textBox_urunkod
        '
        Me.textBox_urunkod.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.textBox_urunkod.Location = New System.Drawing.Point(5, 1)
        Me.textBox_urunkod.Name = "textBox_urunkod"
        Me.textBox_urunkod.ReadOnly = True
        Me.textBox_urunkod.Size = New System.Drawing.Size(233, 18)
        Me.textBox_urunkod.TabIndex = 18
        '
        'panel2
        '
        Me.panel2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.panel2.Controls.Add(Me.label7)
        Me.panel2.Controls.Add(Me.text_topadet)
        Me.panel2.Controls.Add(Me.text_topkl)
        Me.panel2.Controls.Add(Me.label8)
        Me.panel2.Controls.Add(Me.label9)
        Me.panel2.Location = New System.Drawing.Point(6, 140)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(129, 62)
        '
        'label7
        '
        Me.label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label7.Location = New System.Drawing.Point(3, 19)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(25, 16)
        Me.label7.Text = "Koli"
        '
        'text_topadet
        '
        Me.text_topadet.ForeColor = System.Drawing.Color.MediumBlue
        Me.text_topadet.Location = New System.Drawing.Point(46, 38)
        Me.text_topadet.Name = "text_topadet"
        Me.text_topadet.Size = New System.Drawing.Size(70, 23)
        Me.text_topadet.TabIndex = 19
        '
        'text_topkl
        '
        Me.text_topkl.ForeColor = System.Drawing.Color.MediumBlue
        Me.text_topkl.Location = New System.Drawing.Point(46, 14)
        Me.text_topkl.Name = "text_topkl"
        Me.text_topkl.Size = New System.Drawing.Size(70, 23)
        Me.text_topkl.TabIndex = 19
        '
        'label8
        '
        Me.label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label8.Location = New System.Drawing.Point(3, 1)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(69, 14)
        Me.label8.Text = "Toplam"
        '
        'label9
        '
        Me.label9.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label9.Location = New System.Drawing.Point(3, 40)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(36, 21)
        Me.label9.Text = "Adet"
        '
        'menuItem3
        '
        Me.menuItem3.Text = "Kapat"
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.menuItem3)
        '
        'Frm_Donemsayim
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 257)
        Me.Controls.Add(Me.tabControl1)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "Frm_Donemsayim"
        Me.Text = "Dönem Sonu Depo Sayımı"
        Me.tabControl1.ResumeLayout(False)
        Me.tabPage1.ResumeLayout(False)
        Me.tabPage2.ResumeLayout(False)
        Me.panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


End Class
