''' <summary>
''' Calls two shared helpers directly on hand-built controls, with no database or running program.
''' limpaTela must empty text boxes, check boxes and combos nested in a GroupBox or a TabPage. It
''' keeps the control named cmbBDNfe at index 1 and leaves the text box inside the Panel as it was.
''' colorirGrid, on a 23-column grid, must hide exactly columns 9, 10, 13, 14 and 15 and switch to
''' full-row selection.
''' </summary>
Public Class ModuloTests

    <Fact>
    Public Sub LimpaTelaClearsEveryFilterButTheDatabaseChoice()
        Dim tela As New Form
        Dim grupo As New GroupBox
        Dim cmbBDNfe As New ComboBox With {.Name = "cmbBDNfe"}
        Dim cmbCFOP As New ComboBox
        Dim txt As New TextBox With {.Text = "x"}
        Dim chk As New CheckBox With {.Checked = True}
        Dim painel As New Panel
        Dim txtNoPainel As New TextBox With {.Text = "fica"}
        Dim abas As New TabControl
        Dim aba As New TabPage
        Dim txtNaAba As New TextBox With {.Text = "x"}
        cmbBDNfe.Items.AddRange({"Nfe01", "Nfe02"})
        cmbCFOP.Items.AddRange({"5102", "6102"})
        cmbBDNfe.SelectedIndex = 1
        cmbCFOP.SelectedIndex = 0
        grupo.Controls.AddRange({cmbBDNfe, cmbCFOP})
        painel.Controls.Add(txtNoPainel)
        aba.Controls.Add(txtNaAba)
        abas.TabPages.Add(aba)
        tela.Controls.AddRange({grupo, txt, chk, painel, abas})

        limpaTela(tela)

        Assert.Equal(1, cmbBDNfe.SelectedIndex)
        Assert.Equal(-1, cmbCFOP.SelectedIndex)
        Assert.Equal("", txt.Text)
        Assert.False(chk.Checked)
        Assert.Equal("fica", txtNoPainel.Text)
        Assert.Equal("", txtNaAba.Text)
    End Sub

    <Fact>
    Public Sub ColorirGridHidesTheInternalColumns()
        Dim grade As New DataGridView
        For i = 0 To 22
            grade.Columns.Add("c" & i, "c" & i)
        Next

        colorirGrid(grade)

        Dim escondidas As New List(Of Integer)
        For Each coluna As DataGridViewColumn In grade.Columns
            If Not coluna.Visible Then escondidas.Add(coluna.Index)
        Next
        Assert.Equal({9, 10, 13, 14, 15}, escondidas)
        Assert.Equal(DataGridViewSelectionMode.FullRowSelect, grade.SelectionMode)
    End Sub

End Class
