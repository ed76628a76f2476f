' Loads and formats the product reference form: on load it fills the product grid, the state and
' tax combo boxes and the list of import states. It then refreshes state-dependent grids whenever
' a state is picked. Load sets Carregando to true, and it stays true until the form is activated.
' UfsCaixaEntrada reads the current inbox contract and its own contract database to fill cmbUFImp.
' Choosing an entry in cmbUFImp loads the state obligation grid and the protocol grid for the
' selected product code, while choosing a state in cmbUF loads the interstate rate grid.
Imports MideFen.Constantes
Imports MideFen.TORROREXMonitorFuncoes

Imports System.Data.OleDb
Imports System.Math

Partial Public Class frmProdutoReferencial
    Inherits System.Windows.Forms.Form

#Region "FORMULÁRIO"

    ''' <summary>
    ''' Activated fires after Load, so clearing the flag here means Carregando is true only while
    ''' the initial setup in frm99_Load runs.
    ''' </summary>
    Private Sub frm99_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Carregando = False
    End Sub

#End Region

    ''' <summary>
    ''' Reloads the state obligation grid and the protocol grid for the state picked in cmbUFImp and
    ''' the product code held in SelecionadoCodigo.
    ''' </summary>
    Private Sub cmbUFImp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbUFImp.SelectedIndexChanged

        '=============================================================
        ' CRIAÇÃO DAS OBRIGAÇÕES ESTADUAIS
        '=============================================================

        Dim objProd As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        Dim dts As New System.Data.DataSet
        Dim aliqst As String = ""
        Dim aliq As String = ""
        Dim ufst As String = ""
        Dim ufSelecionada As String = ""
        Dim codigo As String = ""

        ' Both queries use the trimmed state text and the current SelecionadoCodigo; Load resets
        ' the code to an empty string, so before a product is picked the queries run with an empty
        ' code.
        ufSelecionada = cmbUFImp.Text.Trim
        codigo = SelecionadoCodigo

        'EFD SOMENTE PARA Entradas
        objProd.SelectRegistroSefaz("M", dts, codigo, "V", ufSelecionada, IndAtiv)

        ' Alimenta o Datagrid com as ICMSSTs
        dtgIEstadual.DataSource = dts
        ' DataMember has to match the table name the dataset was filled under, otherwise the
        ' binding fails.
        dtgIEstadual.DataMember = "ProdutosSefaz"
        FormataDataGridIEstadual()

        ' The protocol filters come from the two UF filter combos, which Load sets to their first
        ' item, and from the checkbox for concluded validity.
        objProd.PopularGridProtocolo(DataGridView3,
                                     ufSelecionada,
                                     SelecionadoCodigo.ToString.Trim,
                                     IndAtiv,
                                     ChkVigenciaConcluidaProtocolo.Checked,
                                     cmbFiltroUFOrigem.Text,
                                     cmbFiltroUFDestino.Text)

        FormataGridProtocolos()
    End Sub


