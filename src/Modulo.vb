' Holds shared state and form helpers in one module: an integer regime value, a boolean flag, the
' NFe connection string and the OleDb connection, command, adapter, dataset and SQL text, all as
' public fields that any caller can read or overwrite. Nothing here creates, opens or disposes
' those database objects. The helpers return the application base folder, reset a form's input
' controls, and give a DataGridView a fixed colour scheme and column layout.
Imports System.Data.OleDb

Module Modulo

#Region "Handle"

    Public RegimeDaEmpresa As Integer
    Function App_Path() As String

        App_Path = AppDomain.CurrentDomain.BaseDirectory

    End Function

    Public ConnectionStringNFe As String

    Public bolVerifyCampos As Boolean
    Public Sub limpaTela(ByRef tela As Control)

        Dim objeto As Control

        ' Only direct children are cleared, and recursion goes only into GroupBox, TabControl and
        ' its TabPages, so controls inside any other container keep their values.
        For Each objeto In tela.Controls
            If TypeOf (objeto) Is TextBox Then

                Dim txtObjeto As TextBox = TryCast(objeto, TextBox)
                txtObjeto.Text = String.Empty

            ElseIf TypeOf (objeto) Is ComboBox Then

                Dim cmbObjeto As ComboBox = TryCast(objeto, ComboBox)
                ' A ComboBox named cmbBDNfe is skipped, so its selection survives a clear while
                ' every other direct ComboBox goes to SelectedIndex -1.
                If cmbObjeto.Name = "cmbBDNfe" Then

                Else
                    cmbObjeto.SelectedIndex = -1

                End If

            ElseIf TypeOf (objeto) Is CheckBox Then

                Dim chkObjeto As CheckBox = TryCast(objeto, CheckBox)
                chkObjeto.Checked = False

            ElseIf TypeOf (objeto) Is GroupBox Or TypeOf (objeto) Is TabControl Or TypeOf (objeto) Is TabPage Then

                limpaTela(objeto)

            End If
        Next

    End Sub

#End Region

#Region "Conexao"

    Public con As OleDbConnection
    Public ds As DataSet
    Public sql As String
    Public cmd As OleDbCommand
    Public da As OleDbDataAdapter

#End Region

#Region "Datagrid"

    ''' <summary>
    ''' The grid needs at least 16 columns, because index 15 is touched. With fewer columns, the
    ''' Columns indexer throws before any column is hidden or sized. Columns 7, 8, 11, 12 and any
    ''' past 15 stay visible at their own widths.
    ''' </summary>
    Public Sub colorirGrid(ByRef datagrid As DataGridView)

        datagrid.CellBorderStyle = DataGridViewCellBorderStyle.None
        datagrid.BackgroundColor = Color.LightGray
        datagrid.DefaultCellStyle.SelectionBackColor = Color.Green
        datagrid.DefaultCellStyle.SelectionForeColor = Color.Yellow
        datagrid.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        datagrid.ForeColor = Color.Black
        datagrid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        datagrid.AllowUserToResizeColumns = False
        ' Even-indexed rows (0, 2, …) use Bisque and odd-indexed rows use Beige, which gives the
        ' striped look.
        datagrid.RowsDefaultCellStyle.BackColor = Color.Bisque
        datagrid.AlternatingRowsDefaultCellStyle.BackColor = Color.Beige

        datagrid.Columns(9).Visible = False
        datagrid.Columns(10).Visible = False
        datagrid.Columns(13).Visible = False
        datagrid.Columns(14).Visible = False
        datagrid.Columns(15).Visible = False

        datagrid.Columns(0).Width = 50
        datagrid.Columns(1).Width = 50
        datagrid.Columns(2).Width = 75
        datagrid.Columns(3).Width = 90
        datagrid.Columns(4).Width = 50
        datagrid.Columns(5).Width = 260
        datagrid.Columns(6).Width = 90

    End Sub

#End Region

End Module
