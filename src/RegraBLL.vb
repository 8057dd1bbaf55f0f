' Holds the business logic for tax rules, which are records with CFOP, CST and PIS/COFINS flags,
' and passes storage work on to RegraDAO. The get methods load tables from the DAO and keep them
' in fields. The filter methods then build DataViews over those kept tables, so getAllRegras,
' getCFOP() and getCST() must be called before filtrarRegra, filtrarCfop/getCFOP(natureza) and
' filtraCSTByRegime, or those filters run over empty tables. It also copies the NF-e databases
' into a backup folder.
Imports System.IO

Public Class RegraBLL

    Private _regraDao As RegraDAO = New RegraDAO()
    Private dtRegras As DataTable = New DataTable()
    Private dtCfop As DataTable = New DataTable()
    Private dtCst As DataTable = New DataTable()
    ''' <summary>
    ''' Shared by every filter method and replaced on each call, so a view returned earlier is not
    ''' changed by later filters.
    ''' </summary>
    Private dvFiltro As DataView = New DataView()
    Private dtNatureza As DataTable = New DataTable()

    Public Function verificaRegraExistente(ByVal regra As Regra)

        Return _regraDao.verificaRegraExistente(regra)

    End Function

    ''' <summary>
    ''' Inserts the rule only when the DAO reports no match. Otherwise it shows a message, naming
    ''' the person type: "J" gives Juridica, and any other value gives Fisica.
    ''' </summary>
    Public Sub addRegra(ByVal regra As Regra)

        If _regraDao.verificaRegraExistenteAdd(regra) = False Then
            _regraDao.addRegra(regra)
        Else

            Dim pessoa As String

            If regra.Pessoa = "J" Then
                pessoa = "Juridica"
            Else
                pessoa = "Fisica"
            End If

            MsgBox("Regra Para Pessoa " & pessoa & vbNewLine & "Já Existe !", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Garmevio !")
        End If

    End Sub

    ''' <summary>
    ''' Maps "Sim" to "S" and "Não" to "N", and returns any other value unchanged. So an existing
    ''' "S" stays "S", and running it twice does no harm.
    ''' </summary>
    Public Function formataSimNao(ByVal _sn As String) As String

        If _sn = "Sim" Then
            _sn = "S"
        ElseIf _sn = "Não" Then
            _sn = "N"
        End If

        Return _sn

    End Function

    ''' <summary>
    ''' Each copy overwrites any earlier backup, and a missing source file is skipped. An exception
    ''' shows a message and stops any copies not yet made.
    ''' </summary>
    Public Sub backupNfe()

        Dim Origem, Destino As String

        Try
            Origem = App_Path() & "nfe01.mdb"
            Destino = App_Path() & "backup" 'cria path com o nome da pasta

            If Directory.Exists(Destino) = False Then
                Directory.CreateDirectory(Destino)
            End If

            Destino = App_Path() & "backup\nfe01.mdb" 'cria path com o nome do arquivo

            If File.Exists(Origem) = True Then
                File.Copy(Origem, Destino, True)
            End If

            Destino = App_Path() & "backup\nfe02.mdb" 'cria path com o nome do arquivo
            Origem = App_Path() & "nfe02.mdb"

            If File.Exists(Origem) = True Then
                File.Copy(Origem, Destino, True)
            End If

        Catch ex As Exception
            MsgBox("Erro ao Efetuar Backup! - " & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' The form's "Sim"/"Não" values for CompoeTotal, Pis and Cofins are turned into single letters
    ''' before the update. addRegra does not do this conversion.
    ''' </summary>
    Public Sub alterRegra(ByVal regra As Regra)

        regra.CompoeTotal = formataSimNao(regra.CompoeTotal)
        regra.Pis = formataSimNao(regra.Pis)
        regra.Cofins = formataSimNao(regra.Cofins)

        _regraDao.alterRegra(regra)

    End Sub

    Public Sub deletaVariasRegras(ByVal CodigosNfe As List(Of Integer))

        _regraDao.deletaVariasRegras(CodigosNfe)

    End Sub

    Public Sub deleteRegra(ByVal CodigoNfe As Integer)

        _regraDao.deleteRegra(CodigoNfe)

    End Sub

    Public Function getAllRegras() As DataTable
        dtRegras = _regraDao.getAllRegras()
        Return dtRegras
    End Function

    Public Function filtrarCfop(ByVal strFiltro As String) As DataView
        ' OriginalRows shows only the versions of rows as they were loaded, so rows added to
        ' dtCfop after loading do not appear.
        dvFiltro = New DataView(dtCfop, strFiltro, "CodigoCfop ASC", DataViewRowState.OriginalRows)
        Return dvFiltro
    End Function

    Public Function filtrarRegra(ByVal strFiltro As String) As DataView
        dvFiltro = New DataView(dtRegras, strFiltro, "Cfop ASC", DataViewRowState.OriginalRows)
        Return dvFiltro
    End Function

    Public Function getEstados() As DataTable
        Return _regraDao.getEstados()
    End Function

    Public Function getCFOP() As DataTable
        dtCfop = _regraDao.getCFOP()
        Return dtCfop
    End Function

    ''' <summary>
    ''' Chooses a CFOP range from the nature's type. For example, type "S" keeps codes such as 5102,
    ''' while "E" keeps 1000 to 3999. Any other type returns Nothing.
    ''' </summary>
    Public Function getCFOP(ByVal natureza As String) As DataView

        Dim tipo As String = _regraDao.verificaTipoNatureza(natureza)
        Dim strWhere As String

        Select Case tipo
            Case "E"
                'Cfop Entrada
                strWhere = "CodigoCfop >= 1000 and CodigoCfop <= 3999"

            Case "S"
                'Cfop Saida
                strWhere = "CodigoCfop >= 5000"

            Case Else
                Return Nothing

        End Select

        Return filtrarCfop(strWhere)

    End Function

    Public Function getNatureza() As DataTable
        dtNatureza = _regraDao.getNatureza()
        Return dtNatureza
    End Function

    Public Function filtraCSTByRegime(ByVal regime As Integer)

        ' The regime is put straight into the filter text, so regime 1 gives "RegimeCST = 1".
        Dim strWhere As String = "RegimeCST = " & regime

        dvFiltro = New DataView(dtCst, strWhere, "CodigoCst ASC", DataViewRowState.OriginalRows)
        Return dvFiltro

    End Function

    Public Function getCST() As DataTable
        dtCst = _regraDao.getCST()
        Return dtCst
    End Function

    Public Function getCSTPis() As DataTable
        Return _regraDao.getCSTPis()
    End Function

    Public Function getCSTCofins() As DataTable
        Return _regraDao.getCSTCofins()
    End Function

    Public Function getCSTIpi() As DataTable
        Return _regraDao.getCSTIpi()
    End Function

    Public Function getRegime() As Integer
        Return _regraDao.getRegime()
    End Function

End Class
