' Stand-in for the head-office SOAP web service (deposerviceerp.asmx): its store. One SQLite
' file (Mono.Data.Sqlite), made at the first start from the seed*.sql files beside the exe,
' and the small helpers every operation uses. One lock guards the single connection.
Imports System.Globalization

Public Module Depo

    Private baglanti As SqliteConnection
    Private ReadOnly Kilit As New Object()

    ' Opens the store; creates it from seed*.sql (in name order) when the file does not exist yet,
    ' then registers this host as a terminal of the seed firm, as head office would.
    Public Sub Ac(dosya As String, seedKlasor As String)
        Dim yeni As Boolean = Not File.Exists(dosya)
        baglanti = New SqliteConnection("Data Source=" & dosya & ";Version=3;")
        baglanti.Open()
        If yeni Then
            Dim dosyalar As String() = Directory.GetFiles(seedKlasor, "seed*.sql")
            Array.Sort(dosyalar, StringComparer.Ordinal)
            Try
                Islem(Sub()
                          For Each f As String In dosyalar
                              Using cmd As New SqliteCommand(File.ReadAllText(f), baglanti)
                                  cmd.ExecuteNonQuery()
                              End Using
                          Next
                      End Sub)
            Catch
                ' A failed seed leaves no half-made store behind: the next start tries again.
                baglanti.Close()
                File.Delete(dosya)
                Throw
            End Try
            Komut("INSERT INTO TERMINAL (TERMINAL, KULLANICI, FIRMANO) " &
                  "SELECT @P1, ADI, FIRMANO FROM KULLANICI ORDER BY ID LIMIT 1",
                  System.Net.Dns.GetHostName())
        End If
    End Sub

    ' SELECT into a DataTable named tabloAdi; columns in SELECT order. Column types follow the
    ' declared type (INTEGER → Int64, numeric/real → Decimal, datetime → DateTime, text → String);
    ' an expression column is Int64 when all its values are integers, Decimal when all are
    ' numbers, else String (also String when there are no rows).
    Public Function Sorgu(tabloAdi As String, sql As String, ParamArray degerler() As Object) As DataTable
        Dim t As New DataTable(tabloAdi)
        Dim satirlar As New List(Of Object())
        Dim turler As New List(Of String)
        SyncLock Kilit
            Using cmd As SqliteCommand = Hazirla(sql, degerler)
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    For i As Integer = 0 To r.FieldCount - 1
                        Dim ad As String = r.GetName(i)
                        If ad = "" OrElse t.Columns.Contains(ad) Then ad = "Kolon" & i
                        t.Columns.Add(ad)
                        turler.Add(r.GetDataTypeName(i).ToUpperInvariant())
                    Next
                    While r.Read()
                        Dim v(r.FieldCount - 1) As Object
                        For i As Integer = 0 To r.FieldCount - 1
                            v(i) = If(r.IsDBNull(i), DBNull.Value, r.GetValue(i))
                        Next
                        satirlar.Add(v)
                    End While
                End Using
            End Using
        End SyncLock
        For i As Integer = 0 To t.Columns.Count - 1
            t.Columns(i).DataType = KolonTipi(turler(i), satirlar, i)
        Next
        For Each v As Object() In satirlar
            Dim satir As DataRow = t.NewRow()
            For i As Integer = 0 To v.Length - 1
                If v(i) Is DBNull.Value Then
                    satir(i) = DBNull.Value
                ElseIf t.Columns(i).DataType Is GetType(String) Then
                    satir(i) = If(TypeOf v(i) Is DateTime, CDate(v(i)).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture),
                                  Convert.ToString(v(i), CultureInfo.InvariantCulture))
                ElseIf t.Columns(i).DataType Is GetType(DateTime) AndAlso TypeOf v(i) Is String Then
                    satir(i) = DateTime.Parse(CStr(v(i)), CultureInfo.InvariantCulture)
                Else
                    satir(i) = Convert.ChangeType(v(i), t.Columns(i).DataType, CultureInfo.InvariantCulture)
                End If
            Next
            t.Rows.Add(satir)
        Next
        t.AcceptChanges()
        Return t
    End Function

    Private Function KolonTipi(bildirilen As String, satirlar As List(Of Object()), i As Integer) As Type
        Dim tamsayi As Boolean = True, sayisal As Boolean = True, tarih As Boolean = True, herhangi As Boolean = False
        For Each v As Object() In satirlar
            If v(i) Is DBNull.Value Then Continue For
            herhangi = True
            If Not TypeOf v(i) Is Long Then tamsayi = False
            If Not (TypeOf v(i) Is Long OrElse TypeOf v(i) Is Double OrElse TypeOf v(i) Is Decimal) Then sayisal = False
            If Not TypeOf v(i) Is DateTime Then tarih = False
        Next
        ' A declared type holds unless a stored value does not fit it (then String).
        If bildirilen.StartsWith("INT") Then Return If(tamsayi, GetType(Long), If(sayisal, GetType(Decimal), GetType(String)))
        If bildirilen.StartsWith("NUMERIC") OrElse bildirilen.StartsWith("DECIMAL") OrElse bildirilen.StartsWith("REAL") _
           OrElse bildirilen.StartsWith("DOUBLE") OrElse bildirilen.StartsWith("FLOAT") Then Return If(sayisal, GetType(Decimal), GetType(String))
        If bildirilen.StartsWith("DATE") Then Return If(tarih OrElse Not herhangi, GetType(DateTime), GetType(String))
        If bildirilen <> "" Then Return GetType(String)
        If Not herhangi Then Return GetType(String)
        If tamsayi Then Return GetType(Long)
        If sayisal Then Return GetType(Decimal)
        If tarih Then Return GetType(DateTime)
        Return GetType(String)
    End Function

    ' INSERT/UPDATE/DELETE; returns the number of rows changed.
    Public Function Komut(sql As String, ParamArray degerler() As Object) As Integer
        SyncLock Kilit
            Using cmd As SqliteCommand = Hazirla(sql, degerler)
                Return cmd.ExecuteNonQuery()
            End Using
        End SyncLock
    End Function

    ' INSERT; returns the new row's id (last_insert_rowid).
    Public Function Ekle(sql As String, ParamArray degerler() As Object) As Long
        SyncLock Kilit
            Using cmd As SqliteCommand = Hazirla(sql, degerler)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqliteCommand("SELECT last_insert_rowid()", baglanti)
                Return Convert.ToInt64(cmd.ExecuteScalar())
            End Using
        End SyncLock
    End Function

    ' First cell of the first row, or Nothing.
    Public Function Deger(sql As String, ParamArray degerler() As Object) As Object
        SyncLock Kilit
            Using cmd As SqliteCommand = Hazirla(sql, degerler)
                Dim v As Object = cmd.ExecuteScalar()
                If v Is DBNull.Value Then Return Nothing
                Return v
            End Using
        End SyncLock
    End Function

    ' Runs is() in one transaction under the lock: all or nothing. Exceptions go on to the caller.
    Public Sub Islem([is] As Action)
        SyncLock Kilit
            Using tr As SqliteTransaction = baglanti.BeginTransaction()
                [is]()
                tr.Commit()
            End Using
        End SyncLock
    End Sub

    ' Values as parameters @P1, @P2, ... Nothing → NULL, Boolean → 1/0,
    ' Date → text "yyyy-MM-dd HH:mm:ss" (the form SQLite's datetime() writes).
    Private Function Hazirla(sql As String, degerler() As Object) As SqliteCommand
        Dim cmd As New SqliteCommand(sql, baglanti)
        If degerler IsNot Nothing Then
            For i As Integer = 0 To degerler.Length - 1
                cmd.Parameters.AddWithValue("@P" & (i + 1), Param(degerler(i)))
            Next
        End If
        Return cmd
    End Function

    Private Function Param(v As Object) As Object
        If v Is Nothing OrElse v Is DBNull.Value Then Return DBNull.Value
        If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
        If TypeOf v Is DateTime Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        If TypeOf v Is Decimal Then Return CDbl(v)
        Return v
    End Function

    ' --- Reading the tables the handheld sends ---

    ' The rows of a sent table that are not deleted (a sent table can be Nothing: no rows).
    Public Function Satirlar(t As DataTable) As List(Of DataRow)
        Dim liste As New List(Of DataRow)
        If t Is Nothing Then Return liste
        For Each r As DataRow In t.Rows
            If r.RowState <> DataRowState.Deleted Then liste.Add(r)
        Next
        Return liste
    End Function

    ' A cell by column name, else by position; Nothing when neither exists or it is NULL.
    Public Function Hucre(r As DataRow, ad As String, Optional sira As Integer = -1) As Object
        Dim v As Object = Nothing
        If r.Table.Columns.Contains(ad) Then
            v = r(ad)
        ElseIf sira >= 0 AndAlso sira < r.Table.Columns.Count Then
            v = r(sira)
        End If
        If v Is DBNull.Value Then Return Nothing
        Return v
    End Function

    ' Text of a value; "" for Nothing/NULL.
    Public Function Metin(v As Object) As String
        If v Is Nothing OrElse v Is DBNull.Value Then Return ""
        Return Convert.ToString(v, CultureInfo.InvariantCulture).Trim()
    End Function

    ' Number of a value; 0 for Nothing/NULL/unreadable text (accepts "1.5" and "1,5").
    Public Function Sayi(v As Object) As Double
        If v Is Nothing OrElse v Is DBNull.Value Then Return 0
        If TypeOf v Is String Then
            Dim s As String = CStr(v).Trim()
            Dim d As Double
            If Double.TryParse(s, NumberStyles.Any, CultureInfo.InvariantCulture, d) AndAlso Not s.Contains(",") Then Return d
            If Double.TryParse(s, NumberStyles.Any, New CultureInfo("tr-TR"), d) Then Return d
            Return 0
        End If
        Return Convert.ToDouble(v, CultureInfo.InvariantCulture)
    End Function

End Module
