Partial Class Frm_Irsaliyeler
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private comboBoxFisTuru As System.Windows.Forms.ComboBox
    Private label1 As System.Windows.Forms.Label
    Private listViewFislistesi As System.Windows.Forms.ListView
    Private columnHeader27 As System.Windows.Forms.ColumnHeader
    Private columnHeader28 As System.Windows.Forms.ColumnHeader
    Private columnHeader29 As System.Windows.Forms.ColumnHeader
    Private columnHeader30 As System.Windows.Forms.ColumnHeader
    Private columnHeader31 As System.Windows.Forms.ColumnHeader
    Private columnHeader32 As System.Windows.Forms.ColumnHeader
    Private buttonYeni As System.Windows.Forms.Button
    Private buttonDuzenle As System.Windows.Forms.Button
    Private buttonIptalEt As System.Windows.Forms.Button
    Private menuItem1 As System.Windows.Forms.MenuItem
    Private columnHeader1 As System.Windows.Forms.ColumnHeader
    Private columnHeader2 As System.Windows.Forms.ColumnHeader

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer = Nothing

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.menuItem1 = New System.Windows.Forms.MenuItem
        Me.comboBoxFisTuru = New System.Windows.Forms.ComboBox
        Me.label1 = New System.Windows.Forms.Label
        Me.listViewFislistesi = New System.Windows.Forms.ListView
        Me.columnHeader27 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader28 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader29 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader30 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader31 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader32 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.buttonYeni = New System.Windows.Forms.Button
        Me.buttonDuzenle = New System.Windows.Forms.Button
        Me.buttonIptalEt = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.menuItem1)
        '
        'menuItem1
        '
        Me.menuItem1.Text = "Ana Menü"
        AddHandler Me.menuItem1.Click, New System.EventHandler(AddressOf Me.menuItem1_Click)
        '
        'comboBoxFisTuru
        '
        Me.comboBoxFisTuru.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.comboBoxFisTuru.Items.Add("Alım İrsaliyeleri")
        Me.comboBoxFisTuru.Items.Add("Toptan Satış İade İrsaliyesi")
        Me.comboBoxFisTuru.Location = New System.Drawing.Point(64, 29)
        Me.comboBoxFisTuru.Name = "comboBoxFisTuru"
        Me.comboBoxFisTuru.Size = New System.Drawing.Size(158, 19)
        Me.comboBoxFisTuru.TabIndex = 0
        AddHandler Me.comboBoxFisTuru.SelectedIndexChanged, New System.EventHandler(AddressOf Me.comboBoxFisTuru_SelectedIndexChanged)
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label1.Location = New System.Drawing.Point(1, 31)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(57, 20)
        Me.label1.Text = "Fiş Türü"
        '
        'listViewFislistesi
        '
        Me.listViewFislistesi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.listViewFislistesi.Columns.Add(Me.columnHeader27)
        Me.listViewFislistesi.Columns.Add(Me.columnHeader28)
        Me.listViewFislistesi.Columns.Add(Me.columnHeader29)
        Me.listViewFislistesi.Columns.Add(Me.columnHeader30)
        Me.listViewFislistesi.Columns.Add(Me.columnHeader31)
        Me.listViewFislistesi.Columns.Add(Me.columnHeader32)
        Me.listViewFislistesi.Columns.Add(Me.columnHeader1)
        Me.listViewFislistesi.Columns.Add(Me.columnHeader2)
        Me.listViewFislistesi.Font = New System.Drawing.Font("Tahoma", 7.5!, System.Drawing.FontStyle.Regular)
        Me.listViewFislistesi.FullRowSelect = True
        Me.listViewFislistesi.Location = New System.Drawing.Point(1, 51)
        Me.listViewFislistesi.Name = "listViewFislistesi"
        Me.listViewFislistesi.Size = New System.Drawing.Size(236, 178)
        Me.listViewFislistesi.TabIndex = 3
        Me.listViewFislistesi.View = System.Windows.Forms.View.Details
        '
        'columnHeader27
        '
        Me.columnHeader27.Text = ""
        Me.columnHeader27.Width = 1
        '
        'columnHeader28
        '
        Me.columnHeader28.Text = "Tarih"
        Me.columnHeader28.Width = 75
        '
        'columnHeader29
        '
        Me.columnHeader29.Text = "No"
        Me.columnHeader29.Width = 85
        '
        'columnHeader30
        '
        Me.columnHeader30.Text = "Türü"
        Me.columnHeader30.Width = 100
        '
        'columnHeader31
        '
        Me.columnHeader31.Text = "Tutar"
        Me.columnHeader31.Width = 100
        '
        'columnHeader32
        '
        Me.columnHeader32.Text = "Açıklama"
        Me.columnHeader32.Width = 300
        '
        'columnHeader1
        '
        Me.columnHeader1.Text = "Cari Hesap Adı"
        Me.columnHeader1.Width = 200
        '
        'columnHeader2
        '
        Me.columnHeader2.Text = "Cari Hesap Kodu"
        Me.columnHeader2.Width = 60
        '
        'buttonYeni
        '
        Me.buttonYeni.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.buttonYeni.Location = New System.Drawing.Point(3, 235)
        Me.buttonYeni.Name = "buttonYeni"
        Me.buttonYeni.Size = New System.Drawing.Size(72, 30)
        Me.buttonYeni.TabIndex = 4
        Me.buttonYeni.Text = "Yeni"
        AddHandler Me.buttonYeni.Click, New System.EventHandler(AddressOf Me.buttonYeni_Click)
        '
        'buttonDuzenle
        '
        Me.buttonDuzenle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.buttonDuzenle.Location = New System.Drawing.Point(81, 235)
        Me.buttonDuzenle.Name = "buttonDuzenle"
        Me.buttonDuzenle.Size = New System.Drawing.Size(72, 30)
        Me.buttonDuzenle.TabIndex = 4
        Me.buttonDuzenle.Text = "Düzenle"
        Me.buttonDuzenle.Visible = False
        '
        'buttonIptalEt
        '
        Me.buttonIptalEt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.buttonIptalEt.Location = New System.Drawing.Point(159, 235)
        Me.buttonIptalEt.Name = "buttonIptalEt"
        Me.buttonIptalEt.Size = New System.Drawing.Size(72, 30)
        Me.buttonIptalEt.TabIndex = 4
        Me.buttonIptalEt.Text = "İptal"
        Me.buttonIptalEt.Visible = False
        '
        'Frm_Irsaliyeler
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.buttonIptalEt)
        Me.Controls.Add(Me.buttonDuzenle)
        Me.Controls.Add(Me.buttonYeni)
        Me.Controls.Add(Me.listViewFislistesi)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.comboBoxFisTuru)
        Me.Menu = Me.mainMenu1
        Me.Name = "Frm_Irsaliyeler"
        Me.Text = "İrsaliyeler"
        AddHandler Me.Load, New System.EventHandler(AddressOf Me.Frm_Uretim_Load)
        Me.ResumeLayout(False)

    End Sub
End Class
