Partial Class Frm_UrunKabul_filtre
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
    Private label1 As System.Windows.Forms.Label
    Private label2 As System.Windows.Forms.Label
    Private label3 As System.Windows.Forms.Label
    Private label4 As System.Windows.Forms.Label
    Private comboBoxTur As System.Windows.Forms.ComboBox
    Private comboBoxAmbar As System.Windows.Forms.ComboBox
    Private dateTimePickerTarih As System.Windows.Forms.DateTimePicker
    Private textBoxAciklama As System.Windows.Forms.TextBox
    Private listViewFisler As System.Windows.Forms.ListView
    Private columnHeader1 As System.Windows.Forms.ColumnHeader
    Private columnHeader2 As System.Windows.Forms.ColumnHeader
    Private columnHeader3 As System.Windows.Forms.ColumnHeader
    Private columnHeader4 As System.Windows.Forms.ColumnHeader
    Private columnHeader5 As System.Windows.Forms.ColumnHeader
    Private columnHeader6 As System.Windows.Forms.ColumnHeader
    Private buttonYeni As System.Windows.Forms.Button
    Private buttonAc As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer = Nothing

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.menuItem1 = New System.Windows.Forms.MenuItem
        Me.label1 = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.label3 = New System.Windows.Forms.Label
        Me.label4 = New System.Windows.Forms.Label
        Me.comboBoxTur = New System.Windows.Forms.ComboBox
        Me.comboBoxAmbar = New System.Windows.Forms.ComboBox
        Me.dateTimePickerTarih = New System.Windows.Forms.DateTimePicker
        Me.textBoxAciklama = New System.Windows.Forms.TextBox
        Me.listViewFisler = New System.Windows.Forms.ListView
        Me.columnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.buttonYeni = New System.Windows.Forms.Button
        Me.buttonAc = New System.Windows.Forms.Button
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
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label1.Location = New System.Drawing.Point(2, 4)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(56, 20)
        Me.label1.Text = "Fiş Türü"
        '
        'comboBoxTur
        '
        Me.comboBoxTur.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.comboBoxTur.Items.Add("1-Mal Alım")
        Me.comboBoxTur.Items.Add("2-İade Alım")
        Me.comboBoxTur.Location = New System.Drawing.Point(60, 2)
        Me.comboBoxTur.Name = "comboBoxTur"
        Me.comboBoxTur.Size = New System.Drawing.Size(178, 19)
        Me.comboBoxTur.TabIndex = 0
        '
        'label2
        '
        Me.label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label2.Location = New System.Drawing.Point(2, 27)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(56, 20)
        Me.label2.Text = "Ambar"
        '
        'comboBoxAmbar
        '
        Me.comboBoxAmbar.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.comboBoxAmbar.Location = New System.Drawing.Point(60, 25)
        Me.comboBoxAmbar.Name = "comboBoxAmbar"
        Me.comboBoxAmbar.Size = New System.Drawing.Size(178, 19)
        Me.comboBoxAmbar.TabIndex = 1
        '
        'label3
        '
        Me.label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label3.Location = New System.Drawing.Point(2, 50)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(56, 20)
        Me.label3.Text = "Tarih"
        '
        'dateTimePickerTarih
        '
        Me.dateTimePickerTarih.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.dateTimePickerTarih.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dateTimePickerTarih.Location = New System.Drawing.Point(60, 48)
        Me.dateTimePickerTarih.Name = "dateTimePickerTarih"
        Me.dateTimePickerTarih.Size = New System.Drawing.Size(178, 20)
        Me.dateTimePickerTarih.TabIndex = 2
        '
        'label4
        '
        Me.label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label4.Location = New System.Drawing.Point(2, 74)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(56, 20)
        Me.label4.Text = "Açıklama"
        '
        'textBoxAciklama
        '
        Me.textBoxAciklama.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBoxAciklama.Location = New System.Drawing.Point(60, 72)
        Me.textBoxAciklama.MaxLength = 100
        Me.textBoxAciklama.Name = "textBoxAciklama"
        Me.textBoxAciklama.Size = New System.Drawing.Size(178, 19)
        Me.textBoxAciklama.TabIndex = 3
        '
        'listViewFisler
        '
        Me.listViewFisler.Columns.Add(Me.columnHeader1)
        Me.listViewFisler.Columns.Add(Me.columnHeader2)
        Me.listViewFisler.Columns.Add(Me.columnHeader3)
        Me.listViewFisler.Columns.Add(Me.columnHeader4)
        Me.listViewFisler.Columns.Add(Me.columnHeader5)
        Me.listViewFisler.Columns.Add(Me.columnHeader6)
        Me.listViewFisler.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.listViewFisler.FullRowSelect = True
        Me.listViewFisler.Location = New System.Drawing.Point(0, 97)
        Me.listViewFisler.Name = "listViewFisler"
        Me.listViewFisler.Size = New System.Drawing.Size(240, 134)
        Me.listViewFisler.TabIndex = 4
        Me.listViewFisler.View = System.Windows.Forms.View.Details
        '
        'columnHeader1
        '
        Me.columnHeader1.Text = "No"
        Me.columnHeader1.Width = 40
        '
        'columnHeader2
        '
        Me.columnHeader2.Text = "Türü"
        Me.columnHeader2.Width = 75
        '
        'columnHeader3
        '
        Me.columnHeader3.Text = "Tarih"
        Me.columnHeader3.Width = 75
        '
        'columnHeader4
        '
        Me.columnHeader4.Text = "Ambar"
        Me.columnHeader4.Width = 100
        '
        'columnHeader5
        '
        Me.columnHeader5.Text = "Açıklama"
        Me.columnHeader5.Width = 150
        '
        'columnHeader6
        '
        Me.columnHeader6.Text = "Durumu"
        Me.columnHeader6.Width = 80
        '
        'buttonYeni
        '
        Me.buttonYeni.Location = New System.Drawing.Point(0, 234)
        Me.buttonYeni.Name = "buttonYeni"
        Me.buttonYeni.Size = New System.Drawing.Size(113, 32)
        Me.buttonYeni.TabIndex = 5
        Me.buttonYeni.Text = "Yeni Fiş"
        AddHandler Me.buttonYeni.Click, AddressOf Me.buttonYeni_Click
        '
        'buttonAc
        '
        Me.buttonAc.Location = New System.Drawing.Point(127, 234)
        Me.buttonAc.Name = "buttonAc"
        Me.buttonAc.Size = New System.Drawing.Size(113, 32)
        Me.buttonAc.TabIndex = 6
        Me.buttonAc.Text = "Fişi Aç"
        AddHandler Me.buttonAc.Click, AddressOf Me.buttonAc_Click
        '
        'Frm_UrunKabul_filtre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.buttonAc)
        Me.Controls.Add(Me.buttonYeni)
        Me.Controls.Add(Me.listViewFisler)
        Me.Controls.Add(Me.textBoxAciklama)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.dateTimePickerTarih)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.comboBoxAmbar)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.comboBoxTur)
        Me.Controls.Add(Me.label1)
        Me.Menu = Me.mainMenu1
        Me.Name = "Frm_UrunKabul_filtre"
        Me.Text = "Mal Kabul Fişleri"
        AddHandler Me.Load, AddressOf Me.Frm_UrunKabul_filtre_Load
        Me.ResumeLayout(False)

    End Sub
End Class
