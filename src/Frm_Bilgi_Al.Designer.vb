Partial Class Frm_Bilgi_Al
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer = Nothing

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.menuItem1 = New System.Windows.Forms.MenuItem
        Me.menuItem2 = New System.Windows.Forms.MenuItem
        Me.progressBar1 = New System.Windows.Forms.ProgressBar
        Me.listBox1 = New System.Windows.Forms.ListBox
        Me.btn_bilgial = New System.Windows.Forms.Button
        Me.checkBox1 = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.menuItem1)
        Me.mainMenu1.MenuItems.Add(Me.menuItem2)
        '
        'menuItem1
        '
        Me.menuItem1.Text = "Kapat"
        AddHandler Me.menuItem1.Click, AddressOf Me.menuItem1_Click
        '
        'menuItem2
        '
        Me.menuItem2.Text = "İşlem Detayı"
        AddHandler Me.menuItem2.Click, AddressOf Me.menuItem2_Click
        '
        'progressBar1
        '
        Me.progressBar1.Location = New System.Drawing.Point(3, 83)
        Me.progressBar1.Name = "progressBar1"
        Me.progressBar1.Size = New System.Drawing.Size(234, 20)
        '
        'listBox1
        '
        Me.listBox1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.listBox1.Location = New System.Drawing.Point(3, 106)
        Me.listBox1.Name = "listBox1"
        Me.listBox1.Size = New System.Drawing.Size(234, 158)
        Me.listBox1.TabIndex = 1
        AddHandler Me.listBox1.SelectedIndexChanged, AddressOf Me.listBox1_SelectedIndexChanged
        '
        'btn_bilgial
        '
        Me.btn_bilgial.Location = New System.Drawing.Point(3, 27)
        Me.btn_bilgial.Name = "btn_bilgial"
        Me.btn_bilgial.Size = New System.Drawing.Size(114, 32)
        Me.btn_bilgial.TabIndex = 2
        Me.btn_bilgial.Text = "Transfere Başla"
        AddHandler Me.btn_bilgial.Click, AddressOf Me.btn_bilgial_Click
        '
        'checkBox1
        '
        Me.checkBox1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.checkBox1.Location = New System.Drawing.Point(3, 65)
        Me.checkBox1.Name = "checkBox1"
        Me.checkBox1.Size = New System.Drawing.Size(195, 15)
        Me.checkBox1.TabIndex = 4
        Me.checkBox1.Text = "Kullanım Dışı Malzemeleride Al"
        '
        'Frm_Bilgi_Al
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.checkBox1)
        Me.Controls.Add(Me.btn_bilgial)
        Me.Controls.Add(Me.listBox1)
        Me.Controls.Add(Me.progressBar1)
        Me.Menu = Me.mainMenu1
        Me.Name = "Frm_Bilgi_Al"
        Me.Text = "Merkezden Bilgi Al"
        Me.ResumeLayout(False)

    End Sub
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private progressBar1 As System.Windows.Forms.ProgressBar
    Private listBox1 As System.Windows.Forms.ListBox
    Private btn_bilgial As System.Windows.Forms.Button
    Private menuItem1 As System.Windows.Forms.MenuItem
    Private menuItem2 As System.Windows.Forms.MenuItem
    Private checkBox1 As System.Windows.Forms.CheckBox
End Class
