' Keeps one row of connection settings in the TBL_MERKEZ table of a SQL Server CE database and
' lets the user view and edit it. On load, the row is read through the shared Frm_Menu.baglantim
' connection into three text boxes, five check boxes and a combo box. On save, a separate
' connection to Veritabani.sdf in the executable's folder deletes every row and inserts one new
' row built from the controls, inside a single transaction, and then the application exits.
Imports System.Data.SqlServerCe


Public Partial Class Frm_Ayar
    Inherits System.Windows.Forms.Form

    Public Sub New()
        '
        ' Required for Windows Form Designer support
        '
        Me.InitializeComponent()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' CodeBase is the full path of the running assembly, so only its folder is kept and the
        ' database file name is added to it.
        Dim DataDirectory As String = _
        System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetName().CodeBase)
        Dim ConnectionString As String = DataDirectory & "\Veritabani.sdf"


        Dim bgl As New SqlCeConnection("Data Source =" & ConnectionString)
        ' A newly created connection starts Closed, so this check always leads to Open here.
        If bgl.State.ToString() = "Closed" Then
            bgl.Open()
        End If
        ' The delete and the insert share this transaction, so the table gets the new row only
        ' when Commit runs and Rollback undoes both.
        Dim tr As SqlCeTransaction = bgl.BeginTransaction()

        ' If the delete fails, the message goes to label2 and the insert below still runs in the
        ' same transaction.
        Dim cmd As New SqlCeCommand("DELETE  FROM TBL_MERKEZ ", bgl, tr)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            label2.Text = "Hata Oluştu : " + ex.Message
        Finally
            cmd.Dispose()
        End Try


        Dim sorgu As New SqlCeCommand("INSERT INTO TBL_MERKEZ (IP,UPDATEPORT,PORT,AMBAR1KULL,AMBAR2KULL,AMBAR3KULL,AMBAR4KULL,AMBAR5KULL,TICARIPRGTURU) VALUES(@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9) ", bgl, tr)
        sorgu.Parameters.Add("@P1", SqlDbType.NVarChar).Value = textBox_ipno.Text
        sorgu.Parameters.Add("@P2", SqlDbType.NVarChar).Value = textBox_yeniversiyonport.Text
        sorgu.Parameters.Add("@P3", SqlDbType.NVarChar).Value = textBox_webservisportu.Text
        ' Each check box is stored as an Int flag, 1 when checked and 0 otherwise.
        If checkBoxAmbar1.Checked Then
            sorgu.Parameters.Add("@P4", SqlDbType.Int).Value = 1
        Else
            sorgu.Parameters.Add("@P4", SqlDbType.Int).Value = 0
        End If
        If checkBoxAmbar2.Checked Then
            sorgu.Parameters.Add("@P5", SqlDbType.Int).Value = 1
        Else
            sorgu.Parameters.Add("@P5", SqlDbType.Int).Value = 0
        End If
        If checkBoxAmbar3.Checked Then
            sorgu.Parameters.Add("@P6", SqlDbType.Int).Value = 1
        Else
            sorgu.Parameters.Add("@P6", SqlDbType.Int).Value = 0
        End If
        If checkBoxAmbar4.Checked Then
            sorgu.Parameters.Add("@P7", SqlDbType.Int).Value = 1
        Else
            sorgu.Parameters.Add("@P7", SqlDbType.Int).Value = 0
        End If
        If checkBoxAmbar5.Checked Then
            sorgu.Parameters.Add("@P8", SqlDbType.Int).Value = 1
        Else
            sorgu.Parameters.Add("@P8", SqlDbType.Int).Value = 0
        End If
        ' Combo index 1 is stored as 2, and any other index (0, or -1 with nothing selected) is
        ' stored as 1.
        If comboBoxTicariPrgTur.SelectedIndex = 1 Then
            sorgu.Parameters.Add("@P9", SqlDbType.Int).Value = 2
        Else
            sorgu.Parameters.Add("@P9", SqlDbType.Int).Value = 1
        End If
        Try
            sorgu.ExecuteNonQuery()
            tr.Commit()
            ' These steps run only after the insert succeeded, and the program exits so the
            ' new settings are read at the next start.
            Me.Close()
            MessageBox.Show("Kayıt Edildi.Ayarların Etkin Olması İçin Programı Yeniden Başlatın.")
            Application.Exit()
            Me.Close()
        Catch ex As Exception
            tr.Rollback()
            label2.Text = "Hata Oluştu : " + ex.Message

        Finally
            ' The command, transaction and connection are disposed whether the save succeeded or
            ' failed.
            sorgu.Dispose()
            tr.Dispose()
            bgl.Dispose()

        End Try

    End Sub
    ''' <summary>
    ''' Closes the form without writing anything.
    ''' </summary>
    Private Sub menuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub Frm_Ayar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The shared connection is opened if needed but is not closed here, so it stays open
            ' for other forms.
            Dim Sorgu As New SqlCeDataAdapter("SELECT IP,UPDATEPORT,PORT,AMBAR1KULL,AMBAR2KULL,AMBAR3KULL,AMBAR4KULL,AMBAR5KULL,TICARIPRGTURU  FROM  TBL_MERKEZ ", Frm_Menu.baglantim)
            If Frm_Menu.baglantim.State.ToString() = "Closed" Then
                Frm_Menu.baglantim.Open()
            End If
            Dim Tablo As New DataTable


            Try
                ' If Fill fails, the table stays empty and Rows(0) below throws, which the outer
                ' empty Catch swallows, so the controls keep their designer values.
                Sorgu.Fill(Tablo)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Sorgu.SelectCommand.Dispose()
                Sorgu.Dispose()
            End Try
            ' Only the first row is read, and the column indexes follow the order of the SELECT
            ' list.
            textBox_ipno.Text = Tablo.Rows(0)(0).ToString()
            textBox_yeniversiyonport.Text = Tablo.Rows(0)(1).ToString()
            textBox_webservisportu.Text = Tablo.Rows(0)(2).ToString()
            If Tablo.Rows(0)(3).ToString() = "1" Then
                checkBoxAmbar1.Checked = True
            Else
                checkBoxAmbar1.Checked = False
            End If
            If Tablo.Rows(0)(4).ToString() = "1" Then
                checkBoxAmbar2.Checked = True
            Else
                checkBoxAmbar2.Checked = False
            End If
            If Tablo.Rows(0)(5).ToString() = "1" Then
                checkBoxAmbar3.Checked = True
            Else
                checkBoxAmbar3.Checked = False
            End If
            If Tablo.Rows(0)(6).ToString() = "1" Then
                checkBoxAmbar4.Checked = True
            Else
                checkBoxAmbar4.Checked = False
            End If
            If Tablo.Rows(0)(7).ToString() = "1" Then
                checkBoxAmbar5.Checked = True
            Else
                checkBoxAmbar5.Checked = False
            End If
            ' This reverses the save mapping: a stored 1 selects index 0, and any other value,
            ' such as 2, selects index 1.
            If Tablo.Rows(0)(8).ToString() = "1" Then
                comboBoxTicariPrgTur.SelectedIndex = 0
            Else
                comboBoxTicariPrgTur.SelectedIndex = 1
            End If

        Catch
        End Try
    End Sub

End Class
