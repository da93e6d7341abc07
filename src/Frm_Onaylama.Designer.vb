<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Onaylama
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Onaylama))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.menuItem1 = New System.Windows.Forms.MenuItem
        Me.menuItem2 = New System.Windows.Forms.MenuItem
        Me.listv_liste = New System.Windows.Forms.ListView
        Me.columnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ımageList1 = New System.Windows.Forms.ImageList
        Me.radioButtonTum = New System.Windows.Forms.RadioButton
        Me.radioButtonKendiOnay = New System.Windows.Forms.RadioButton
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
        Me.listv_liste.Columns.Add(Me.columnHeader3)
        Me.listv_liste.Columns.Add(Me.columnHeader1)
        Me.listv_liste.Columns.Add(Me.columnHeader11)
        Me.listv_liste.Columns.Add(Me.columnHeader2)
        Me.listv_liste.Columns.Add(Me.columnHeader12)
        Me.listv_liste.Columns.Add(Me.columnHeader4)
        Me.listv_liste.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.listv_liste.FullRowSelect = True
        Me.listv_liste.Location = New System.Drawing.Point(0, 69)
        Me.listv_liste.Name = "listv_liste"
        Me.listv_liste.Size = New System.Drawing.Size(240, 199)
        Me.listv_liste.SmallImageList = Me.ımageList1
        Me.listv_liste.TabIndex = 6
        Me.listv_liste.View = System.Windows.Forms.View.Details
        '
        'columnHeader3
        '
        Me.columnHeader3.Text = "Durumu"
        Me.columnHeader3.Width = 90
        '
        'columnHeader1
        '
        Me.columnHeader1.Text = "Konu"
        Me.columnHeader1.Width = 100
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
        Me.columnHeader12.Text = "Onaylayan"
        Me.columnHeader12.Width = 150
        '
        'columnHeader4
        '
        Me.columnHeader4.Text = "Onay Açıklama"
        Me.columnHeader4.Width = 350
        '
        'ımageList1
        '
        Me.ımageList1.Images.Clear()
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Icon))
        Me.ımageList1.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        '
        'radioButtonTum
        '
        Me.radioButtonTum.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.radioButtonTum.Location = New System.Drawing.Point(3, 27)
        Me.radioButtonTum.Name = "radioButtonTum"
        Me.radioButtonTum.Size = New System.Drawing.Size(96, 20)
        Me.radioButtonTum.TabIndex = 7
        Me.radioButtonTum.TabStop = False
        Me.radioButtonTum.Text = "Tüm Onaylar"
        AddHandler Me.radioButtonTum.CheckedChanged, AddressOf Me.radioButtonTum_CheckedChanged
        '
        'radioButtonKendiOnay
        '
        Me.radioButtonKendiOnay.Checked = True
        Me.radioButtonKendiOnay.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.radioButtonKendiOnay.Location = New System.Drawing.Point(3, 47)
        Me.radioButtonKendiOnay.Name = "radioButtonKendiOnay"
        Me.radioButtonKendiOnay.Size = New System.Drawing.Size(159, 20)
        Me.radioButtonKendiOnay.TabIndex = 7
        Me.radioButtonKendiOnay.Text = "Yalnızca Kendi Onaylarım"
        AddHandler Me.radioButtonKendiOnay.CheckedChanged, AddressOf Me.radioButtonKendiOnay_CheckedChanged
        '
        'Frm_Onaylama
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.radioButtonKendiOnay)
        Me.Controls.Add(Me.radioButtonTum)
        Me.Controls.Add(Me.listv_liste)
        Me.Menu = Me.mainMenu1
        Me.Name = "Frm_Onaylama"
        Me.Text = "Onaylama"
        AddHandler Me.Load, AddressOf Me.Frm_Onaylama_Load
        Me.ResumeLayout(False)

    End Sub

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
    Private radioButtonTum As System.Windows.Forms.RadioButton
    Private radioButtonKendiOnay As System.Windows.Forms.RadioButton
End Class
