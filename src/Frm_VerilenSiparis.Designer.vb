<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_VerilenSiparis
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ınputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.dataGrid_URUN = New System.Windows.Forms.DataGrid()
        Me.combo_kategori = New System.Windows.Forms.ComboBox()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.menuItem1 = New System.Windows.Forms.MenuItem()
        Me.SuspendLayout()
        '
        'dataGrid_URUN
        '
        Me.dataGrid_URUN.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dataGrid_URUN.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dataGrid_URUN.Font = New System.Drawing.Font("Tahoma", 7.5!, System.Drawing.FontStyle.Regular)
        Me.dataGrid_URUN.Location = New System.Drawing.Point(0, 51)
        Me.dataGrid_URUN.Name = "dataGrid_URUN"
        Me.dataGrid_URUN.PreferredRowHeight = 13
        Me.dataGrid_URUN.Size = New System.Drawing.Size(239, 214)
        Me.dataGrid_URUN.TabIndex = 9
        AddHandler Me.dataGrid_URUN.Paint, AddressOf Me.dataGrid_URUN_Paint
        '
        'combo_kategori
        '
        Me.combo_kategori.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.combo_kategori.Location = New System.Drawing.Point(3, 27)
        Me.combo_kategori.Name = "combo_kategori"
        Me.combo_kategori.Size = New System.Drawing.Size(234, 19)
        Me.combo_kategori.TabIndex = 13
        AddHandler Me.combo_kategori.SelectedIndexChanged, AddressOf Me.combo_kategori_SelectedIndexChanged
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
        'Frm_VerilenSiparis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.combo_kategori)
        Me.Controls.Add(Me.dataGrid_URUN)
        Me.Menu = Me.mainMenu1
        Me.Name = "Frm_VerilenSiparis"
        Me.Text = "Verilen Siparişler"
        AddHandler Me.Load, AddressOf Me.Frm_sayim_Load
        AddHandler Me.Closing, AddressOf Me.Frm_Urun_Closing
        Me.ResumeLayout(False)

    End Sub
    Private ınputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Private dataGrid_URUN As System.Windows.Forms.DataGrid
    Private combo_kategori As System.Windows.Forms.ComboBox
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private menuItem1 As System.Windows.Forms.MenuItem
End Class
