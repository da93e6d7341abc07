Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Reflection

''' <summary>
''' The program's start. Without a local database it runs Frm_sql_yapilandir, which creates it and
''' asks for a restart; otherwise it opens the database, loads the settings into Frm_Menu and shows
''' the menu. Forms replace one another, so the program ends on Application.Exit or when the last
''' form has closed.
''' </summary>
Public Class Program
    <STAThread()>
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        AddHandler Application.Idle, AddressOf Bosta
        IlkFormuAc().Show()
        Application.Run()
    End Sub

    Public Shared Function IlkFormuAc() As Form
        Dim kod As String = Assembly.GetExecutingAssembly().GetName().CodeBase
        If Not File.Exists(Path.Combine(Path.GetDirectoryName(New Uri(kod).LocalPath), "Veritabani.sdf")) Then Return New Frm_sql_yapilandir
        Dim klasor As String = Path.GetDirectoryName(kod)
        Frm_Menu.baglantim = New SqlCeConnection("Data Source =" & klasor & "\Veritabani.sdf")
        Frm_Menu.baglantim.Open()
        Dim merkez As DataTable = kutuphanem.SqlceDatatableDoldur("SELECT IP,PORT,AMBAR1KULL,AMBAR2KULL,AMBAR3KULL,AMBAR4KULL,AMBAR5KULL,TICARIPRGTURU FROM TBL_MERKEZ", True)
        If merkez.Rows.Count > 0 Then
            Dim m As DataRow = merkez.Rows(0)
            Frm_Menu.depo_webservis.Url = "http://" & m(0).ToString() & ":" & m(1).ToString() & New Uri(Frm_Menu.depo_webservis.Url).AbsolutePath
            Frm_Menu.ambar1kul = m(2).ToString() = "1"
            Frm_Menu.ambar2kul = m(3).ToString() = "1"
            Frm_Menu.ambar3kul = m(4).ToString() = "1"
            Frm_Menu.ambar4kul = m(5).ToString() = "1"
            Frm_Menu.ambar5kul = m(6).ToString() = "1"
            Frm_Menu.Logo = m(7).ToString() = "2"
        End If
        Dim kullanici As DataTable = kutuphanem.SqlceDatatableDoldur("SELECT ADI,FIRMNR,DONEMNO FROM TBL_KULLANICI", True)
        If kullanici.Rows.Count > 0 Then
            Frm_Menu.KullaniciAdi = kullanici.Rows(0)(0).ToString()
            Frm_Menu.FirmaNo = kullanici.Rows(0)(1).ToString()
            Frm_Menu.DonemNo = kullanici.Rows(0)(2).ToString()
        End If
        Frm_Menu.versiyon = kutuphanem.SqlceKayitoku("SELECT VERSIYON FROM TBL_VERSIYON", True)
        Return New Frm_Menu
    End Function

    Private Shared Sub Bosta(ByVal sender As Object, ByVal e As EventArgs)
        If Application.OpenForms.Count = 0 Then Application.ExitThread()
    End Sub
End Class
