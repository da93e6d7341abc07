' Stand-in for Guncelle.exe, the separate updater program that Frm_Menu's "Güncelle" starts from
' the program's folder. The real updater downloads a new version; there is nothing to download
' here, so this one only writes a line saying it started to Guncelle.log beside itself, and exits.
Public Module Program
    Public Sub Main()
        Dim klasor As String = Path.GetDirectoryName(New Uri(Reflection.Assembly.GetExecutingAssembly().GetName().CodeBase).LocalPath)
        File.AppendAllText(Path.Combine(klasor, "Guncelle.log"), Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & " Guncelle başladı" & Environment.NewLine)
    End Sub
End Module
