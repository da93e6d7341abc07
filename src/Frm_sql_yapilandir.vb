' Builds the program's local SQL Server Compact database when the form loads. It creates
' Veritabani.sdf beside the executable, opens one connection and runs a fixed array of 21
' statements in order: 20 CREATE TABLE commands and one INSERT that seeds the version table. A
' failure in any statement is caught on its own and shown in label2, and progressBar1 advances
' after every statement. After the loop the Load handler enables timer1, whose tick tells the user
' to restart and then ends the application, so that message comes only after all statements have
' run.
Imports System.Threading

Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Reflection
Imports Microsoft.WindowsCE.Forms


''' <summary>
''' All of this form's work happens in its Load handler; the constructor only builds the designer
''' controls.
''' </summary>
Public Class Frm_sql_yapilandir
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so the Sleep calls and every SQL statement block the form until the
    ''' loop ends.
    ''' </summary>
    Private Sub Frm_sql_yapilandir_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Stops the closing tick from firing while setup is still running; the timer is switched
        ' back on only at the end of this method.
        timer1.Enabled = False

        Me.BringToFront()
        System.Threading.Thread.Sleep(200)
        ' Declared with upper bound 20, so the array holds 21 slots, indexes 0 to 20, and every
        ' slot is filled below; cmd.Length is therefore 21 for both the loop and the progress
        ' step.
        Dim cmd(20) As String
        cmd(0) = "CREATE TABLE  TBL_AMBAR(ID int IDENTITY(1,1) NOT NULL, KOD nvarchar(100), ADI nvarchar(100))"

        cmd(1) = "CREATE TABLE  TBL_KULLANICI(ADI nvarchar(100), TERMINAL nvarchar(100), PAROLA nvarchar(100),FIRMNR nvarchar(100),DONEMNO nvarchar(100))"

        cmd(2) = "CREATE TABLE  TBL_MUSTERI(KODU nvarchar(100),ADI nvarchar(300))"

        cmd(3) = "CREATE TABLE  TBL_NUMARA_SABLON(MODUL nvarchar(100),SONNO int,UZUNLUK nvarchar(100),ONEK nvarchar(100))"


        cmd(4) = "CREATE TABLE TBL_SAYIM (ID int IDENTITY(1,1) NOT NULL,SAYIM_ANABRM_TOP numeric(18,2),SAYIM_ADET numeric(18,2)," + _
                "SAYIM_KOLI numeric(18,2),URUN_LOGREF nvarchar(100),DEPO nvarchar(100),SAYIM_KL1 numeric(18,0),SAYIM_KL2 numeric(18,0)," + _
                "SAYIM_KL3 numeric(18,0),SAYIM_KL4 numeric(18,0),SAYIM_KL5 numeric(18,0),"



        cmd(4) += " SAYIM_AD1 numeric(18,0),SAYIM_AD2 numeric(18,0)," + _
                      "SAYIM_AD3 numeric(18,0),SAYIM_AD4 numeric(18,0),SAYIM_AD5 numeric(18,0),AKTARIM smallint,KATEGORI nvarchar(100))"


        cmd(5) = "CREATE TABLE TBL_STOK (ID int IDENTITY(1,1) NOT NULL,URUN_LOGREF nvarchar(100),STOK_ANABRM numeric(18,2),DEPO nvarchar(100))"


        cmd(6) = "CREATE TABLE TBL_URUN (LOGICALREF nvarchar(100),KODU nvarchar(100),ADI nvarchar(100)," + _
        "KOLIICI numeric(18,2),BARKODU nvarchar(100),KATEGORI nvarchar(100),MARKA nvarchar(100),SINIF nvarchar(100)," + _
        "ALTKATEGORI nvarchar(100),STOK1 numeric(18,2),STOK2 numeric(18,2),STOK3 numeric(18,2),STOK4 numeric(18,2),STOK5 numeric(18,2)," + _
        "BARKODU2 nvarchar(100),BARKODU3 nvarchar(100))"


        cmd(7) = "CREATE TABLE TBL_URUNGUNCELBILGI (URUN_LOGREF nvarchar(100),YENIAD nvarchar(250)," + _
"YENIBARKOD1 nvarchar(100),YENIBARKOD2 nvarchar(100),YENICARPAN numeric(18,2),NOT_  nvarchar(500)," + _
" AKTARIM  nvarchar(100),ID int IDENTITY(1,1) NOT NULL ,EN nvarchar(100),BOY nvarchar(100),YUKSEKLIK nvarchar(100),KOLIAGIRLIK nvarchar(100))"

        cmd(8) = "CREATE TABLE TBL_URUNKABUL (ID int IDENTITY(1,1) NOT NULL,URUN_LOGREF nvarchar(100),TUR  nvarchar(2)," + _
