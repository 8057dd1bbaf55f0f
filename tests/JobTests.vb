Imports System.IO
Imports System.Reflection

''' <summary>One test a job of PROJECT.md, through the program's own forms as a user drives them.</summary>
Public Class JobTests

    ''' <summary>
    ''' Seeds three rules in nfe01 and one in nfe02 straight into the files. Later counts rest on
    ''' this data: rules 1 and 3 are SP, only rule 3 is SP with Pessoa J, only rule 1 has
    ''' OperacaoPropria -1, and only rule 3 has CST 060.
    ''' </summary>
    Private Shared Sub TresRegras()
        Tela.Regra("nfe01", 1, "SP", "F", "5102", "Venda de Mercadoria", operacaoPropria:=-1)
        Tela.Regra("nfe01", 2, "XX", "J", "6102", "Venda de Mercadoria")
        Tela.Regra("nfe01", 3, "SP", "J", "1102", "Compra para Comercialização", cst:="060")
        Tela.Regra("nfe02", 1, "SP", "F", "1202", "Devolução de Venda")
    End Sub

    ''' <summary>
    ''' Calls a protected DataGridView handler such as OnCellDoubleClick or OnKeyDown by reflection,
    ''' so a test can raise a grid event without real mouse or keyboard input.
    ''' </summary>
    Private Shared Sub Invoca(ByVal grade As DataGridView, ByVal metodo As String, ByVal argumento As EventArgs)
        GetType(DataGridView).GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grade, {argumento})
    End Sub

    ''' <summary>
    ''' Opening the main window copies both database files into backup/ and loads nfe01. The asserts
    ''' trace from TresRegras: three rows; Estado has two values (SP, XX); CFOP has three (5102,
    ''' 6102, 1102); the CFOP combo is filled but left with no text; column 9 is hidden.
    ''' Assert.Empty on Mensagens makes any message box shown during startup a failure.
    ''' </summary>
    <Fact>
    Public Sub StartBacksUpAndListsTheRulesOfNfe01()
        Tela.Roda(Sub(t)
                      TresRegras()
                      Dim f = t.Principal()
                      Assert.True(File.Exists(App_Path() & "backup/nfe01.mdb"))
                      Assert.True(File.Exists(App_Path() & "backup/nfe02.mdb"))
                      Assert.Equal("Nfe01", f.cmbBDNfe.Text)
                      Assert.Equal(3, f.dgvRegras.Rows.Count)
                      Assert.False(f.dgvRegras.Columns(9).Visible)
                      Assert.Equal(2, f.cmbEstado.Items.Count)
                      Assert.Equal(3, f.cmbCFOP.Items.Count)
                      Assert.Equal("", f.cmbCFOP.Text)
                      Assert.Empty(t.Mensagens)
                  End Sub)
    End Sub

    ''' <summary>
    ''' Index 1 of cmbBDNfe is Nfe02. The grid and the CFOP list must then hold only nfe02's single
    ''' rule (CFOP 1202), with nothing left from nfe01.
    ''' </summary>
    <Fact>
    Public Sub SwitchingTheDatabaseReloadsFromNfe02()
        Tela.Roda(Sub(t)
                      TresRegras()
                      Dim f = t.Principal()
                      f.cmbBDNfe.SelectedIndex = 1
                      Assert.Equal(1, f.dgvRegras.Rows.Count)
                      Assert.Equal("1202", f.dgvRegras.Rows(0).Cells("Cfop").Value)
                      Assert.Equal(1, f.cmbCFOP.Items.Count)
                  End Sub)
    End Sub

    <Fact>
    Public Sub FiltersKeepOnlyTheMatchingRulesAndLimparBringsAllBack()
        Tela.Roda(Sub(t)
                      TresRegras()
                      Dim f = t.Principal()
                      ' Estado SP keeps rules 1 and 3.
                      f.cmbEstado.SelectedIndex = f.cmbEstado.FindStringExact("SP")
                      Assert.Equal(2, f.dgvRegras.Rows.Count)
                      ' Adding Pessoa Juridica leaves only rule 3, whose CFOP is 1102.
                      f.cmbPessoa.SelectedIndex = f.cmbPessoa.FindStringExact("Juridica")
                      Assert.Equal(1, f.dgvRegras.Rows.Count)
                      Assert.Equal("1102", f.dgvRegras.Rows(0).Cells("Cfop").Value)

                      ' Limpar must clear both filter combos and bring back all three rules.
                      f.btnLimpar.PerformClick()
                      Assert.Equal(3, f.dgvRegras.Rows.Count)
                      Assert.Equal("", f.cmbEstado.Text)
                      Assert.Equal("", f.cmbPessoa.Text)

                      ' A CFOP typed by hand rather than picked is used by Procurar: 6102 matches
                      ' rule 2 alone.
                      f.cmbCFOP.Text = "6102"
                      f.btnProcurar.PerformClick()
                      Assert.Equal(2, f.dgvRegras.Rows(0).Cells("CodigoNFE").Value)
                      Assert.Equal(1, f.dgvRegras.Rows.Count)
                  End Sub)
    End Sub

    ''' <summary>
    ''' Starts from empty databases. Ticking both Pessoa boxes writes one row per Pessoa, F then J,
    ''' with codes 1 and 2. SitTributaria is "000" because Preenche picks Origem index 0 and the
    ''' first CST, "00". Abertos must be 0, so no handle on nfe01 outlives the save.
    ''' </summary>
    <Fact>
    Public Sub NovoAddsOneRulePerPessoaAndRefusesTheSameRuleAgain()
        Tela.Roda(Sub(t)
                      Dim f = t.Principal()
                      f.btnNovo.PerformClick()
                      Dim c = t.Cadastro()
                      Assert.Equal("Cadastro de Regra", c.Text)
                      ' The Estado list is bound to DataRowView items: SP and the out-of-state
                      ' entry.
                      Assert.Equal({"SP", "XX - (Fora do Estado)"}, c.cmbEstado.Items.Cast(Of DataRowView).Select(Function(r) r(0)))
                      Assert.False(c.cmbPISCST.Enabled)
                      Tela.Preenche(c, "SP", "5102")
                      c.chkPessoaFisica.Checked = True
                      c.chkPessoaJuridica.Checked = True
                      c.btnSalvar.PerformClick()

                      Dim regras = Tela.Regras("nfe01")
                      Assert.Equal({"F", "J"}, regras.Rows.Cast(Of DataRow).Select(Function(r) r("Pessoa")))
                      Assert.Equal({1L, 2L}, regras.Rows.Cast(Of DataRow).Select(Function(r) r("CodigoNFE")))
                      Assert.Equal("SP", regras.Rows(0)("Estado"))
                      Assert.Equal("000", regras.Rows(0)("SitTributaria"))
                      Assert.Equal("5102", regras.Rows(0)("Cfop"))
                      Assert.Equal(2, f.dgvRegras.Rows.Count)
                      Assert.Equal(0, Tela.Abertos("nfe01"))

                      ' The second Novo reuses the same open form, which must come back with
                      ' Natureza and CST cleared. SP, 5102, F matches the first saved row, so the
                      ' count stays at 2.
                      f.btnNovo.PerformClick()
                      Assert.Equal({"", "", -1}, {c.cmbNatureza.Text, c.cmbCST.Text, c.cmbNatureza.SelectedIndex})
                      Tela.Preenche(c, "SP", "5102")
                      c.chkPessoaFisica.Checked = True
                      ' Clearing first lets Single() see only the message from this save.
                      t.Mensagens.Clear()
                      c.btnSalvar.PerformClick()
                      Assert.Equal(2, Tela.Regras("nfe01").Rows.Count)
                      Assert.Contains("Já Existe", t.Mensagens.Single())
                  End Sub)
    End Sub

    ''' <summary>
    ''' With no row selected, Editar shows only a message and opens no form. SelecionaOutra then
    ''' leaves row 0 selected but row 1 current. The form must load rule 1 (5102, SP, F,
    ''' OperacaoPropria -1 shown as Sim), so the selected row wins. The save updates that row in
    ''' place: the count stays 3 and OperacaoPropria stays -1.
    ''' </summary>
    <Fact>
    Public Sub EditarUpdatesTheSelectedRule()
        Tela.Roda(Sub(t)
                      TresRegras()
                      Dim f = t.Principal()
                      f.dgvRegras.ClearSelection()
                      f.btnEditar.PerformClick()
                      Assert.Equal("Por Favor Selecione Uma Regra!", t.Mensagens.Single())

                      Tela.SelecionaOutra(f.dgvRegras, 0, 1)
                      f.btnEditar.PerformClick()
                      Dim c = t.Cadastro()
                      Assert.Equal("Edição de Regra", c.Text)
                      Assert.Equal("5102", c.cmbCFOP.Text)
                      Assert.Equal("SP", c.cmbEstado.Text)
                      Assert.True(c.chkPessoaFisica.Checked)
                      Assert.Equal("Sim", c.cmbOperacaoPropria.Text)
                      c.cmbCFOP.Text = "5202"
                      c.btnSalvar.PerformClick()

                      Dim regra = Tela.Regras("nfe01").Rows(0)
                      Assert.Equal("5202", regra("Cfop"))
                      Assert.Equal(-1L, regra("OperacaoPropria"))
                      Assert.Equal(3, Tela.Regras("nfe01").Rows.Count)
                      Assert.Equal(3, f.dgvRegras.Rows.Count)
                      Assert.Equal(0, Tela.Abertos("nfe01"))
                  End Sub)
    End Sub

    ''' <summary>
    ''' Row 1 is rule 2 (6102, XX, J). After the double-click edit, its Pessoa becomes F on the same
    ''' row rather than on a new one.
    ''' </summary>
    <Fact>
    Public Sub DoubleClickOnARowEditsIt()
        Tela.Roda(Sub(t)
                      TresRegras()
                      Dim f = t.Principal()
                      Tela.Seleciona(f.dgvRegras, 1)
                      Invoca(f.dgvRegras, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, 1))
                      Dim c = t.Cadastro()
                      Assert.Equal("Edição de Regra", c.Text)
                      Assert.Equal("6102", c.cmbCFOP.Text)
                      c.chkPessoaJuridica.Checked = False
                      c.chkPessoaFisica.Checked = True
                      c.btnSalvar.PerformClick()
                      Assert.Equal("F", Tela.Regras("nfe01").Rows(1)("Pessoa"))
                  End Sub)
    End Sub

    ''' <summary>
    ''' Row 0 is selected and row 2 is current; Duplicar copies rule 1 (5102). Saved with Pessoa J,
    ''' it becomes a fourth row with code 4, after codes 1 to 3, and rule 1 keeps F.
    ''' </summary>
    <Fact>
    Public Sub DuplicarAddsACopyAsANewRule()
        Tela.Roda(Sub(t)
                      TresRegras()
                      Dim f = t.Principal()
                      Tela.SelecionaOutra(f.dgvRegras, 0, 2)
                      f.btnDuplicar.PerformClick()
                      Dim c = t.Cadastro()
                      Assert.Equal("Duplicação de Regra", c.Text)
                      c.chkPessoaFisica.Checked = False
                      c.chkPessoaJuridica.Checked = True
                      c.btnSalvar.PerformClick()

                      Dim regras = Tela.Regras("nfe01")
                      Assert.Equal(4, regras.Rows.Count)
                      Assert.Equal("J", regras.Rows(3)("Pessoa"))
                      Assert.Equal("5102", regras.Rows(3)("Cfop"))
                      Assert.Equal(4L, regras.Rows(3)("CodigoNFE"))
                      Assert.Equal("F", regras.Rows(0)("Pessoa"))
                  End Sub)
    End Sub

    ''' <summary>
    ''' Resposta Yes answers each confirmation. Excluir removes the selected row 0 (rule 1), not the
    ''' current row 1, leaving codes 2 and 3. The Delete key with both rows selected then asks once,
    ''' naming 2 rules as the second message, and removes both. No handle on nfe01 may stay open
    ''' afterwards.
    ''' </summary>
    <Fact>
    Public Sub ExcluirDeletesOneRuleThenSeveral()
        Tela.Roda(Sub(t)
                      TresRegras()
                      Dim f = t.Principal()
                      t.Resposta = DialogResult.Yes
                      Tela.SelecionaOutra(f.dgvRegras, 0, 1)
                      f.btnExcluir.PerformClick()
                      Assert.Equal("Deseja Deletar Esta Regra?", t.Mensagens.Single())
                      Assert.Equal({2L, 3L}, Tela.Regras("nfe01").Rows.Cast(Of DataRow).Select(Function(r) r("CodigoNFE")))

                      Tela.Seleciona(f.dgvRegras, 0, 1)
                      Invoca(f.dgvRegras, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                      Assert.Contains("Serão Deletadas 2 Regras", t.Mensagens(1))
                      Assert.Equal(0, Tela.Regras("nfe01").Rows.Count)
                      Assert.Equal(0, f.dgvRegras.Rows.Count)
                      Assert.Equal(0, Tela.Abertos("nfe01"))
                  End Sub)
    End Sub

    ''' <summary>
    ''' Sair on the rule form only hides it: the next Novo shows the same instance again. Sair on
    ''' the main window disposes it.
    ''' </summary>
    <Fact>
    Public Sub SairHidesTheRuleFormForReuseAndClosesTheMainWindow()
        Tela.Roda(Sub(t)
                      Dim f = t.Principal()
                      f.btnNovo.PerformClick()
                      Dim c = t.Cadastro()
                      c.btnSair.PerformClick()
                      Assert.False(c.Visible)
                      f.btnNovo.PerformClick()
                      Assert.Same(c, t.Cadastro())
                      Assert.True(c.Visible)

                      f.btnSair.PerformClick()
                      Assert.True(f.IsDisposed)
                  End Sub)
    End Sub

    ''' <summary>
    ''' The CFOP list of each Natureza comes back in ascending order and spans both in-state and
    ''' out-of-state codes. A Natureza with no rows gives Nothing, not an empty list.
    ''' </summary>
    <Fact>
    Public Sub GetCfopGivesTheCfopsOfTheNaturezasType()
        Tela.Roda(Sub(t)
                      t.Principal()
                      Dim bll As New RegraBLL
                      bll.getCFOP()
                      Dim codigos = Function(natureza As String) bll.getCFOP(natureza).Cast(Of DataRowView).Select(Function(r) CInt(r("CodigoCfop")))
                      Assert.Equal({1102, 1202, 2102, 2202}, codigos("Compra para Comercialização"))
                      Assert.Equal({5102, 5202, 6102, 6202}, codigos("Venda de Mercadoria"))
                      Assert.Null(bll.getCFOP("Sem Natureza"))
                  End Sub)
    End Sub

End Class
