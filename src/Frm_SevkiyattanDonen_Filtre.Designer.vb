<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_SevkiyattanDonen_Filtre
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_SevkiyattanDonen_Filtre))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.menuItem1 = New System.Windows.Forms.MenuItem
        Me.panel1 = New System.Windows.Forms.Panel
        Me.label4 = New System.Windows.Forms.Label
        Me.buttonBul = New System.Windows.Forms.Button
        Me.textBoxNo = New System.Windows.Forms.TextBox
        Me.listv_liste = New System.Windows.Forms.ListView
        Me.columnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.btnYukle = New System.Windows.Forms.Button
        Me.panel2 = New System.Windows.Forms.Panel
        Me.comboBox1 = New System.Windows.Forms.ComboBox
        Me.label1 = New System.Windows.Forms.Label
        Me.panel1.SuspendLayout()
        Me.panel2.SuspendLayout()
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
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.Color.Silver
        Me.panel1.Controls.Add(Me.label4)
        Me.panel1.Controls.Add(Me.buttonBul)
        Me.panel1.Controls.Add(Me.textBoxNo)
        Me.panel1.Location = New System.Drawing.Point(1, 0)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(238, 28)
        '
        'label4
        '
        Me.label4.Location = New System.Drawing.Point(2, 6)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(66, 17)
        Me.label4.Text = "Aranan No"
        '
        'buttonBul
        '
        Me.buttonBul.Location = New System.Drawing.Point(185, 3)
        Me.buttonBul.Name = "buttonBul"
        Me.buttonBul.Size = New System.Drawing.Size(44, 21)
        Me.buttonBul.TabIndex = 8
        Me.buttonBul.Text = "Bul"
        AddHandler Me.buttonBul.Click, AddressOf Me.buttonBul_Click
        '
        'textBoxNo
        '
        Me.textBoxNo.Location = New System.Drawing.Point(68, 3)
        Me.textBoxNo.Name = "textBoxNo"
        Me.textBoxNo.Size = New System.Drawing.Size(115, 21)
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
        Me.listv_liste.Columns.Add(Me.columnHeader4)
        Me.listv_liste.Columns.Add(Me.columnHeader8)
        Me.listv_liste.Columns.Add(Me.columnHeader10)
        Me.listv_liste.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.listv_liste.FullRowSelect = True
        Me.listv_liste.Location = New System.Drawing.Point(3, 29)
        Me.listv_liste.Name = "listv_liste"
        Me.listv_liste.Size = New System.Drawing.Size(235, 180)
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
        'columnHeader10
        '
        Me.columnHeader10.Text = "Tutar"
        Me.columnHeader10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.columnHeader10.Width = 85
        '
        'btnYukle
        '
        Me.btnYukle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnYukle.Location = New System.Drawing.Point(157, 244)
        Me.btnYukle.Name = "btnYukle"
        Me.btnYukle.Size = New System.Drawing.Size(80, 22)
        Me.btnYukle.TabIndex = 0
        Me.btnYukle.Text = "Kontrol Et"
        AddHandler Me.btnYukle.Click, AddressOf Me.btnYukle_Click
        '
        'panel2
        '
        Me.panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panel2.BackColor = System.Drawing.Color.Silver
        Me.panel2.Controls.Add(Me.comboBox1)
        Me.panel2.Controls.Add(Me.label1)
        Me.panel2.Location = New System.Drawing.Point(2, 212)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(238, 28)
        '
        'comboBox1
        '
        Me.comboBox1.Items.Add("Siparişim Yok.")
        Me.comboBox1.Items.Add("Müşteri Bulunamadı.")
        Me.comboBox1.Items.Add("Muhasebe Hatası")
        Me.comboBox1.Items.Add("Depo Hatası")
        Me.comboBox1.Items.Add("Diğer")
        Me.comboBox1.Location = New System.Drawing.Point(88, 3)
        Me.comboBox1.Name = "comboBox1"
        Me.comboBox1.Size = New System.Drawing.Size(148, 22)
        Me.comboBox1.TabIndex = 1
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(3, 6)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(89, 17)
        Me.label1.Text = "Dönüş Nedeni"
        '
        'Frm_SevkiyattanDonen_Filtre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.panel2)
        Me.Controls.Add(Me.listv_liste)
        Me.Controls.Add(Me.panel1)
        Me.Controls.Add(Me.btnYukle)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mainMenu1
        Me.Name = "Frm_SevkiyattanDonen_Filtre"
        Me.Text = "Sevkiyattan Dönen Fatura Bul"
        AddHandler Me.Load, AddressOf Me.Frm_sayim_filtre_Load
        AddHandler Me.Closing, AddressOf Me.Frm_Yukleme_filtre_Closing
        Me.panel1.ResumeLayout(False)
        Me.panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private panel1 As System.Windows.Forms.Panel
    Private menuItem1 As System.Windows.Forms.MenuItem
    Private listv_liste As System.Windows.Forms.ListView
    Private columnHeader1 As System.Windows.Forms.ColumnHeader
    Private columnHeader2 As System.Windows.Forms.ColumnHeader
    Private columnHeader3 As System.Windows.Forms.ColumnHeader
    Private btnYukle As System.Windows.Forms.Button
    Private columnHeader4 As System.Windows.Forms.ColumnHeader
    Private columnHeader5 As System.Windows.Forms.ColumnHeader
    Private columnHeader8 As System.Windows.Forms.ColumnHeader
    Private label4 As System.Windows.Forms.Label
    Private textBoxNo As System.Windows.Forms.TextBox
    Private buttonBul As System.Windows.Forms.Button
    Private columnHeader10 As System.Windows.Forms.ColumnHeader
    Private panel2 As System.Windows.Forms.Panel
    Private comboBox1 As System.Windows.Forms.ComboBox
    Private label1 As System.Windows.Forms.Label
End Class
