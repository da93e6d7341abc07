<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAlimIrsaliyeYeni
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.menuItem1 = New System.Windows.Forms.MenuItem
        Me.menuItem2 = New System.Windows.Forms.MenuItem
        Me.listViewUrun = New System.Windows.Forms.ListView
        Me.columnHeader19 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader20 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader25 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader21 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader22 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.buttonbul = New System.Windows.Forms.Button
        Me.textBox_barkodu = New System.Windows.Forms.TextBox
        Me.label15 = New System.Windows.Forms.Label
        Me.listViewKalemler = New System.Windows.Forms.ListView
        Me.columnHeaderKod = New System.Windows.Forms.ColumnHeader
        Me.columnHeaderAdi = New System.Windows.Forms.ColumnHeader
        Me.columnHeaderMiktar = New System.Windows.Forms.ColumnHeader
        Me.columnHeaderBrm = New System.Windows.Forms.ColumnHeader
        Me.columnHeaderAnaMiktar = New System.Windows.Forms.ColumnHeader
        Me.columnHeaderLotno = New System.Windows.Forms.ColumnHeader
        Me.label1 = New System.Windows.Forms.Label
        Me.textBoxMiktar = New System.Windows.Forms.TextBox
        Me.label2 = New System.Windows.Forms.Label
        Me.comboBoxBirim = New System.Windows.Forms.ComboBox
        Me.buttonEkle = New System.Windows.Forms.Button
        Me.buttonCikar = New System.Windows.Forms.Button
        Me.labelseciliurun = New System.Windows.Forms.Label
        Me.labelambar1 = New System.Windows.Forms.Label
        Me.comboBoxAmbar1 = New System.Windows.Forms.ComboBox
        Me.textBoxfisno = New System.Windows.Forms.TextBox
        Me.label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.menuItem1)
        Me.mainMenu1.MenuItems.Add(Me.menuItem2)
        '
        'menuItem1
        '
        Me.menuItem1.Text = "Kaydet"
        AddHandler Me.menuItem1.Click, AddressOf Me.menuItem1_Click
        '
        'menuItem2
        '
        Me.menuItem2.Text = "İptal"
        AddHandler Me.menuItem2.Click, AddressOf Me.menuItem2_Click
        '
        'listViewUrun
        '
        Me.listViewUrun.Columns.Add(Me.columnHeader19)
        Me.listViewUrun.Columns.Add(Me.columnHeader20)
        Me.listViewUrun.Columns.Add(Me.columnHeader25)
        Me.listViewUrun.Columns.Add(Me.columnHeader21)
        Me.listViewUrun.Columns.Add(Me.columnHeader22)
        Me.listViewUrun.Columns.Add(Me.columnHeader2)
        Me.listViewUrun.Font = New System.Drawing.Font("Tahoma", 7.5!, System.Drawing.FontStyle.Regular)
        Me.listViewUrun.FullRowSelect = True
        Me.listViewUrun.Location = New System.Drawing.Point(3, 45)
        Me.listViewUrun.Name = "listViewUrun"
        Me.listViewUrun.Size = New System.Drawing.Size(232, 71)
        Me.listViewUrun.TabIndex = 3
        Me.listViewUrun.View = System.Windows.Forms.View.Details
        AddHandler Me.listViewUrun.SelectedIndexChanged, AddressOf Me.listViewUrun_SelectedIndexChanged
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
        'columnHeader2
        '
        Me.columnHeader2.Text = "Stok"
        Me.columnHeader2.Width = 60
        '
        'buttonbul
        '
        Me.buttonbul.Location = New System.Drawing.Point(205, 25)
        Me.buttonbul.Name = "buttonbul"
        Me.buttonbul.Size = New System.Drawing.Size(32, 19)
        Me.buttonbul.TabIndex = 1
        Me.buttonbul.Text = "Bul"
        AddHandler Me.buttonbul.Click, AddressOf Me.buttonbul_Click_1
        '
        'textBox_barkodu
        '
        Me.textBox_barkodu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.textBox_barkodu.ForeColor = System.Drawing.Color.Black
        Me.textBox_barkodu.Location = New System.Drawing.Point(47, 24)
        Me.textBox_barkodu.Name = "textBox_barkodu"
        Me.textBox_barkodu.Size = New System.Drawing.Size(157, 21)
        Me.textBox_barkodu.TabIndex = 0
        AddHandler Me.textBox_barkodu.KeyDown, AddressOf Me.textBox_barkodu_KeyDown
        '
        'label15
        '
        Me.label15.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label15.Location = New System.Drawing.Point(0, 27)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(44, 18)
        Me.label15.Text = "Barkod"
        '
        'listViewKalemler
        '
        Me.listViewKalemler.Columns.Add(Me.columnHeaderKod)
        Me.listViewKalemler.Columns.Add(Me.columnHeaderAdi)
        Me.listViewKalemler.Columns.Add(Me.columnHeaderMiktar)
        Me.listViewKalemler.Columns.Add(Me.columnHeaderBrm)
        Me.listViewKalemler.Columns.Add(Me.columnHeaderAnaMiktar)
        Me.listViewKalemler.Columns.Add(Me.columnHeaderLotno)
        Me.listViewKalemler.Font = New System.Drawing.Font("Tahoma", 7.5!, System.Drawing.FontStyle.Regular)
        Me.listViewKalemler.FullRowSelect = True
        Me.listViewKalemler.Location = New System.Drawing.Point(0, 169)
        Me.listViewKalemler.Name = "listViewKalemler"
        Me.listViewKalemler.Size = New System.Drawing.Size(237, 76)
        Me.listViewKalemler.TabIndex = 8
        Me.listViewKalemler.View = System.Windows.Forms.View.Details
        '
        'columnHeaderKod
        '
        Me.columnHeaderKod.Text = ""
        Me.columnHeaderKod.Width = 1
        '
        'columnHeaderAdi
        '
        Me.columnHeaderAdi.Text = "Ürün"
        Me.columnHeaderAdi.Width = 150
        '
        'columnHeaderMiktar
        '
        Me.columnHeaderMiktar.Text = "Miktar"
        Me.columnHeaderMiktar.Width = 50
        '
        'columnHeaderBrm
        '
        Me.columnHeaderBrm.Text = "Brm"
        Me.columnHeaderBrm.Width = 60
        '
        'columnHeaderAnaMiktar
        '
        Me.columnHeaderAnaMiktar.Text = "AnaMiktar"
        Me.columnHeaderAnaMiktar.Width = 5
        '
        'columnHeaderLotno
        '
        Me.columnHeaderLotno.Text = "Lot No"
        Me.columnHeaderLotno.Width = 60
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.label1.Location = New System.Drawing.Point(0, 150)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(97, 15)
        Me.label1.Text = "Girilen Kalemler"
        '
        'textBoxMiktar
        '
        Me.textBoxMiktar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.textBoxMiktar.ForeColor = System.Drawing.Color.Red
        Me.textBoxMiktar.Location = New System.Drawing.Point(47, 129)
        Me.textBoxMiktar.Name = "textBoxMiktar"
        Me.textBoxMiktar.Size = New System.Drawing.Size(61, 21)
        Me.textBoxMiktar.TabIndex = 2
        '
        'label2
        '
        Me.label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label2.Location = New System.Drawing.Point(3, 131)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(40, 18)
        Me.label2.Text = "Miktar"
        '
        'comboBoxBirim
        '
        Me.comboBoxBirim.Location = New System.Drawing.Point(110, 129)
        Me.comboBoxBirim.Name = "comboBoxBirim"
        Me.comboBoxBirim.Size = New System.Drawing.Size(61, 23)
        Me.comboBoxBirim.TabIndex = 3
        '
        'buttonEkle
        '
        Me.buttonEkle.Location = New System.Drawing.Point(175, 120)
        Me.buttonEkle.Name = "buttonEkle"
        Me.buttonEkle.Size = New System.Drawing.Size(61, 21)
        Me.buttonEkle.TabIndex = 4
        Me.buttonEkle.Text = "Ekle"
        AddHandler Me.buttonEkle.Click, AddressOf Me.buttonEkle_Click
        '
        'buttonCikar
        '
        Me.buttonCikar.Location = New System.Drawing.Point(175, 143)
        Me.buttonCikar.Name = "buttonCikar"
        Me.buttonCikar.Size = New System.Drawing.Size(62, 21)
        Me.buttonCikar.TabIndex = 14
        Me.buttonCikar.Text = "Çıkar"
        AddHandler Me.buttonCikar.Click, AddressOf Me.buttonCikar_Click
        '
        'labelseciliurun
        '
        Me.labelseciliurun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.labelseciliurun.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.labelseciliurun.Location = New System.Drawing.Point(3, 116)
        Me.labelseciliurun.Name = "labelseciliurun"
        Me.labelseciliurun.Size = New System.Drawing.Size(168, 12)
        Me.labelseciliurun.Text = "Ürün"
        '
        'labelambar1
        '
        Me.labelambar1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labelambar1.Location = New System.Drawing.Point(2, 249)
        Me.labelambar1.Name = "labelambar1"
        Me.labelambar1.Size = New System.Drawing.Size(40, 18)
        Me.labelambar1.Text = "Ambar"
        '
        'comboBoxAmbar1
        '
        Me.comboBoxAmbar1.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.comboBoxAmbar1.Location = New System.Drawing.Point(38, 246)
        Me.comboBoxAmbar1.Name = "comboBoxAmbar1"
        Me.comboBoxAmbar1.Size = New System.Drawing.Size(68, 18)
        Me.comboBoxAmbar1.TabIndex = 21
        '
        'textBoxfisno
        '
        Me.textBoxfisno.Location = New System.Drawing.Point(140, 244)
        Me.textBoxfisno.Name = "textBoxfisno"
        Me.textBoxfisno.Size = New System.Drawing.Size(97, 23)
        Me.textBoxfisno.TabIndex = 36
        '
        'label3
        '
        Me.label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label3.Location = New System.Drawing.Point(110, 246)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(40, 18)
        Me.label3.Text = "Fiş No"
        '
        'FormAlimIrsaliyeYeni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(242, 268)
        Me.Controls.Add(Me.textBoxfisno)
        Me.Controls.Add(Me.comboBoxAmbar1)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.labelambar1)
        Me.Controls.Add(Me.buttonCikar)
        Me.Controls.Add(Me.buttonEkle)
        Me.Controls.Add(Me.comboBoxBirim)
        Me.Controls.Add(Me.labelseciliurun)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.textBoxMiktar)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.listViewKalemler)
        Me.Controls.Add(Me.buttonbul)
        Me.Controls.Add(Me.textBox_barkodu)
        Me.Controls.Add(Me.label15)
        Me.Controls.Add(Me.listViewUrun)
        Me.Menu = Me.mainMenu1
        Me.Name = "FormAlimIrsaliyeYeni"
        Me.Text = "Yeni İrsaliye"
        AddHandler Me.Load, AddressOf Me.FormUretimFisiYeni_Load
        Me.ResumeLayout(False)

    End Sub
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private listViewUrun As System.Windows.Forms.ListView
    Private columnHeader19 As System.Windows.Forms.ColumnHeader
    Private columnHeader20 As System.Windows.Forms.ColumnHeader
    Private columnHeader25 As System.Windows.Forms.ColumnHeader
    Private columnHeader21 As System.Windows.Forms.ColumnHeader
    Private columnHeader22 As System.Windows.Forms.ColumnHeader
    Private buttonbul As System.Windows.Forms.Button
    Private textBox_barkodu As System.Windows.Forms.TextBox
    Private label15 As System.Windows.Forms.Label
    Private menuItem1 As System.Windows.Forms.MenuItem
    Private menuItem2 As System.Windows.Forms.MenuItem
    Private listViewKalemler As System.Windows.Forms.ListView
    Private columnHeaderKod As System.Windows.Forms.ColumnHeader
    Private columnHeaderAdi As System.Windows.Forms.ColumnHeader
    Private columnHeaderMiktar As System.Windows.Forms.ColumnHeader
    Private columnHeaderBrm As System.Windows.Forms.ColumnHeader
    Private columnHeaderAnaMiktar As System.Windows.Forms.ColumnHeader
    Private label1 As System.Windows.Forms.Label
    Private textBoxMiktar As System.Windows.Forms.TextBox
    Private label2 As System.Windows.Forms.Label
    Private comboBoxBirim As System.Windows.Forms.ComboBox
    Private buttonEkle As System.Windows.Forms.Button
    Private buttonCikar As System.Windows.Forms.Button
    Private labelseciliurun As System.Windows.Forms.Label
    Private labelambar1 As System.Windows.Forms.Label
    Private comboBoxAmbar1 As System.Windows.Forms.ComboBox
    Private columnHeader2 As System.Windows.Forms.ColumnHeader
    Private columnHeaderLotno As System.Windows.Forms.ColumnHeader
    Private textBoxfisno As System.Windows.Forms.TextBox
    Private label3 As System.Windows.Forms.Label

End Class
