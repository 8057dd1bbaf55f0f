Imports System.ComponentModel
Imports System.Threading


''' <summary>
''' Single-instance form for creating ("N"), duplicating ("D") or editing ("E") a rule; the one
''' shared instance is reused until the form is closed.
''' </summary>
Public Class frmRegra 'aqui se cria a classe e assim se implementa a Resgra

#Region "Atributos"
    Public regra As Regra 'Atributo Regra
    Public _regraBll As New RegraBLL 'Atributo objeto do tipo RegraBLL
    ''' <summary>
    ''' Guard for the Estado and Natureza handlers, which refilter CFOP only while this is True; it
    ''' is kept False while combos are rebound or cleared.
    ''' </summary>
    Public executaCombo As Boolean = False
    Private Shared instancia As frmRegra 'Um objeto frmRegra (Tela)
    ''' <summary>
    ''' Holds the tipoDeProcesso of the last getInstance call ("N", "D" or "E"); btnSalvar branches
    ''' on it.
    ''' </summary>
    Public tipoTransact As String
#End Region

#Region "Construtores"
    Private Sub New() 'Metodo Construtor
        InitializeComponent() 'Executa os componentes da tela
        attCombos() ' Chama o metodo de attCombos() 
        limpaTela(Me) 'Limpa a tela
        ' Set after limpaTela so no CFOP stays selected once the lists are bound.
        Me.cmbCFOP.SelectedIndex = -1 'Esconde coloca selectedIndex como -1
        Me.Visible = True 'Deixa a tela visivel

    End Sub

    Private Sub New(ByVal regra As Regra)
        Me.regra = regra
        InitializeComponent() 'Metodo Construtor 2, o segundo inicializa com um paramentro
        attCombos() 'Carrega os combos
        mostraRegra() 'Mostra a regra
        Me.Visible = True 'Deixa visivel
    End Sub
#End Region

