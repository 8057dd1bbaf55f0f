' Lets the user browse, filter and maintain tax rules stored in a Jet database chosen from
' cmbBDNfe. On load the first database is selected. That rebuilds the connection string, fills the
' filter combos with distinct values and binds the grid to all rules through RegraBLL. Each filter
' combo rebuilds a LIKE expression from all combo texts and rebinds the grid, but only while
' executaCombo is True; carregaCombos and btnLimpar turn it off while rebinding. New, edit and
' duplicate pass a mode letter to frmRegra.getInstance, with a Regra copied from the current grid
' row for edit and duplicate. Deletes go through RegraBLL and then reset the screen by clicking
' btnLimpar.
Imports System.Data.OleDb
Public Class frmCFOPxSIT
    ''' <summary>
    ''' Gate checked by every filter combo handler. While it is False, SelectedIndexChanged events
    ''' raised by data binding or clearing do not run FiltrarDgv. carregaCombos sets it back to True
    ''' when it ends, even after an error.
    ''' </summary>
    Public executaCombo As Boolean = False
    ''' <summary>
    ''' regra is filled by setRegra from the current grid row and handed to frmRegra. Callers create
    ''' a new Regra right before each setRegra call.
    ''' </summary>
    Public regraBll As New RegraBLL(), regra As Regra
    Private _frmRegra As frmRegra
    Private Sub frmCFOPxSIT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The backup and the regime lookup run before any database is chosen in cmbBDNfe below.
        regraBll.backupNfe()

        RegimeDaEmpresa = regraBll.getRegime


        ' Selecting index 0 raises cmbBDNfe_SelectedIndexChanged, which builds the connection
        ' string, loads the combos and binds the grid. This relies on the combo starting with no
        ' selection and holding at least one item.
        cmbBDNfe.SelectedIndex = 0
    End Sub


    ''' <summary>
    ''' Copies the current grid row into regra by column position. The columns returned by
    ''' getAllRegras and filtrarRegra must therefore keep these indexes (0 to 22; 9, 10 and 13 to 15
    ''' are not read). regra must already exist and CurrentRow must not be Nothing.
    ''' </summary>
    Public Sub setRegra()
        regra.Estado = dgvRegras.CurrentRow.Cells.Item(0).Value
        regra.Pessoa = dgvRegras.CurrentRow.Cells.Item(1).Value
        regra.SitTributaria = dgvRegras.CurrentRow.Cells.Item(2).Value
        regra.SitTributariaNfe = dgvRegras.CurrentRow.Cells.Item(3).Value
        regra.Cfop = dgvRegras.CurrentRow.Cells.Item(4).Value
        regra.Natureza = dgvRegras.CurrentRow.Cells.Item(5).Value
        regra.CompoeTotal = dgvRegras.CurrentRow.Cells.Item(6).Value
        regra.PermiteIcms = dgvRegras.CurrentRow.Cells.Item(7).Value
        regra.OperacaoPropria = dgvRegras.CurrentRow.Cells.Item(8).Value
        regra.Pis = dgvRegras.CurrentRow.Cells.Item(11).Value
        regra.Cofins = dgvRegras.CurrentRow.Cells.Item(12).Value
        regra.TipoPis = dgvRegras.CurrentRow.Cells.Item(16).Value
        regra.TipoCofins = dgvRegras.CurrentRow.Cells.Item(17).Value
        ' The three IPI columns may hold DBNull. A single space is stored in their place so these
        ' properties never receive DBNull.
        If Not IsDBNull(dgvRegras.CurrentRow.Cells.Item(18).Value) Then
            regra.SitTribIpi = dgvRegras.CurrentRow.Cells.Item(18).Value
        Else
            regra.SitTribIpi = " "
        End If
        If Not IsDBNull(dgvRegras.CurrentRow.Cells.Item(19).Value) Then
            regra.ClasseEnqIpi = dgvRegras.CurrentRow.Cells.Item(19).Value
        Else
            regra.ClasseEnqIpi = " "
        End If
        If Not IsDBNull(dgvRegras.CurrentRow.Cells.Item(20).Value) Then
            regra.CodEnqIpi = dgvRegras.CurrentRow.Cells.Item(20).Value
        Else
            regra.CodEnqIpi = " "
        End If
        regra.Regime = dgvRegras.CurrentRow.Cells.Item(21).Value
        regra.CodigoNFE = dgvRegras.CurrentRow.Cells.Item(22).Value


    End Sub


    Public Sub atualizaDgv()
        ' Setting DataSource to Nothing first forces a full rebind even when the new table has the
        ' same shape. colorirGrid then runs on the fresh rows.
        dgvRegras.DataSource = Nothing
        dgvRegras.DataSource = regraBll.getAllRegras
        colorirGrid(dgvRegras)


    End Sub
    ''' <summary>
    ''' Binds all five combos to one rule table that is not made distinct, so each value appears
    ''' once per rule. Because they share one data source on the form, the combos also share one
    ''' current position.
    ''' </summary>
    Public Sub aarregaCombos()
        Dim nomeTabelas As DataTable = regraBll.getAllRegras

        ''Carrega Todos os Combos

        Me.cmbCFOP.ValueMember = "Cfop"
        Me.cmbCFOP.DisplayMember = "Cfop"
        Me.cmbCFOP.DataSource = nomeTabelas
        Me.cmbCFOP.Items.Add("")
        Me.cmbCFOP.SelectedIndex = -1

        Me.cmbCST.ValueMember = "SitTributaria"
        Me.cmbCST.DisplayMember = "SitTributaria"
        Me.cmbCST.DataSource = nomeTabelas
        Me.cmbCST.SelectedIndex = -1

        Me.cmbCSTNFe.ValueMember = "SitTributariaNfe"
        Me.cmbCSTNFe.DisplayMember = "SitTributariaNfe"
        Me.cmbCSTNFe.DataSource = nomeTabelas
        Me.cmbCSTNFe.SelectedIndex = -1

        Me.cmbEstado.ValueMember = "Estado"
        Me.cmbEstado.DisplayMember = "Estado"
        Me.cmbEstado.DataSource = nomeTabelas
        Me.cmbEstado.SelectedIndex = -1

        Me.cmbNatureza.ValueMember = "Natureza"
        Me.cmbNatureza.DisplayMember = "Natureza"
        Me.cmbNatureza.DataSource = nomeTabelas
        Me.cmbNatureza.SelectedIndex = -1

    End Sub

    Public Sub carregaCombos()


        ' Turned off first so the SelectedIndexChanged events raised while each combo is rebound
        ' do not filter the grid against half-loaded combos.
        executaCombo = False
        Try
            'Carrega Todos os Combos
            Dim ConexaoNfe As New OleDbConnection(ConnectionStringNFe)
            ' Values come from the SitTributaria table of whichever database ConnectionStringNFe
            ' currently points to.
            sql = "select distinct Cfop from SitTributaria "
            da = New OleDbDataAdapter(sql, ConexaoNfe)
            ' Each query fills its own DataTable, so every combo has a separate data source and
            ' picking a value in one does not move the others. Fill opens and closes the
            ' connection for each query.
            Dim dt As New DataTable
            da.Fill(dt)

            Me.cmbCFOP.ValueMember = "Cfop"
            Me.cmbCFOP.DisplayMember = "Cfop"
            Me.cmbCFOP.DataSource = dt
            ' Binding selects the first row. Clearing the text keeps that value from becoming a
            ' filter, and clearing the selection lets a user pick it.
            Me.cmbCFOP.Text = ""
            Me.cmbCFOP.SelectedIndex = -1


            sql = "select distinct SitTributaria from SitTributaria"
            da = New OleDbDataAdapter(sql, ConexaoNfe)
            dt = New DataTable
            da.Fill(dt)

            Me.cmbCST.ValueMember = "SitTributaria"
            Me.cmbCST.DisplayMember = "SitTributaria"
            Me.cmbCST.DataSource = dt
            Me.cmbCST.Text = ""
            Me.cmbCST.SelectedIndex = -1


            sql = "select distinct SitTributariaNfe from SitTributaria"
            da = New OleDbDataAdapter(sql, ConexaoNfe)
            dt = New DataTable
            da.Fill(dt)

            Me.cmbCSTNFe.ValueMember = "SitTributariaNfe"
            Me.cmbCSTNFe.DisplayMember = "SitTributariaNfe"
            Me.cmbCSTNFe.DataSource = dt
            Me.cmbCSTNFe.Text = ""
            Me.cmbCSTNFe.SelectedIndex = -1


            sql = "SELECT distinct Estado FROM SitTributaria"
            da = New OleDbDataAdapter(sql, ConexaoNfe)
            dt = New DataTable
            da.Fill(dt)

            Me.cmbEstado.ValueMember = "Estado"
            Me.cmbEstado.DisplayMember = "Estado"
            Me.cmbEstado.DataSource = dt
            Me.cmbEstado.Text = ""
            Me.cmbEstado.SelectedIndex = -1


            sql = "SELECT distinct Natureza FROM SitTributaria"
            da = New OleDbDataAdapter(sql, ConexaoNfe)
            dt = New DataTable
            da.Fill(dt)

            Me.cmbNatureza.ValueMember = "Natureza"
            Me.cmbNatureza.DisplayMember = "Natureza"
            Me.cmbNatureza.DataSource = dt
            Me.cmbNatureza.Text = ""
            Me.cmbNatureza.SelectedIndex = -1

        Catch ex As Exception
            ' On failure, the combos not yet reached keep their previous contents, and execution
            ' falls through to re-enable filtering.
            MsgBox("Erro ao Carregar Combos" & ex.Message, MsgBoxStyle.Critical, "Garmevio!")

        End Try
        executaCombo = True
    End Sub

    Private Sub btnProcurar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcurar.Click
        FiltrarDgv()
    End Sub

    ''' <summary>
    ''' Builds one LIKE test per combo, joined by and. An empty combo becomes '%' so its test
    ''' accepts any value, and single quotes in typed text are doubled so they stay inside the
    ''' literal. Example: CFOP 5102, Pessoa Fisica, Operação Própria Sim and the rest empty give
    ''' Cfop like '5102' and Natureza like '%' and Pessoa like 'F' and … [Sit Tributaria] like '%'
    ''' and [Operacao Propria] &lt;&gt; 0.
    ''' </summary>
    Public Function montaFiltro() As String

        Dim cfop, sitTributaria, sitTributariaNfe, estado, natureza, pessoa, opProp As String

        'Monta Filtro do Cfop
        If Not cmbCFOP.Text = "" Then
            cfop = "'" & cmbCFOP.Text.Replace("'", "''") & "'"
        Else
            cfop = "'%'"
        End If

        'Monta Filtro do Cst
        If Not cmbCST.Text = "" Then
            sitTributaria = "'" & cmbCST.Text.Replace("'", "''") & "'"
        Else
            sitTributaria = "'%'"
        End If

        'Monta Filtro do Cst Nfe
        If Not cmbCSTNFe.Text = "" Then
            sitTributariaNfe = "'" & cmbCSTNFe.Text.Replace("'", "''") & "'"
        Else
            sitTributariaNfe = "'%'"
        End If

        'Monta Filtro do Estado
        If Not cmbEstado.Text = "" Then
            estado = "'" & cmbEstado.Text.Replace("'", "''") & "'"
        Else
            estado = "'%'"
        End If

        'Monta Filtro do Natureza
        If Not cmbNatureza.Text = "" Then
            natureza = "'" & cmbNatureza.Text.Replace("'", "''") & "'"
        Else
            natureza = "'%'"
        End If

        ' Any non-empty text other than Fisica maps to J.
        If Not cmbPessoa.Text = "" Then
            If cmbPessoa.Text = "Fisica" Then
                pessoa = "'F'"
            Else
                pessoa = "'J'"
            End If
        Else
            pessoa = "'%'"
        End If

        'Monta Filtro Operação Propria
        If Not cmbOpProp.Text = "" Then
            ' Sim keeps rows whose flag is non-zero. Any other text keeps rows where it is zero,
            ' and an empty combo adds no clause at all.
            If cmbOpProp.Text = "Sim" Then
                opProp = " and [Operacao Propria] <> 0"
            Else
                opProp = " and [Operacao Propria] = 0"
            End If

        Else
            opProp = ""
        End If

        ' Monta Filtro Total
        Return "Cfop like " & cfop & " and Natureza like " & natureza & " and Pessoa like " & pessoa & " and Estado like " & estado & " and [Sit Tributaria Nfe] like " & sitTributariaNfe & " and [Sit Tributaria] like " & sitTributaria & opProp

    End Function

    Public Sub FiltrarDgv()
        dgvRegras.DataSource = Nothing
        ' The filter string is passed unchanged to filtrarRegra. The grid is then rebound and
        ' recolored the same way as in atualizaDgv.
        dgvRegras.DataSource = regraBll.filtrarRegra(montaFiltro)
        colorirGrid(dgvRegras)


    End Sub

    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click
        ' Mode N opens frmRegra with no rule. Edit and duplicate pass E and D together with a rule
        ' copied from the grid.
        frmRegra.getInstance("N", Nothing)


    End Sub

    Private Sub btnEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditar.Click
        ' existe stays False when no row is selected, which shows the warning instead of opening
        ' the editor.
        Dim existe As Boolean
        ' setRegra reads CurrentRow, so a selected row becomes current when the current row is not
        ' selected.
        For Each row As DataGridViewRow In dgvRegras.Rows
            If row.Selected = True Then
                existe = True
                If Not dgvRegras.CurrentRow.Selected Then dgvRegras.CurrentCell = row.Cells(0)
                Exit For
            End If
        Next
        If existe = True Then
            regra = New Regra
            setRegra()
            frmRegra.getInstance("E", regra)

        Else
            MsgBox("Por Favor Selecione Uma Regra!", MsgBoxStyle.Information, "Garmevio !")
        End If


    End Sub

    Private Sub cmbCFOP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCFOP.SelectedIndexChanged
        ' Filters only while executaCombo is True. The same gate guards each filter combo handler
        ' below.
        If executaCombo = True Then
            FiltrarDgv()
        End If
    End Sub

    Private Sub cmbCST_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCST.SelectedIndexChanged
        If executaCombo = True Then
            FiltrarDgv()
        End If
    End Sub

    Private Sub cmbCSTNFe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCSTNFe.SelectedIndexChanged
        If executaCombo = True Then
            FiltrarDgv()
        End If
    End Sub

    Private Sub cmbEstado_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEstado.SelectedIndexChanged
        If executaCombo = True Then
            FiltrarDgv()
        End If
    End Sub

    Private Sub cmbPessoa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPessoa.SelectedIndexChanged
        If executaCombo = True Then
            FiltrarDgv()
        End If
    End Sub

    Private Sub cmbNatureza_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNatureza.SelectedIndexChanged
        If executaCombo = True Then
            FiltrarDgv()
        End If
    End Sub

    Private Sub cmbOpProp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOpProp.SelectedIndexChanged
        If executaCombo = True Then
            FiltrarDgv()
        End If
    End Sub

    Private Sub dgvRegras_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRegras.CellDoubleClick
        ' Works from CurrentRow rather than the clicked cell's row index. The check keeps setRegra
        ' from reading a missing row.
        If dgvRegras.CurrentRow IsNot Nothing AndAlso Not dgvRegras.CurrentRow.Index < 0 Then
            regra = New Regra
            setRegra()
            frmRegra.getInstance("E", regra)
        End If
    End Sub

    Private Sub btnLimpar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpar.Click

        ' Filtering is suspended so that limpaTela clearing the combos does not run a query for
        ' each change.
        executaCombo = False
        limpaTela(Me)
        Me.dgvRegras.DataSource = regraBll.getAllRegras
        ' carregaCombos re-enables executaCombo itself, and the next line sets it again.
        carregaCombos()
        executaCombo = True
    End Sub


    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        eventoDelete()
    End Sub

    Private Sub cmbBDNfe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBDNfe.SelectedIndexChanged
        ' An empty text keeps the current connection string.
        If Not cmbBDNfe.Text = "" Then
            ' The file path is App_Path() followed directly by the combo text and .mdb, with no
            ' separator added, so choosing Loja gives App_Path() & "Loja.mdb". The combos are
            ' reloaded before the grid, so both come from the newly chosen file.
            ConnectionStringNFe = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & App_Path() & cmbBDNfe.Text & ".mdb;User Id=admin;Password=;"
            carregaCombos()
            atualizaDgv()
        End If
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub btnDuplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDuplicar.Click
        ' Uses the same selection rule as btnEditar_Click; the chosen row is copied and opened
        ' with mode D.
        Dim existe As Boolean
        For Each row As DataGridViewRow In dgvRegras.Rows
            If row.Selected = True Then
                existe = True
                If Not dgvRegras.CurrentRow.Selected Then dgvRegras.CurrentCell = row.Cells(0)
                Exit For
            End If
        Next
        If existe = True Then
            regra = New Regra
            setRegra()
            frmRegra.getInstance("D", regra)

        Else
            MsgBox("Por Favor Selecione Uma Regra!", MsgBoxStyle.Information, "Garmevio !")
        End If
    End Sub


    ''' <summary>
    ''' Codes are collected from every selected row. With more than one, the whole list is deleted
    ''' after a confirmation that shows the count. With exactly one, that row's code is deleted,
    ''' even when another row is current.
    ''' </summary>
    Public Sub eventoDelete()
        Dim existe As Boolean
        Dim codigos As New List(Of Integer)
        For Each row As DataGridViewRow In dgvRegras.Rows
            If row.Selected = True Then
                existe = True
                ' Codes are read by the column name CodigoNFE rather than by position as in
                ' setRegra, and are converted to Integer as they are added.
                codigos.Add(row.Cells("CodigoNFE").Value)
            End If
        Next
        If existe = True Then
            If codigos.Count > 1 Then
                Dim deletaMuitos As Boolean = MsgBox("Serão Deletadas " & codigos.Count & " Regras Deseja Continuar?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Garmevio !") = MsgBoxResult.Yes
                If deletaMuitos = True Then
                    Me.Cursor = Cursors.WaitCursor

                    regraBll.deletaVariasRegras(codigos)
                    ' Blocks the UI thread for 1.5 seconds. PerformClick on btnLimpar then clears
                    ' the filters, reloads the combos and shows all rules.
                    System.Threading.Thread.Sleep(1500)
                    btnLimpar.PerformClick()
                    Me.Cursor = Cursors.Default

                End If

            Else
                Dim deletaUm As Boolean = MsgBox("Deseja Deletar Esta Regra?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Garmevio !") = MsgBoxResult.Yes
                If deletaUm = True Then

                    regra = New Regra
                    setRegra()
                    Me.Cursor = Cursors.WaitCursor
                    regraBll.deleteRegra(codigos(0))
                    ' Same pause and reset as the multi-row branch, applied after a single delete.
                    System.Threading.Thread.Sleep(1500)
                    btnLimpar.PerformClick()
                    Me.Cursor = Cursors.Default

                End If
            End If


        Else
            MsgBox("Por Favor Selecione Uma Regra!", MsgBoxStyle.Information, "Garmevio !")
        End If

    End Sub

    Private Sub dgvRegras_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvRegras.KeyDown
        ' Only the Delete key is handled. It goes through the same selection and confirmation path
        ' as btnExcluir.
        Select Case e.KeyCode

            Case Keys.Delete
                eventoDelete()
        End Select
    End Sub
End Class
