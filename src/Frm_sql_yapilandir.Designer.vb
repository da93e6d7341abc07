Partial Public Class Frm_sql_yapilandir
    Inherits System.Windows.Forms.Form

    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private progressBar1 As System.Windows.Forms.ProgressBar
    Private label1 As System.Windows.Forms.Label
    Private panel1 As System.Windows.Forms.Panel
    Private label2 As System.Windows.Forms.Label
    Private timer1 As System.Windows.Forms.Timer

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
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.progressBar1 = New System.Windows.Forms.ProgressBar
        Me.label1 = New System.Windows.Forms.Label
        Me.panel1 = New System.Windows.Forms.Panel
        Me.label2 = New System.Windows.Forms.Label
        Me.timer1 = New System.Windows.Forms.Timer
        Me.panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'progressBar1
        '
        Me.progressBar1.Location = New System.Drawing.Point(3, 35)
        Me.progressBar1.Name = "progressBar1"
        Me.progressBar1.Size = New System.Drawing.Size(237, 25)
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(3, 12)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(100, 20)
        Me.label1.Text = "Durum"
        '
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.panel1.Controls.Add(Me.label2)
        Me.panel1.Location = New System.Drawing.Point(3, 66)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(237, 199)
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(3, 9)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(231, 177)
        Me.label2.Text = "SqlCe Yapılandırılıyor." & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "Lütfen Bekleyiniz."
        '
        'timer1
        '
        Me.timer1.Interval = 3000
        AddHandler Me.timer1.Tick, AddressOf Me.timer1_Tick
        '
        'Frm_sql_yapilandir
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.panel1)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.progressBar1)
        Me.Menu = Me.mainMenu1
        Me.Name = "Frm_sql_yapilandir"
        Me.Text = "SqlCe Yapılanırılıyor..."
        AddHandler MyBase.Load, AddressOf Me.Frm_sql_yapilandir_Load
        Me.panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
