' Stand-in for the Jet OLE DB provider (System.Data.OleDb with Microsoft.Jet.OLEDB.4.0), a Windows
' component that can't be had elsewhere: only the members the program calls. The work is handed on
' to SQLite through Mono.Data.Sqlite, so the file that Data Source names is an SQLite database.
Imports System.IO
Imports System.Linq
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly sqlite As New SqliteConnection()

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Dim partes As New Common.DbConnectionStringBuilder With {.ConnectionString = connectionString}
            If partes.ContainsKey("Data Source") Then
                ' Like Jet, a missing file is an error rather than a new empty database.
                sqlite.ConnectionString = New SqliteConnectionStringBuilder With {.DataSource = Arquivo(partes("Data Source")), .FailIfMissing = True}.ToString()
            End If
        End Sub

        ' Jet, on Windows, finds a file whatever the case of its name (nfe01.mdb is Nfe01.mdb). A
        ' relative name is read beside the program.
        Private Shared Function Arquivo(ByVal nome As String) As String
            Dim caminho As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, nome)
            Dim pasta As String = Path.GetDirectoryName(caminho)
            If File.Exists(caminho) OrElse Not Directory.Exists(pasta) Then Return caminho
            Return If(Directory.GetFiles(pasta).FirstOrDefault(Function(f) String.Equals(Path.GetFileName(f), Path.GetFileName(caminho), StringComparison.OrdinalIgnoreCase)), caminho)
        End Function

        Public ReadOnly Property State As ConnectionState
            Get
                Return sqlite.State
            End Get
        End Property

        Public Sub Open()
            sqlite.Open()
        End Sub

        Public Sub Close()
            sqlite.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Friend ReadOnly sqlite As SqliteCommand
        Private ReadOnly conexao As OleDbConnection
        Public ReadOnly Property Parameters As OleDbParameterCollection

        Public Sub New(ByVal sql As String, ByVal con As OleDbConnection)
            conexao = con
            sqlite = New SqliteCommand(ParaSqlite(sql), con.sqlite)
            Parameters = New OleDbParameterCollection(sqlite.Parameters)
        End Sub

        ' Access SQL as SQLite takes it: SELECT TOP n ... becomes SELECT ... LIMIT n, and a + that
        ' joins text (a + beside a text literal) becomes ||, which gives Null with a Null operand too.
        Private Shared Function ParaSqlite(ByVal sql As String) As String
            Dim top As Match = Regex.Match(sql, "^\s*SELECT\s+TOP\s+(\d+)\s", RegexOptions.IgnoreCase)
            If top.Success Then sql = "SELECT " & sql.Substring(top.Length) & " LIMIT " & top.Groups(1).Value
            Return Regex.Replace(sql, "'\s*\+|\+\s*'", Function(m As Match) m.Value.Replace("+", "||"))
        End Function

        ' Each run goes through a copy that is disposed at once: SQLite keeps the file open while a
        ' command that ran on it lives, so closing the connection would not release the file as in
        ' Jet.
        Friend Function Executa(Of T)(ByVal roda As Func(Of SqliteCommand, T)) As T
            Using copia As SqliteCommand = DirectCast(sqlite.Clone(), SqliteCommand)
                Return roda(copia)
            End Using
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Executa(Function(c) c.ExecuteNonQuery())
        End Function

        ' The rows are read at once, so a reader that the code leaves open holds no lock on the
        ' file and blocks no later write, as in Jet.
        Public Function ExecuteReader(Optional ByVal behavior As CommandBehavior = CommandBehavior.Default) As OleDbDataReader
            Dim linhas As New DataTable
            Executa(Function(c) New SqliteDataAdapter(c).Fill(linhas))
            Return New OleDbDataReader(linhas, If(behavior = CommandBehavior.CloseConnection, conexao, Nothing))
        End Function
    End Class

    Public Class OleDbParameterCollection
        Private ReadOnly parametros As SqliteParameterCollection

        Friend Sub New(ByVal parametros As SqliteParameterCollection)
            Me.parametros = parametros
        End Sub

        ' Jet binds the ? marks in order and ignores the name, so the value goes in unnamed.
        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As SqliteParameter
            Return parametros.AddWithValue(Nothing, value)
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly linhas As DataTable
        Private ReadOnly conexao As OleDbConnection
        Private posicao As Integer = -1

        Friend Sub New(ByVal linhas As DataTable, ByVal conexao As OleDbConnection)
            Me.linhas = linhas
            Me.conexao = conexao
        End Sub

        Public Function Read() As Boolean
            posicao += 1
            Return posicao < linhas.Rows.Count
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return linhas.Rows(posicao)(name)
            End Get
        End Property

        ' With CommandBehavior.CloseConnection, closing the reader closes its connection.
        Public Sub Close()
            If conexao IsNot Nothing Then conexao.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly comando As OleDbCommand

        Public Sub New(ByVal sql As String, ByVal con As OleDbConnection)
            comando = New OleDbCommand(sql, con)
        End Sub

        ' Opens the connection when it is closed, and closes it again afterwards.
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return comando.Executa(Function(c) New SqliteDataAdapter(c).Fill(dataTable))
        End Function
    End Class

End Namespace
