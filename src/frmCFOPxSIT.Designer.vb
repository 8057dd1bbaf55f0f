<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCFOPxSIT
    Inherits Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: O procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCFOPxSIT))
        Me.Label1 = New System.Windows.Forms.Label
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.gprFiltros = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbBDNfe = New System.Windows.Forms.ComboBox
        Me.btnProcurar = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmbOpProp = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbPessoa = New System.Windows.Forms.ComboBox
        Me.btnLimpar = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbNatureza = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbEstado = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbCSTNFe = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbCST = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbCFOP = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.dgvRegras = New System.Windows.Forms.DataGridView
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnExcluir = New System.Windows.Forms.Button
        Me.btnNovo = New System.Windows.Forms.Button
        Me.btnEditar = New System.Windows.Forms.Button
        Me.btnSair = New System.Windows.Forms.Button
        Me.btnDuplicar = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.gprFiltros.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvRegras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label1.Location = New System.Drawing.Point(285, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(351, 55)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Regras de NFe"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(920, 701)
        Me.ShapeContainer1.TabIndex = 1
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineShape1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 0
        Me.LineShape1.X2 = 919
        Me.LineShape1.Y1 = 66
        Me.LineShape1.Y2 = 66
        '
        'gprFiltros
        '
        Me.gprFiltros.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gprFiltros.Controls.Add(Me.Label7)
        Me.gprFiltros.Controls.Add(Me.cmbBDNfe)
        Me.gprFiltros.Controls.Add(Me.btnProcurar)
        Me.gprFiltros.Controls.Add(Me.Label10)
        Me.gprFiltros.Controls.Add(Me.cmbOpProp)
        Me.gprFiltros.Controls.Add(Me.Label9)
        Me.gprFiltros.Controls.Add(Me.cmbPessoa)
        Me.gprFiltros.Controls.Add(Me.btnLimpar)
        Me.gprFiltros.Controls.Add(Me.Label6)
        Me.gprFiltros.Controls.Add(Me.cmbNatureza)
        Me.gprFiltros.Controls.Add(Me.Label5)
        Me.gprFiltros.Controls.Add(Me.cmbEstado)
        Me.gprFiltros.Controls.Add(Me.Label4)
        Me.gprFiltros.Controls.Add(Me.cmbCSTNFe)
        Me.gprFiltros.Controls.Add(Me.Label3)
        Me.gprFiltros.Controls.Add(Me.cmbCST)
        Me.gprFiltros.Controls.Add(Me.Label2)
        Me.gprFiltros.Controls.Add(Me.cmbCFOP)
        Me.gprFiltros.ForeColor = System.Drawing.Color.Red
        Me.gprFiltros.Location = New System.Drawing.Point(8, 77)
        Me.gprFiltros.Name = "gprFiltros"
        Me.gprFiltros.Size = New System.Drawing.Size(894, 106)
        Me.gprFiltros.TabIndex = 2
        Me.gprFiltros.TabStop = False
        Me.gprFiltros.Text = "Filtros"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label7.Location = New System.Drawing.Point(142, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(25, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "BD:"
        '
        'cmbBDNfe
        '
        Me.cmbBDNfe.FormattingEnabled = True
        Me.cmbBDNfe.Items.AddRange(New Object() {"Nfe01", "Nfe02"})
        Me.cmbBDNfe.Location = New System.Drawing.Point(142, 72)
        Me.cmbBDNfe.Name = "cmbBDNfe"
        Me.cmbBDNfe.Size = New System.Drawing.Size(60, 21)
        Me.cmbBDNfe.TabIndex = 16
        '
        'btnProcurar
        '
        Me.btnProcurar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProcurar.FlatAppearance.BorderColor = System.Drawing.Color.RoyalBlue
        Me.btnProcurar.FlatAppearance.BorderSize = 0
        Me.btnProcurar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnProcurar.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnProcurar.Image = My.Resources.Resources.luupa
        Me.btnProcurar.Location = New System.Drawing.Point(805, 23)
        Me.btnProcurar.Name = "btnProcurar"
        Me.btnProcurar.Size = New System.Drawing.Size(37, 34)
        Me.btnProcurar.TabIndex = 10
        Me.btnProcurar.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label10.Location = New System.Drawing.Point(9, 59)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(93, 13)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Operação Propria:"
        '
        'cmbOpProp
        '
        Me.cmbOpProp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbOpProp.FormattingEnabled = True
        Me.cmbOpProp.Items.AddRange(New Object() {"Sim", "Nao"})
        Me.cmbOpProp.Location = New System.Drawing.Point(9, 72)
        Me.cmbOpProp.Name = "cmbOpProp"
        Me.cmbOpProp.Size = New System.Drawing.Size(114, 21)
        Me.cmbOpProp.TabIndex = 14
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label9.Location = New System.Drawing.Point(676, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(45, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Pessoa:"
        '
        'cmbPessoa
        '
        Me.cmbPessoa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPessoa.FormattingEnabled = True
        Me.cmbPessoa.Items.AddRange(New Object() {"Fisica", "Juridica"})
        Me.cmbPessoa.Location = New System.Drawing.Point(676, 30)
        Me.cmbPessoa.Name = "cmbPessoa"
        Me.cmbPessoa.Size = New System.Drawing.Size(114, 21)
        Me.cmbPessoa.TabIndex = 12
        '
        'btnLimpar
        '
        Me.btnLimpar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLimpar.FlatAppearance.BorderColor = System.Drawing.Color.RoyalBlue
        Me.btnLimpar.FlatAppearance.BorderSize = 0
        Me.btnLimpar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLimpar.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnLimpar.Image = My.Resources.Resources.Limpar
        Me.btnLimpar.Location = New System.Drawing.Point(842, 23)
        Me.btnLimpar.Name = "btnLimpar"
        Me.btnLimpar.Size = New System.Drawing.Size(37, 34)
        Me.btnLimpar.TabIndex = 11
        Me.btnLimpar.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label6.Location = New System.Drawing.Point(470, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Natureza:"
        '
        'cmbNatureza
        '
        Me.cmbNatureza.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbNatureza.FormattingEnabled = True
        Me.cmbNatureza.Location = New System.Drawing.Point(470, 30)
        Me.cmbNatureza.Name = "cmbNatureza"
        Me.cmbNatureza.Size = New System.Drawing.Size(202, 21)
        Me.cmbNatureza.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label5.Location = New System.Drawing.Point(402, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Estado:"
        '
        'cmbEstado
        '
        Me.cmbEstado.FormattingEnabled = True
        Me.cmbEstado.Location = New System.Drawing.Point(402, 30)
        Me.cmbEstado.Name = "cmbEstado"
        Me.cmbEstado.Size = New System.Drawing.Size(60, 21)
        Me.cmbEstado.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label4.Location = New System.Drawing.Point(246, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "CST NFe:"
        '
        'cmbCSTNFe
        '
        Me.cmbCSTNFe.FormattingEnabled = True
        Me.cmbCSTNFe.Location = New System.Drawing.Point(246, 30)
        Me.cmbCSTNFe.Name = "cmbCSTNFe"
        Me.cmbCSTNFe.Size = New System.Drawing.Size(148, 21)
        Me.cmbCSTNFe.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label3.Location = New System.Drawing.Point(65, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "CST:"
        '
        'cmbCST
        '
        Me.cmbCST.FormattingEnabled = True
        Me.cmbCST.Location = New System.Drawing.Point(65, 30)
        Me.cmbCST.Name = "cmbCST"
        Me.cmbCST.Size = New System.Drawing.Size(173, 21)
        Me.cmbCST.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label2.Location = New System.Drawing.Point(9, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "CFOP:"
        '
        'cmbCFOP
        '
        Me.cmbCFOP.FormattingEnabled = True
        Me.cmbCFOP.Items.AddRange(New Object() {""})
        Me.cmbCFOP.Location = New System.Drawing.Point(9, 30)
        Me.cmbCFOP.Name = "cmbCFOP"
        Me.cmbCFOP.Size = New System.Drawing.Size(50, 21)
        Me.cmbCFOP.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.dgvRegras)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Red
        Me.GroupBox1.Location = New System.Drawing.Point(7, 190)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(906, 437)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Regras"
        '
        'dgvRegras
        '
        Me.dgvRegras.AllowUserToAddRows = False
        Me.dgvRegras.AllowUserToDeleteRows = False
        Me.dgvRegras.AllowUserToResizeRows = False
        Me.dgvRegras.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvRegras.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRegras.Location = New System.Drawing.Point(7, 16)
        Me.dgvRegras.Name = "dgvRegras"
        Me.dgvRegras.ReadOnly = True
        Me.dgvRegras.RowHeadersVisible = False
        Me.dgvRegras.Size = New System.Drawing.Size(892, 411)
        Me.dgvRegras.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label8.Location = New System.Drawing.Point(766, 115)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(0, 24)
        Me.Label8.TabIndex = 6
        '
        'btnExcluir
        '
        Me.btnExcluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExcluir.FlatAppearance.BorderColor = System.Drawing.Color.RoyalBlue
        Me.btnExcluir.FlatAppearance.BorderSize = 0
        Me.btnExcluir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExcluir.Image = My.Resources.Resources.lixeira
        Me.btnExcluir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnExcluir.Location = New System.Drawing.Point(177, 640)
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.Size = New System.Drawing.Size(55, 56)
        Me.btnExcluir.TabIndex = 8
        Me.btnExcluir.Text = "Excluir"
        Me.btnExcluir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnExcluir.UseVisualStyleBackColor = True
        '
        'btnNovo
        '
        Me.btnNovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNovo.FlatAppearance.BorderColor = System.Drawing.Color.RoyalBlue
        Me.btnNovo.FlatAppearance.BorderSize = 0
        Me.btnNovo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNovo.Image = My.Resources.Resources.Novo__1_
        Me.btnNovo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNovo.Location = New System.Drawing.Point(12, 640)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Size = New System.Drawing.Size(55, 56)
        Me.btnNovo.TabIndex = 7
        Me.btnNovo.Text = "Novo"
        Me.btnNovo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNovo.UseVisualStyleBackColor = True
        '
        'btnEditar
        '
        Me.btnEditar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEditar.FlatAppearance.BorderColor = System.Drawing.Color.RoyalBlue
        Me.btnEditar.FlatAppearance.BorderSize = 0
        Me.btnEditar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEditar.Image = CType(resources.GetObject("btnEditar.Image"), System.Drawing.Image)
        Me.btnEditar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEditar.Location = New System.Drawing.Point(67, 640)
        Me.btnEditar.Name = "btnEditar"
        Me.btnEditar.Size = New System.Drawing.Size(55, 56)
        Me.btnEditar.TabIndex = 10
        Me.btnEditar.Text = "Editar"
        Me.btnEditar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEditar.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSair.FlatAppearance.BorderColor = System.Drawing.Color.RoyalBlue
        Me.btnSair.FlatAppearance.BorderSize = 0
        Me.btnSair.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSair.Image = My.Resources.Resources.Sair__1_
        Me.btnSair.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSair.Location = New System.Drawing.Point(851, 640)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(55, 56)
        Me.btnSair.TabIndex = 11
        Me.btnSair.Text = "Sair"
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'btnDuplicar
        '
        Me.btnDuplicar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDuplicar.FlatAppearance.BorderColor = System.Drawing.Color.RoyalBlue
        Me.btnDuplicar.FlatAppearance.BorderSize = 0
        Me.btnDuplicar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDuplicar.Image = CType(resources.GetObject("btnDuplicar.Image"), System.Drawing.Image)
        Me.btnDuplicar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDuplicar.Location = New System.Drawing.Point(122, 640)
        Me.btnDuplicar.Name = "btnDuplicar"
        Me.btnDuplicar.Size = New System.Drawing.Size(55, 56)
        Me.btnDuplicar.TabIndex = 12
        Me.btnDuplicar.Text = "Duplicar"
        Me.btnDuplicar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDuplicar.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(17, 621)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(221, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Para Excluir Selecione a Regra e Aperte DEL"
        '
        'frmCFOPxSIT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FloralWhite
        Me.ClientSize = New System.Drawing.Size(920, 701)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnDuplicar)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.btnEditar)
        Me.Controls.Add(Me.btnExcluir)
        Me.Controls.Add(Me.btnNovo)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.gprFiltros)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCFOPxSIT"
        Me.Text = "Regras de NFe"
        Me.gprFiltros.ResumeLayout(False)
        Me.gprFiltros.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvRegras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents gprFiltros As System.Windows.Forms.GroupBox
    Friend WithEvents btnProcurar As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbNatureza As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbEstado As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbCSTNFe As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbCST As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbCFOP As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnLimpar As System.Windows.Forms.Button
    Friend WithEvents dgvRegras As System.Windows.Forms.DataGridView
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents btnExcluir As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbPessoa As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbOpProp As System.Windows.Forms.ComboBox
    Friend WithEvents btnEditar As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbBDNfe As System.Windows.Forms.ComboBox
    Friend WithEvents btnDuplicar As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label

End Class
