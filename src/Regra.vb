''' <summary>
''' Carries one tax rule, a row of the SitTributaria table, as read/write properties with no
''' validation or behaviour of its own. RegraDAO copies every property into its INSERT and UPDATE
''' parameters, cutting some of them on the way. It reads Estado, SitTributaria, SitTributariaNfe,
''' Cfop, Natureza and Pessoa to detect duplicates. String properties start as Nothing and reach the
''' database as empty strings when left unset.
''' </summary>
Public Class Regra
    ''' <summary>
    ''' Row key. RegraDAO.addRegra ignores it and assigns Max+1 from the table. alterRegra and
    ''' verificaRegraExistente use it to pick the row and to tell a rule apart from its own stored
    ''' copy.
    ''' </summary>
    Private _codigoNFE As Integer
    ''' <summary>
    ''' Only the first two characters are stored, so "XX - (Fora do Estado)" is saved as "XX". The
    ''' duplicate checks compare the same two characters.
    ''' </summary>
    Private _estado As String
    ''' <summary>
    ''' The duplicate checks trim this value and call Trim on it directly, so it must not be Nothing
    ''' there. The same holds for _sitTributariaNfe.
    ''' </summary>
    Private _sitTributaria As String
    Private _sitTributariaNfe As String
    Private _cfop As String
    ''' <summary>
    ''' addRegra keeps only its first character; alterRegra stores it whole.
    ''' </summary>
    Private _compoeTotal As String
    ''' <summary>
    ''' Stored as -1 for True and 0 for False, written into the SQL text instead of being passed as
    ''' a parameter. The same applies to _operacaoPropria.
    ''' </summary>
    Private _permiteIcms As Boolean
    Private _operacaoPropria As Boolean
    Private _mensagem1 As String
    Private _mensagem2 As String
    Private _pis As String
    Private _cofins As String
    Private _opcao1 As String
    Private _opcao2 As String
    Private _cfopEntrada As String
    Private _natureza As String
    ''' <summary>
    ''' Part of the duplicate key. When adding, "F" is reported as Física and any other value as
    ''' Juridica.
    ''' </summary>
    Private _pessoa As String
    Private _tipoPis As String
    Private _tipoCofins As String
    Private _sitTribIpi As String
    Private _classeEnqIpi As String
    Private _codEnqIpi As String
    ''' <summary>
    ''' Kept as text here and sent as a string parameter, while RegraDAO.getRegime reads the company
    ''' regime as an Integer.
    ''' </summary>
    Private _regime As String


    Public Property CodigoNFE() As Integer
        Get
            Return Me._codigoNFE
        End Get
        Set(ByVal value As Integer)
            Me._codigoNFE = value
        End Set
    End Property

    Public Property Estado() As String
        Get
            Return Me._estado
        End Get
        Set(ByVal value As String)
            Me._estado = value
        End Set
    End Property

    Public Property SitTributaria() As String
        Get
            Return Me._sitTributaria
        End Get
        Set(ByVal value As String)
            Me._sitTributaria = value
        End Set
    End Property

    Public Property SitTributariaNfe() As String
        Get
            Return Me._sitTributariaNfe
        End Get
        Set(ByVal value As String)
            Me._sitTributariaNfe = value
        End Set
    End Property

    Public Property Cfop() As String
        Get
            Return Me._cfop
        End Get
        Set(ByVal value As String)
            Me._cfop = value
        End Set
    End Property

    Public Property CompoeTotal() As String
        Get
            Return Me._compoeTotal
        End Get
        Set(ByVal value As String)
            Me._compoeTotal = value
        End Set
    End Property

    Public Property PermiteIcms() As Boolean
        Get
            Return Me._permiteIcms
        End Get
        Set(ByVal value As Boolean)
            Me._permiteIcms = value
        End Set
    End Property

    Public Property OperacaoPropria() As Boolean
        Get
            Return Me._operacaoPropria
        End Get
        Set(ByVal value As Boolean)
            Me._operacaoPropria = value
        End Set
    End Property

    Public Property Mensagem1() As String
        Get
            Return Me._mensagem1
        End Get
        Set(ByVal value As String)
            Me._mensagem1 = value
        End Set
    End Property

    Public Property Mensagem2() As String
        Get
            Return Me._mensagem2
        End Get
        Set(ByVal value As String)
            Me._mensagem2 = value
        End Set
    End Property

    Public Property Pis() As String
        Get
            Return Me._pis
        End Get
        Set(ByVal value As String)
            Me._pis = value
        End Set
    End Property

    Public Property Cofins() As String
        Get
            Return Me._cofins
        End Get
        Set(ByVal value As String)
            Me._cofins = value
        End Set
    End Property

    Public Property Opcao1() As String
        Get
            Return Me._opcao1
        End Get
        Set(ByVal value As String)
            Me._opcao1 = value
        End Set
    End Property

    Public Property Opcao2() As String
        Get
            Return Me._opcao2
        End Get
        Set(ByVal value As String)
            Me._opcao2 = value
        End Set
    End Property

    Public Property CfopEntrada() As String
        Get
            Return Me._cfopEntrada
        End Get
        Set(ByVal value As String)
            Me._cfopEntrada = value
        End Set
    End Property

    Public Property Natureza() As String
        Get
            Return Me._natureza
        End Get
        Set(ByVal value As String)
            Me._natureza = value
        End Set
    End Property

    Public Property Pessoa() As String
        Get
            Return Me._pessoa
        End Get
        Set(ByVal value As String)
            Me._pessoa = value
        End Set
    End Property

    Public Property TipoPis() As String
        Get
            Return Me._tipoPis
        End Get
        Set(ByVal value As String)
            Me._tipoPis = value
        End Set
    End Property

    Public Property TipoCofins() As String
        Get
            Return Me._tipoCofins
        End Get
        Set(ByVal value As String)
            Me._tipoCofins = value
        End Set
    End Property

    Public Property SitTribIpi() As String
        Get
            Return Me._sitTribIpi
        End Get
        Set(ByVal value As String)
            Me._sitTribIpi = value
        End Set
    End Property

    Public Property ClasseEnqIpi() As String
        Get
            Return Me._classeEnqIpi
        End Get
        Set(ByVal value As String)
            Me._classeEnqIpi = value
        End Set
    End Property

    Public Property CodEnqIpi() As String
        Get
            Return Me._codEnqIpi
        End Get
        Set(ByVal value As String)
            Me._codEnqIpi = value
        End Set
    End Property

    Public Property Regime() As String
        Get
            Return Me._regime
        End Get
        Set(ByVal value As String)
            Me._regime = value
        End Set
    End Property


End Class
