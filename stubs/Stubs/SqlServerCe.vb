' Stand-in for SQL Server Compact (System.Data.SqlServerCe), which this platform does not have.
' Every statement runs in SQLite through Mono.Data.Sqlite. What SQL Server Compact accepts and SQLite
' does not, as the program's statements use it, is translated here: IDENTITY columns, INSERT without
' INTO, "+" joining text, ALTER TABLE ... ADD COLUMN with several columns and ALTER COLUMN; text
' compares and LIKE ignore case, as SQL Server Compact's default collation does.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe
    Public Class SqlCeConnection
        Implements IDisposable
        Friend ReadOnly Baglanti As SqliteConnection

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(HarfDuyarsizSiralama))
            SqliteFunction.RegisterFunction(GetType(HarfDuyarsizLike))
        End Sub

        Public Sub New(ByVal connectionString As String)
            Baglanti = New SqliteConnection("Data Source=" & SqlCeEngine.DosyaYolu(connectionString))
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return Baglanti.State
            End Get
        End Property

        Public Sub Open()
            Baglanti.Open()
        End Sub

        Public Sub Close()
            Baglanti.Close()
        End Sub

        Public Function BeginTransaction() As SqlCeTransaction
            Return New SqlCeTransaction(Baglanti.BeginTransaction())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Baglanti.Dispose()
        End Sub
    End Class

    Public Class SqlCeTransaction
        Implements IDisposable
        Friend ReadOnly Islem As SqliteTransaction

        Friend Sub New(ByVal islem As SqliteTransaction)
            Me.Islem = islem
        End Sub

        Public Sub Commit()
            Islem.Commit()
        End Sub

        Public Sub Rollback()
            Islem.Rollback()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Islem.Dispose()
        End Sub
    End Class

    Public Class SqlCeParameter
        Public Property ParameterName As String
        Public Property SqlDbType As SqlDbType
        Public Property Value As Object

        Public Sub New(ByVal parameterName As String, ByVal value As Object)
            Me.ParameterName = parameterName
            Me.Value = value
        End Sub

        Public Sub New(ByVal parameterName As String, ByVal dbType As SqlDbType)
            Me.ParameterName = parameterName
            SqlDbType = dbType
        End Sub
    End Class

    Public Class SqlCeParameterCollection
        Inherits List(Of SqlCeParameter)

        Public Overloads Function Add(ByVal parameterName As String, ByVal dbType As SqlDbType) As SqlCeParameter
            Return Add(New SqlCeParameter(parameterName, dbType))
        End Function

        ''' <summary>
        ''' The size is ignored here, while SQL Server Compact sets the parameter's Size from it.
        ''' </summary>
        Public Overloads Function Add(ByVal parameterName As String, ByVal dbType As SqlDbType, ByVal size As Integer) As SqlCeParameter
            Return Add(New SqlCeParameter(parameterName, dbType))
        End Function

        Public Overloads Function Add(ByVal parameter As SqlCeParameter) As SqlCeParameter
            MyBase.Add(parameter)
            Return parameter
        End Function
    End Class

    Public Class SqlCeCommand
        Implements IDisposable
        Public Property Connection As SqlCeConnection
        Public Property CommandText As String
        ''' <summary>
        ''' CommandType is never read: every command runs as text, while SQL Server Compact also
        ''' runs TableDirect commands.
        ''' </summary>
        Public Property CommandType As CommandType = CommandType.Text
        Public Property Transaction As SqlCeTransaction
        Public ReadOnly Property Parameters As New SqlCeParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String, Optional ByVal connection As SqlCeConnection = Nothing)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection, ByVal transaction As SqlCeTransaction)
            Me.New(commandText, connection)
            Me.Transaction = transaction
        End Sub

        ''' <summary>
        ''' Prepare is empty here: nothing is prepared, and each execution builds new SQLite
        ''' commands for its statements.
        ''' </summary>
        Public Sub Prepare()
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Dim toplam As Integer = 0
            For Each cumle As String In SqlCeCevirici.Cevir(CommandText)
                Using komut As SqliteCommand = SqliteKomutu(cumle)
                    toplam += komut.ExecuteNonQuery()
                End Using
            Next
            Return toplam
        End Function

        Friend Function SqliteKomutu(ByVal cumle As String) As SqliteCommand
            If Connection Is Nothing OrElse Connection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("ExecuteNonQuery requires an open and available Connection.")
            End If
            Dim komut As New SqliteCommand(cumle, Connection.Baglanti)
            If Transaction IsNot Nothing Then komut.Transaction = Transaction.Islem
            For Each p As SqlCeParameter In Parameters
                Dim deger As Object = If(p.Value, DBNull.Value)
                ' Decimal values reach SQLite as Double and are rounded to Double precision, while
                ' SQL Server Compact keeps numeric values exactly.
                If TypeOf deger Is Decimal Then deger = CDbl(deger)
                komut.Parameters.Add(New SqliteParameter(p.ParameterName, deger))
            Next
            Return komut
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class SqlCeDataAdapter
        Implements IDisposable
        Public Property SelectCommand As SqlCeCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As SqlCeConnection)
            SelectCommand = New SqlCeCommand(selectCommandText, selectConnection)
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim ilk As Integer = dataTable.Rows.Count
            ' Load names the table after the queried table; Fill keeps the caller's name, which
            ' the forms' DataGridTableStyle (MappingName "") is matched against.
            Dim ad As String = dataTable.TableName
            Using komut As SqliteCommand = SelectCommand.SqliteKomutu(SqlCeCevirici.Cevir(SelectCommand.CommandText)(0))
                Using okuyucu As SqliteDataReader = komut.ExecuteReader()
                    dataTable.Load(okuyucu)
                End Using
            End Using
            dataTable.TableName = ad
            Return dataTable.Rows.Count - ilk
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class SqlCeEngine
        Implements IDisposable
        Private ReadOnly dosya As String

        Public Sub New(ByVal connectionString As String)
            dosya = DosyaYolu(connectionString)
        End Sub

        ' "Data Source = file:/dir\Veritabani.sdf" as the program builds it from the assembly's CodeBase.
        Friend Shared Function DosyaYolu(ByVal connectionString As String) As String
            For Each parca As String In connectionString.Split(";"c)
                Dim esit As Integer = parca.IndexOf("="c)
                If esit > 0 AndAlso String.Equals(parca.Substring(0, esit).Trim(), "Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Dim yol As String = parca.Substring(esit + 1).Trim()
                    If yol.StartsWith("file:", StringComparison.OrdinalIgnoreCase) Then yol = "/" & yol.Substring(5).TrimStart("/"c)
                    Return yol.Replace("\"c, Path.DirectorySeparatorChar)
                End If
            Next
            Throw New ArgumentException("Data Source is missing from the connection string.")
        End Function

        Public Sub CreateDatabase()
            ' This stub throws IOException when the file already exists; SQL Server Compact throws
            ' SqlCeException there.
            If File.Exists(dosya) Then Throw New IOException("The database file already exists: " & dosya)
            SqliteConnection.CreateFile(dosya)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ' Turns one SQL Server Compact statement into the SQLite statements that do the same.
    Friend Module SqlCeCevirici
        ''' <summary>
        ''' Seed and increment are dropped, so SQLite numbers rows from 1 upward by 1, while SQL
        ''' Server Compact honours IDENTITY(seed, increment).
        ''' </summary>
        Private ReadOnly kimlik As New Regex("\bint\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)(\s+NOT\s+NULL)?", RegexOptions.IgnoreCase)
        Private ReadOnly metinTipi As New Regex("\b(nvarchar|nchar|ntext)\b(\s*\(\s*\d+\s*\))?", RegexOptions.IgnoreCase)
        Private ReadOnly insertInto As New Regex("^\s*INSERT\s+(?!INTO\b)", RegexOptions.IgnoreCase)
        Private ReadOnly alterAdd As New Regex("^\s*ALTER\s+TABLE\s+(\S+)\s+ADD\s+(COLUMN\s+)?(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Private ReadOnly alterColumn As New Regex("^\s*ALTER\s+TABLE\s+(\S+)\s+ALTER\s+COLUMN\s+(\S+)", RegexOptions.IgnoreCase)

        Public Function Cevir(ByVal sql As String) As List(Of String)
            Dim sonuc As New List(Of String)
            Dim m As Match = alterColumn.Match(sql)
            If m.Success Then
                ' SQLite keeps any numeric precision in a numeric column: only the column must exist.
                sonuc.Add("SELECT " & m.Groups(2).Value & " FROM " & m.Groups(1).Value & " LIMIT 0")
                Return sonuc
            End If
            sql = DisaridaCevir(sql)
            m = alterAdd.Match(sql)
            If m.Success Then
                ' Each column becomes its own ALTER TABLE, and ExecuteNonQuery runs them one after
                ' another, so outside a transaction a failing column leaves the earlier ones
                ' added.
                For Each sutun As String In UstDuzeydeBol(m.Groups(3).Value)
                    sonuc.Add("ALTER TABLE " & m.Groups(1).Value & " ADD COLUMN " & sutun.Trim())
                Next
                Return sonuc
            End If
            sonuc.Add(insertInto.Replace(sql, "INSERT INTO ", 1))
            Return sonuc
        End Function

        ' Rewrites what stands outside quoted literals: IDENTITY, text columns, "+" next to a literal.
        Private Function DisaridaCevir(ByVal sql As String) As String
            Dim sb As New StringBuilder
            Dim parcalar As String() = sql.Split("'"c)
            For i As Integer = 0 To parcalar.Length - 1
                Dim p As String = parcalar(i)
                If i Mod 2 = 0 Then
                    p = kimlik.Replace(p, "INTEGER PRIMARY KEY AUTOINCREMENT")
                    ' Only columns declared nvarchar, nchar or ntext compare without case here;
                    ' two literals compared with each other, or other column types, use SQLite's
                    ' binary comparison.
                    p = metinTipi.Replace(p, "$0 COLLATE CE")
                    ' '+' becomes '||' only next to a literal: 'A' + Col becomes 'A'|| Col, but
                    ' Col1 + Col2 stays numeric addition in SQLite, while SQL Server Compact joins
                    ' two text columns.
                    If i > 0 Then p = Regex.Replace(p, "^\s*\+", "||")
                    If i < parcalar.Length - 1 Then p = Regex.Replace(p, "\+\s*$", "||")
                    If i > 0 Then sb.Append("'"c)
                    sb.Append(p)
                Else
                    sb.Append("'"c).Append(p)
                End If
            Next
            Return sb.ToString()
        End Function

        ''' <summary>
        ''' Splits only at commas outside parentheses: "A int, B numeric(18,2)" gives "A int" and "
        ''' B numeric(18,2)", because the comma inside (18,2) is seen at depth 1.
        ''' </summary>
        Private Function UstDuzeydeBol(ByVal liste As String) As List(Of String)
            Dim sonuc As New List(Of String)
            Dim derinlik As Integer = 0
            Dim bas As Integer = 0
            For i As Integer = 0 To liste.Length - 1
                If liste(i) = "("c Then derinlik += 1
                If liste(i) = ")"c Then derinlik -= 1
                If liste(i) = ","c AndAlso derinlik = 0 Then
                    sonuc.Add(liste.Substring(bas, i - bas))
                    bas = i + 1
                End If
            Next
            sonuc.Add(liste.Substring(bas))
            Return sonuc
        End Function
    End Module

    <SqliteFunction(Name:="CE", FuncType:=FunctionType.Collation)>
    Friend Class HarfDuyarsizSiralama
        Inherits SqliteFunction
        Public Overrides Function Compare(ByVal param1 As String, ByVal param2 As String) As Integer
            Return String.Compare(param1, param2, CultureInfo.InvariantCulture, CompareOptions.IgnoreCase)
        End Function
    End Class

    <SqliteFunction(Name:="like", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class HarfDuyarsizLike
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If args(0) Is DBNull.Value OrElse args(1) Is DBNull.Value Then Return DBNull.Value
            ' Regex.Escape keeps '[' literal, so a SQL Server Compact [abc] character set matches
            ' only those exact characters here.
            Dim desen As String = "^" & Regex.Escape(Convert.ToString(args(0), CultureInfo.InvariantCulture)).Replace("%", ".*").Replace("_", ".") & "$"
            Return If(Regex.IsMatch(Convert.ToString(args(1), CultureInfo.InvariantCulture), desen, RegexOptions.IgnoreCase Or RegexOptions.Singleline Or RegexOptions.CultureInvariant), 1, 0)
        End Function
    End Class
End Namespace
