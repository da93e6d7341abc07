Partial Class Frm_BorclanmaFis
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private menuItem1 As System.Windows.Forms.MenuItem
    Private labelCari As System.Windows.Forms.Label
    Private textBoxCariAra As System.Windows.Forms.TextBox
    Private buttonCariBul As System.Windows.Forms.Button
    Private labelTakip As System.Windows.Forms.Label
    Private comboBoxCari As System.Windows.Forms.ComboBox
    Private labelUrun As System.Windows.Forms.Label
    Private textBoxUrun As System.Windows.Forms.TextBox
    Private textBoxMiktar As System.Windows.Forms.TextBox
    Private buttonEkle As System.Windows.Forms.Button
    Private listViewSatir As System.Windows.Forms.ListView
    Private columnHeader1 As System.Windows.Forms.ColumnHeader
    Private columnHeader2 As System.Windows.Forms.ColumnHeader
    Private columnHeader3 As System.Windows.Forms.ColumnHeader
    Private columnHeader4 As System.Windows.Forms.ColumnHeader
    Private label1 As System.Windows.Forms.Label
    Private textBoxAciklama As System.Windows.Forms.TextBox
    Private label2 As System.Windows.Forms.Label
    Private dateTimePickerTarih As System.Windows.Forms.DateTimePicker
    Private buttonKaydet As System.Windows.Forms.Button
    Private buttonIadeFatura As System.Windows.Forms.Button
    Private buttonTeslim As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer = Nothing

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.menuItem1 = New System.Windows.Forms.MenuItem
        Me.labelCari = New System.Windows.Forms.Label
        Me.textBoxCariAra = New System.Windows.Forms.TextBox
        Me.buttonCariBul = New System.Windows.Forms.Button
        Me.labelTakip = New System.Windows.Forms.Label
        Me.comboBoxCari = New System.Windows.Forms.ComboBox
        Me.labelUrun = New System.Windows.Forms.Label
        Me.textBoxUrun = New System.Windows.Forms.TextBox
        Me.textBoxMiktar = New System.Windows.Forms.TextBox
        Me.buttonEkle = New System.Windows.Forms.Button
        Me.listViewSatir = New System.Windows.Forms.ListView
        Me.columnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.label1 = New System.Windows.Forms.Label
        Me.textBoxAciklama = New System.Windows.Forms.TextBox
        Me.label2 = New System.Windows.Forms.Label
        Me.dateTimePickerTarih = New System.Windows.Forms.DateTimePicker
        Me.buttonKaydet = New System.Windows.Forms.Button
        Me.buttonIadeFatura = New System.Windows.Forms.Button
        Me.buttonTeslim = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.menuItem1)
        '
        'menuItem1
        '
        Me.menuItem1.Text = "İptal"
        AddHandler Me.menuItem1.Click, AddressOf Me.menuItem1_Click
        '
        'labelCari
        '
        Me.labelCari.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labelCari.Location = New System.Drawing.Point(2, 4)
        Me.labelCari.Name = "labelCari"
        Me.labelCari.Size = New System.Drawing.Size(40, 20)
        Me.labelCari.Text = "Cari"
        '
        'textBoxCariAra
        '
        Me.textBoxCariAra.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBoxCariAra.Location = New System.Drawing.Point(42, 2)
        Me.textBoxCariAra.Name = "textBoxCariAra"
        Me.textBoxCariAra.Size = New System.Drawing.Size(148, 19)
        Me.textBoxCariAra.TabIndex = 0
        '
        'buttonCariBul
        '
        Me.buttonCariBul.Location = New System.Drawing.Point(193, 2)
        Me.buttonCariBul.Name = "buttonCariBul"
        Me.buttonCariBul.Size = New System.Drawing.Size(45, 20)
        Me.buttonCariBul.TabIndex = 1
        Me.buttonCariBul.Text = "Bul"
        AddHandler Me.buttonCariBul.Click, AddressOf Me.buttonCariBul_Click
        '
        'labelTakip
        '
        Me.labelTakip.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labelTakip.Location = New System.Drawing.Point(2, 4)
        Me.labelTakip.Name = "labelTakip"
        Me.labelTakip.Size = New System.Drawing.Size(236, 20)
        Me.labelTakip.Text = ""
        Me.labelTakip.Visible = False
        '
        'comboBoxCari
        '
        Me.comboBoxCari.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.comboBoxCari.Location = New System.Drawing.Point(2, 26)
        Me.comboBoxCari.Name = "comboBoxCari"
        Me.comboBoxCari.Size = New System.Drawing.Size(236, 19)
        Me.comboBoxCari.TabIndex = 2
        '
        'labelUrun
        '
        Me.labelUrun.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labelUrun.Location = New System.Drawing.Point(2, 52)
        Me.labelUrun.Name = "labelUrun"
        Me.labelUrun.Size = New System.Drawing.Size(40, 20)
        Me.labelUrun.Text = "Ürün"
        '
        'textBoxUrun
        '
        Me.textBoxUrun.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBoxUrun.Location = New System.Drawing.Point(42, 50)
        Me.textBoxUrun.Name = "textBoxUrun"
        Me.textBoxUrun.Size = New System.Drawing.Size(100, 19)
        Me.textBoxUrun.TabIndex = 3
        '
        'textBoxMiktar
        '
        Me.textBoxMiktar.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBoxMiktar.Location = New System.Drawing.Point(145, 50)
        Me.textBoxMiktar.Name = "textBoxMiktar"
        Me.textBoxMiktar.Size = New System.Drawing.Size(45, 19)
        Me.textBoxMiktar.TabIndex = 4
        '
        'buttonEkle
        '
        Me.buttonEkle.Location = New System.Drawing.Point(193, 50)
        Me.buttonEkle.Name = "buttonEkle"
        Me.buttonEkle.Size = New System.Drawing.Size(45, 20)
        Me.buttonEkle.TabIndex = 5
        Me.buttonEkle.Text = "Ekle"
        AddHandler Me.buttonEkle.Click, AddressOf Me.buttonEkle_Click
        '
        'listViewSatir
        '
        Me.listViewSatir.Columns.Add(Me.columnHeader1)
        Me.listViewSatir.Columns.Add(Me.columnHeader2)
        Me.listViewSatir.Columns.Add(Me.columnHeader3)
        Me.listViewSatir.Columns.Add(Me.columnHeader4)
        Me.listViewSatir.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.listViewSatir.FullRowSelect = True
        Me.listViewSatir.Location = New System.Drawing.Point(0, 74)
        Me.listViewSatir.Name = "listViewSatir"
        Me.listViewSatir.Size = New System.Drawing.Size(240, 110)
        Me.listViewSatir.TabIndex = 6
        Me.listViewSatir.View = System.Windows.Forms.View.Details
        '
        'columnHeader1
        '
        Me.columnHeader1.Text = "Ürün Kodu"
        Me.columnHeader1.Width = 60
        '
        'columnHeader2
        '
        Me.columnHeader2.Text = "Ürün Adı"
        Me.columnHeader2.Width = 120
        '
        'columnHeader3
        '
        Me.columnHeader3.Text = "Miktar"
        Me.columnHeader3.Width = 50
        '
        'columnHeader4
        '
        Me.columnHeader4.Text = "Birim"
        Me.columnHeader4.Width = 45
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label1.Location = New System.Drawing.Point(2, 190)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(56, 20)
        Me.label1.Text = "Açıklama"
        '
        'textBoxAciklama
        '
        Me.textBoxAciklama.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBoxAciklama.Location = New System.Drawing.Point(60, 188)
        Me.textBoxAciklama.MaxLength = 250
        Me.textBoxAciklama.Name = "textBoxAciklama"
        Me.textBoxAciklama.Size = New System.Drawing.Size(178, 19)
        Me.textBoxAciklama.TabIndex = 7
        '
        'label2
        '
        Me.label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label2.Location = New System.Drawing.Point(2, 213)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(56, 20)
        Me.label2.Text = "Tarih"
        '
        'dateTimePickerTarih
        '
        Me.dateTimePickerTarih.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.dateTimePickerTarih.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dateTimePickerTarih.Location = New System.Drawing.Point(60, 211)
        Me.dateTimePickerTarih.Name = "dateTimePickerTarih"
        Me.dateTimePickerTarih.Size = New System.Drawing.Size(178, 20)
        Me.dateTimePickerTarih.TabIndex = 8
        '
        'buttonKaydet
        '
        Me.buttonKaydet.Location = New System.Drawing.Point(0, 236)
        Me.buttonKaydet.Name = "buttonKaydet"
        Me.buttonKaydet.Size = New System.Drawing.Size(240, 30)
        Me.buttonKaydet.TabIndex = 9
        Me.buttonKaydet.Text = "Kaydet"
        AddHandler Me.buttonKaydet.Click, AddressOf Me.buttonKaydet_Click
        '
        'buttonIadeFatura
        '
        Me.buttonIadeFatura.Location = New System.Drawing.Point(0, 236)
        Me.buttonIadeFatura.Name = "buttonIadeFatura"
        Me.buttonIadeFatura.Size = New System.Drawing.Size(118, 30)
        Me.buttonIadeFatura.TabIndex = 10
        Me.buttonIadeFatura.Text = "İade Faturası"
        Me.buttonIadeFatura.Visible = False
        AddHandler Me.buttonIadeFatura.Click, AddressOf Me.buttonIadeFatura_Click
        '
        'buttonTeslim
        '
        Me.buttonTeslim.Location = New System.Drawing.Point(122, 236)
        Me.buttonTeslim.Name = "buttonTeslim"
        Me.buttonTeslim.Size = New System.Drawing.Size(118, 30)
        Me.buttonTeslim.TabIndex = 11
        Me.buttonTeslim.Text = "Teslim Edildi"
        Me.buttonTeslim.Visible = False
        AddHandler Me.buttonTeslim.Click, AddressOf Me.buttonTeslim_Click
        '
        'Frm_BorclanmaFis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.buttonTeslim)
        Me.Controls.Add(Me.buttonIadeFatura)
        Me.Controls.Add(Me.buttonKaydet)
        Me.Controls.Add(Me.dateTimePickerTarih)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.textBoxAciklama)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.listViewSatir)
        Me.Controls.Add(Me.buttonEkle)
        Me.Controls.Add(Me.textBoxMiktar)
        Me.Controls.Add(Me.textBoxUrun)
        Me.Controls.Add(Me.labelUrun)
        Me.Controls.Add(Me.comboBoxCari)
        Me.Controls.Add(Me.labelTakip)
        Me.Controls.Add(Me.buttonCariBul)
        Me.Controls.Add(Me.textBoxCariAra)
        Me.Controls.Add(Me.labelCari)
        Me.Menu = Me.mainMenu1
        Me.Name = "Frm_BorclanmaFis"
        Me.Text = "Borç Fişi"
        AddHandler Me.Load, AddressOf Me.Frm_BorclanmaFis_Load
        Me.ResumeLayout(False)

    End Sub
End Class
