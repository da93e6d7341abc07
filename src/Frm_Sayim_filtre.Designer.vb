Partial Class Frm_sayim_filtre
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_sayim_filtre))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.menuItem1 = New System.Windows.Forms.MenuItem
        Me.menuItem2 = New System.Windows.Forms.MenuItem
        Me.menuItem3 = New System.Windows.Forms.MenuItem
        Me.menuItem4 = New System.Windows.Forms.MenuItem
        Me.menuItem5 = New System.Windows.Forms.MenuItem
        Me.button1 = New System.Windows.Forms.Button
        Me.comboBox1 = New System.Windows.Forms.ComboBox
        Me.panel1 = New System.Windows.Forms.Panel
        Me.label1 = New System.Windows.Forms.Label
        Me.panel2 = New System.Windows.Forms.Panel
        Me.label2 = New System.Windows.Forms.Label
        Me.comboBox_ambar = New System.Windows.Forms.ComboBox
        Me.textBox1 = New System.Windows.Forms.TextBox
        Me.panel1.SuspendLayout()
        Me.panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.menuItem1)
        Me.mainMenu1.MenuItems.Add(Me.menuItem2)
        '
        'menuItem1
        '
        Me.menuItem1.Text = "İptal"
        AddHandler Me.menuItem1.Click, AddressOf Me.menuItem1_Click
        '
        'menuItem2
        '
        Me.menuItem2.MenuItems.Add(Me.menuItem3)
        Me.menuItem2.MenuItems.Add(Me.menuItem4)
        Me.menuItem2.MenuItems.Add(Me.menuItem5)
        Me.menuItem2.Text = "Sil"
        '
        'menuItem3
        '
        Me.menuItem3.Text = "Merkeze Gönderilmiş"
        AddHandler Me.menuItem3.Click, AddressOf Me.menuItem3_Click
        '
        'menuItem4
        '
        Me.menuItem4.Text = "Merkeze Gönderilmemiş"
        AddHandler Me.menuItem4.Click, AddressOf Me.menuItem4_Click
        '
        'menuItem5
        '
        Me.menuItem5.Text = "Tümünü"
        AddHandler Me.menuItem5.Click, AddressOf Me.menuItem5_Click
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(124, 165)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(115, 38)
        Me.button1.TabIndex = 0
        Me.button1.Text = "Sayıma Başla"
        AddHandler Me.button1.Click, AddressOf Me.button1_Click
        '
        'comboBox1
        '
        Me.comboBox1.Location = New System.Drawing.Point(3, 26)
        Me.comboBox1.Name = "comboBox1"
        Me.comboBox1.Size = New System.Drawing.Size(228, 22)
        Me.comboBox1.TabIndex = 1
        AddHandler Me.comboBox1.SelectedIndexChanged, AddressOf Me.comboBox1_SelectedIndexChanged
        '
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.Color.Silver
        Me.panel1.Controls.Add(Me.label1)
        Me.panel1.Controls.Add(Me.comboBox1)
        Me.panel1.Location = New System.Drawing.Point(4, 101)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(234, 58)
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(3, 3)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(163, 20)
        Me.label1.Text = "Sayım Yapılacak Ürün Grubu"
        '
        'panel2
        '
        Me.panel2.BackColor = System.Drawing.Color.Silver
        Me.panel2.Controls.Add(Me.label2)
        Me.panel2.Controls.Add(Me.comboBox_ambar)
        Me.panel2.Location = New System.Drawing.Point(5, 31)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(234, 58)
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(3, 3)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(163, 20)
        Me.label2.Text = "Sayım Yapılacak Ambar"
        '
        'comboBox_ambar
        '
        Me.comboBox_ambar.Location = New System.Drawing.Point(3, 26)
        Me.comboBox_ambar.Name = "comboBox_ambar"
        Me.comboBox_ambar.Size = New System.Drawing.Size(228, 22)
        Me.comboBox_ambar.TabIndex = 1
        AddHandler Me.comboBox_ambar.SelectedIndexChanged, AddressOf Me.comboBox_ambar_SelectedIndexChanged
        '
        'textBox1
        '
        Me.textBox1.BackColor = System.Drawing.Color.Silver
        Me.textBox1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.textBox1.Location = New System.Drawing.Point(5, 165)
        Me.textBox1.Multiline = True
        Me.textBox1.Name = "textBox1"
        Me.textBox1.ReadOnly = True
        Me.textBox1.Size = New System.Drawing.Size(113, 67)
        Me.textBox1.TabIndex = 2
        '
        'Frm_sayim_filtre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.textBox1)
        Me.Controls.Add(Me.panel2)
        Me.Controls.Add(Me.panel1)
        Me.Controls.Add(Me.button1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mainMenu1
        Me.Name = "Frm_sayim_filtre"
        Me.Text = "Sayım İçin Seçim Yapınız"
        AddHandler MyBase.Load, AddressOf Me.Frm_sayim_filtre_Load
        AddHandler MyBase.Closing, AddressOf Me.Frm_sayim_filtre_Closing
        Me.panel1.ResumeLayout(False)
        Me.panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private button1 As System.Windows.Forms.Button
    Private comboBox1 As System.Windows.Forms.ComboBox
    Private panel1 As System.Windows.Forms.Panel
    Private menuItem1 As System.Windows.Forms.MenuItem
    Private label1 As System.Windows.Forms.Label
    Private panel2 As System.Windows.Forms.Panel
    Private label2 As System.Windows.Forms.Label
    Private comboBox_ambar As System.Windows.Forms.ComboBox
    Private textBox1 As System.Windows.Forms.TextBox
    Private menuItem2 As System.Windows.Forms.MenuItem
    Private menuItem3 As System.Windows.Forms.MenuItem
    Private menuItem4 As System.Windows.Forms.MenuItem
    Private menuItem5 As System.Windows.Forms.MenuItem
End Class
