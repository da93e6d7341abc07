Partial Class Frm_BorcListe
    Inherits System.Windows.Forms.Form

    #Region " Windows Form Designer generated code "

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer = Nothing

    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private menuItem1 As System.Windows.Forms.MenuItem
    Private menuItem2 As System.Windows.Forms.MenuItem
    Private listv_liste As System.Windows.Forms.ListView
    Private columnHeader3 As System.Windows.Forms.ColumnHeader
    Private columnHeader1 As System.Windows.Forms.ColumnHeader
    Private columnHeader11 As System.Windows.Forms.ColumnHeader
    Private columnHeader12 As System.Windows.Forms.ColumnHeader
    Private ımageList1 As System.Windows.Forms.ImageList
    Private columnHeader2 As System.Windows.Forms.ColumnHeader
    Private columnHeader4 As System.Windows.Forms.ColumnHeader
    Private columnHeader5 As System.Windows.Forms.ColumnHeader
    Private buttonEkle As System.Windows.Forms.Button
    Private buttonSonucla As System.Windows.Forms.Button
    Private columnHeader6 As System.Windows.Forms.ColumnHeader
    Private columnHeader7 As System.Windows.Forms.ColumnHeader
    Private columnHeader8 As System.Windows.Forms.ColumnHeader

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_BorcListe))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.menuItem1 = New System.Windows.Forms.MenuItem
        Me.menuItem2 = New System.Windows.Forms.MenuItem
        Me.listv_liste = New System.Windows.Forms.ListView
        Me.columnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ımageList1 = New System.Windows.Forms.ImageList
        Me.buttonEkle = New System.Windows.Forms.Button
        Me.buttonSonucla = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.menuItem1)
        Me.mainMenu1.MenuItems.Add(Me.menuItem2)
        '
        'menuItem1
        '
        Me.menuItem1.Text = "Ana Menü"
        AddHandler Me.menuItem1.Click, AddressOf Me.menuItem1_Click
        '
        'menuItem2
        '
        Me.menuItem2.Text = "Yenile"
        AddHandler Me.menuItem2.Click, AddressOf Me.menuItem2_Click
        '
        'listv_liste
        '
        Me.listv_liste.Columns.Add(Me.columnHeader6)
        Me.listv_liste.Columns.Add(Me.columnHeader7)
        Me.listv_liste.Columns.Add(Me.columnHeader3)
        Me.listv_liste.Columns.Add(Me.columnHeader1)
        Me.listv_liste.Columns.Add(Me.columnHeader11)
        Me.listv_liste.Columns.Add(Me.columnHeader2)
        Me.listv_liste.Columns.Add(Me.columnHeader12)
        Me.listv_liste.Columns.Add(Me.columnHeader4)
        Me.listv_liste.Columns.Add(Me.columnHeader5)
        Me.listv_liste.Columns.Add(Me.columnHeader8)
        Me.listv_liste.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.listv_liste.FullRowSelect = True
        Me.listv_liste.Location = New System.Drawing.Point(0, 25)
        Me.listv_liste.Name = "listv_liste"
        Me.listv_liste.Size = New System.Drawing.Size(240, 205)
        Me.listv_liste.SmallImageList = Me.ımageList1
        Me.listv_liste.TabIndex = 6
        Me.listv_liste.View = System.Windows.Forms.View.Details
        '
        'columnHeader6
        '
        Me.columnHeader6.Text = "Takip No"
        Me.columnHeader6.Width = 50
        '
        'columnHeader7
        '
        Me.columnHeader7.Text = "Tarih"
        Me.columnHeader7.Width = 75
        '
        'columnHeader3
        '
        Me.columnHeader3.Text = "Durumu"
        Me.columnHeader3.Width = 75
        '
        'columnHeader1
        '
        Me.columnHeader1.Text = "Cari Hesap"
        Me.columnHeader1.Width = 200
        '
        'columnHeader11
        '
        Me.columnHeader11.Text = "Açıklama"
        Me.columnHeader11.Width = 300
        '
        'columnHeader2
        '
        Me.columnHeader2.Text = "İşlemi Yapan"
        Me.columnHeader2.Width = 120
        '
        'columnHeader12
        '
        Me.columnHeader12.Text = "Sonuç Açıklaması"
        Me.columnHeader12.Width = 150
        '
        'columnHeader4
        '
        Me.columnHeader4.Text = "Sonuç Tarihi"
        Me.columnHeader4.Width = 75
        '
        'columnHeader5
        '
        Me.columnHeader5.Text = "Sonuçlandıran"
        Me.columnHeader5.Width = 150
        '
        'columnHeader8
        '
        Me.columnHeader8.Text = "Cari Kodu"
        Me.columnHeader8.Width = 10
        '
        'ımageList1
        '
        Me.ımageList1.Images.Clear()
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Icon))
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        '
        'buttonEkle
        '
        Me.buttonEkle.Location = New System.Drawing.Point(0, 231)
        Me.buttonEkle.Name = "buttonEkle"
        Me.buttonEkle.Size = New System.Drawing.Size(113, 36)
        Me.buttonEkle.TabIndex = 7
        Me.buttonEkle.Text = "Ekle"
        AddHandler Me.buttonEkle.Click, AddressOf Me.buttonEkle_Click
        '
        'buttonSonucla
        '
        Me.buttonSonucla.Location = New System.Drawing.Point(127, 231)
        Me.buttonSonucla.Name = "buttonSonucla"
        Me.buttonSonucla.Size = New System.Drawing.Size(113, 36)
        Me.buttonSonucla.TabIndex = 7
        Me.buttonSonucla.Text = "Sonuçlandır"
        AddHandler Me.buttonSonucla.Click, AddressOf Me.buttonSonucla_Click
        '
        'Frm_BorcListe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.buttonSonucla)
        Me.Controls.Add(Me.buttonEkle)
        Me.Controls.Add(Me.listv_liste)
        Me.Menu = Me.mainMenu1
        Me.Name = "Frm_BorcListe"
        Me.Text = "Ürün Borç Fişleri"
        AddHandler Me.Load, AddressOf Me.Frm_Onaylama_Load
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
