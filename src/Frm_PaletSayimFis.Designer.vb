Partial Public Class Frm_PaletSayimFis
    Inherits System.Windows.Forms.Form

    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private listv_liste As System.Windows.Forms.ListView
    Private columnHeader3 As System.Windows.Forms.ColumnHeader
    Private columnHeader2 As System.Windows.Forms.ColumnHeader
    Private columnHeader1 As System.Windows.Forms.ColumnHeader
    Private columnHeader4 As System.Windows.Forms.ColumnHeader
    Private buttonOlustur As System.Windows.Forms.Button
    Private buttonSayimaBasla As System.Windows.Forms.Button
    Private menuItem1 As System.Windows.Forms.MenuItem
    Private label1 As System.Windows.Forms.Label
    Private textBoxPaletNo As System.Windows.Forms.TextBox
    Private textBoxAciklama As System.Windows.Forms.TextBox
    Private label2 As System.Windows.Forms.Label
    Private label3 As System.Windows.Forms.Label
    Private comboBoxAmbar1 As System.Windows.Forms.ComboBox
    Private textBoxIdNo As System.Windows.Forms.TextBox
    Private label4 As System.Windows.Forms.Label
    Private label5 As System.Windows.Forms.Label
    Private comboBoxKategori As System.Windows.Forms.ComboBox
    Private buttonSil As System.Windows.Forms.Button
    Private columnHeader5 As System.Windows.Forms.ColumnHeader
    Private buttonAktar As System.Windows.Forms.Button

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub 'Dispose

