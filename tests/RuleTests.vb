''' <summary>The rules the jobs rest on: filters, CFOP ranges, CST lists, duplicate and field checks.</summary>
Public Class RuleTests

    ''' <summary>
    ''' Reads one column of each DataRowView in a data-bound combo as text. Lists can then be
    ''' compared by code, whatever the combo displays.
    ''' </summary>
    Private Shared Function Valores(ByVal cmb As ComboBox, ByVal coluna As String) As IEnumerable(Of String)
        Return cmb.Items.Cast(Of DataRowView).Select(Function(r) CStr(r(coluna)))
    End Function

    ''' <summary>
    ''' montaFiltro builds a DataView row filter. The quote in "Venda d'Agua" is doubled, and each
    ''' unset combo becomes like '%'. Fisica maps to 'F' and Juridica to 'J'. Sim becomes &lt;&gt;
    ''' 0, so the stored -1 matches, and Nao becomes = 0. With Sim, Procurar keeps rule 1 only,
    ''' because rule 2 has OperacaoPropria 0.
    ''' </summary>
    <Fact>
    Public Sub FilterTextDoublesQuotesAndMapsPessoaAndOperacaoPropria()
        Tela.Roda(Sub(t)
                      Tela.Regra("nfe01", 1, "SP", "F", "5102", "Venda d'Agua", operacaoPropria:=-1)
                      Tela.Regra("nfe01", 2, "SP", "F", "5102", "Venda d'Agua")
                      Dim f = t.Principal()
                      f.executaCombo = False
                      f.cmbNatureza.Text = "Venda d'Agua"
                      f.cmbPessoa.Text = "Fisica"
                      f.cmbOpProp.Text = "Sim"
                      Assert.Equal("Cfop like '%' and Natureza like 'Venda d''Agua' and Pessoa like 'F' and Estado like '%' and " &
                                   "[Sit Tributaria Nfe] like '%' and [Sit Tributaria] like '%' and [Operacao Propria] <> 0", f.montaFiltro())
                      f.btnProcurar.PerformClick()
                      Assert.Equal(1, f.dgvRegras.Rows(0).Cells("CodigoNFE").Value)
                      Assert.Equal(1, f.dgvRegras.Rows.Count)

                      f.cmbOpProp.Text = "Nao"
                      f.cmbPessoa.Text = "Juridica"
                      Assert.EndsWith("Pessoa like 'J' and Estado like '%' and [Sit Tributaria Nfe] like '%' and [Sit Tributaria] like '%' and [Operacao Propria] = 0", f.montaFiltro())
                  End Sub)
    End Sub

    ''' <summary>
    ''' The cases run in order on one form, so a Natureza picked stays for every later case. The two
    ''' cases with no Natureza therefore come first. Examples: SP alone gives six codes starting 1,
    ''' 2 and 5. Out of state with Compra gives the 2xxx and 6xxx pairs. SP with Venda gives 5102
    ''' and 5202 only.
    ''' </summary>
    <Fact>
    Public Sub CfopListFollowsEstadoAndNatureza()
        Tela.Roda(Sub(t)
                      t.Principal().btnNovo.PerformClick()
                      Dim c = t.Cadastro()
                      Dim casos = {({"SP", "", "1102 1202 2102 2202 5102 5202"}),
                                   ({"XX - (Fora do Estado)", "", "6102 6202"}),
                                   ({"XX - (Fora do Estado)", "Compra para Comercialização", "2102 2202 6102 6202"}),
                                   ({"XX - (Fora do Estado)", "Venda de Mercadoria", "6102 6202"}),
                                   ({"SP", "Compra para Comercialização", "1102 1202"}),
                                   ({"SP", "Venda de Mercadoria", "5102 5202"})}
                      For Each caso In casos
                          If caso(1) <> "" Then c.cmbNatureza.SelectedIndex = c.cmbNatureza.FindStringExact(caso(1))
                          c.cmbEstado.SelectedIndex = c.cmbEstado.FindStringExact(caso(0))
                          Assert.Equal(caso(2), String.Join(" ", Valores(c.cmbCFOP, "CodigoCfop")))
                      Next
                  End Sub)
    End Sub

    ''' <summary>
    ''' Two runs, each on freshly made databases, so the regime change in the second run does not
    ''' reach the first. The default company gives Regime Normal and CSTs 00 to 60. Setting regime
    ''' to 1 in the Empresa file before the window opens gives Simples Nacional and the codes 101,
    ''' 102, 500 and 900.
    ''' </summary>
    <Fact>
    Public Sub CstListFollowsTheCompanyRegime()
        Tela.Roda(Sub(t)
                      t.Principal().btnNovo.PerformClick()
                      Dim c = t.Cadastro()
                      Assert.Equal("Regime Normal", c.cmbRegime.Text)
                      Assert.Equal({"00", "10", "20", "40", "41", "60"}, Valores(c.cmbCST, "CodigoCst"))
                      Assert.Equal("00 - Tributada integralmente", Valores(c.cmbCSTNfe, "DescCST").First())
                  End Sub)
        Tela.Roda(Sub(t)
                      Tela.Executa("Empresa", "UPDATE Empresa SET regime = ?", 1)
                      t.Principal().btnNovo.PerformClick()
                      Dim c = t.Cadastro()
                      Assert.Equal("Simples Nacional", c.cmbRegime.Text)
                      Assert.Equal({"101", "102", "500", "900"}, Valores(c.cmbCST, "CodigoCst"))
                  End Sub)
    End Sub

    ''' <summary>
    ''' Stored codes: SitTributaria "160" is Origem index 1 followed by CST 60, and SitTributariaNfe
    ''' "100" is index 1 followed by 00. Sim is stored as S, while the PIS, Cofins and IPI CSTs are
    ''' stored as chosen. Editing the row must put the same index and values back into every combo.
    ''' </summary>
    <Fact>
    Public Sub PisCofinsAndIpiCodesAreSavedAndShownAgain()
        Tela.Roda(Sub(t)
                      Dim f = t.Principal()
                      f.btnNovo.PerformClick()
                      Dim c = t.Cadastro()
                      Tela.Preenche(c, "SP", "5102")
                      c.cmbOrigem.SelectedIndex = 1
                      c.cmbCST.SelectedValue = "60"
                      c.cmbCSTNfe.SelectedValue = "00"
                      c.cmbPIS.Text = "Sim"
                      c.cmbPISCST.SelectedValue = "06"
                      c.cmbCofins.Text = "Sim"
                      c.cmbCofinsCST.SelectedValue = "01"
                      c.cmbIPI.Text = "Sim"
                      c.cmbIPICST.SelectedValue = "50"
                      c.chkPessoaJuridica.Checked = True
                      c.btnSalvar.PerformClick()

                      Dim regra = Tela.Regras("nfe01").Rows(0)
                      Assert.Equal({"160", "100", "S", "06", "S", "01", "50", "J"},
                                   {regra("SitTributaria"), regra("SitTributariaNfe"), regra("Pis"), regra("TipoPis"), regra("Cofins"), regra("TipoCofins"), regra("SitTribIpi"), regra("Pessoa")})

                      Tela.Seleciona(f.dgvRegras, 0)
                      f.btnEditar.PerformClick()
                      Assert.Equal({"1", "60", "00", "06", "01", "50"},
                                   {CStr(c.cmbOrigem.SelectedIndex), c.cmbCST.SelectedValue, c.cmbCSTNfe.SelectedValue, c.cmbPISCST.SelectedValue, c.cmbCofinsCST.SelectedValue, c.cmbIPICST.SelectedValue})
                  End Sub)
    End Sub

    ''' <summary>
    ''' Three saves, none written. The first has only Pessoa set. The second has fields filled but
    ''' Cofins Sim with no Cofins CST. The third has Cofins Não but no Pessoa ticked. The messages
    ''' must come in that order.
    ''' </summary>
    <Fact>
    Public Sub SalvarRefusesEmptyFieldsAMissingCstAndAMissingPessoa()
        Tela.Roda(Sub(t)
                      t.Principal().btnNovo.PerformClick()
                      Dim c = t.Cadastro()
                      c.chkPessoaFisica.Checked = True
                      c.btnSalvar.PerformClick()

                      Tela.Preenche(c, "SP", "5102")
                      c.cmbCofins.Text = "Sim"
                      c.btnSalvar.PerformClick()

                      c.cmbCofins.Text = "Não"
                      c.chkPessoaFisica.Checked = False
                      c.btnSalvar.PerformClick()

                      Assert.Equal({"Todos os Campos Devem Ser Preenchidos!", "Todos os Campos Devem Ser Preenchidos!", "Escolha o Tipo de Pessoa"}, t.Mensagens)
                      Assert.Equal(0, Tela.Regras("nfe01").Rows.Count)
                  End Sub)
    End Sub

    ''' <summary>
    ''' Rule 2 (J) is edited. Ticking F as well is refused as two Pessoas. Unticking J leaves SP,
    ''' 5102, F, which equals rule 1 and is refused, so row 2 keeps J.
    ''' </summary>
    <Fact>
    Public Sub EditarRefusesTwoPessoasAndARuleThatEqualsAnother()
        Tela.Roda(Sub(t)
                      Tela.Regra("nfe01", 1, "SP", "F", "5102", "Venda de Mercadoria")
                      Tela.Regra("nfe01", 2, "SP", "J", "5102", "Venda de Mercadoria")
                      Dim f = t.Principal()
                      Tela.Seleciona(f.dgvRegras, 1)
                      f.btnEditar.PerformClick()
                      Dim c = t.Cadastro()
                      c.chkPessoaFisica.Checked = True
                      c.btnSalvar.PerformClick()
                      c.chkPessoaJuridica.Checked = False
                      c.btnSalvar.PerformClick()

                      Assert.Equal({"Selecione Apenas Um Tipo de Pessoa", "Está Regra Ja Existente!"}, t.Mensagens)
                      Assert.Equal("J", Tela.Regras("nfe01").Rows(1)("Pessoa"))
                  End Sub)
    End Sub

    ''' <summary>
    ''' Out-of-state rules are stored with Estado "XX", while the form lists "XX - (Fora do
    ''' Estado)". The duplicate check must match the stored value both on a new rule and on an edit,
    ''' and neither row may change.
    ''' </summary>
    <Fact>
    Public Sub AnOutOfStateRuleIsFoundAsItIsStored()
        Tela.Roda(Sub(t)
                      Tela.Regra("nfe01", 1, "XX", "F", "6102", "Venda de Mercadoria")
                      Tela.Regra("nfe01", 2, "XX", "J", "6102", "Venda de Mercadoria")
                      Dim f = t.Principal()
                      f.btnNovo.PerformClick()
                      Dim c = t.Cadastro()
                      Tela.Preenche(c, "XX - (Fora do Estado)", "6102")
                      c.chkPessoaFisica.Checked = True
                      c.btnSalvar.PerformClick()
                      Assert.Contains("Já Existe", t.Mensagens.Single())

                      Tela.Seleciona(f.dgvRegras, 1)
                      f.btnEditar.PerformClick()
                      c.cmbEstado.SelectedIndex = c.cmbEstado.FindStringExact("XX - (Fora do Estado)")
                      c.cmbCFOP.Text = "6102"
                      c.chkPessoaJuridica.Checked = False
                      c.chkPessoaFisica.Checked = True
                      c.btnSalvar.PerformClick()
                      Assert.Equal("Está Regra Ja Existente!", t.Mensagens(1))
                      Assert.Equal({"F", "J"}, Tela.Regras("nfe01").Rows.Cast(Of DataRow).Select(Function(r) r("Pessoa")))
                  End Sub)
    End Sub

End Class
