Partial Public Class Frm_Bilgi_Gonder
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Private WithEvents btn_bilgial As System.Windows.Forms.Button
    Private WithEvents mainMenu2 As System.Windows.Forms.MainMenu
    Private WithEvents menuItem1 As System.Windows.Forms.MenuItem
    Private WithEvents listBox1 As System.Windows.Forms.ListBox
    Private WithEvents progressBar1 As System.Windows.Forms.ProgressBar
    Private Sub InitializeComponent()
        Me.btn_bilgial = New System.Windows.Forms.Button
        Me.mainMenu2 = New System.Windows.Forms.MainMenu
        Me.menuItem1 = New System.Windows.Forms.MenuItem
        Me.listBox1 = New System.Windows.Forms.ListBox
        Me.progressBar1 = New System.Windows.Forms.ProgressBar
        Me.SuspendLayout()
        '
        'btn_bilgial
        '
        Me.btn_bilgial.Location = New System.Drawing.Point(3, 30)
        Me.btn_bilgial.Name = "btn_bilgial"
        Me.btn_bilgial.Size = New System.Drawing.Size(114, 32)
        Me.btn_bilgial.TabIndex = 5
        Me.btn_bilgial.Text = "Transfere Başla"
        '
        'mainMenu2
        '
        Me.mainMenu2.MenuItems.Add(Me.menuItem1)
        '
        'menuItem1
        '
        Me.menuItem1.Text = "Kapat"
        '
        'listBox1
        '
        Me.listBox1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.listBox1.Location = New System.Drawing.Point(3, 93)
        Me.listBox1.Name = "listBox1"
        Me.listBox1.Size = New System.Drawing.Size(234, 171)
        Me.listBox1.TabIndex = 4
        '
        'progressBar1
        '
        Me.progressBar1.Location = New System.Drawing.Point(3, 68)
        Me.progressBar1.Name = "progressBar1"
        Me.progressBar1.Size = New System.Drawing.Size(234, 20)
        '
        'Frm_Bilgi_Gonder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.btn_bilgial)
        Me.Controls.Add(Me.listBox1)
        Me.Controls.Add(Me.progressBar1)
        Me.Menu = Me.mainMenu2
        Me.Name = "Frm_Bilgi_Gonder"
        Me.Text = "Merkeze Bilgi Gönder"
        Me.ResumeLayout(False)

    End Sub

End Class