#Region "Metodos"

    'Método que constroi a instancia com outro método nele 
    Public Shared Function getInstance(ByVal tipoDeProcesso As String, Optional ByVal regra As Regra = Nothing) 'Metodo publico compartilhado
        If tipoDeProcesso = "N" Then 'Caso o tipo de processo seja N = Novo
            regra = Nothing
        End If
        If instancia Is Nothing Then 'Caso instancia seja null
            'Novo
            If regra Is Nothing Then
                instancia = New frmRegra
                instancia.cmbCFOP.Text = ""
                instancia.Text = "Cadastro de Regra"
                'Editar ou Duplciar
            Else
                instancia = New frmRegra(regra)
                instancia.cmbRegime.Enabled = True
                'Duplicação
                If tipoDeProcesso = "D" Then
                    instancia.Text = "Duplicação de Regra"
                    'Edição
                ElseIf tipoDeProcesso = "E" Then
                    instancia.Text = "Edição de Regra"
                End If
            End If
            instancia.tipoTransact = tipoDeProcesso
            ' If this index differs from the one mostraRegra set, the Regime handler rebinds and
            ' clears both CST combos.
            instancia.cmbRegime.SelectedIndex = RegimeDaEmpresa
            instancia.cmbRegime.Enabled = False
            If tipoDeProcesso = "N" Then
                instancia.ajustaComboOpN()
            End If
            getInstance = instancia
        Else  'Caso a Tela já tenha sido cirada
            instancia.tipoTransact = tipoDeProcesso
            If tipoDeProcesso = "N" Then
                instancia.Text = "Cadastro de Regra"
            ElseIf tipoDeProcesso = "D" Then
                instancia.Text = "Duplicação de Regra"
            ElseIf tipoDeProcesso = "E" Then
                instancia.Text = "Edição de Regra"
            End If
            If Not regra Is Nothing Then
                instancia.mostraRegra(regra)
            Else
                ' Kept False while clearing so resetting Estado and Natureza does not refilter
                ' CFOP.
                instancia.executaCombo = False
                instancia.limpaTela(instancia)
                instancia.cmbCompoemTotal.SelectedIndex = 0
                instancia.cmbOperacaoPropria.SelectedIndex = 1
                instancia.executaCombo = True
            End If
            If tipoDeProcesso = "N" Then
                instancia.ajustaComboOpN()
            End If
            instancia.Visible = True
            instancia.cmbRegime.SelectedIndex = RegimeDaEmpresa
            instancia.cmbRegime.Enabled = False
            instancia.Focus()
        End If
    End Function

    ''' <summary>
    ''' Index 0 is "Sim" and 1 is "Não" in the designer lists, so a new rule starts with Compõe
    ''' Total "Sim" and the rest "Não". The PIS, Cofins and IPI handlers then disable their CST
    ''' fields.
    ''' </summary>
    Public Sub ajustaComboOpN()
        instancia.cmbCompoemTotal.SelectedIndex = 0
        instancia.cmbOperacaoPropria.SelectedIndex = 1
        instancia.cmbICMS.SelectedIndex = 1
        instancia.cmbIPI.SelectedIndex = 1
        instancia.cmbCofins.SelectedIndex = 1
        instancia.cmbPIS.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Sets the shared flag bolVerifyCampos but never resets it, so the caller must set it False
    ''' first. Only enabled ComboBoxes with empty Text count; text boxes and check boxes are not
    ''' checked.
    ''' </summary>
    Public Sub verificaCampos(ByRef tela As Control)
        'Faz uma varredura na tela e caso econtre um combo que estaja acessivel e vazio
        For Each item As Control In tela.Controls 'Roda a Lista de contorles
            If TypeOf item Is ComboBox Then 'Se o item for uma ComboBox
                Dim cmb As ComboBox = TryCast(item, ComboBox) 'Cria cmb (Combo) como se for a propria ComboBox que foi interada 
                If cmb.Enabled = True And cmb.Text = "" Then 'Se o combo tá habilitado e seu Text eguala a vazio
                    bolVerifyCampos = True 'Atributo booleano bolVerifyCampos vira True
                End If
            ElseIf TypeOf item Is GroupBox Or TypeOf item Is TabControl Or TypeOf item Is TabPage Then 'Se o item for um GroupBox, TabControl ou TabPage
                verificaCampos(item) 'Recomeça o método com o item para se verificar novamente se não é ComboBox (Recursividade)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Order matters: Regime is set before the CSTs because its handler rebinds and clears them.
    ''' CFOP is set last because setting Natureza and Estado refilters CFOP and clears its
    ''' selection.
    ''' </summary>
    Private Sub mostraRegra(Optional ByVal _regra As Regra = Nothing) 'Método privado mostraRegra


        If Not _regra Is Nothing Then regra = _regra 'Caso a regra _regra seja diferente de vaziu a regra recebe _regra
#Region "Interação com os combos"
        ' Clearing fires the PIS, Cofins and IPI handlers with empty text, which disables their
        ' CST fields until "Sim" is set below.
        limpaTela(Me) 'Limpa a tela

        cmbRegime.Text = regra.Regime

        cmbNatureza.Text = regra.Natureza 'Cmb Natureza recebe do Objeto regra e seu Atributo Natureza

        If regra.Pessoa = "F" Then 'Caso o regra.Pessoa seja igual a F para Fisica
            chkPessoaFisica.Checked = True 'A checkBox Fisica recebe true ou seja é marcada
        Else
            chkPessoaJuridica.Checked = True ''A checkBox Juridica recebe true ou seja é marcada
        End If

        ' SitTributaria is the origin digit followed by the CST code, so "000" gives CST "00" here
        ' and origin index 0 at cmbOrigem.
        cmbCST.SelectedValue = Mid(regra.SitTributaria, 2, 3).Trim 'Cmb CST recebe do Objeto regra e seu atributo CST em posições de string devido a concatenação
        'entre a origem e o CST

        cmbCSTNfe.SelectedValue = Mid(regra.SitTributariaNfe, 2, 3).Trim

        If regra.CompoeTotal = "S" Then  'caso regra.CompoeTotal seja igual a S
            cmbCompoemTotal.Text = "Sim" 'O cmbCompoemTotal recebe Sim
        Else
            cmbCompoemTotal.Text = "Não" 'O cmbCompoemTotal recebe Não
        End If

        If regra.PermiteIcms = False Then
            cmbICMS.Text = "Não"
        Else
            cmbICMS.Text = "Sim"
        End If

        If regra.OperacaoPropria = False Then
            cmbOperacaoPropria.Text = "Não"
        Else
            cmbOperacaoPropria.Text = "Sim"
        End If

        'Caso regra.Pis seja igual a S para Sim
        If regra.Pis = "S" Then
            ' Setting "Sim" first enables the CST combo before its value is assigned.
            cmbPIS.Text = "Sim" 'O combo cmbPis Recebe Sim
            cmbPISCST.SelectedValue = regra.TipoPis 'O combo cmbPisCST Recebe do Objeto regra e seu Atributo TipoPis
        Else
            cmbPIS.Text = "Não" 'O cmbPis Recebe não
        End If

        If regra.Cofins = "S" Then 'Caso Regra . Cofins seja igual a S para Sim
            cmbCofins.Text = "Sim" 'O combo cmbCofins Recebe Sim
            cmbCofinsCST.SelectedValue = regra.TipoCofins 'O combo cmbCofins Recebe do Objeto regra e seu Atributo TipoCOfins
        Else
            cmbCofins.Text = "Não" 'O cmCofins recebe não
        End If

        ' IPI has no flag of its own; a non-empty SitTribIpi is what marks it as "Sim".
        If regra.SitTribIpi <> "" Then 'Este Caso regra.SitTribIpi seja deferente de vazio ou seja existe
            cmbIPI.Text = "Sim" 'O combi cmbIPi Recebe Sim
            cmbIPICST.SelectedValue = regra.SitTribIpi 'O combo cmbIPICST Recebe do Objeto regra e seu Atributo SitTribIpi
        Else
            cmbIPI.Text = "Não" 'O cmbIpi recebe n
        End If

        txtClasseEnquadramento.Text = regra.ClasseEnqIpi 'Recebe do Objeto regra e o  Atributo ClasseEnqIpi
        txtCodigoEnquadramento.Text = regra.CodEnqIpi 'Recebe do Objeto regra e o  Atributo Cod EnqIpi

        ' The first character is used as the index, which works because the Origem items are
        ' listed in code order 0 to 7.
        cmbOrigem.SelectedIndex = Mid(regra.SitTributaria, 1, 1) 'Recebe do Objeto regra e o  Atributo SitTributaria

        cmbEstado.Text = regra.Estado 'Recebe do Objeto regra e o  Atributo Estado

        cmbCFOP.Text = regra.Cfop 'Recebe do Objeto regra e o  Atributo CFOP
#End Region

    End Sub

    Public Sub setRegra()
        If chkPessoaFisica.Checked Then
            regra.Pessoa = "F"
        Else
            regra.Pessoa = "J"
        End If
        regra.Estado = cmbEstado.Text
        ' The origin digit plus the CST text's first three characters, trimmed; origin "0 -
        ' Nacional…" and CST text "00 - …" give "000", which mostraRegra splits back apart.
        regra.SitTributaria = Mid(cmbOrigem.Text, 1, 1) & Mid(cmbCST.Text, 1, 3).Trim
        regra.SitTributariaNfe = Mid(cmbOrigem.Text, 1, 1) & Mid(cmbCSTNfe.Text, 1, 3).Trim
        regra.Cfop = cmbCFOP.Text
        regra.Natureza = cmbNatureza.Text
        ' This stores the combo text itself, while mostraRegra tests CompoeTotal against "S".
        regra.CompoeTotal = cmbCompoemTotal.Text
        If cmbICMS.Text = "Não" Then
            regra.PermiteIcms = False
        Else
            regra.PermiteIcms = True
        End If
        If cmbOperacaoPropria.Text = "Não" Then
            regra.OperacaoPropria = False
        Else
            regra.OperacaoPropria = True
        End If
        If cmbPIS.Text = "Sim" Then
            regra.Pis = "S"
        Else
            regra.Pis = "N"
        End If
        If cmbCofins.Text = "Sim" Then
            regra.Cofins = "S"
        Else
            regra.Cofins = "N"
        End If
        regra.TipoPis = formataDoisDigitos(Mid(cmbPISCST.Text, 1, 3).Trim)
        regra.TipoCofins = formataDoisDigitos(Mid(cmbCofinsCST.Text, 1, 3).Trim)
        ' Takes characters 5 and 6 of the IPI text, not the first three as for PIS and Cofins. For
        ' the rule to show again on edit, they must match the CodigoIpi value used as
        ' SelectedValue.
        regra.SitTribIpi = formataDoisDigitos(Mid(cmbIPICST.Text, 5, 2).Trim)
        regra.ClasseEnqIpi = txtClasseEnquadramento.Text
        regra.CodEnqIpi = txtCodigoEnquadramento.Text
        regra.Regime = cmbRegime.Text
    End Sub

    ''' <summary>
    ''' Left-pads a single character, so "7" becomes "07"; an empty string or two or more characters
    ''' are returned unchanged.
    ''' </summary>
    Public Function formataDoisDigitos(ByVal digito As String) As String
        If digito.Length = 1 Then Return "0" & digito
        Return digito
    End Function

    ''' <summary>
    ''' Clearing DataSource first forces a rebind even when the same source is passed; every caller
    ''' sets ValueMember and DisplayMember again afterwards.
    ''' </summary>
    Public Sub atualizaCombo(ByRef cmb As ComboBox, ByVal source As MarshalByValueComponent)
        cmb.DataSource = Nothing
        cmb.DataSource = source
    End Sub

    Public Sub limpaTela(ByRef tela As Control)
        For Each item As Control In tela.Controls

            If TypeOf item Is TextBox Then
                Dim txt As TextBox = TryCast(item, TextBox)
                txt.Text = String.Empty

            ElseIf TypeOf item Is ComboBox Then
                Dim cmb As ComboBox = TryCast(item, ComboBox)
                ' Setting -1 fires each combo's SelectedIndexChanged handler. Under Mono a bound combo
                ' whose row was not the first falls back to its first row on the first -1.
                cmb.SelectedIndex = -1
                cmb.SelectedIndex = -1
            ElseIf TypeOf item Is CheckBox Then
                Dim chk As CheckBox = TryCast(item, CheckBox)
                chk.Checked = False
            ElseIf TypeOf item Is GroupBox Or TypeOf item Is TabControl Or TypeOf item Is TabPage Then
                limpaTela(item)
            End If
        Next
    End Sub

    Delegate Sub updateDelegate()

    ''' <summary>
    ''' Runs attCombos on the UI thread through Invoke, so it can be called from a worker thread
    ''' once the form handle exists.
    ''' </summary>
    Public Sub workThread()
        Dim update As New updateDelegate(AddressOf attCombos)
        Me.Invoke(update)
    End Sub

    Public Sub attCombos()
        executaCombo = False
        atualizaCombo(cmbNatureza, _regraBll.getNatureza)

        atualizaCombo(cmbCFOP, _regraBll.getCFOP) 'Atualiza cmbCFOP

        atualizaCombo(cmbCST, _regraBll.getCST)
        atualizaCombo(cmbCSTNfe, _regraBll.getCST)

        atualizaCombo(cmbCofinsCST, _regraBll.getCSTCofins)

        atualizaCombo(cmbIPICST, _regraBll.getCSTIpi)

        atualizaCombo(cmbPISCST, _regraBll.getCSTPis)

        atualizaCombo(cmbEstado, _regraBll.getEstados)
        configuraCombos()
        executaCombo = True
    End Sub

#Region "configurando combos"
    ''' <summary>
    ''' Clearing the shared instance makes the next getInstance build a new form.
    ''' </summary>
    Private Sub frmRegra_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        instancia = Nothing
    End Sub

    Public Sub configuraCST()
        cmbCST.ValueMember = "CodigoCst"
        cmbCST.DisplayMember = "DescCST"
    End Sub

    Public Sub configuraCSTNFe()
        cmbCSTNfe.ValueMember = "CodigoCst"
        cmbCSTNfe.DisplayMember = "DescCST"
    End Sub

    ''' <summary>
    ''' Ends with executaCombo True, so calling it inside a block that needs the flag False
    ''' re-enables the CFOP filter early.
    ''' </summary>
    Public Sub configuraCombos()
        executaCombo = False
        cmbCFOP.ValueMember = "CodigoCfop"
        cmbCFOP.DisplayMember = "CodigoCfop"
        cmbCST.ValueMember = "CodigoCst"
        cmbCST.DisplayMember = "DescCST"
        cmbCSTNfe.ValueMember = "CodigoCst"
        cmbCSTNfe.DisplayMember = "DescCST"
        cmbEstado.ValueMember = "Estado"
        cmbEstado.DisplayMember = "Estado"
        cmbPISCST.ValueMember = "CodigoPis"
        cmbPISCST.DisplayMember = "DescPis"
        cmbCofinsCST.ValueMember = "CodigoCofins"
        cmbCofinsCST.DisplayMember = "DescCofins"
        cmbIPICST.ValueMember = "CodigoIpi"
        cmbIPICST.DisplayMember = "DescIpi"
        cmbNatureza.ValueMember = "EntrSaída"
        cmbNatureza.DisplayMember = "descrição"
        executaCombo = True
    End Sub