#Region " Windows Form Designer generated code"
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.menuItem1 = New System.Windows.Forms.MenuItem
        Me.listv_liste = New System.Windows.Forms.ListView
        Me.columnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.buttonOlustur = New System.Windows.Forms.Button
        Me.buttonSayimaBasla = New System.Windows.Forms.Button
        Me.label1 = New System.Windows.Forms.Label
        Me.textBoxPaletNo = New System.Windows.Forms.TextBox
        Me.textBoxAciklama = New System.Windows.Forms.TextBox
        Me.label2 = New System.Windows.Forms.Label
        Me.label3 = New System.Windows.Forms.Label
        Me.comboBoxAmbar1 = New System.Windows.Forms.ComboBox
        Me.textBoxIdNo = New System.Windows.Forms.TextBox
        Me.label4 = New System.Windows.Forms.Label
        Me.label5 = New System.Windows.Forms.Label
        Me.comboBoxKategori = New System.Windows.Forms.ComboBox
        Me.buttonSil = New System.Windows.Forms.Button
        Me.buttonAktar = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.menuItem1)
        '
        'menuItem1
        '
        Me.menuItem1.Text = "Ana Menü"
        AddHandler menuItem1.Click, New System.EventHandler(AddressOf Me.menuItem1_Click)
        '
        'listv_liste
        '
        Me.listv_liste.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.listv_liste.Columns.Add(Me.columnHeader4)
        Me.listv_liste.Columns.Add(Me.columnHeader3)
        Me.listv_liste.Columns.Add(Me.columnHeader2)
        Me.listv_liste.Columns.Add(Me.columnHeader1)
        Me.listv_liste.Columns.Add(Me.columnHeader5)
        Me.listv_liste.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.listv_liste.FullRowSelect = True
        Me.listv_liste.Location = New System.Drawing.Point(3, 102)
        Me.listv_liste.Name = "listv_liste"
        Me.listv_liste.Size = New System.Drawing.Size(233, 135)
        Me.listv_liste.TabIndex = 4
        Me.listv_liste.View = System.Windows.Forms.View.Details
        AddHandler listv_liste.SelectedIndexChanged, New System.EventHandler(AddressOf Me.listv_liste_SelectedIndexChanged)
        '
        'columnHeader4
        '
        Me.columnHeader4.Text = "Palet No"
        Me.columnHeader4.Width = 60
        '
        'columnHeader3
        '
        Me.columnHeader3.Text = "Başlangıç Tarihi"
        Me.columnHeader3.Width = 90
        '
        'columnHeader2
        '
        Me.columnHeader2.Text = "Ambar"
        Me.columnHeader2.Width = 60
        '
        'columnHeader1
        '
        Me.columnHeader1.Text = "Açıklama"
        Me.columnHeader1.Width = 200
        '
        'columnHeader5
        '
        Me.columnHeader5.Text = "Kategori"
        Me.columnHeader5.Width = 250
        '
        'buttonOlustur
        '
        Me.buttonOlustur.Location = New System.Drawing.Point(143, 73)
        Me.buttonOlustur.Name = "buttonOlustur"
        Me.buttonOlustur.Size = New System.Drawing.Size(91, 29)
        Me.buttonOlustur.TabIndex = 3
        Me.buttonOlustur.Text = "Oluştur Başla"
        AddHandler buttonOlustur.Click, New System.EventHandler(AddressOf Me.buttonOlustur_Click)
        '
        'buttonSayimaBasla
        '
        Me.buttonSayimaBasla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonSayimaBasla.Location = New System.Drawing.Point(141, 238)
        Me.buttonSayimaBasla.Name = "buttonSayimaBasla"
        Me.buttonSayimaBasla.Size = New System.Drawing.Size(93, 31)
        Me.buttonSayimaBasla.TabIndex = 6
        Me.buttonSayimaBasla.Text = "Sayıma Başla"
        AddHandler buttonSayimaBasla.Click, New System.EventHandler(AddressOf Me.buttonSayimaBasla_Click)
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label1.Location = New System.Drawing.Point(3, 33)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(49, 18)
        Me.label1.Text = "Palet No"
        '
        'textBoxPaletNo
        '
        Me.textBoxPaletNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBoxPaletNo.Location = New System.Drawing.Point(49, 30)
        Me.textBoxPaletNo.Name = "textBoxPaletNo"
        Me.textBoxPaletNo.ReadOnly = True
        Me.textBoxPaletNo.Size = New System.Drawing.Size(46, 19)
        Me.textBoxPaletNo.TabIndex = 0
        '
        'textBoxAciklama
        '
        Me.textBoxAciklama.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBoxAciklama.Location = New System.Drawing.Point(141, 30)
        Me.textBoxAciklama.Name = "textBoxAciklama"
        Me.textBoxAciklama.Size = New System.Drawing.Size(93, 19)
        Me.textBoxAciklama.TabIndex = 1
        '
        'label2
        '
        Me.label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label2.Location = New System.Drawing.Point(96, 31)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(50, 17)
        Me.label2.Text = "Açıklama"
        '
        'label3
        '
        Me.label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label3.Location = New System.Drawing.Point(3, 77)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(49, 18)
        Me.label3.Text = "Ambar"
        '
        'comboBoxAmbar1
        '
        Me.comboBoxAmbar1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.comboBoxAmbar1.Location = New System.Drawing.Point(49, 75)
        Me.comboBoxAmbar1.Name = "comboBoxAmbar1"
        Me.comboBoxAmbar1.Size = New System.Drawing.Size(89, 19)
        Me.comboBoxAmbar1.TabIndex = 2
        '
        'textBoxIdNo
        '
        Me.textBoxIdNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.textBoxIdNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBoxIdNo.Location = New System.Drawing.Point(93, 244)
        Me.textBoxIdNo.Name = "textBoxIdNo"
        Me.textBoxIdNo.ReadOnly = True
        Me.textBoxIdNo.Size = New System.Drawing.Size(45, 19)
        Me.textBoxIdNo.TabIndex = 5
        '
        'label4
        '
        Me.label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label4.Location = New System.Drawing.Point(49, 245)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(46, 21)
        Me.label4.Text = "Palet No"
        '
        'label5
        '
        Me.label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label5.Location = New System.Drawing.Point(3, 54)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(49, 18)
        Me.label5.Text = "Katagori"
        '
        'comboBoxKategori
        '
        Me.comboBoxKategori.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.comboBoxKategori.Location = New System.Drawing.Point(49, 52)
        Me.comboBoxKategori.Name = "comboBoxKategori"
        Me.comboBoxKategori.Size = New System.Drawing.Size(185, 19)
        Me.comboBoxKategori.TabIndex = 2
        '
        'buttonSil
        '
        Me.buttonSil.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.buttonSil.Location = New System.Drawing.Point(3, 238)
        Me.buttonSil.Name = "buttonSil"
        Me.buttonSil.Size = New System.Drawing.Size(40, 29)
        Me.buttonSil.TabIndex = 26
        Me.buttonSil.Text = "Sil"
        AddHandler buttonSil.Click, New System.EventHandler(AddressOf Me.buttonSil_Click)
        '
        'buttonAktar
        '
        Me.buttonAktar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonAktar.Location = New System.Drawing.Point(141, 3)
        Me.buttonAktar.Name = "buttonAktar"
        Me.buttonAktar.Size = New System.Drawing.Size(93, 25)
        Me.buttonAktar.TabIndex = 26
        Me.buttonAktar.Text = "Aktar"
        AddHandler buttonAktar.Click, New System.EventHandler(AddressOf Me.buttonAktar_Click)
        '
        'Frm_PaletSayimFis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(237, 270)
        Me.Controls.Add(Me.buttonAktar)
        Me.Controls.Add(Me.buttonSil)
        Me.Controls.Add(Me.textBoxIdNo)
        Me.Controls.Add(Me.comboBoxKategori)
        Me.Controls.Add(Me.comboBoxAmbar1)
        Me.Controls.Add(Me.textBoxAciklama)
        Me.Controls.Add(Me.textBoxPaletNo)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.label5)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.buttonSayimaBasla)
        Me.Controls.Add(Me.buttonOlustur)
        Me.Controls.Add(Me.listv_liste)
        Me.Menu = Me.mainMenu1
        Me.Name = "Frm_PaletSayimFis"
        Me.Text = "Paletli Sayımlar"
        AddHandler Load, New System.EventHandler(AddressOf Me.Frm_DonemSayimFis_Load)
        Me.ResumeLayout(False)

    End Sub
#End Region
    Private components As System.ComponentModel.IContainer = Nothing
End Class
