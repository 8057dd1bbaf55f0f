' Opens OLE DB connections to Jet databases and returns the connection string of the company's
' working database. The class is a single shared instance, reached through getInstance, since its
' constructor is private. getStrConnection reads a file path from Empresa.mdb, and
' getConnectionEmp01 builds its connection from that path. The get methods return new connections
' that are not yet open, so callers open and close them with connect and disconnect.
Imports System.Data.OleDb

Public Class Connection

    Dim ConnectionString As String
    Private Shared ReadOnly conn As Connection = New Connection

    Private Sub New()

    End Sub

    Public Shared Function getInstance() As Connection
        Return conn
    End Function

    ''' <summary>
    ''' Opens the connection only when it is closed, so calling this on a connection that is already
    ''' open does nothing.
    ''' </summary>
    Public Shared Sub connect(ByRef con As OleDbConnection)
        If (con.State = ConnectionState.Closed) Then
            con.Open()
        End If
    End Sub

    ''' <summary>
    ''' Closes the connection only when it is open. A connection in any other state is left alone.
    ''' </summary>
    Public Shared Sub disconnect(ByRef con As OleDbConnection)
        If (con.State = ConnectionState.Open) Then
            con.Close()
        End If
    End Sub

    ''' <summary>
    ''' Reads the BancoDeDados column of the first Empresa row. If the table has no rows, or the
    ''' query fails after the error box is shown, the function returns Nothing.
    ''' </summary>
    Public Function getStrConnection() As String

        Dim strSQL As String = "Select BancoDeDados From Empresa"
        Dim ConnectionString As String
        Dim Conex As OleDbConnection
        Dim Cmd As OleDbCommand
        Dim dtreader As OleDbDataReader = Nothing

        ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & App_Path() & "Empresa.mdb;User Id=admin;Password=;"

        Conex = New OleDbConnection(ConnectionString)
        Cmd = New OleDbCommand(strSQL, Conex)

        Try

            Conex.Open()
            ' CloseConnection makes closing the reader also close Conex. That is why the Finally
            ' block closes Conex directly only when no reader was created.
            dtreader = Cmd.ExecuteReader(CommandBehavior.CloseConnection)

            If dtreader.Read() Then
                Return dtreader("BancoDeDados")
            End If
        Catch ex As Exception
            MsgBox("(Get Emp Connection) | Erro" + ex.Message(), MsgBoxStyle.Information, "Garmevio !")
        Finally
            If dtreader IsNot Nothing Then
                dtreader.Close()
            Else
                Conex.Close()
            End If
        End Try
    End Function

    Public Function getConnectionEmp01() As OleDbConnection

        ' The value read from Empresa is used as the full Data Source, so it must be a complete
        ' path to an .mdb file.
        Return New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & getStrConnection() & ";User Id=admin;Password=;")

    End Function

    Public Function getConnectionEmpresa() As OleDbConnection

        ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & App_Path() & "Empresa.mdb;User Id=admin;Password=;" '...Banco Empresa 
        Return New OleDbConnection(ConnectionString)

    End Function

    Public Function getConnectionNfe01() As OleDbConnection

        Return New OleDbConnection(ConnectionStringNFe) '...Banco Nfe01

    End Function


End Class