#End Region

    Private Sub cmbPIS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPIS.SelectedIndexChanged
        If cmbPIS.Text = "Sim" Then
            cmbPISCST.Enabled = True
            txtPISDescricao.Enabled = True
        Else
            cmbPISCST.Enabled = False
            ' Both the index and the text are cleared so verificaCampos and setRegra see an empty
            ' CST.
            cmbPISCST.SelectedIndex = -1
            cmbPISCST.Text = ""
            txtPISDescricao.Text = ""
            txtPISDescricao.Enabled = False
        End If
    End Sub

    Private Sub cmbCofins_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCofins.SelectedIndexChanged
        If cmbCofins.Text = "Sim" Then
            cmbCofinsCST.Enabled = True
            txtCofinsDescricao.Enabled = True
        Else
            cmbCofinsCST.Enabled = False
            txtCofinsDescricao.Text = ""
            cmbCofinsCST.Text = ""
            txtCofinsDescricao.Enabled = False
            cmbCofinsCST.SelectedIndex = -1
        End If
    End Sub

    Private Sub cmbIPI_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbIPI.SelectedIndexChanged
        If cmbIPI.Text = "Sim" Then
            cmbIPICST.Enabled = True
            txtClasseEnquadramento.Enabled = True
            txtCodigoEnquadramento.Enabled = True
        Else
            cmbIPICST.Enabled = False
            cmbIPICST.SelectedIndex = -1
            cmbIPICST.Text = ""
            txtClasseEnquadramento.Text = ""
            txtClasseEnquadramento.Enabled = False
            txtCodigoEnquadramento.Text = ""
            txtCodigoEnquadramento.Enabled = False
        End If
    End Sub

    Private Sub cmbNatureza_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNatureza.SelectedIndexChanged
        If executaCombo And cmbNatureza.Text <> "" Then
            ' Natureza must be non-empty here, unlike the Estado handler, which refilters even
            ' when Estado is empty.
            atualizaCombo(cmbCFOP, _regraBll.filtrarCfop(FiltroCfop))
            configuraCmbCfop()
            cmbCFOP.SelectedIndex = -1
        End If
    End Sub

    Private Sub btnAdicionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        regra = New Regra
        setRegra()

        If verificaIPIPISCofin() Then addComVerificaçãoDePessoa()

    End Sub

    Public Function verificaIPIPISCofin() As Boolean
        If cmbCofins.Text = "Sim" And cmbCofinsCST.Text = "" Then
            MsgBox("Preencha o  Campo  de Situação Tributaria Referente ao Cofins")
            Return False
        End If
        If cmbIPI.Text = "Sim" And cmbIPICST.Text = "" Then
            MsgBox("Preencha o  Campo  de Situação Tributaria Referente ao IPI")
            Return False
        End If

        If cmbPIS.Text = "Sim" And cmbPISCST.Text = "" Then
            MsgBox("Preencha o  Campo  de Situação Tributaria Referente ao PIS")
            Return False
        End If

        Return True

    End Function

    Public Function addComVerificaçãoDePessoa() As Boolean
        ' With both boxes checked the same Regra object is saved twice, first as "F" and then as
        ' "J", so it ends with Pessoa "J". With neither checked nothing is saved and False is
        ' returned.
        If chkPessoaFisica.Checked And chkPessoaJuridica.Checked Then
            regra.Pessoa = "F"
            _regraBll.addRegra(regra)

            regra.Pessoa = "J"
            _regraBll.addRegra(regra)
        Else
            If chkPessoaFisica.Checked And chkPessoaJuridica.Checked = False Then
                regra.Pessoa = "F"
                _regraBll.addRegra(regra)
            Else
                If chkPessoaFisica.Checked = False And chkPessoaJuridica.Checked Then
                    regra.Pessoa = "J"
                    _regraBll.addRegra(regra)
                Else
                    MsgBox("Escolha o Tipo de Pessoa", MsgBoxStyle.Information, "Garmevio !")
                    Return False
                End If
            End If
        End If
        Return True
    End Function

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Visible = False

    End Sub

    Public Sub atualizaDgv()
        frmCFOPxSIT.dgvRegras.DataSource = Nothing
        frmCFOPxSIT.dgvRegras.DataSource = _regraBll.getAllRegras()
        colorirGrid(frmCFOPxSIT.dgvRegras)
    End Sub


    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        bolVerifyCampos = False
        verificaCampos(Me)

        If bolVerifyCampos = False Then
            If tipoTransact = "E" Then
                ' An edit updates a single row, so only one person type may be selected.
                If chkPessoaFisica.Checked And chkPessoaJuridica.Checked Then
                    MsgBox("Selecione Apenas Um Tipo de Pessoa", MsgBoxStyle.Information, "Garmevio!")
                Else

                    If verificaIPIPISCofin() Then 'Caso a verificação IPi PIS COFINS seja verdadeira
                        setRegra()

                        ' The rule is updated only when verificaRegraExistente reports no matching
                        ' rule.
                        If _regraBll.verificaRegraExistente(regra) = False Then

                            Me.Cursor = Cursors.WaitCursor

                            _regraBll.alterRegra(regra)
                            ' This blocks the UI thread for 1.5 s before the main screen's Limpar
                            ' button is clicked.
                            Thread.Sleep(1500)
                            frmCFOPxSIT.btnLimpar.PerformClick()

                            Me.Cursor = Cursors.Default
                        Else
                            MsgBox("Está Regra Ja Existente!", MsgBoxStyle.Information, "Garmevio!")
                        End If
                    End If
                End If
            Else
                If tipoTransact = "N" Or tipoTransact = "D" Then
                    regra = New Regra
                    setRegra()

                    If verificaIPIPISCofin() Then
                        If addComVerificaçãoDePessoa() Then
                            Thread.Sleep(1500)
                            frmCFOPxSIT.btnLimpar.PerformClick()
                        End If
                    End If
                End If
            End If
        Else
            MsgBox("Todos os Campos Devem Ser Preenchidos!")
        End If

    End Sub

    Public Sub configuraCmbCfop()
        executaCombo = False
        cmbCFOP.ValueMember = "CodigoCfop"
        cmbCFOP.DisplayMember = "CodigoCfop"
        executaCombo = True
    End Sub

    ''' <summary>
    ''' Estados starting with "XX" get the 2000/6000 CFOP ranges and the rest get the 1000/5000
    ''' ranges. A Natureza value of "E" picks the entry range. For example, "XX" with "E" gives
    ''' 2000–2999 or 6000 and up, and "and" binds tighter than "or". The four branches cover every
    ''' case, so the initial filter is always replaced.
    ''' </summary>
    Public Function FiltroCfop() As String
        Dim str As String = "CodigoCfop >= 0"

        If Mid(cmbEstado.Text, 1, 2) = "XX" And cmbNatureza.Text = "" Then
            str = "CodigoCfop >= 6000"
        ElseIf Mid(cmbEstado.Text, 1, 2) = "XX" And cmbNatureza.Text <> "" Then
            If cmbNatureza.SelectedValue = "E" Then
                str = "CodigoCfop >= 2000 and CodigoCfop <= 2999 or CodigoCfop >= 6000"
            Else
                str = "CodigoCfop >= 6000"
            End If
        ElseIf Mid(cmbEstado.Text, 1, 2) <> "XX" And cmbNatureza.Text = "" Then
            str = "CodigoCfop <= 5999"
        ElseIf Mid(cmbEstado.Text, 1, 2) <> "XX" And cmbNatureza.Text <> "" Then
            If cmbNatureza.SelectedValue = "E" Then
                str = "CodigoCfop <= 1999 "
            Else
                str = "CodigoCfop >= 4000 and CodigoCfop <= 5999"
            End If
        End If
        Return str
    End Function

#End Region
   
    Private Sub cmbEstado_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEstado.SelectedIndexChanged
        If executaCombo Then
            atualizaCombo(cmbCFOP, _regraBll.filtrarCfop(FiltroCfop))
            configuraCmbCfop()
            cmbCFOP.SelectedIndex = -1
        End If
    End Sub

    Private Sub cmbRegime_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRegime.SelectedIndexChanged
        ' The index is 0 for "Regime Normal", 1 for "Simples Nacional" and -1 when cleared. Both
        ' CST selections are reset because the lists change.
        atualizaCombo(cmbCST, _regraBll.filtraCSTByRegime(cmbRegime.SelectedIndex))
        configuraCST()
        atualizaCombo(cmbCSTNfe, _regraBll.filtraCSTByRegime(cmbRegime.SelectedIndex))
        configuraCSTNFe()
        cmbCST.SelectedIndex = -1
        cmbCSTNfe.SelectedIndex = -1


    End Sub
End Class
