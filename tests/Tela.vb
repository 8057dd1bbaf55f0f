Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test's steps as the program runs them: on one UI thread, beside databases made anew
''' from the shipped schema, answering every message box the code shows and keeping its text.
''' </summary>
Friend Class Tela
    Public ReadOnly Mensagens As New List(Of String)
    Public Resposta As DialogResult = DialogResult.OK
    Private WithEvents relogio As New System.Windows.Forms.Timer With {.Interval = 50, .Enabled = True}

    Public Shared Sub Roda(ByVal passos As Action(Of Tela))
        For Each banco In {"Empresa", "Emp01", "nfe01", "nfe02"}
            Dim arquivo As String = App_Path() & banco & ".mdb"
            File.Delete(arquivo)
            Dim schema As String = If(banco.StartsWith("nfe"), "Nfe", banco)
            Executa(banco, File.ReadAllText(App_Path() & "Database/" & schema & ".sql"))
        Next
        Dim erro As Exception = Nothing
        Dim fio As New Thread(Sub()
                                  Dim tela As New Tela
                                  Try
                                      passos(tela)
                                  Catch ex As Exception
                                      erro = ex
                                  Finally
                                      tela.relogio.Dispose()
                                      For Each aberta In Application.OpenForms.Cast(Of Form).ToList()
                                          aberta.Close()
                                      Next
                                  End Try
                              End Sub)
        fio.SetApartmentState(ApartmentState.STA)
        fio.Start()
        fio.Join()
        If erro IsNot Nothing Then Throw New Exception(erro.ToString(), erro)
    End Sub

    Private Sub relogio_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles relogio.Tick
        For Each caixa In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
            Mensagens.Add(CStr(caixa.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(caixa)))
            caixa.DialogResult = Resposta
            caixa.Close()
        Next
    End Sub

    ''' <summary>Runs SQL on one of the database files beside the program, values as parameters.</summary>
    Public Shared Function Executa(ByVal banco As String, ByVal sql As String, ByVal ParamArray valores() As Object) As DataTable
        Dim linhas As New DataTable
        Using con As New SqliteConnection("Data Source=" & App_Path() & banco & ".mdb")
            Using cmd As New SqliteCommand(sql, con)
                For Each valor In valores
                    cmd.Parameters.Add(New SqliteParameter With {.Value = valor})
                Next
                con.Open()
                linhas.Load(cmd.ExecuteReader())
            End Using
        End Using
        Return linhas
    End Function

    ''' <summary>Adds a rule straight to the file, with the columns the filters and the forms read.</summary>
    Public Shared Sub Regra(ByVal banco As String, ByVal codigo As Integer, ByVal estado As String, ByVal pessoa As String, ByVal cfop As String,
                            ByVal natureza As String, Optional ByVal cst As String = "000", Optional ByVal operacaoPropria As Integer = 0)
        Executa(banco, "INSERT INTO SitTributaria VALUES (?, ?, ?, ?, ?, 'S', -1, ?, '', '', 'N', 'N', '', '', '', ?, ?, '', '', '', '', '', 'Regime Normal')",
                codigo, estado, cst, cst, cfop, operacaoPropria, natureza, pessoa)
    End Sub

    ''' <summary>How many handles this process holds open on one of the database files.</summary>
    Public Shared Function Abertos(ByVal banco As String) As Integer
        Return Directory.GetFiles("/proc/self/fd").Select(Function(fd) New Mono.Unix.UnixSymbolicLinkInfo(fd)) _
            .Count(Function(fd) fd.Exists AndAlso fd.ContentsPath.EndsWith("/" & banco & ".mdb", StringComparison.OrdinalIgnoreCase))
    End Function

    Public Shared Function Regras(ByVal banco As String) As DataTable
        Return Executa(banco, "SELECT * FROM SitTributaria ORDER BY CodigoNFE")
    End Function

    ''' <summary>The main window as the program opens it: its default instance, shown.</summary>
    Public Function Principal() As frmCFOPxSIT
        Global.CFOPxSIT.My.MyProject.Forms.frmCFOPxSIT.Show()
        Return Global.CFOPxSIT.My.MyProject.Forms.frmCFOPxSIT
    End Function

    ''' <summary>The open "Cadastro de Regra" form.</summary>
    Public Function Cadastro() As frmRegra
        Return Application.OpenForms.OfType(Of frmRegra).Single()
    End Function

    ''' <summary>Fills "Cadastro de Regra" as a user does, for a rule of Venda de Mercadoria.</summary>
    Public Shared Sub Preenche(ByVal c As frmRegra, ByVal estado As String, ByVal cfop As String)
        c.cmbEstado.Text = estado
        c.cmbNatureza.Text = "Venda de Mercadoria"
        c.cmbCFOP.Text = cfop
        c.cmbOrigem.SelectedIndex = 0
        c.cmbCST.SelectedIndex = 0
        c.cmbCSTNfe.SelectedIndex = 0
    End Sub

    ''' <summary>Leaves one row selected and another current, as a ctrl-click that deselects the current row does.</summary>
    Public Shared Sub SelecionaOutra(ByVal grade As DataGridView, ByVal selecionada As Integer, ByVal atual As Integer)
        grade.CurrentCell = grade.Rows(atual).Cells(0)
        grade.ClearSelection()
        grade.Rows(selecionada).Selected = True
    End Sub

    Public Shared Sub Seleciona(ByVal grade As DataGridView, ByVal ParamArray linhas() As Integer)
        grade.ClearSelection()
        grade.CurrentCell = grade.Rows(linhas(0)).Cells(0)
        For Each linha In linhas
            grade.Rows(linha).Selected = True
        Next
    End Sub
End Class
