' Reads and writes tax rules in the SitTributaria table over OleDb and loads the lookup lists that
' go with them: states, natures, CFOP and CST tables. Most methods build SQL into the shared sql
' field, create a command in cmd, and fill its positional parameters through adicionaParametros.
' They then open, run and close it through Connection.connect/disconnect. Errors raised inside
' each Try are shown in a MsgBox instead of being thrown, so functions then return their default
' value (False, 0 or Nothing). Inserts take their key from getMaiorRegra, and the two
' verificaRegraExistente functions let callers detect duplicates before addRegra or alterRegra.
Imports System.Data.OleDb

Public Class RegraDAO : Implements IRegraDAO
    ''' <summary>
    ''' Connection opened in the constructor. Only getCFOP through getCSTIpi hand it to their
    ''' adapters; most other methods work on their own local connection.
    ''' </summary>
    Private con As OleDbConnection
    ''' <summary>
    ''' sql, cmd, dt and da are shared by every method and overwritten on each call, so their
    ''' contents always belong to the most recent query.
    ''' </summary>
    Private sql As String = ""
    Private cmd As OleDbCommand
    Private dt As DataTable
    Private da As OleDbDataAdapter
    
    Public Sub New()
        'Connecta com o banco Nfe01
        con = Connection.getInstance().getConnectionNfe01()
    End Sub

    'Adiciona os valores dos parâmetros (?) do comando atual, na ordem em que aparecem
    Private Sub adicionaParametros(ByVal ParamArray valores() As String)
        ' OleDb binds "?" placeholders by position, not by name, so callers must pass values in
        ' exactly the order the placeholders appear. Nothing is sent as an empty string, not
        ' DBNull.
        For Each valor As String In valores
            cmd.Parameters.AddWithValue("?", If(valor, ""))
        Next
    End Sub

    'Adiciona uma nova Regra no banco 
    Public Sub addRegra(ByVal regra As Regra) Implements IRegraDAO.addRegra
        ' The two flags become -1 or 0 literals inside the SQL text, so they take no slot in the
        ' parameter list.
        Dim operacaoPropria As String
        If (regra.OperacaoPropria) Then
            operacaoPropria = "-1"
        Else
            operacaoPropria = "0"
        End If

        Dim permiteIcms As String
        If (regra.PermiteIcms) Then
            permiteIcms = "-1"
        Else
            permiteIcms = "0"
        End If

        ' Twenty placeholders; with the flags inlined, the values below jump from CompoeTotal
        ' straight to Mensagem1. getMaiorRegra runs while this string is built and itself
        ' overwrites sql and cmd, so cmd must be created only after this assignment. Its result
        ' becomes CodigoNFE: with codes 1 to 7 stored, the new rule gets 8.
        sql = "INSERT INTO SitTributaria (Estado, SitTributaria, SitTributariaNfe, Cfop, CompoeTotal, PermiteIcms, " _
              + "OperacaoPropria, Mensagem1, Mensagem2, Pis, Cofins, Opcao1, Opcao2, CfopEntrada, Natureza, Pessoa, " _
              + "TipoPis, TipoCofins, SitTribIpi, ClasseEnqIpi, CodEnqIpi, Regime, CodigoNFE) " _
              + "Values(?, ?, ?, " _
              + " ?, ?, '" & permiteIcms & "', '" & _
              operacaoPropria & "', ?, " _
              + " ?, ?, ?, ?, ?, ?, ?, " _
              + "?, " _
              + " ?, ?, ?, ?, " _
              + " ?, ?,  " & getMaiorRegra() & ")"

        Dim con As New OleDbConnection(ConnectionStringNFe)
        cmd = New OleDbCommand(sql, con)
        ' Estado keeps two characters and CompoeTotal one, e.g. "XX - (Fora do Estado)" is stored
        ' as "XX".
        adicionaParametros(Mid(regra.Estado, 1, 2), regra.SitTributaria, regra.SitTributariaNfe, regra.Cfop, Mid(regra.CompoeTotal, 1, 1), _
                           regra.Mensagem1, regra.Mensagem2, regra.Pis, regra.Cofins, regra.Opcao1, regra.Opcao2, regra.CfopEntrada, regra.Natureza, _
                           regra.Pessoa, regra.TipoPis, regra.TipoCofins, regra.SitTribIpi, regra.ClasseEnqIpi, regra.CodEnqIpi, regra.Regime)

        Try
            Dim pessoa As String
            ' Only affects the success message; any Pessoa other than "F", empty included, is
            ' reported as Juridica.
            If (regra.Pessoa = "F") Then
                pessoa = "Física"
            Else
                pessoa = "Juridica"
            End If
            Connection.connect(con)
            cmd.ExecuteNonQuery()
            MsgBox("Regra Para Pessoa " & pessoa & vbNewLine & " Adicionada com Sucesso!", MsgBoxStyle.Information, "Garmevio !")
        Catch ex As Exception
            MsgBox("(Adiciona Regra) | Erro:" & ex.Message, MsgBoxStyle.Critical, "Garmevio")
        Finally
            Connection.disconnect(con)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes each code in turn over one open connection. If one delete fails, the loop stops
    ''' there: earlier rows stay deleted and later codes are not tried. An empty list deletes
    ''' nothing.
    ''' </summary>
    Public Sub deletaVariasRegras(ByVal codigos As List(Of Integer))
        Dim con As New OleDbConnection(ConnectionStringNFe)
        Try
            Connection.connect(con)
            For Each codigo In codigos
                sql = "DELETE FROM SitTributaria WHERE CodigoNFE = " & codigo
                cmd = New OleDbCommand(sql, con)
                cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            MsgBox("(Deletar Regra) | Erro:" & ex.Message, MsgBoxStyle.Critical, "Garmevio")
        Finally
            Connection.disconnect(con)
        End Try
    End Sub

    'Verifica se já Existe Alguma Regra o que vai ser inserida, 
    Function verificaRegraExistenteAdd(ByVal regra As Regra) As Boolean
        'Função que Verifica se Já existe uma regra Cadastrada com  a Mesma situação tributária, mesmo CFOP Mesma Natureza e Pessoa
        sql = "SELECT CodigoNFE FROM SitTributaria " & _
        " WHERE Estado = ? and " & _
        " SitTributaria = ? and" & _
             " SitTributariaNfe = ? and " & _
             " Cfop = ? and " & _
             " Natureza =  " & _
             " ? and " & _
             " Pessoa = ?"

        Dim con As New OleDbConnection(ConnectionStringNFe)
        cmd = New OleDbCommand(sql, con)
        ' Trim runs before the Try, so SitTributaria and SitTributariaNfe must not be Nothing or
        ' the exception reaches the caller. Returns True when any row matches all six columns,
        ' including the rule itself. On a query error it returns False by default.
        adicionaParametros(Mid(regra.Estado, 1, 2), regra.SitTributaria.Trim(), regra.SitTributariaNfe.Trim(), regra.Cfop, regra.Natureza, regra.Pessoa)

        Try
            Dim reader As OleDbDataReader

            Connection.connect(con)
            reader = cmd.ExecuteReader

            If reader.Read Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            MsgBox("(Verifica Regra Existente Add) | Erro: " & ex.Message, MsgBoxStyle.Information, "Garmevio !")

        Finally
            Connection.disconnect(con)
        End Try

    End Function

    'Verifica se já Existe Alguma Regra o que vai ser inserida, Só que ele tem uma condição para dar certo, A regra que ta sendo "inserido/alterado" pode ser igual a ela mesma, caso ele seja igual a ela mesmo, retorna false, para permitir a alteração
    Function verificaRegraExistente(ByVal regra As Regra) As Boolean
        'Função que Verifica se Já existe uma regra Cadastrada com  a Mesma situação tributária, mesmo CFOP Mesma Natureza e Pessoa
        Dim CodigoNFE As Integer
        ' Same six-column match, but only the first matching row is read. Editing rule 5 whose
        ' columns match only rule 5 gives False; if they match rule 9 it gives True. No match or
        ' an error ends without Return, giving False.
        sql = "SELECT CodigoNFE FROM SitTributaria " & _
             " WHERE Estado = ? and " & _
             " SitTributaria = ? and" & _
             " SitTributariaNfe = ? and " & _
             " Cfop = ? and " & _
             " Natureza =  " & _
             " ? and " & _
             " Pessoa = ?"

        Dim con As New OleDbConnection(ConnectionStringNFe)
        cmd = New OleDbCommand(sql, con)
        adicionaParametros(Mid(regra.Estado, 1, 2), regra.SitTributaria.Trim(), regra.SitTributariaNfe.Trim(), regra.Cfop, regra.Natureza, regra.Pessoa)

        Try
            Dim reader As OleDbDataReader

            Connection.connect(con)
            reader = cmd.ExecuteReader

            If reader.Read Then
                CodigoNFE = reader("CodigoNFE")

                If CodigoNFE = regra.CodigoNFE Then
                    'se o código que ta vindo do banco e o que vai ser inserirido for o mesmo, quer dizer que o sistema ta mandando  fazer um update, pois a pessoa apenas alterou algum campo, logo retorna False,
                    Return False
                Else
                    Return True
                End If
               
            End If

        Catch ex As Exception
            MsgBox("(Verifica Regra Existente) | Erro: " & ex.Message, MsgBoxStyle.Information, "Garmevio !")

        Finally
            Connection.disconnect(con)
        End Try

    End Function

    ''' <summary>
    ''' Looks up the nature's Entrada/Saída type by description in the Emp01 database. The text goes
    ''' to LIKE unchanged, so it matches exactly unless the caller supplies wildcards. Returns
    ''' Nothing when no row matches, Tipo is null, or the query fails.
    ''' </summary>
    Function verificaTipoNatureza(ByVal natureza As String) As Object
        ' Retorna o Tipo (Entrada/Saída) da Natureza
        sql = "SELECT EntrSaída as Tipo FROM Natureza " & _
                      " WHERE descrição like ?"

        Dim con As OleDbConnection = Connection.getInstance().getConnectionEmp01()
        cmd = New OleDbCommand(sql, con)
        adicionaParametros(natureza)

        Try
            Connection.connect(con)
            Dim lerDados As OleDbDataReader = cmd.ExecuteReader
            If lerDados.Read Then
                If IsDBNull(lerDados("Tipo")) = False Then
                    Return lerDados("Tipo")
                End If
            End If

        Catch ex As Exception
            MsgBox("(Verifica Natureza) | Erro: " & ex.Message, MsgBoxStyle.Information, "Garmevio !")
        Finally
            Connection.disconnect(con)
        End Try

    End Function

    ''' <summary>
    ''' Reads regime from the first empresa row, converted to Integer. A null regime gives -1; no
    ''' row or an error ends without Return and gives 0.
    ''' </summary>
    Public Function getRegime() As Integer
        sql = "SELECT regime FROM empresa"
        Dim con As OleDbConnection = Connection.getInstance().getConnectionEmpresa()

        cmd = New OleDbCommand(sql, con)

        Try
            Connection.connect(con)

            Dim lerDados As OleDbDataReader = cmd.ExecuteReader()

            If lerDados.Read Then
                If (IsDBNull(lerDados("regime")) = False) Then
                    Return lerDados("regime")
                Else
                    'Caso esteja vazio retorna -1
                    Return -1
                End If
            End If

        Catch ex As Exception
            MsgBox("(Retorna Regime) | Erro: " & ex.Message, MsgBoxStyle.Information, "Garmevio !")
        Finally
            Connection.disconnect(con)
        End Try

    End Function

    ''' <summary>
    ''' Next code is Max(CodigoNFE)+1, so stored codes 3 and 10 give 11 and gaps are not reused. An
    ''' empty table makes Max null, giving 1; an error gives 0.
    ''' </summary>
    Private Function getMaiorRegra() As Integer
        sql = "SELECT Max(CodigoNFE) + 1 As maiorCod FROM SitTributaria"
        Dim con As New OleDbConnection(ConnectionStringNFe)

        cmd = New OleDbCommand(sql, con)

        Try
            Connection.connect(con)
            Dim lerDados As OleDbDataReader = cmd.ExecuteReader()

            If lerDados.Read Then
                If (IsDBNull(lerDados("maiorCod")) = False) Then
                    Return lerDados("maiorCod")
                Else
                    'Caso esteja vazio retorna 1
                    Return 1
                End If
            End If

        Catch ex As Exception
            MsgBox("(Retorna Maior Cod Regra) | Erro: " & ex.Message, MsgBoxStyle.Information, "Garmevio !")
        Finally
            Connection.disconnect(con)
        End Try
    End Function

    'Update Generico
    Public Sub alterRegra(ByVal regra As Regra) Implements IRegraDAO.alterRegra
        ' Same -1/0 flag encoding as addRegra, but the literals go into the SQL unquoted.
        Dim operacaoPropria As String
        If (regra.OperacaoPropria) Then
            operacaoPropria = "-1"
        Else
            operacaoPropria = "0"
        End If

        Dim permiteIcms As String
        If (regra.PermiteIcms) Then
            permiteIcms = "-1"
        Else
            permiteIcms = "0"
        End If

        ' The row is picked by CodigoNFE inlined into WHERE, and every other column is
        ' overwritten, so unset properties become empty strings. CompoeTotal is sent whole here,
        ' unlike in addRegra.
        sql = "UPDATE SitTributaria SET Estado = ?, SitTributaria = ?, SitTributariaNfe = ?, Cfop = ?, " & _
              "CompoeTotal =  ?, PermiteIcms =  " & permiteIcms & ", OperacaoPropria =  " & operacaoPropria & ", " & _
              "Mensagem1 =   ?, Mensagem2 = ?, Pis = ?, Cofins = ?, Opcao1 = ?, Opcao2 =  ?, " & _
               "CfopEntrada =  ?, Natureza =   ?, Pessoa = ?, TipoPis = ?, TipoCofins =  ?, SitTribIpi =  ?, " & _
               "ClasseEnqIpi =  ?, CodEnqIpi = ?, Regime =  ? WHERE CodigoNFE =  " & regra.CodigoNFE & ""

        Dim con As New OleDbConnection(ConnectionStringNFe)
        cmd = New OleDbCommand(sql, con)
        adicionaParametros(Mid(regra.Estado, 1, 2), regra.SitTributaria, regra.SitTributariaNfe, regra.Cfop, regra.CompoeTotal, _
                           regra.Mensagem1, regra.Mensagem2, regra.Pis, regra.Cofins, regra.Opcao1, regra.Opcao2, _
                           regra.CfopEntrada, regra.Natureza, regra.Pessoa, regra.TipoPis, regra.TipoCofins, regra.SitTribIpi, _
                           regra.ClasseEnqIpi, regra.CodEnqIpi, regra.Regime)

        Try
            Connection.connect(con)
            ' When no row has that code nothing is updated, and the success message is still
            ' shown.
            cmd.ExecuteNonQuery()
            MsgBox("Regra Alterada com Sucesso!", MsgBoxStyle.Information, "Garmevio !")
        Catch ex As Exception
            MsgBox("(Alterar Regra) | Erro:" & ex.Message, MsgBoxStyle.Critical, "Garmevio")
        Finally
            Connection.disconnect(con)
        End Try

    End Sub
    'deleta a regra
    Public Sub deleteRegra(ByVal CodigoNfe As Integer) Implements IRegraDAO.deleteRegra
        ' A code with no row deletes nothing and raises no error.
        sql = "DELETE FROM SitTributaria WHERE CodigoNFE = " & CodigoNfe

        Dim con As New OleDbConnection(ConnectionStringNFe)
        cmd = New OleDbCommand(sql, con)
        Try
            Connection.connect(con)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("(Deletar Regra) | Erro:" & ex.Message, MsgBoxStyle.Critical, "Garmevio")
        Finally
            Connection.disconnect(con)
        End Try

    End Sub
    'Retorna todas as regras de tributação existentes.
    Function getAllRegras() As DataTable Implements IRegraDAO.getAllRegras
        ' Five columns are renamed with bracketed aliases such as [Sit Tributaria], so readers of
        ' the returned table must use those names.
        sql = "SELECT Estado, Pessoa, SitTributaria as [Sit Tributaria], SitTributariaNfe as [Sit Tributaria Nfe], Cfop, Natureza, CompoeTotal as [Compoe Total], PermiteIcms as [Permite Icms], " & _
                "OperacaoPropria as [Operacao Propria], Mensagem1, Mensagem2, " & _
                "Pis, Cofins, Opcao1, Opcao2, CfopEntrada,  " & _
                " TipoPis, TipoCofins, SitTribIpi, ClasseEnqIpi, CodEnqIpi, Regime, CodigoNFE FROM SitTributaria"

        'Conexão (Seria Boa Alterar o Endereço de Cada vez que Altera o conjunto.)
        Dim conexao As New OleDbConnection(ConnectionStringNFe)
        da = New OleDbDataAdapter(sql, conexao)
        dt = New DataTable()
        Try
            ' Fill opens and closes a closed connection by itself, so no explicit connect is
            ' needed. On failure the function returns Nothing.
            da.Fill(dt)
            Return dt
        Catch ex As Exception
            MsgBox("(Retorna Todas as Regras) | Erro:" & ex.Message, MsgBoxStyle.Critical, "Garmevio !")
        Finally
            Connection.disconnect(con)
        End Try
    End Function

    'Retorna todos os estados
    Function getEstados() As DataTable
        'Conexão 
        Dim con As OleDbConnection = Connection.getInstance().getConnectionEmpresa()

        ' Only the company's own state is read (top 1), then a generic "XX" row is appended.
        ' Rows.Add with one value fills the first column, so the list has at most two entries.
        sql = "SELECT top 1 estado from empresa"
        da = New OleDbDataAdapter(sql, con)
        dt = New DataTable()

        Try
            da.Fill(dt)
            dt.Rows.Add("XX - (Fora do Estado)") 'Add o Estado Genérico
            Return dt
        Catch ex As Exception
            MsgBox("(Retorna Todas os Estados) | Erro:" & ex.Message, MsgBoxStyle.Critical, "Garmevio !")
        End Try

    End Function

    Function getNatureza() As DataTable
        ' Sorted by description, with each nature's EntrSaída type alongside.
        sql = "SELECT descrição, EntrSaída FROM Natureza ORDER BY descrição asc"
        dt = New DataTable()
        Dim con As OleDbConnection = Connection.getInstance().getConnectionEmp01()
        da = New OleDbDataAdapter(sql, con)
        Try
            da.Fill(dt)
            Return dt
        Catch ex As Exception
            MsgBox("(Retorna Todas os CFOP's) | Erro:" & ex.Message, MsgBoxStyle.Critical, "Garmevio !")
        End Try
    End Function

    'Retorna Todos os CFOPS's
    Public Function getCFOP() As DataTable
        ' Like getCST through getCSTIpi, loads a whole lookup table through the constructor's
        ' connection. If Fill fails it shows the error and returns Nothing.
        sql = "SELECT CodigoCfop, DescricaoCfop, TipoCfop FROM SitTribCfop"

        da = New OleDbDataAdapter(sql, con)
        dt = New DataTable()

        Try
            da.Fill(dt)
            Return dt
        Catch ex As Exception
            MsgBox("(Retorna Todas os CFOP's) | Erro:" & ex.Message, MsgBoxStyle.Critical, "Garmevio !")
        End Try

    End Function
    'Retorna todos os CSt's
    Public Function getCST() As DataTable
        ' DescCST joins the code and the trimmed description, e.g. code "X1" with "Abc  " gives
        ' "X1 - Abc".
        sql = "SELECT CodigoCst, CodigoCst + ' - ' + Trim(DescricaoCst) as DescCST, RegimeCst FROM SitTribCst"

        da = New OleDbDataAdapter(sql, con)
        dt = New DataTable()

        Try
            da.Fill(dt)
            Return dt
        Catch ex As Exception
            MsgBox("(Retorna Todas os CST's) | Erro:" & ex.Message, MsgBoxStyle.Critical, "Garmevio !")
        End Try
    End Function
    'Retorna todos Os Cst's de Pis
    Public Function getCSTPis() As DataTable

        sql = "SELECT CodigoPis, DescricaoPis as DescPis, TipoPis FROM SitTribPis"

        da = New OleDbDataAdapter(sql, con)
        dt = New DataTable()

        Try
            da.Fill(dt)
            Return dt
        Catch ex As Exception
            MsgBox("(Retorna Todas os CST's Pis) | Erro:" & ex.Message, MsgBoxStyle.Critical, "Garmevio !")
        End Try
    End Function
    Public Function getCSTCofins() As DataTable
        sql = "SELECT CodigoCofins, DescricaoCofins as DescCofins, TipoCofins FROM SitTribCofins"

        da = New OleDbDataAdapter(sql, con)
        dt = New DataTable()

        Try
            da.Fill(dt)
            Return dt
        Catch ex As Exception
            MsgBox("(Retorna Todas os CST's Cofins) | Erro:" & ex.Message, MsgBoxStyle.Critical, "Garmevio !")
        End Try
    End Function
    'Retorna todos Os Cst's de IPI
    Public Function getCSTIpi() As DataTable

        sql = "SELECT CodigoIpi, DescricaoIpi as DescIpi, TipoIPi FROM SitTribIpi"

        da = New OleDbDataAdapter(sql, con)
        dt = New DataTable()

        Try
            da.Fill(dt)
            Return dt
        Catch ex As Exception
            MsgBox("(Retorna Todas os CST's IPI) | Erro:" & ex.Message, MsgBoxStyle.Critical, "Garmevio !")
        End Try
    End Function
End Class
