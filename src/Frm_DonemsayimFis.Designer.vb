Partial Class Frm_DonemSayimFis
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Me.listv_liste = New System.Windows.Forms.ListView
        Me.columnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.buttonGuncelle = New System.Windows.Forms.Button
        Me.buttonSayimaBasla = New System.Windows.Forms.Button
        Me.checkBoxSAyimLotlu = New System.Windows.Forms.CheckBox
        Me.label1 = New System.Windows.Forms.Label
        Me.textBoxSayimno = New System.Windows.Forms.TextBox
        Me.textBoxAmbar = New System.Windows.Forms.TextBox
        Me.checkBoxLotsayimMiktar = New System.Windows.Forms.CheckBox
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
        'listv_liste
        '
        Me.listv_liste.Columns.Add(Me.columnHeader4)
        Me.listv_liste.Columns.Add(Me.columnHeader3)
        Me.listv_liste.Columns.Add(Me.columnHeader2)
        Me.listv_liste.Columns.Add(Me.columnHeader1)
        Me.listv_liste.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.listv_liste.FullRowSelect = True
        Me.listv_liste.Location = New System.Drawing.Point(0, 24)
        Me.listv_liste.Name = "listv_liste"
        Me.listv_liste.Size = New System.Drawing.Size(240, 137)
        Me.listv_liste.TabIndex = 7
        Me.listv_liste.View = System.Windows.Forms.View.Details
        AddHandler Me.listv_liste.SelectedIndexChanged, AddressOf Me.listv_liste_SelectedIndexChanged
        '
        'columnHeader4
        '
        Me.columnHeader4.Text = "Sayım No"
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
        Me.columnHeader1.Width = 350
        '
        'buttonGuncelle
        '
        Me.buttonGuncelle.Location = New System.Drawing.Point(3, 224)
        Me.buttonGuncelle.Name = "buttonGuncelle"
        Me.buttonGuncelle.Size = New System.Drawing.Size(115, 41)
        Me.buttonGuncelle.TabIndex = 8
        Me.buttonGuncelle.Text = "Güncelle"
        AddHandler Me.buttonGuncelle.Click, AddressOf Me.buttonGuncelle_Click
        '
        'buttonSayimaBasla
        '
        Me.buttonSayimaBasla.Location = New System.Drawing.Point(124, 224)
        Me.buttonSayimaBasla.Name = "buttonSayimaBasla"
        Me.buttonSayimaBasla.Size = New System.Drawing.Size(115, 41)
        Me.buttonSayimaBasla.TabIndex = 9
        Me.buttonSayimaBasla.Text = "Sayıma Başla"
        AddHandler Me.buttonSayimaBasla.Click, AddressOf Me.buttonSayimaBasla_Click
        '
        'checkBoxSAyimLotlu
        '
        Me.checkBoxSAyimLotlu.Location = New System.Drawing.Point(3, 187)
        Me.checkBoxSAyimLotlu.Name = "checkBoxSAyimLotlu"
        Me.checkBoxSAyimLotlu.Size = New System.Drawing.Size(210, 20)
        Me.checkBoxSAyimLotlu.TabIndex = 10
        Me.checkBoxSAyimLotlu.Text = "Lotlu Sayım Yapılacak"
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label1.Location = New System.Drawing.Point(3, 167)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(103, 17)
        Me.label1.Text = "Sayım No / Ambar"
        '
        'textBoxSayimno
        '
        Me.textBoxSayimno.Location = New System.Drawing.Point(124, 167)
        Me.textBoxSayimno.Name = "textBoxSayimno"
        Me.textBoxSayimno.Size = New System.Drawing.Size(48, 23)
        Me.textBoxSayimno.TabIndex = 12
        '
        'textBoxAmbar
        '
        Me.textBoxAmbar.Location = New System.Drawing.Point(178, 167)
        Me.textBoxAmbar.Name = "textBoxAmbar"
        Me.textBoxAmbar.Size = New System.Drawing.Size(48, 23)
        Me.textBoxAmbar.TabIndex = 12
        '
        'checkBoxLotsayimMiktar
        '
        Me.checkBoxLotsayimMiktar.Location = New System.Drawing.Point(3, 205)
        Me.checkBoxLotsayimMiktar.Name = "checkBoxLotsayimMiktar"
        Me.checkBoxLotsayimMiktar.Size = New System.Drawing.Size(223, 20)
        Me.checkBoxLotsayimMiktar.TabIndex = 14
        Me.checkBoxLotsayimMiktar.Text = "Lot Sayımlarda Miktar Gelsin"
        '
        'Frm_DonemSayimFis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.checkBoxLotsayimMiktar)
        Me.Controls.Add(Me.textBoxAmbar)
        Me.Controls.Add(Me.textBoxSayimno)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.checkBoxSAyimLotlu)
        Me.Controls.Add(Me.buttonSayimaBasla)
        Me.Controls.Add(Me.buttonGuncelle)
        Me.Controls.Add(Me.listv_liste)
        Me.Menu = Me.mainMenu1
        Me.Name = "Frm_DonemSayimFis"
        Me.Text = "Dönem Sonu Sayımlar"
        AddHandler Me.Load, AddressOf Me.Frm_DonemSayimFis_Load
        Me.ResumeLayout(False)

    End Sub
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private listv_liste As System.Windows.Forms.ListView
    Private columnHeader3 As System.Windows.Forms.ColumnHeader
    Private columnHeader2 As System.Windows.Forms.ColumnHeader
    Private columnHeader1 As System.Windows.Forms.ColumnHeader
    Private columnHeader4 As System.Windows.Forms.ColumnHeader
    Private buttonGuncelle As System.Windows.Forms.Button
    Private buttonSayimaBasla As System.Windows.Forms.Button
    Private menuItem1 As System.Windows.Forms.MenuItem
    Private checkBoxSAyimLotlu As System.Windows.Forms.CheckBox
    Private label1 As System.Windows.Forms.Label
    Private textBoxSayimno As System.Windows.Forms.TextBox
    Private textBoxAmbar As System.Windows.Forms.TextBox
    Private checkBoxLotsayimMiktar As System.Windows.Forms.CheckBox
End Class
