Partial Class Frm_Ayar
    Inherits System.Windows.Forms.Form

    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private label1 As System.Windows.Forms.Label
    Private textBox_ipno As System.Windows.Forms.TextBox
    Private textBox_webservisportu As System.Windows.Forms.TextBox
    Private label2 As System.Windows.Forms.Label
    Private menuItem1 As System.Windows.Forms.MenuItem
    Private panel1 As System.Windows.Forms.Panel
    Private label3 As System.Windows.Forms.Label
    Private textBox_yeniversiyonport As System.Windows.Forms.TextBox
    Private menuItem2 As System.Windows.Forms.MenuItem
    Private panel2 As System.Windows.Forms.Panel
    Private checkBoxAmbar5 As System.Windows.Forms.CheckBox
    Private checkBoxAmbar4 As System.Windows.Forms.CheckBox
    Private checkBoxAmbar3 As System.Windows.Forms.CheckBox
    Private checkBoxAmbar2 As System.Windows.Forms.CheckBox
    Private checkBoxAmbar1 As System.Windows.Forms.CheckBox
    Private panel3 As System.Windows.Forms.Panel
    Private label4 As System.Windows.Forms.Label
    Private comboBoxTicariPrgTur As System.Windows.Forms.ComboBox
    Private components As System.ComponentModel.IContainer = Nothing

    ''' <summary> 
    ''' Clean up any resources being used. 
    ''' </summary> 
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (Not components Is Nothing) Then
            components.Dispose()
        End If

        MyBase.Dispose(disposing)
    End Sub

    #Region "Windows Form Designer generated code"

    ''' <summary> 
    ''' Required method for Designer support - do not modify 
    ''' the contents of this method with the code editor.
    ''' </summary> 
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.menuItem1 = New System.Windows.Forms.MenuItem()
        Me.menuItem2 = New System.Windows.Forms.MenuItem()
        Me.label1 = New System.Windows.Forms.Label()
        Me.textBox_ipno = New System.Windows.Forms.TextBox()
        Me.textBox_webservisportu = New System.Windows.Forms.TextBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.label3 = New System.Windows.Forms.Label()
        Me.textBox_yeniversiyonport = New System.Windows.Forms.TextBox()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.checkBoxAmbar5 = New System.Windows.Forms.CheckBox()
        Me.checkBoxAmbar4 = New System.Windows.Forms.CheckBox()
        Me.checkBoxAmbar3 = New System.Windows.Forms.CheckBox()
        Me.checkBoxAmbar2 = New System.Windows.Forms.CheckBox()
        Me.checkBoxAmbar1 = New System.Windows.Forms.CheckBox()
        Me.panel3 = New System.Windows.Forms.Panel()
        Me.comboBoxTicariPrgTur = New System.Windows.Forms.ComboBox()
        Me.label4 = New System.Windows.Forms.Label()
        Me.panel1.SuspendLayout()
        Me.panel2.SuspendLayout()
        Me.panel3.SuspendLayout()
        Me.SuspendLayout()
        ' 
        ' mainMenu1
        ' 
        Me.mainMenu1.MenuItems.Add(Me.menuItem1)
        Me.mainMenu1.MenuItems.Add(Me.menuItem2)
        ' 
        ' menuItem1
        ' 
        Me.menuItem1.Text = "Kaydet"
        AddHandler Me.menuItem1.Click, AddressOf Me.menuItem1_Click
        ' 
        ' menuItem2
        ' 
        Me.menuItem2.Text = "İptal"
        AddHandler Me.menuItem2.Click, AddressOf Me.menuItem2_Click
        ' 
        ' label1
        ' 
        Me.label1.Font = New System.Drawing.Font("Tahoma", 8F, System.Drawing.FontStyle.Regular)
        Me.label1.Location = New System.Drawing.Point(3, 6)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(112, 20)
        Me.label1.Text = "Merkez Ip Numarası"
        ' 
        ' textBox_ipno
        ' 
        Me.textBox_ipno.Location = New System.Drawing.Point(3, 20)
        Me.textBox_ipno.Name = "textBox_ipno"
        Me.textBox_ipno.Size = New System.Drawing.Size(231, 23)
        Me.textBox_ipno.TabIndex = 1
        ' 
        ' textBox_webservisportu
        ' 
        Me.textBox_webservisportu.Location = New System.Drawing.Point(3, 63)
        Me.textBox_webservisportu.Name = "textBox_webservisportu"
        Me.textBox_webservisportu.Size = New System.Drawing.Size(231, 23)
        Me.textBox_webservisportu.TabIndex = 2
        ' 
        ' label2
        ' 
        Me.label2.Font = New System.Drawing.Font("Tahoma", 8F, System.Drawing.FontStyle.Regular)
        Me.label2.Location = New System.Drawing.Point(3, 46)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(112, 14)
        Me.label2.Text = "Web Servis Port"
        ' 
        ' panel1
        ' 
        Me.panel1.BackColor = System.Drawing.Color.FromArgb(192, 192, 255)
        Me.panel1.Controls.Add(Me.textBox_ipno)
        Me.panel1.Controls.Add(Me.label3)
        Me.panel1.Controls.Add(Me.label2)
        Me.panel1.Controls.Add(Me.textBox_yeniversiyonport)
        Me.panel1.Controls.Add(Me.label1)
        Me.panel1.Controls.Add(Me.textBox_webservisportu)
        Me.panel1.Location = New System.Drawing.Point(3, 24)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(237, 131)
        ' 
        ' label3
        ' 
        Me.label3.Font = New System.Drawing.Font("Tahoma", 8F, System.Drawing.FontStyle.Regular)
        Me.label3.Location = New System.Drawing.Point(3, 89)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(147, 14)
        Me.label3.Text = "Versiyon Güncelleme Portu"
        ' 
        ' textBox_yeniversiyonport
        ' 
        Me.textBox_yeniversiyonport.Location = New System.Drawing.Point(3, 104)
        Me.textBox_yeniversiyonport.Name = "textBox_yeniversiyonport"
        Me.textBox_yeniversiyonport.Size = New System.Drawing.Size(231, 23)
        Me.textBox_yeniversiyonport.TabIndex = 2
        ' 
        ' panel2
        ' 
        Me.panel2.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.panel2.Controls.Add(Me.checkBoxAmbar5)
        Me.panel2.Controls.Add(Me.checkBoxAmbar4)
        Me.panel2.Controls.Add(Me.checkBoxAmbar3)
        Me.panel2.Controls.Add(Me.checkBoxAmbar2)
        Me.panel2.Controls.Add(Me.checkBoxAmbar1)
        Me.panel2.Location = New System.Drawing.Point(3, 153)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(237, 63)
        ' 
        ' checkBoxAmbar5
        ' 
        Me.checkBoxAmbar5.Font = New System.Drawing.Font("Tahoma", 8F, System.Drawing.FontStyle.Regular)
        Me.checkBoxAmbar5.Location = New System.Drawing.Point(121, 23)
        Me.checkBoxAmbar5.Name = "checkBoxAmbar5"
        Me.checkBoxAmbar5.Size = New System.Drawing.Size(112, 20)
        Me.checkBoxAmbar5.TabIndex = 0
        Me.checkBoxAmbar5.Text = "Ambar 5 Kullan"
        ' 
        ' checkBoxAmbar4
        ' 
        Me.checkBoxAmbar4.Font = New System.Drawing.Font("Tahoma", 8F, System.Drawing.FontStyle.Regular)
        Me.checkBoxAmbar4.Location = New System.Drawing.Point(121, 3)
        Me.checkBoxAmbar4.Name = "checkBoxAmbar4"
        Me.checkBoxAmbar4.Size = New System.Drawing.Size(112, 20)
        Me.checkBoxAmbar4.TabIndex = 0
        Me.checkBoxAmbar4.Text = "Ambar 4 Kullan"
        ' 
        ' checkBoxAmbar3
        ' 
        Me.checkBoxAmbar3.Font = New System.Drawing.Font("Tahoma", 8F, System.Drawing.FontStyle.Regular)
        Me.checkBoxAmbar3.Location = New System.Drawing.Point(3, 42)
        Me.checkBoxAmbar3.Name = "checkBoxAmbar3"
        Me.checkBoxAmbar3.Size = New System.Drawing.Size(112, 20)
        Me.checkBoxAmbar3.TabIndex = 0
        Me.checkBoxAmbar3.Text = "Ambar 3 Kullan"
        ' 
        ' checkBoxAmbar2
        ' 
        Me.checkBoxAmbar2.Font = New System.Drawing.Font("Tahoma", 8F, System.Drawing.FontStyle.Regular)
        Me.checkBoxAmbar2.Location = New System.Drawing.Point(3, 23)
        Me.checkBoxAmbar2.Name = "checkBoxAmbar2"
        Me.checkBoxAmbar2.Size = New System.Drawing.Size(112, 20)
        Me.checkBoxAmbar2.TabIndex = 0
        Me.checkBoxAmbar2.Text = "Ambar 2 Kullan"
        ' 
        ' checkBoxAmbar1
        ' 
        Me.checkBoxAmbar1.Font = New System.Drawing.Font("Tahoma", 8F, System.Drawing.FontStyle.Regular)
        Me.checkBoxAmbar1.Location = New System.Drawing.Point(3, 4)
        Me.checkBoxAmbar1.Name = "checkBoxAmbar1"
        Me.checkBoxAmbar1.Size = New System.Drawing.Size(112, 20)
        Me.checkBoxAmbar1.TabIndex = 0
        Me.checkBoxAmbar1.Text = "Ambar 1 Kullan"
        ' 
        ' panel3
        ' 
        Me.panel3.BackColor = System.Drawing.Color.LightGray
        Me.panel3.Controls.Add(Me.comboBoxTicariPrgTur)
        Me.panel3.Controls.Add(Me.label4)
        Me.panel3.Location = New System.Drawing.Point(3, 222)
        Me.panel3.Name = "panel3"
        Me.panel3.Size = New System.Drawing.Size(237, 35)
        ' 
        ' comboBoxTicariPrgTur
        ' 
        Me.comboBoxTicariPrgTur.Items.Add("Quantum Erp")
        Me.comboBoxTicariPrgTur.Location = New System.Drawing.Point(121, 4)
        Me.comboBoxTicariPrgTur.Name = "comboBoxTicariPrgTur"
        Me.comboBoxTicariPrgTur.Size = New System.Drawing.Size(100, 23)
        Me.comboBoxTicariPrgTur.TabIndex = 1
        ' 
        ' label4
        ' 
        Me.label4.Location = New System.Drawing.Point(3, 7)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(123, 20)
        Me.label4.Text = "Ticari Program Türü"
        ' 
        ' Frm_Ayar
        ' 
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96F, 96F)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.panel3)
        Me.Controls.Add(Me.panel2)
        Me.Controls.Add(Me.panel1)
        Me.Menu = Me.mainMenu1
        Me.Name = "Frm_Ayar"
        Me.Text = "Genel Ve Merkez Ayarları"
        AddHandler Me.Load, AddressOf Me.Frm_Ayar_Load
        Me.panel1.ResumeLayout(False)
        Me.panel2.ResumeLayout(False)
        Me.panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