"FISNO int,TARIH datetime,ANABRM  numeric(18,0),NOT_ nvarchar(100),AKTARIM nvarchar(100)," + _
"URUNAD nvarchar(250),URUNBARKOD nvarchar(100),AMBAR nvarchar(100),URUNKODU nvarchar(100)," + _
"EKSIK  numeric(18,0),FAZLA  numeric(18,0),HASARLI  numeric(18,0) )"

        cmd(9) = "CREATE TABLE TBL_VERSIYON (ID int IDENTITY(1,1) NOT NULL,VERSIYON nvarchar(100),SONGUNCELLEME nvarchar(100),YENIVERSIYON nvarchar(100)) "

        ' Must come after cmd(9) because it writes into the table created there. If TBL_VERSIYON
        ' already exists, cmd(9) fails but this INSERT still runs, so each rerun adds another
        ' version row.
        cmd(10) = "INSERT INTO TBL_VERSIYON (VERSIYON,SONGUNCELLEME,YENIVERSIYON) VALUES('0.0.0.0','YENIYUKLEME',0) "

        cmd(11) = "CREATE TABLE TBL_MERKEZ (IP nvarchar(100),UPDATEPORT nvarchar(250),MERKEZAD nvarchar(100), PORT nvarchar(250)," + _
        "AMBAR1KULL int,AMBAR2KULL int,AMBAR3KULL int,AMBAR4KULL int,AMBAR5KULL int,TICARIPRGTURU int)"
        cmd(12) = "CREATE TABLE TBL_YUKLEME (ID int IDENTITY(1,1) NOT NULL,FISNO nvarchar(100),CARIAD nvarchar(250),CARIILCE nvarchar(200), ACIKLAMA nvarchar(500)," + _
            "ADRES nvarchar(500),DURUM nvarchar(2),FISTUR nvarchar(2),FISLOGREF nvarchar(100),BOLGE nvarchar(100),TARIH datetime,TL numeric(18,4),KG numeric(18,3),BRUTKG numeric(18,3),HACIM numeric(18,3) )"
        cmd(13) = "CREATE TABLE TBL_YUKLEMEDETAY (ID int IDENTITY(1,1) NOT NULL,FISLOGREF nvarchar(100),LINE_LOGREF nvarchar(100),MIKTAR numeric(18,8),YUKLENENMIKTAR numeric(18,8)," + _
        "URUNKOD nvarchar(200),URUNAD nvarchar(500),BARKOD1 nvarchar(100),BARKOD2 nvarchar(100),CARPAN  numeric(18,0),DURUM  nvarchar(100)," + _
        "TUR nvarchar(2),BRM1 nvarchar(100),BRM2 nvarchar(100),ADRES nvarchar(100)," + _
        "KOLICARPAN numeric(18,2),BARKOD3 nvarchar(100))"

        'Toplama
        cmd(14) = "CREATE TABLE TBL_TOPLAMA (ID int IDENTITY(1,1) NOT NULL,FISNO nvarchar(100),CARIAD nvarchar(250),CARIILCE nvarchar(200), ACIKLAMA nvarchar(500)," + _
           "ADRES nvarchar(500),DURUM nvarchar(2),FISTUR nvarchar(2),FISLOGREF nvarchar(100),BOLGE nvarchar(100),TARIH datetime,TL numeric(18,4),KG numeric(18,3),BRUTKG numeric(18,3),HACIM numeric(18,3) )"
        cmd(15) = "CREATE TABLE TBL_TOPLAMADETAY (ID int IDENTITY(1,1) NOT NULL,FISLOGREF nvarchar(100),LINE_LOGREF nvarchar(100),MIKTAR numeric(18,8),YUKLENENMIKTAR numeric(18,8)," + _
       "URUNKOD nvarchar(200),URUNAD nvarchar(500),BARKOD1 nvarchar(100),BARKOD2 nvarchar(100),CARPAN  numeric(18,0),DURUM  nvarchar(100)," + _
       "TUR nvarchar(2),BRM1 nvarchar(100),BRM2 nvarchar(100),ADRES nvarchar(100)," + _
       "KOLICARPAN numeric(18,2))"

        'sayım
        cmd(16) = "CREATE TABLE TBL_DSONUSAYIM (ID int IDENTITY(1,1) NOT NULL,SAYIMNO int,SAYIM_ANABRM_TOP numeric(18,2),SAYIM_ADET numeric(18,2)," + _
                "SAYIM_KOLI numeric(18,2),URUN_LOGREF nvarchar(100),URUNKOD nvarchar(100),URUNAD nvarchar(400)," + _
                "CARPAN numeric(18,0),DEPO nvarchar(100)," + _
                "SAYIM_KL1 numeric(18,0),SAYIM_KL2 numeric(18,0)," + _
                "SAYIM_KL3 numeric(18,0),SAYIM_KL4 numeric(18,0),SAYIM_KL5 numeric(18,0),"


        cmd(16) += " SAYIM_AD1 numeric(18,0),SAYIM_AD2 numeric(18,0)," + _
                      "SAYIM_AD3 numeric(18,0),SAYIM_AD4 numeric(18,0),SAYIM_AD5 numeric(18,0),AKTARIM smallint,KATEGORI nvarchar(100))"

        cmd(17) = "CREATE TABLE  TBL_ADRESTANIM(ID int IDENTITY(1,1) NOT NULL, ADI nvarchar(100),TUR int)"

        cmd(18) = "CREATE TABLE TBL_DSONUSAYIMDETAY (ID int IDENTITY(1,1) NOT NULL,SAYIMNO int,SAYIM_ANABRM_TOP numeric(18,2)," + _
            "URUN_LOGREF nvarchar(100),URUNKOD nvarchar(100),URUNAD nvarchar(400)," + _
            "SAYIM_ADET numeric(18,2),SAYIM_KOLI numeric(18,2)," + _
            "LOTNO nvarchar(100),ADRES nvarchar(100),AKTARIM int,CARPAN numeric(18,2),DEPO nvarchar(100))"
        cmd(19) = "CREATE TABLE TBL_PALETSAYIMDETAY (ID int IDENTITY(1,1) NOT NULL,PALETNO int,SAYIM_ANABRM_TOP numeric(18,2),SAYIM_ADET numeric(18,2)," + _
                "SAYIM_KOLI numeric(18,2),URUN_LOGREF nvarchar(100),URUNKOD nvarchar(100),URUNAD nvarchar(400)," + _
                "CARPAN numeric(18,0),DEPO nvarchar(100),AKTARIM smallint,KATEGORI nvarchar(100)) "
        cmd(20) = "CREATE TABLE TBL_PALETSAYIMFIS (ID int IDENTITY(1,1) NOT NULL,PALETNO int,DEPO nvarchar(100)," + _
                "AKTARIM smallint,KATEGORI nvarchar(100),ACIKLAMA nvarchar(100),TARIH nvarchar(100) ) "


        'Veri Tabani Olusturuluyor
        Dim exePath As String = Path.GetDirectoryName(Assembly.GetExecutingAssembly.GetName().CodeBase)
        Dim veritabaniYolu As String
        Dim engine As SqlCeEngine
        ' The database file always sits in the executable's directory, and the same path feeds
        ' both the engine and the later connection.
        veritabaniYolu = exePath + "\" + "Veritabani.sdf"
        engine = New SqlCeEngine("Data Source =" + veritabaniYolu)

        ' CreateDatabase throws when the file already exists. The empty Catch ignores that and any
        ' other creation error, so the table step runs either way against whatever file is at the
        ' path.
        Try
            engine.CreateDatabase()

        Catch
        Finally
            ' The inner Try stops a failure while disposing the engine from escaping the Finally
            ' block.
            Try
                engine.Dispose()
                engine = Nothing
            Catch

            End Try
        End Try

        'Tablolar Olusturuluyor. . 
        '*******************************************************************************
        Dim progress As Integer = 99 \ cmd.Length
        Dim i As Integer
        Dim conn As New SqlCeConnection("Data Source =" + veritabaniYolu)
        ' A newly constructed connection starts Closed, so in practice this test always opens it.
        If conn.State.ToString = "Closed" Then
            conn.Open()
        End If
        ' Each statement gets its own command and its own Try, so one failure, such as a table
        ' that already exists, does not stop the statements after it.
        For i = 0 To cmd.Length - 1
            Dim cma As New SqlCeCommand(cmd(i), conn)
            ' Adds 50 ms per statement, about 1.05 seconds over the 21 statements.
            System.Threading.Thread.Sleep(50)
            Try

                cma.ExecuteNonQuery()
            Catch err As Exception
                ' Overwrites the label each time, so after the loop only the last failing
                ' statement's index and message remain visible.
                label2.Text = "Hata Oluştu : " + i.ToString + ". İşlem " + err.Message
            Finally
                cma.Dispose()
                ' The step is 99 \ 21 = 4 by integer division, so the bar reaches only 84 after 21
                ' statements and this cap is not hit with the current array size. It keeps Value
                ' from passing 100 if the step or the statement count changes.
                If progress + progressBar1.Value >= 100 Then
                    progressBar1.Value = 100
                Else
                    progressBar1.Value += progress
                End If
            End Try
        Next
        conn.Close()
        conn.Dispose()
        ' Forces the bar to full, because integer division leaves it at 84 after the loop.
        progressBar1.Value = 100
        ' Starts the timer only after the connection is closed and disposed, so the exit in the
        ' tick handler cannot cut the setup short.
        timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Disables the timer first, so further ticks cannot show the message box again while it
    ''' blocks.
    ''' </summary>
    Private Sub timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        timer1.Enabled = False
        MessageBox.Show("İşlemler Tamamlandı. Programı Yeniden Başlatınız.")
        Me.Close()
        ' Close alone would shut only this form; Application.Exit ends the whole program, so the
        ' user has to start it again against the new database.
        Application.Exit()


    End Sub
End Class
