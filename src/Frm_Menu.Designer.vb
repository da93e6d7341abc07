Partial Class Frm_Menu
    Inherits System.Windows.Forms.Form

    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private menuItem2 As System.Windows.Forms.MenuItem
    Private listView1 As System.Windows.Forms.ListView
    Private ımageList1 As System.Windows.Forms.ImageList
    Private menuItem3 As System.Windows.Forms.MenuItem
    Private menuItem4 As System.Windows.Forms.MenuItem
    Private menuItem5 As System.Windows.Forms.MenuItem
    Private menuItem1 As System.Windows.Forms.MenuItem
    Private menuItem6 As System.Windows.Forms.MenuItem

    'Form, bileşen listesini temizlemek için dispose geçersiz kılınır.
    Protected Overloads Overrides Sub Dispose( _
       ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form Tasarımcısı için gereklidir
    Private components As System.ComponentModel.IContainer = Nothing

    'NOT: Aşağıdaki yordama Windows Form Tasarımcısı gereklidir.
    'Windows Form Tasarımcısı kullanılarak değiştirilebilir
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Menu))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.menuItem2 = New System.Windows.Forms.MenuItem
        Me.menuItem3 = New System.Windows.Forms.MenuItem
        Me.menuItem4 = New System.Windows.Forms.MenuItem
        Me.menuItem5 = New System.Windows.Forms.MenuItem
        Me.menuItem6 = New System.Windows.Forms.MenuItem
        Me.menuItem1 = New System.Windows.Forms.MenuItem
        Me.listView1 = New System.Windows.Forms.ListView
        Me.ımageList1 = New System.Windows.Forms.ImageList
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.menuItem2)
        '
        'menuItem2
        '
        Me.menuItem2.MenuItems.Add(Me.menuItem3)
        Me.menuItem2.MenuItems.Add(Me.menuItem4)
        Me.menuItem2.MenuItems.Add(Me.menuItem5)
        Me.menuItem2.MenuItems.Add(Me.menuItem6)
        Me.menuItem2.MenuItems.Add(Me.menuItem1)
        Me.menuItem2.Text = "Ayarlar Ve Diğer İşlemler"
        AddHandler Me.menuItem2.Click, AddressOf Me.menuItem2_Click_1
        '
        'menuItem3
        '
        Me.menuItem3.Text = "Güncelle"
        AddHandler Me.menuItem3.Click, AddressOf Me.menuItem3_Click
        '
        'menuItem4
        '
        Me.menuItem4.Text = "Merkez Ayarları"
        AddHandler Me.menuItem4.Click, AddressOf Me.menuItem4_Click
        '
        'menuItem5
        '
        Me.menuItem5.Text = "Merkezden Parametreleri Al"
        AddHandler Me.menuItem5.Click, AddressOf Me.menuItem5_Click
        '
        'menuItem6
        '
        Me.menuItem6.Text = "Veritabanı Bakım Onarım"
        AddHandler Me.menuItem6.Click, AddressOf Me.menuItem6_Click
        '
        'menuItem1
        '
        Me.menuItem1.Text = "Çıkış"
        AddHandler Me.menuItem1.Click, AddressOf Me.menuItem1_Click_2
        '
        'listView1
        '
        Me.listView1.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.listView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.listView1.LargeImageList = Me.ımageList1
        Me.listView1.Location = New System.Drawing.Point(0, 24)
        Me.listView1.Name = "listView1"
        Me.listView1.Size = New System.Drawing.Size(240, 244)
        Me.listView1.TabIndex = 2
        AddHandler Me.listView1.ItemActivate, AddressOf Me.listView1_ItemActivate
        AddHandler Me.listView1.SelectedIndexChanged, AddressOf Me.listView1_SelectedIndexChanged
        AddHandler Me.listView1.ColumnClick, AddressOf Me.listView1_ColumnClick
        '
        'ımageList1
        '
        Me.ımageList1.ImageSize = New System.Drawing.Size(30, 30)
        Me.ımageList1.Images.Clear()
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Image))
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource3"), System.Drawing.Image))
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource4"), System.Drawing.Image))
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource5"), System.Drawing.Icon))
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource6"), System.Drawing.Image))
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource7"), System.Drawing.Image))
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource8"), System.Drawing.Image))
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource9"), System.Drawing.Image))
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource10"), System.Drawing.Image))
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource11"), System.Drawing.Image))
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource12"), System.Drawing.Image))
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource13"), System.Drawing.Image))
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource14"), System.Drawing.Image))
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource15"), System.Drawing.Image))
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource16"), System.Drawing.Image))
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource17"), System.Drawing.Image))
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource18"), System.Drawing.Image))
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource19"), System.Drawing.Icon))
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource20"), System.Drawing.Icon))
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource21"), System.Drawing.Image))
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource22"), System.Drawing.Image))
        '
        'Frm_Menu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.listView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "Frm_Menu"
        Me.Text = "Mobil Depo Sistemi"
        AddHandler Me.Load, AddressOf Me.Frm_Menu_Load
        AddHandler Me.Closing, AddressOf Me.Frm_Menu_Closing
        AddHandler Me.KeyDown, AddressOf Me.Frm_Menu_KeyDown
        Me.ResumeLayout(False)

    End Sub

End Class