#Region "PRODUTOS"

    ''' <summary>
    ''' Prepares the whole form, clearing the current selection first so no earlier product code
    ''' carries over into the grids loaded below.
    ''' </summary>
    Private Sub frm99_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Carregando = True

        SelecionadoCodigo = ""
        SelecionadoDescricao = ""
        ProgressBar1.Visible = False

        'GESTÃO DE REGIOES
        CarregaGrid()

        ' When the form is opened for this table and the grid holds exactly one product, that
        ' product is taken and the form returns at once through btnRetornar_Click, so none of the
        ' combo boxes below are filled.
        If Tabela = "EFDMatrizProdutos" Then
            'SE TIVER SOMENTE UM NO GRID VOLTA JÁ PARA PRODUTOS
            If DataGridView1.Rows.Count = 1 Then
                SelecionadoCodigo = DataGridView1.Rows(0).Cells("codigo").Value.ToString.Trim
                btnRetornar_Click(sender, e)
                Exit Sub
            End If
        End If

        ' OBRIGACOES ESTADUAIS
        '==============================================================================================
        ' ATENÇÃO:
        ' SE FOR NOME DE UF O PARÂMETRO ValorParaSelecionar DEVE 
        ' SER PASSADO COM UM E NÃO DOIS ESPAÇAMENTOS ( "RJ" E NÃO "RJ  " )
        '==============================================================================================
        Funcoes.CriaComboUF(cmbUF, True)
        Funcoes.CriaComboUF(cmbFiltroUFOrigem, True)
        Funcoes.CriaComboUF(cmbFiltroUFDestino, True)
        ' Starting both filters at index 0 gives the protocol query a defined value for each
        ' filter before any state is picked.
        cmbFiltroUFOrigem.SelectedIndex = 0
        cmbFiltroUFDestino.SelectedIndex = 0
        ' Runs before cmbUF is set, so cmbUFImp is filled first; assigning SelectedItem may raise
        ' cmbUF_SelectedIndexChanged, which loads the rate grid.
        UfsCaixaEntrada()
        cmbUF.SelectedItem = UF

        TabPage1.Text = "Varejo"
        TabPage2.Text = "Indústria"
        TabPage3.Text = "Atacado"

        ' Three parallel sets of tax combos, unsuffixed, _1 and _2, are filled the same way and
        ' must be kept in step when a new combo is added.
        Funcoes.CriaComboTributacaoIPI(Nothing, cmbSITIPI, Nothing)
        Funcoes.CriaComboTributacaoPIS(Nothing, cmbSITPIS, Nothing, "T")
        Funcoes.CriaComboTributacaoPIS(Nothing, cmbSITPISSaida, Nothing, "T")
        Funcoes.CriaComboTributacaoCOFINS(Nothing, cmbSITCOFINS, Nothing, "T")
        Funcoes.CriaComboTributacaoCOFINS(Nothing, cmbSITCOFINSSaida, Nothing, "T")
        Funcoes.CriaComboTributacaoIPI(Nothing, cmbSITIPI_1, Nothing)
        Funcoes.CriaComboTributacaoPIS(Nothing, cmbSITPIS_1, Nothing, "T")
        Funcoes.CriaComboTributacaoPIS(Nothing, cmbSITPISSaida_1, Nothing, "T")
        Funcoes.CriaComboTributacaoCOFINS(Nothing, cmbSITCOFINS_1, Nothing, "T")
        Funcoes.CriaComboTributacaoCOFINS(Nothing, cmbSITCOFINSSaida_1, Nothing, "T")
        Funcoes.CriaComboTributacaoIPI(Nothing, cmbSITIPI_2, Nothing)
        Funcoes.CriaComboTributacaoPIS(Nothing, cmbSITPIS_2, Nothing, "T")
        Funcoes.CriaComboTributacaoPIS(Nothing, cmbSITPISSaida_2, Nothing, "T")
        Funcoes.CriaComboTributacaoCOFINS(Nothing, cmbSITCOFINS_2, Nothing, "T")
        Funcoes.CriaComboTributacaoCOFINS(Nothing, cmbSITCOFINSSaida_2, Nothing, "T")
        Dim objProd As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        objProd.PopulaComboIndicadorApuracaoIPI(cmbIndicadorApuracaoIPI)
        objProd.PopulaComboIndicadorApuracaoIPI(cmbIndicadorApuracaoIPI_1)
        objProd.PopulaComboIndicadorApuracaoIPI(cmbIndicadorApuracaoIPI_2)
        LimpaTelaImpostos()
        GpPautaFederal.Visible = False

        ' The first row is selected in code and the click handler is called directly with Nothing
        ' for sender and arguments, so that handler must not depend on them.
        If DataGridView1.Rows.Count > 0 Then
            DataGridView1.Rows(0).Selected = True
            DataGridView1_CellClick(Nothing, Nothing)
        End If

    End Sub

    Private Sub cmbUF_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbUF.SelectedIndexChanged
        ' The grid is reloaded only when ValidaUF accepts the selected value; any error while
        ' loading is shown as an information message instead of leaving the handler.
        If Funcoes.ValidaUF(cmbUF.SelectedValue.ToString) Then
            Try
                Dim ObjProd As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                ObjProd.PopularGridAliquotaICMSInterUF(dtgAliquotas, cmbUF.SelectedValue.ToString.Trim)
                FormataDataGridAliquotas()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Information, "MENSAGEM")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Gives every rate column a fixed width of 40 with centred text, shades alternate rows and
    ''' makes the grid read-only with single-cell selection.
    ''' </summary>
    Private Sub FormataDataGridAliquotas()
        For X As Integer = 0 To dtgAliquotas.ColumnCount - 1
            dtgAliquotas.Columns(X).Width = 40
            dtgAliquotas.Columns(X).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        Dim objeto As New System.Windows.Forms.DataGridViewCellStyle
        objeto.BackColor = Color.FromArgb(216, 228, 248)
        dtgAliquotas.AlternatingRowsDefaultCellStyle = objeto
        dtgAliquotas.AllowUserToAddRows = False
        dtgAliquotas.AllowUserToDeleteRows = False
        dtgAliquotas.ReadOnly = True
        dtgAliquotas.MultiSelect = False
        dtgAliquotas.SelectionMode = DataGridViewSelectionMode.CellSelect
        dtgAliquotas.RowHeadersVisible = False
    End Sub

    ''' <summary>
    ''' Looks up the contract of the current inbox, then queries that contract's own database for
    ''' its summary row and splits its UFProdutos value into cmbUFImp.
    ''' </summary>
    Private Sub UfsCaixaEntrada()
        Dim conexao As OleDbConnection = New OleDbConnection
        Dim cmd As OleDbCommand = New OleDbCommand
        conexao.ConnectionString = MySettingsConnectionStringMYGASGER
        cmd.Connection = conexao
        Try
            If conexao.State = ConnectionState.Closed Then conexao.Open()
            Dim SQL As String
            SQL = " SELECT Fantasia, "
            SQL += " DataContrato, "
            SQL += " DatabaseContrato "
            SQL += " FROM GestaoContratosCaixaEntrada (NOLOCK) "
            ' OleDb matches the ? markers by position, so parameters must be added in the same
            ' order as the markers; their names play no part in matching.
            SQL += " WHERE Centralizador = ? "
            SQL += " AND Identificacao = ? "
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Centralizador", Centralizador)
            cmd.Parameters.AddWithValue("@Identificacao", CaixaEntrada)
            Dim LeitorCmd As OleDbDataReader = cmd.ExecuteReader()
            ' Only the first matching contract row is used; when none matches, cmbUFImp is not
            ' cleared and keeps its earlier items.
            If LeitorCmd.Read Then

                Dim fantasia As String = LeitorCmd("Fantasia").ToString.Trim
                Dim DataContrato As String = LeitorCmd("DataContrato").ToString.Trim
                Dim tmpdts As New DataSet
                Dim adp As New OleDbDataAdapter
                'abre o database do caixa de entrada

                Dim DB As String = LeitorCmd("DatabaseContrato").ToString.Trim
                ' The reader is closed before the same command and connection run the second
                ' query, since an open reader keeps the connection busy.
                LeitorCmd.Close()

                SQL = "select fantasia,"
                SQL += "DataContrato,"
                SQL += "Status = max(Status),"
                SQL += "BAK = max(BAK),"
                SQL += "QtdeLimiteXML = MAX(QtdeLimiteXML),"
                SQL += "DataInicioEnvioXML = MAX(DataInicioEnvioXML),"
                SQL += "ECF = max(ECF),"
                SQL += "QtdeLimiteECF = MAX(QtdeLimiteECF),"
                SQL += "DataInicioEnvioECF = MAX(DataInicioEnvioECF),"
                SQL += "NFC = max(NFC),"
                SQL += "QtdeLimiteNFCSAT = MAX(QtdeLimiteNFCSAT),"
                SQL += "DataInicioEnvioNFCSAT = MAX(DataInicioEnvioNFCSAT),"
                SQL += "QtdeLimitePDV = MAX(QtdeLimitePDV),"
                SQL += "PRD = max(PRD),"
                SQL += "QtdeLimiteProdutos = MAX(QtdeLimiteProdutos),"
                SQL += "UFProdutos = MAX(UFProd),"
                SQL += "NFE = max(NFE),"
                SQL += "IMPC = max(IMPC),"
                SQL += "TSPED = max(TSPED),"
                SQL += "SPED = max(SPED),"
                SQL += "GGET = max(GGET)"
                ' The database name is inserted as a bracketed identifier with each closing
                ' bracket doubled, so a bracket in the name does not end the identifier early.
                SQL += " from [" & DB.Trim.Replace("]", "]]") & "].dbo.GestaoContratos WITH (NOLOCK)"
                SQL += " WHERE Fantasia = ?"
                SQL += " AND DataContrato = ?"
                ' Grouping by name and contract date with MAX collapses several contract rows into
                ' one, taking the highest value of each flag, limit and start date.
                SQL += " group by fantasia, DataContrato"

                cmd.CommandText = SQL
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Fantasia", fantasia)
                ' CDate raises an error if DataContrato is not a valid date; the general handler
                ' below catches it and shows it as a message.
                cmd.Parameters.AddWithValue("@DataContrato", Format(CDate(DataContrato), "yyyy/MM/dd"))
                adp.SelectCommand = cmd
                adp.Fill(tmpdts, "Tabela")

                DataGridView4.DataSource = tmpdts
                DataGridView4.DataMember = "Tabela"
                DataGridView4.DefaultCellStyle.WrapMode = DataGridViewTriState.[False]

                'Não permite adicionar nova linha
                DataGridView4.AllowUserToAddRows = False
                'Não permite apagar as linhas
                DataGridView4.AllowUserToDeleteRows = False
                'Permite o redimensionamento da largura das colunas
                DataGridView4.AllowUserToResizeColumns = True
                'Não Permite o redimensionamento da altura das linhas
                DataGridView4.AllowUserToResizeRows = False
                'Esconde a coluna que está a esquerda (Seta Azul)
                DataGridView4.RowHeadersVisible = False

                'LOOP PARA ALIMENTAR COMBO E DATAGRID DE ENTRADA
                cmbUFImp.Items.Clear()
                ' UFProdutos holds states separated by a pipe; for example "SP|RJ||MG" adds SP, RJ
                ' and MG and skips the empty piece, and pieces are tested trimmed but added as
                ' they stand.
                For idx As Integer = 0 To DataGridView4.RowCount - 1 Step 1
                    If DataGridView4.Rows(idx).Cells("UFProdutos").Value.ToString.Length > 0 Then
                        Dim dados As String = DataGridView4.Rows(idx).Cells("UFProdutos").Value
                        For iid As Integer = 0 To dados.Split("|").Length - 1 Step 1
                            If Not dados.Split("|")(iid).Trim.Length = 0 Then
                                cmbUFImp.Items.Add(dados.Split("|")(iid).ToString)
                            End If
                        Next
                    End If
                Next
            End If
            ' Exit Sub still runs the Finally block, so the connection is closed on the success
            ' path as well as after an error.
            Exit Sub
        Catch ex As System.Data.OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If conexao.State = ConnectionState.Open Then conexao.Close()
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Clears the shared selection before closing, so a caller reading SelecionadoCodigo afterwards
    ''' sees no product chosen.
    ''' </summary>
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        SelecionadoCodigo = ""
        SelecionadoDescricao = ""
        Me.Close()
        Me.Dispose()
    End Sub

End Class
