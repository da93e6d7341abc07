Partial Public Class Frm_Faturalar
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
    Private WithEvents mainMenu1 As System.Windows.Forms.MainMenu
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents listViewFislistesi As System.Windows.Forms.ListView
    Private WithEvents columnHeader27 As System.Windows.Forms.ColumnHeader
    Private WithEvents columnHeader28 As System.Windows.Forms.ColumnHeader
    Private WithEvents columnHeader29 As System.Windows.Forms.ColumnHeader
    Private WithEvents columnHeader30 As System.Windows.Forms.ColumnHeader
    Private WithEvents columnHeader31 As System.Windows.Forms.ColumnHeader
    Private WithEvents columnHeader32 As System.Windows.Forms.ColumnHeader
    Private WithEvents buttonYukle As System.Windows.Forms.Button
    Private WithEvents buttonIptalEt As System.Windows.Forms.Button
    Private WithEvents menuItem1 As System.Windows.Forms.MenuItem
    Private WithEvents columnHeader1 As System.Windows.Forms.ColumnHeader
    Private WithEvents columnHeader2 As System.Windows.Forms.ColumnHeader
    Private WithEvents textBoxFisno As System.Windows.Forms.TextBox
    Private WithEvents buttonBul As System.Windows.Forms.Button
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.menuItem1 = New System.Windows.Forms.MenuItem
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
        Me.buttonYukle = New System.Windows.Forms.Button
        Me.buttonIptalEt = New System.Windows.Forms.Button
        Me.textBoxFisno = New System.Windows.Forms.TextBox
        Me.buttonBul = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.menuItem1)
        '
        'menuItem1
        '
        Me.menuItem1.Text = "Ana Menü"
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.label1.Location = New System.Drawing.Point(1, 32)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(57, 20)
        Me.label1.Text = "Fiş No"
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
        Me.listViewFislistesi.Location = New System.Drawing.Point(2, 55)
        Me.listViewFislistesi.Name = "listViewFislistesi"
        Me.listViewFislistesi.Size = New System.Drawing.Size(236, 174)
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
        'buttonYukle
        '
        Me.buttonYukle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.buttonYukle.Location = New System.Drawing.Point(3, 235)
        Me.buttonYukle.Name = "buttonYukle"
        Me.buttonYukle.Size = New System.Drawing.Size(104, 30)
        Me.buttonYukle.TabIndex = 4
        Me.buttonYukle.Text = "Araca Yükleme"
        '
        'buttonIptalEt
        '
        Me.buttonIptalEt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.buttonIptalEt.Location = New System.Drawing.Point(133, 235)
        Me.buttonIptalEt.Name = "buttonIptalEt"
        Me.buttonIptalEt.Size = New System.Drawing.Size(98, 30)
        Me.buttonIptalEt.TabIndex = 4
        Me.buttonIptalEt.Text = "Yükleme İptal"
        Me.buttonIptalEt.Visible = False
        '
        'textBoxFisno
        '
        Me.textBoxFisno.Location = New System.Drawing.Point(64, 32)
        Me.textBoxFisno.Name = "textBoxFisno"
        Me.textBoxFisno.Size = New System.Drawing.Size(114, 23)
        Me.textBoxFisno.TabIndex = 6
        '
        'buttonBul
        '
        Me.buttonBul.Location = New System.Drawing.Point(184, 32)
        Me.buttonBul.Name = "buttonBul"
        Me.buttonBul.Size = New System.Drawing.Size(48, 20)
        Me.buttonBul.TabIndex = 7
        Me.buttonBul.Text = "Bul"
        '
        'Frm_Faturalar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.buttonBul)
        Me.Controls.Add(Me.textBoxFisno)
        Me.Controls.Add(Me.buttonIptalEt)
        Me.Controls.Add(Me.buttonYukle)
        Me.Controls.Add(Me.listViewFislistesi)
        Me.Controls.Add(Me.label1)
        Me.Menu = Me.mainMenu1
        Me.Name = "Frm_Faturalar"
        Me.Text = "Faturalar"
        Me.ResumeLayout(False)

    End Sub

End Class
