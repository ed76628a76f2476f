' Part of NFServico that looks up the city of an inbox entry and builds the item grid for a
' service invoice. MunicipioCaixaEntrada works through the shared connection DB and command cmd.
' It opens DB only when it is closed and runs a parameterized scalar query. Its Finally block
' clears the parameters and closes DB, so DB is closed after every call. CriaColunasDataGridItens
' empties the grid and adds text and combo columns, each bound by DataPropertyName to a field of
' the same name in whatever data source is set later.
Imports System.Data.OleDb
Imports System.Windows.Forms

#Region "NFMunicipal"

Partial Public Class NFServico

#Region "Declarações"

#End Region

    ''' <summary>
    ''' Returns the Cidade of the first matching row, Nothing when no row matches, or DBNull when
    ''' the column is null. It overwrites the shared SQL and cmd, so calls on the same instance must
    ''' not overlap.
    ''' </summary>
    Public Function MunicipioCaixaEntrada(ByVal caixaentrada As String) As Object

        Try

            If DB.State = ConnectionState.Closed Then

                DB.Open()

            End If

            SQL = "select Cidade from RFDCaixaEntrada where Identificacao = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            ' OleDb binds "?" placeholders by position, so the order of AddWithValue calls
            ' matters, not the name.
            cmd.Parameters.AddWithValue("?", caixaentrada)

            Return cmd.ExecuteScalar

        Catch e1 As OleDb.OleDbException
            ' Only the message text is carried over; the original exception is not kept as
            ' InnerException.
            Throw New Exception("Aviso do Banco de Dados: " & e1.Message)

        Catch e As Exception
            Throw New Exception("Mensagem do Processamento: " & e.Message)

        Finally

            ' Clears the parameter so the next query on the shared cmd does not inherit it.
            cmd.Parameters.Clear()

            ' Closes even a connection that the caller had opened before the call.
            If DB.State = ConnectionState.Open Then

                DB.Close()

            End If

        End Try

    End Function

    Public Sub CriaColunasDataGridItens(ByRef DataGridItens As DataGridView)

        ' The data source is detached first because Rows.Clear throws on a data-bound grid.
        DataGridItens.DataSource = Nothing
        DataGridItens.Rows.Clear()
        DataGridItens.Columns.Clear()

        ' The first argument is the column key used by the later Columns("...") lookups. Columns
        ' appear in the order they are added.
        DataGridItens.Columns.Add("NUM_ITEM", "Sequencial")
        DataGridItens.Columns("NUM_ITEM").DataPropertyName = "NUM_ITEM"

        DataGridItens.Columns.Add("COD_ITEM", "Código")
        DataGridItens.Columns("COD_ITEM").DataPropertyName = "COD_ITEM"

        DataGridItens.Columns.Add("DESCR_COMPL", "Descrição")
        DataGridItens.Columns("DESCR_COMPL").DataPropertyName = "DESCR_COMPL"

        DataGridItens.Columns.Add("VL_ITEM", "Valor do Item")
        DataGridItens.Columns("VL_ITEM").DataPropertyName = "VL_ITEM"

        DataGridItens.Columns.Add("VL_DESC", "Desconto")
        DataGridItens.Columns("VL_DESC").DataPropertyName = "VL_DESC"

        Dim BUSCA As New Tabelas
        Dim NAT_BC_CRED As New DataGridViewComboBoxColumn

        ' The combo column is the only non-Nothing target passed, so it is the one that receives
        ' the item list.
        Funcoes.CriaTabela_437(CType(Nothing, ComboBox), NAT_BC_CRED, CType(Nothing, DataGridViewComboBoxEditingControl), False, "")

        NAT_BC_CRED.Name = "NAT_BC_CRED"
        NAT_BC_CRED.HeaderText = "Base de Cálculo"
        ' List items expose getText for display and getValue for the value stored in the bound
        ' NAT_BC_CRED field.
        NAT_BC_CRED.DisplayMember = "getText"
        NAT_BC_CRED.ValueMember = "getValue"
        NAT_BC_CRED.DataPropertyName = "NAT_BC_CRED"

        DataGridItens.Columns.Add(NAT_BC_CRED)
        DataGridItens.Columns("NAT_BC_CRED").DataPropertyName = "NAT_BC_CRED"

        Dim IND_ORIG_CRED As New DataGridViewComboBoxColumn

        BUSCA.CriaTabelaIndicadorOrigemCredito(IND_ORIG_CRED, CType(Nothing, ComboBox), CType(Nothing, DataGridViewComboBoxEditingControl), "")

        IND_ORIG_CRED.Name = "IND_ORIG_CRED"
        IND_ORIG_CRED.HeaderText = "Origem Crédito"
        IND_ORIG_CRED.DisplayMember = "getText"
        IND_ORIG_CRED.ValueMember = "getValue"
        IND_ORIG_CRED.DataPropertyName = "IND_ORIG_CRED"

        DataGridItens.Columns.Add(IND_ORIG_CRED)
        DataGridItens.Columns("IND_ORIG_CRED").DataPropertyName = "IND_ORIG_CRED"

        Dim CST_PIS As New DataGridViewComboBoxColumn

        Funcoes.CriaComboTributacaoPIS(CST_PIS, CType(Nothing, ComboBox), CType(Nothing, DataGridViewComboBoxEditingControl), "T")

        CST_PIS.Name = "CST_PIS"
        CST_PIS.HeaderText = "Situação Tributária PIS"
        CST_PIS.DisplayMember = "getText"
        CST_PIS.ValueMember = "getValue"
        CST_PIS.DataPropertyName = "CST_PIS"

        DataGridItens.Columns.Add(CST_PIS)
        DataGridItens.Columns("CST_PIS").DataPropertyName = "CST_PIS"

        ' Plain text columns for the PIS base, rate and amount follow the PIS situation combo,
        ' matching the COFINS group below.
        DataGridItens.Columns.Add("VL_BC_PIS", "Base Cálculo PIS")
        DataGridItens.Columns("VL_BC_PIS").DataPropertyName = "VL_BC_PIS"

        DataGridItens.Columns.Add("ALIQ_PIS", "Alíq.PIS")
        DataGridItens.Columns("ALIQ_PIS").DataPropertyName = "ALIQ_PIS"
        DataGridItens.Columns.Add("VL_PIS", "Valor PIS")
        DataGridItens.Columns("VL_PIS").DataPropertyName = "VL_PIS"

        Dim CST_COFINS As New DataGridViewComboBoxColumn

        Funcoes.CriaComboTributacaoCOFINS(CST_COFINS, CType(Nothing, ComboBox), CType(Nothing, DataGridViewComboBoxEditingControl), "T")

        CST_COFINS.Name = "CST_COFINS"
        CST_COFINS.HeaderText = "Situação Tributária COFINS"
        CST_COFINS.DisplayMember = "getText"
        CST_COFINS.ValueMember = "getValue"
        CST_COFINS.DataPropertyName = "CST_COFINS"

        DataGridItens.Columns.Add(CST_COFINS)
        DataGridItens.Columns("CST_COFINS").DataPropertyName = "CST_COFINS"

        DataGridItens.Columns.Add("VL_BC_COFINS", "Base Cálculo COFINS")
        DataGridItens.Columns("VL_BC_COFINS").DataPropertyName = "VL_BC_COFINS"

        DataGridItens.Columns.Add("ALIQ_COFINS", "Alíq. COFINS")
        DataGridItens.Columns("ALIQ_COFINS").DataPropertyName = "ALIQ_COFINS"

        DataGridItens.Columns.Add("VL_COFINS", "Valor COFINS")
        DataGridItens.Columns("VL_COFINS").DataPropertyName = "VL_COFINS"

        ' The last two columns are free-text account and cost-centre codes with no item list.
        DataGridItens.Columns.Add("COD_CTA", "Conta Analítica")
        DataGridItens.Columns("COD_CTA").DataPropertyName = "COD_CTA"

        DataGridItens.Columns.Add("COD_CCUS", "Centro de Custos")
        DataGridItens.Columns("COD_CCUS").DataPropertyName = "COD_CCUS"

    End Sub

End Class

#End Region
