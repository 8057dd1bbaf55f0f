<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegra
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegra))
        Me.grpInformacoesRegras = New System.Windows.Forms.GroupBox()
        Me.cmbOperacaoPropria = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbCSTNfe = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbICMS = New System.Windows.Forms.ComboBox()
        Me.cmbCompoemTotal = New System.Windows.Forms.ComboBox()
        Me.cmbCST = New System.Windows.Forms.ComboBox()
        Me.cmbCFOP = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbRegime = New System.Windows.Forms.ComboBox()
        Me.cmbOrigem = New System.Windows.Forms.ComboBox()
        Me.cmbNatureza = New System.Windows.Forms.ComboBox()
        Me.cmbEstado = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkPessoaJuridica = New System.Windows.Forms.CheckBox()
        Me.chkPessoaFisica = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtPISDescricao = New System.Windows.Forms.TextBox()
        Me.cmbPISCST = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbPIS = New System.Windows.Forms.ComboBox()
        Me.cmbCofins = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtCofinsDescricao = New System.Windows.Forms.TextBox()
        Me.cmbCofinsCST = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtCodigoEnquadramento = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtClasseEnquadramento = New System.Windows.Forms.TextBox()
        Me.cmbIPICST = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbIPI = New System.Windows.Forms.ComboBox()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.grpInformacoesRegras.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpInformacoesRegras
        '
        Me.grpInformacoesRegras.Controls.Add(Me.cmbOperacaoPropria)
        Me.grpInformacoesRegras.Controls.Add(Me.Label10)
        Me.grpInformacoesRegras.Controls.Add(Me.cmbCSTNfe)
        Me.grpInformacoesRegras.Controls.Add(Me.Label9)
        Me.grpInformacoesRegras.Controls.Add(Me.cmbICMS)
        Me.grpInformacoesRegras.Controls.Add(Me.cmbCompoemTotal)
        Me.grpInformacoesRegras.Controls.Add(Me.cmbCST)
        Me.grpInformacoesRegras.Controls.Add(Me.cmbCFOP)
        Me.grpInformacoesRegras.Controls.Add(Me.Label8)
        Me.grpInformacoesRegras.Controls.Add(Me.cmbRegime)
        Me.grpInformacoesRegras.Controls.Add(Me.cmbOrigem)
        Me.grpInformacoesRegras.Controls.Add(Me.cmbNatureza)
        Me.grpInformacoesRegras.Controls.Add(Me.cmbEstado)
        Me.grpInformacoesRegras.Controls.Add(Me.GroupBox1)
        Me.grpInformacoesRegras.Controls.Add(Me.Label7)
        Me.grpInformacoesRegras.Controls.Add(Me.Label6)
        Me.grpInformacoesRegras.Controls.Add(Me.Label5)
        Me.grpInformacoesRegras.Controls.Add(Me.Label4)
        Me.grpInformacoesRegras.Controls.Add(Me.Label3)
        Me.grpInformacoesRegras.Controls.Add(Me.Label2)
        Me.grpInformacoesRegras.Controls.Add(Me.Label1)
        Me.grpInformacoesRegras.ForeColor = System.Drawing.Color.Red
        Me.grpInformacoesRegras.Location = New System.Drawing.Point(8, 12)
        Me.grpInformacoesRegras.Name = "grpInformacoesRegras"
        Me.grpInformacoesRegras.Size = New System.Drawing.Size(423, 195)
        Me.grpInformacoesRegras.TabIndex = 0
        Me.grpInformacoesRegras.TabStop = False
        Me.grpInformacoesRegras.Text = "Regra"
        '
        'cmbOperacaoPropria
        '
        Me.cmbOperacaoPropria.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbOperacaoPropria.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbOperacaoPropria.FormattingEnabled = True
        Me.cmbOperacaoPropria.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cmbOperacaoPropria.Location = New System.Drawing.Point(327, 142)
        Me.cmbOperacaoPropria.Name = "cmbOperacaoPropria"
        Me.cmbOperacaoPropria.Size = New System.Drawing.Size(95, 21)
        Me.cmbOperacaoPropria.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(230, 146)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(93, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Operação Própria:"
        '
        'cmbCSTNfe
        '
        Me.cmbCSTNfe.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbCSTNfe.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCSTNfe.DropDownWidth = 500
        Me.cmbCSTNfe.FormattingEnabled = True
        Me.cmbCSTNfe.Location = New System.Drawing.Point(327, 120)
        Me.cmbCSTNfe.Name = "cmbCSTNfe"
        Me.cmbCSTNfe.Size = New System.Drawing.Size(95, 21)
        Me.cmbCSTNfe.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(234, 124)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Sit Tributária Nfe:"
        '
        'cmbICMS
        '
        Me.cmbICMS.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbICMS.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbICMS.FormattingEnabled = True
        Me.cmbICMS.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cmbICMS.Location = New System.Drawing.Point(93, 164)
        Me.cmbICMS.Name = "cmbICMS"
        Me.cmbICMS.Size = New System.Drawing.Size(73, 21)
        Me.cmbICMS.TabIndex = 12
        '
        'cmbCompoemTotal
        '
        Me.cmbCompoemTotal.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbCompoemTotal.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCompoemTotal.FormattingEnabled = True
        Me.cmbCompoemTotal.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cmbCompoemTotal.Location = New System.Drawing.Point(93, 142)
        Me.cmbCompoemTotal.Name = "cmbCompoemTotal"
        Me.cmbCompoemTotal.Size = New System.Drawing.Size(73, 21)
        Me.cmbCompoemTotal.TabIndex = 10
        '
        'cmbCST
        '
        Me.cmbCST.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbCST.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCST.DropDownWidth = 500
        Me.cmbCST.FormattingEnabled = True
        Me.cmbCST.Location = New System.Drawing.Point(93, 120)
        Me.cmbCST.Name = "cmbCST"
        Me.cmbCST.Size = New System.Drawing.Size(135, 21)
        Me.cmbCST.TabIndex = 8
        '
        'cmbCFOP
        '
        Me.cmbCFOP.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbCFOP.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCFOP.FormattingEnabled = True
        Me.cmbCFOP.Location = New System.Drawing.Point(327, 98)
        Me.cmbCFOP.Name = "cmbCFOP"
        Me.cmbCFOP.Size = New System.Drawing.Size(95, 21)
        Me.cmbCFOP.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(285, 101)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "CFOP:"
        '
        'cmbRegime
        '
        Me.cmbRegime.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbRegime.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbRegime.FormattingEnabled = True
        Me.cmbRegime.Items.AddRange(New Object() {"Regime Normal", "Simples Nacional"})
        Me.cmbRegime.Location = New System.Drawing.Point(93, 98)
        Me.cmbRegime.Name = "cmbRegime"
        Me.cmbRegime.Size = New System.Drawing.Size(174, 21)
        Me.cmbRegime.TabIndex = 6
        '
        'cmbOrigem
        '
        Me.cmbOrigem.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbOrigem.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbOrigem.DropDownWidth = 739
        Me.cmbOrigem.FormattingEnabled = True
        Me.cmbOrigem.Items.AddRange(New Object() {"0 - Nacional, exceto as indicadas nos códigos 3 a 5.", "1 - Estrangeira - Importação direta, exceto a indicada no código 6.", "2 - Estrangeira - Adquirida no mercado interno, exceto a indicada no código 7.", "3 - Nacional, mercadoria ou bem com Conteúdo de Importação superior a 40%.", "4 - Nacional, cuja produção tenha sido feita em conformidade com os processos bás" & _
                    "icos de que tratam as legislações citadas nos ajustes (semicondutores).  ", "5 - Nacional, mercadoria ou bem com Conteúde de Importação inferior a 40% ", "6 - Estrangeira - Importação direta, sem similar nacional, constante em  lista da" & _
                    " CAMEX.", "7 - Estrangeira - Adquirida no mercado interno, se similar nacional, constante " & _
                    " em lista da CAMEX."})
        Me.cmbOrigem.Location = New System.Drawing.Point(93, 76)
        Me.cmbOrigem.Name = "cmbOrigem"
        Me.cmbOrigem.Size = New System.Drawing.Size(329, 21)
        Me.cmbOrigem.TabIndex = 5
        '
        'cmbNatureza
        '
        Me.cmbNatureza.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbNatureza.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbNatureza.FormattingEnabled = True
        Me.cmbNatureza.Location = New System.Drawing.Point(93, 54)
        Me.cmbNatureza.Name = "cmbNatureza"
        Me.cmbNatureza.Size = New System.Drawing.Size(329, 21)
        Me.cmbNatureza.TabIndex = 4
        '
        'cmbEstado
        '
        Me.cmbEstado.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbEstado.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbEstado.FormattingEnabled = True
        Me.cmbEstado.Items.AddRange(New Object() {""})
        Me.cmbEstado.Location = New System.Drawing.Point(93, 32)
        Me.cmbEstado.Name = "cmbEstado"
        Me.cmbEstado.Size = New System.Drawing.Size(196, 21)
        Me.cmbEstado.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkPessoaJuridica)
        Me.GroupBox1.Controls.Add(Me.chkPessoaFisica)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Red
        Me.GroupBox1.Location = New System.Drawing.Point(291, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(127, 42)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Pessoa"
        '
        'chkPessoaJuridica
        '
        Me.chkPessoaJuridica.AutoSize = True
        Me.chkPessoaJuridica.ForeColor = System.Drawing.Color.Blue
        Me.chkPessoaJuridica.Location = New System.Drawing.Point(60, 15)
        Me.chkPessoaJuridica.Name = "chkPessoaJuridica"
        Me.chkPessoaJuridica.Size = New System.Drawing.Size(62, 17)
        Me.chkPessoaJuridica.TabIndex = 3
        Me.chkPessoaJuridica.Text = "Juridica"
        Me.chkPessoaJuridica.UseVisualStyleBackColor = True
        '
        'chkPessoaFisica
        '
        Me.chkPessoaFisica.AutoSize = True
        Me.chkPessoaFisica.ForeColor = System.Drawing.Color.Blue
        Me.chkPessoaFisica.Location = New System.Drawing.Point(6, 16)
        Me.chkPessoaFisica.Name = "chkPessoaFisica"
        Me.chkPessoaFisica.Size = New System.Drawing.Size(53, 17)
        Me.chkPessoaFisica.TabIndex = 2
        Me.chkPessoaFisica.Text = "Fisica"
        Me.chkPessoaFisica.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(6, 168)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "ICMS:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(6, 146)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Compoe Total:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(6, 124)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Sit. Tributária:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(6, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Regime:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(6, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Origem:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(6, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Natureza:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(6, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Estado:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.txtPISDescricao)
        Me.GroupBox2.Controls.Add(Me.cmbPISCST)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Red
        Me.GroupBox2.Location = New System.Drawing.Point(8, 218)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(423, 111)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "PIS"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(10, 57)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 13)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Descrição:"
        '
        'txtPISDescricao
        '
        Me.txtPISDescricao.Location = New System.Drawing.Point(114, 57)
        Me.txtPISDescricao.Multiline = True
        Me.txtPISDescricao.Name = "txtPISDescricao"
        Me.txtPISDescricao.Size = New System.Drawing.Size(303, 47)
        Me.txtPISDescricao.TabIndex = 14
        '
        'cmbPISCST
        '
        Me.cmbPISCST.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbPISCST.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPISCST.FormattingEnabled = True
        Me.cmbPISCST.Location = New System.Drawing.Point(114, 25)
        Me.cmbPISCST.Name = "cmbPISCST"
        Me.cmbPISCST.Size = New System.Drawing.Size(303, 21)
        Me.cmbPISCST.TabIndex = 13
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(10, 29)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(99, 13)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Situação Tributária:"
        '
        'cmbPIS
        '
        Me.cmbPIS.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbPIS.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPIS.FormattingEnabled = True
        Me.cmbPIS.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cmbPIS.Location = New System.Drawing.Point(55, 214)
        Me.cmbPIS.Name = "cmbPIS"
        Me.cmbPIS.Size = New System.Drawing.Size(73, 21)
        Me.cmbPIS.TabIndex = 12
        '
        'cmbCofins
        '
        Me.cmbCofins.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbCofins.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCofins.FormattingEnabled = True
        Me.cmbCofins.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cmbCofins.Location = New System.Drawing.Point(55, 330)
        Me.cmbCofins.Name = "cmbCofins"
        Me.cmbCofins.Size = New System.Drawing.Size(73, 21)
        Me.cmbCofins.TabIndex = 15
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.txtCofinsDescricao)
        Me.GroupBox3.Controls.Add(Me.cmbCofinsCST)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Red
        Me.GroupBox3.Location = New System.Drawing.Point(8, 335)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(423, 111)
        Me.GroupBox3.TabIndex = 22
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Cofins"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(9, 56)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 13)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "Descrição:"
        '
        'txtCofinsDescricao
        '
        Me.txtCofinsDescricao.Location = New System.Drawing.Point(112, 56)
        Me.txtCofinsDescricao.Multiline = True
        Me.txtCofinsDescricao.Name = "txtCofinsDescricao"
        Me.txtCofinsDescricao.Size = New System.Drawing.Size(303, 47)
        Me.txtCofinsDescricao.TabIndex = 17
        '
        'cmbCofinsCST
        '
        Me.cmbCofinsCST.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbCofinsCST.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCofinsCST.FormattingEnabled = True
        Me.cmbCofinsCST.Location = New System.Drawing.Point(112, 23)
        Me.cmbCofinsCST.Name = "cmbCofinsCST"
        Me.cmbCofinsCST.Size = New System.Drawing.Size(303, 21)
        Me.cmbCofinsCST.TabIndex = 16
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(9, 27)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(99, 13)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "Situação Tributária:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.txtCodigoEnquadramento)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.txtClasseEnquadramento)
        Me.GroupBox4.Controls.Add(Me.cmbIPICST)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Red
        Me.GroupBox4.Location = New System.Drawing.Point(8, 456)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(423, 93)
        Me.GroupBox4.TabIndex = 29
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "IPI"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(214, 57)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(136, 13)
        Me.Label17.TabIndex = 30
        Me.Label17.Text = "Codigo de Enquadramento:"
        '
        'txtCodigoEnquadramento
        '
        Me.txtCodigoEnquadramento.Location = New System.Drawing.Point(351, 53)
        Me.txtCodigoEnquadramento.Name = "txtCodigoEnquadramento"
        Me.txtCodigoEnquadramento.Size = New System.Drawing.Size(66, 20)
        Me.txtCodigoEnquadramento.TabIndex = 21
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(9, 57)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(134, 13)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "Classe de Enquadramento:"
        '
        'txtClasseEnquadramento
        '
        Me.txtClasseEnquadramento.Location = New System.Drawing.Point(145, 53)
        Me.txtClasseEnquadramento.Name = "txtClasseEnquadramento"
        Me.txtClasseEnquadramento.Size = New System.Drawing.Size(66, 20)
        Me.txtClasseEnquadramento.TabIndex = 20
        '
        'cmbIPICST
        '
        Me.cmbIPICST.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbIPICST.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbIPICST.FormattingEnabled = True
        Me.cmbIPICST.Location = New System.Drawing.Point(112, 23)
        Me.cmbIPICST.Name = "cmbIPICST"
        Me.cmbIPICST.Size = New System.Drawing.Size(303, 21)
        Me.cmbIPICST.TabIndex = 19
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(9, 27)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(99, 13)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "Situação Tributária:"
        '
        'cmbIPI
        '
        Me.cmbIPI.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbIPI.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbIPI.FormattingEnabled = True
        Me.cmbIPI.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cmbIPI.Location = New System.Drawing.Point(55, 452)
        Me.cmbIPI.Name = "cmbIPI"
        Me.cmbIPI.Size = New System.Drawing.Size(73, 21)
        Me.cmbIPI.TabIndex = 18
        '
        'btnSair
        '
        Me.btnSair.FlatAppearance.BorderSize = 0
        Me.btnSair.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSair.Image = CType(resources.GetObject("btnSair.Image"), System.Drawing.Image)
        Me.btnSair.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSair.Location = New System.Drawing.Point(365, 561)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(66, 63)
        Me.btnSair.TabIndex = 31
        Me.btnSair.Text = "Sair"
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'btnSalvar
        '
        Me.btnSalvar.FlatAppearance.BorderSize = 0
        Me.btnSalvar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalvar.Location = New System.Drawing.Point(8, 561)
        Me.btnSalvar.MaximumSize = New System.Drawing.Size(66, 63)
        Me.btnSalvar.MinimumSize = New System.Drawing.Size(66, 63)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(66, 63)
        Me.btnSalvar.TabIndex = 32
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'frmRegra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(439, 635)
        Me.Controls.Add(Me.cmbIPI)
        Me.Controls.Add(Me.cmbCofins)
        Me.Controls.Add(Me.cmbPIS)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.grpInformacoesRegras)
        Me.Controls.Add(Me.GroupBox3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(455, 673)
        Me.MinimumSize = New System.Drawing.Size(455, 673)
        Me.Name = "frmRegra"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = ""
        Me.Text = "Cadastro/Alteração"
        Me.grpInformacoesRegras.ResumeLayout(False)
        Me.grpInformacoesRegras.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpInformacoesRegras As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbNatureza As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEstado As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPessoaJuridica As System.Windows.Forms.CheckBox
    Friend WithEvents chkPessoaFisica As System.Windows.Forms.CheckBox
    Friend WithEvents cmbOperacaoPropria As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbCSTNfe As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbICMS As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCompoemTotal As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCST As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCFOP As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbRegime As System.Windows.Forms.ComboBox
    Friend WithEvents cmbOrigem As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtPISDescricao As System.Windows.Forms.TextBox
    Friend WithEvents cmbPISCST As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPIS As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbCofins As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtCofinsDescricao As System.Windows.Forms.TextBox
    Friend WithEvents cmbCofinsCST As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoEnquadramento As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbIPI As System.Windows.Forms.ComboBox
    Friend WithEvents txtClasseEnquadramento As System.Windows.Forms.TextBox
    Friend WithEvents cmbIPICST As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
End Class
