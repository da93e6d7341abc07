<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_AracaYukleme_Kont_Toplu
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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.menuItem3 = New System.Windows.Forms.MenuItem
        Me.menuItem1 = New System.Windows.Forms.MenuItem
        Me.menuItem2 = New System.Windows.Forms.MenuItem
        Me.menuItem4 = New System.Windows.Forms.MenuItem
        Me.ınputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.dataGrid_URUN = New System.Windows.Forms.DataGrid
        Me.tabControl1 = New System.Windows.Forms.TabControl
        Me.tabPage2 = New System.Windows.Forms.TabPage
        Me.listView_urunler = New System.Windows.Forms.ListView
        Me.columnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.panel5 = New System.Windows.Forms.Panel
        Me.buttonKaydet = New System.Windows.Forms.Button
        Me.label2 = New System.Windows.Forms.Label
        Me.textBox_adet = New System.Windows.Forms.TextBox
        Me.labelbrm1 = New System.Windows.Forms.Label
        Me.textBox_koli = New System.Windows.Forms.TextBox
        Me.labelbrm2 = New System.Windows.Forms.Label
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
        Me.tabControl1.SuspendLayout()
        Me.tabPage2.SuspendLayout()
        Me.panel5.SuspendLayout()
        Me.panel7.SuspendLayout()
        Me.tabPage1.SuspendLayout()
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
        Me.dataGrid_URUN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dataGrid_URUN.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dataGrid_URUN.Font = New System.Drawing.Font("Tahoma", 7.5!, System.Drawing.FontStyle.Regular)
        Me.dataGrid_URUN.Location = New System.Drawing.Point(1, 0)
        Me.dataGrid_URUN.Name = "dataGrid_URUN"
        Me.dataGrid_URUN.PreferredRowHeight = 13
        Me.dataGrid_URUN.Size = New System.Drawing.Size(231, 190)
        Me.dataGrid_URUN.TabIndex = 9
        '
        'tabControl1
        '
        Me.tabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabControl1.Controls.Add(Me.tabPage2)
        Me.tabControl1.Controls.Add(Me.tabPage1)
        Me.tabControl1.Location = New System.Drawing.Point(0, 23)
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        Me.tabControl1.Size = New System.Drawing.Size(240, 245)
        Me.tabControl1.TabIndex = 18
        '
        'tabPage2
        '
        Me.tabPage2.Controls.Add(Me.listView_urunler)
        Me.tabPage2.Controls.Add(Me.panel5)
        Me.tabPage2.Controls.Add(Me.panel7)
        Me.tabPage2.Location = New System.Drawing.Point(4, 25)
        Me.tabPage2.Name = "tabPage2"
        Me.tabPage2.Size = New System.Drawing.Size(232, 216)
        Me.tabPage2.Text = "Kontrol"
        '
        'listView_urunler
        '
        Me.listView_urunler.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.listView_urunler.Columns.Add(Me.columnHeader2)
        Me.listView_urunler.Columns.Add(Me.columnHeader1)
        Me.listView_urunler.Columns.Add(Me.columnHeader3)
        Me.listView_urunler.Font = New System.Drawing.Font("Tahoma", 7.5!, System.Drawing.FontStyle.Regular)
        Me.listView_urunler.FullRowSelect = True
        Me.listView_urunler.Location = New System.Drawing.Point(2, 144)
        Me.listView_urunler.Name = "listView_urunler"
        Me.listView_urunler.Size = New System.Drawing.Size(229, 73)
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
        Me.panel5.Size = New System.Drawing.Size(237, 46)
        '
        'buttonKaydet
        '
        Me.buttonKaydet.Location = New System.Drawing.Point(160, 1)
        Me.buttonKaydet.Name = "buttonKaydet"
        Me.buttonKaydet.Size = New System.Drawing.Size(70, 40)
        Me.buttonKaydet.TabIndex = 27
        Me.buttonKaydet.Text = "Kaydet"
        AddHandler Me.buttonKaydet.Click, AddressOf Me.buttonKaydet_Click
        '
        'label2
        '
        Me.label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label2.Location = New System.Drawing.Point(2, 1)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(43, 22)
        Me.label2.Text = "Miktar"
        '
        'textBox_adet
        '
        Me.textBox_adet.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.textBox_adet.ForeColor = System.Drawing.Color.Blue
        Me.textBox_adet.Location = New System.Drawing.Point(93, 22)
        Me.textBox_adet.Name = "textBox_adet"
        Me.textBox_adet.Size = New System.Drawing.Size(63, 19)
        Me.textBox_adet.TabIndex = 21
        AddHandler Me.textBox_adet.GotFocus, AddressOf Me.text_GotFocus
        AddHandler Me.textBox_adet.LostFocus, AddressOf Me.text_LostFocus
        '
        'labelbrm1
        '
        Me.labelbrm1.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.labelbrm1.Location = New System.Drawing.Point(47, 24)
        Me.labelbrm1.Name = "labelbrm1"
        Me.labelbrm1.Size = New System.Drawing.Size(43, 18)
        Me.labelbrm1.Text = "1.Brm"
        '
        'textBox_koli
        '
        Me.textBox_koli.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.textBox_koli.ForeColor = System.Drawing.Color.Blue
        Me.textBox_koli.Location = New System.Drawing.Point(93, 2)
        Me.textBox_koli.Name = "textBox_koli"
        Me.textBox_koli.Size = New System.Drawing.Size(63, 19)
        Me.textBox_koli.TabIndex = 21
        AddHandler Me.textBox_koli.GotFocus, AddressOf Me.text_GotFocus
        AddHandler Me.textBox_koli.LostFocus, AddressOf Me.text_LostFocus
        '
        'labelbrm2
        '
        Me.labelbrm2.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.labelbrm2.Location = New System.Drawing.Point(47, 4)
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
        Me.panel7.Size = New System.Drawing.Size(233, 93)
        '
        'button3
        '
        Me.button3.Location = New System.Drawing.Point(202, 3)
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
        Me.textBox_adi.Location = New System.Drawing.Point(44, 44)
        Me.textBox_adi.Multiline = True
        Me.textBox_adi.Name = "textBox_adi"
        Me.textBox_adi.ReadOnly = True
        Me.textBox_adi.Size = New System.Drawing.Size(190, 46)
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
        Me.textBox_barkod.Size = New System.Drawing.Size(152, 21)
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
        Me.tabPage1.Controls.Add(Me.buttonSeciliKontrol)
        Me.tabPage1.Controls.Add(Me.dataGrid_URUN)
        Me.tabPage1.Location = New System.Drawing.Point(4, 25)
        Me.tabPage1.Name = "tabPage1"
        Me.tabPage1.Size = New System.Drawing.Size(232, 216)
        Me.tabPage1.Text = "Ürünler"
        '
        'buttonSeciliKontrol
        '
        Me.buttonSeciliKontrol.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonSeciliKontrol.Location = New System.Drawing.Point(100, 191)
        Me.buttonSeciliKontrol.Name = "buttonSeciliKontrol"
        Me.buttonSeciliKontrol.Size = New System.Drawing.Size(130, 25)
        Me.buttonSeciliKontrol.TabIndex = 10
        Me.buttonSeciliKontrol.Text = "Seçileni Kontrol Et"
        AddHandler Me.buttonSeciliKontrol.Click, AddressOf Me.buttonSeciliKontrol_Click
        '
        'Frm_AracaYukleme_Kont_Toplu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.tabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "Frm_AracaYukleme_Kont_Toplu"
        AddHandler Me.Load, AddressOf Me.Frm_sayim_Load
        AddHandler Me.Closing, AddressOf Me.Frm_UrunKabul_Closing
        Me.tabControl1.ResumeLayout(False)
        Me.tabPage2.ResumeLayout(False)
        Me.panel5.ResumeLayout(False)
        Me.panel7.ResumeLayout(False)
        Me.tabPage1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private ınputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Private dataGrid_URUN As System.Windows.Forms.DataGrid
    Private menuItem3 As System.Windows.Forms.MenuItem
    Private tabControl1 As System.Windows.Forms.TabControl
    Private tabPage1 As System.Windows.Forms.TabPage
    Private tabPage2 As System.Windows.Forms.TabPage
    Private menuItem4 As System.Windows.Forms.MenuItem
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
    Private label2 As System.Windows.Forms.Label
    Private buttonKaydet As System.Windows.Forms.Button
    Private textBox_Kodu As System.Windows.Forms.TextBox
    Private label3 As System.Windows.Forms.Label
    Private listView_urunler As System.Windows.Forms.ListView
    Private columnHeader2 As System.Windows.Forms.ColumnHeader
    Private columnHeader3 As System.Windows.Forms.ColumnHeader
    Private columnHeader1 As System.Windows.Forms.ColumnHeader
    Private buttonSeciliKontrol As System.Windows.Forms.Button
    Private menuItem1 As System.Windows.Forms.MenuItem
    Private menuItem2 As System.Windows.Forms.MenuItem

End Class
