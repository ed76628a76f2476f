' Looks up product descriptions and PIS/COFINS tax codes and rates for service invoice items,
' validates the item grid, fills combo boxes with fixed code lists, loads invoice headers into a
' DataSet, and reads an existing buffered item or a participant's service code. Every database
' method shares the class-level DB connection, cmd command, RS reader and SQL string: it opens DB
' if closed and closes it in Finally, so these calls must not overlap. OleDb "?" markers are
' positional, so the AddWithValue calls must follow the placeholder order; the parameter names are
' ignored.
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class NFServico

#Region "PRODUTOS"
  ''' <summary>
  ''' Runs two queries: the product row, then a stored procedure returning tax data. Returns True
  ''' once the product row is read. Outputs travel through the ByRef arguments. A RegimeTributario
  ''' other than "R" or "P" leaves the rates untouched.
  ''' </summary>
  Public Function BuscaDescricaoProdutos(ByVal IndAtiv As String, ByVal RegimeTributario As String, ByVal _IND_OPER As String, ByVal _COD_ITEM As String, ByRef _DESCR_COMPL As String, ByRef _CST_PIS As String, ByRef _ALIQ_PIS As String, ByRef _CST_COFINS As String, ByRef _ALIQ_COFINS As String, ByRef _COD_CTA As String, ByVal BaseSPED As Boolean, ByVal DataReferencia As String) As Boolean
    BuscaDescricaoProdutos = False

    Try
      If DB.State = ConnectionState.Closed Then DB.Open()
      ' A timeout of zero lets OleDb wait without limit.
      cmd.CommandTimeout = 0
      _DESCR_COMPL = ""
      Dim Ret_cod_servico As String = ""

      SQL = "SELECT Produto, CB, Apelido, Descricao,"
      SQL += "NCM = (capitulo + item), CodigoServico = ISNULL(CodigoServico,0),"
      ' Either account column is aliased to ContaContabil, so the read that follows uses one
      ' column name for both operation types.
      If _IND_OPER = "1" Then
        SQL += "ContaContabil"
      Else
        SQL += "ContaContabilEntradas as ContaContabil"
      End If
      SQL += " FROM Produtos WITH (NOLOCK)"
      SQL += " WHERE Produto = ?"
      cmd.CommandText = SQL
      cmd.Parameters.Clear()
      cmd.Parameters.AddWithValue("@Produto", _COD_ITEM)
      RS = cmd.ExecuteReader
      If RS.Read Then
        _DESCR_COMPL = RS("Descricao").ToString.Trim
        _COD_CTA = RS("ContaContabil").ToString.Trim
        Ret_cod_servico = RS("CodigoServico").ToString.Trim
        ' Also sets the class-level Cod_Servico, which outlives this call.
        Cod_Servico = RS("CodigoServico").ToString.Trim
        BuscaDescricaoProdutos = True
      End If
      RS.Close()

      ' A missing product, or one with a blank description, stops here before the tax lookup. The
      ' CST and rate outputs keep the caller's values. A found product with a blank description
      ' still returns True.
      If _DESCR_COMPL.Trim.Length = 0 Then Exit Function

      ' An invalid date is replaced by the current date and time.
      If Not IsDate(DataReferencia) Then DataReferencia = Now

      SQL = "EXEC PrTORROREXRecuperaImpostos2 "
      SQL += "@Tipo = 'F',"
      SQL += "@Produto = ?,"
      ' The date is inlined as a literal, so only two "?" remain: product first, then IndAtiv.
      SQL += "@DataReferencia = " & Funcoes.SQLDate(DataReferencia, "S", "") & ","
      SQL += "@IndAtivProd = ?"
      cmd.CommandText = SQL
      cmd.Parameters.Clear()
      cmd.Parameters.AddWithValue("@Produto", _COD_ITEM)
      cmd.Parameters.AddWithValue("@IndAtivProd", IndAtiv)
      RS = cmd.ExecuteReader
      If RS.Read Then
        ' Operation "0" reads the entry CST column; any other value reads the exit ("Saida")
        ' column. The account choice above tests "1" instead.
        _CST_PIS = IIf(_IND_OPER = "0", RS("CSTPis").ToString.Trim, RS("CSTPisSaida").ToString.Trim)
        ' For CST "03", regime "R" takes the per-unit value column. Regime "P" forces rate 0.00
        ' and CST "70".
        If _CST_PIS = "03" Then
          If RegimeTributario = "R" Then
            ' Val only parses a dot as the decimal mark, so the comma is replaced first: "1,65"
            ' becomes 1.65 and is formatted with two decimals.
            _ALIQ_PIS = Format(Val(RS("LRealPISValor").ToString.Trim.Replace(",", ".")), "#0.00")

          ElseIf RegimeTributario = "P" Then
            _ALIQ_PIS = "0.00"
            _CST_PIS = "70"
          End If

        Else

          ' Regime "R": a nonzero monofasico rate wins, otherwise a nonzero exit rate. If both are
          ' zero, _ALIQ_PIS keeps its incoming value.
          If RegimeTributario = "R" Then
            If Val(RS("LRealPISMonofasico").ToString.Replace(",", ".")) <> 0 Then
              _ALIQ_PIS = Format(Val(RS("LRealPISMonofasico").ToString.Trim.Replace(",", ".")), "#0.00")
            Else
              If Val(RS("LRealPISAliqSaida").ToString.Replace(",", ".")) <> 0 Then
                _ALIQ_PIS = Format(Val(RS("LRealPISAliqSaida").ToString.Trim.Replace(",", ".")), "#0.00")
              End If
            End If
          ElseIf RegimeTributario = "P" Then
            ' Regime "P": operation "0" forces CST "70" and rate "0.00". Otherwise the exit CST is
            ' used and the rate is copied as raw text, without the two-decimal formatting of the
            ' "R" branch.
            _CST_PIS = IIf(_IND_OPER = "0", "70", RS("CSTPisSaida").ToString.Trim)
            If Val(RS("LPresPISMonofasico").ToString.Replace(",", ".")) <> 0 Then
              _ALIQ_PIS = IIf(_IND_OPER = "0", "0.00", RS("LPresPISMonofasico").ToString.Trim)
            ElseIf Val(RS("LPresPISAliq").ToString.Replace(",", ".")) <> 0 Then
              _ALIQ_PIS = IIf(_IND_OPER = "0", "0.00", RS("LPresPISAliq").ToString.Trim)
            End If
          End If

        End If

        ' An empty rate becomes 0, converted to the string "0".
        If _ALIQ_PIS = "" Then _ALIQ_PIS = 0


        ' COFINS follows the same rules as PIS above, using the COFINS columns.
        _CST_COFINS = IIf(_IND_OPER = "0", RS("CSTCofins").ToString.Trim, RS("CSTCofinsSaida").ToString.Trim)
        If _CST_COFINS = "03" Then
          If RegimeTributario = "R" Then
            _ALIQ_COFINS = Format(Val(RS("LRealCOFINSValor").ToString.Trim.Replace(",", ".")), "#0.00")
          ElseIf RegimeTributario = "P" Then
            _ALIQ_COFINS = "0.00"
            _CST_COFINS = "70"
          End If

        Else

          If RegimeTributario = "R" Then
            If Val(RS("LRealCOFINSMonofasico").ToString.Replace(",", ".")) <> 0 Then
              _ALIQ_COFINS = Format(Val(RS("LRealCOFINSMonofasico").ToString.Trim.Replace(",", ".")), "#0.00")
            Else
              If Val(RS("LRealCOFINSAliqSaida").ToString.Replace(",", ".")) <> 0 Then
                _ALIQ_COFINS = Format(Val(RS("LRealCOFINSAliqSaida").ToString.Trim.Replace(",", ".")), "#0.00")
              End If
            End If
          ElseIf RegimeTributario = "P" Then
            _CST_COFINS = IIf(_IND_OPER = "0", "70", RS("CSTCofinsSaida").ToString.Trim)
            If Val(RS("LPresCOFINSMonofasico").ToString.Replace(",", ".")) <> 0 Then
              _ALIQ_COFINS = IIf(_IND_OPER = "0", "0.00", RS("LPresCOFINSMonofasico").ToString.Trim)
            ElseIf Val(RS("LPresCOFINSAliq").ToString.Replace(",", ".")) <> 0 Then
              _ALIQ_COFINS = IIf(_IND_OPER = "0", "0.00", RS("LPresCOFINSAliq").ToString.Trim)
            End If
          End If

        End If

        If _ALIQ_COFINS = "" Then _ALIQ_COFINS = 0

      End If
      RS.Close()
    Catch ex As OleDbException
      ' Errors are shown in a message box and swallowed. The function returns what was set before
      ' the failure, so True is possible once the product row was read.
      MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
    Finally
      cmd.Parameters.Clear()
      If DB.State = ConnectionState.Open Then DB.Close()
    End Try
  End Function
  ''' <summary>
  ''' Returns "" when every item passes. Otherwise it returns a message ending in "|" for the first
  ''' failing item and stops. Rows whose DESCR_COMPL is DBNull or Nothing are skipped in both loops.
  ''' </summary>
  Public Function ConsistenciasItensGeral(ByRef DataGridItens As DataGridView) As String
    ConsistenciasItensGeral = ""

    If DataGridItens.Rows.Count = 0 Then
      ConsistenciasItensGeral += "Nenhum Item da Nota Informado|"
      Exit Function
    End If

    ' Changes the grid in place: any cell reading "<DIGITE>" (any case, after trimming) is
    ' blanked, so the checks below treat it as empty.
    For i As Integer = 0 To DataGridItens.Rows.Count - 1
      If Not IsDBNull(DataGridItens.Rows.Item(i).Cells("DESCR_COMPL").Value) And Not (DataGridItens.Rows.Item(i).Cells("DESCR_COMPL").Value Is Nothing) Then
        For j As Integer = 0 To DataGridItens.Columns.Count - 1
          If Not (DataGridItens.Rows.Item(i).Cells(j).Value Is Nothing) Then
            If DataGridItens.Rows.Item(i).Cells(j).Value.ToString.Trim.ToUpper = "<DIGITE>" Then
              DataGridItens.Rows.Item(i).Cells(j).Value = ""
            End If
          End If
        Next
      End If
    Next

    ' Checks run in order: item code, PIS CST, COFINS CST, then unit value. Items are numbered
    ' from 1 with two digits, so row index 0 reports "01".
    For i As Integer = 0 To DataGridItens.Rows.Count - 1
      If Not IsDBNull(DataGridItens.Rows.Item(i).Cells("DESCR_COMPL").Value) And Not (DataGridItens.Rows.Item(i).Cells("DESCR_COMPL").Value Is Nothing) Then
        If Convert.ToString(DataGridItens.Rows.Item(i).Cells("COD_ITEM").Value).Trim.Length = 0 Then
          ConsistenciasItensGeral += " Código do Produto no Item: " & Format(i + 1, "00") & " Não Informado|"
          Exit Function
        ElseIf Convert.ToString(DataGridItens.Rows.Item(i).Cells("CST_PIS").Value).Trim.Length = 0 Then
          ConsistenciasItensGeral += "Tributação PIS do Item: " & Format(i + 1, "00") & " Não Informada|"
          Exit Function
        ElseIf Convert.ToString(DataGridItens.Rows.Item(i).Cells("CST_COFINS").Value).Trim.Length = 0 Then
          ConsistenciasItensGeral += "Tributação COFINS do Item: " & Format(i + 1, "00") & " Não Informada|"
          Exit Function
        ElseIf Val(Convert.ToString(DataGridItens.Rows.Item(i).Cells("VL_ITEM").Value).Replace(",", ".")) = 0 Then
          ConsistenciasItensGeral += "Valor Unitário do Item: " & Format(i + 1, "00") & " Não Informado|"
          Exit Function
        End If
      End If
    Next

  End Function
#End Region

  ''' <summary>
  ''' Each CriaTabela method clears the combo and adds fixed entries whose text starts with the
  ''' code, followed by a hyphen.
  ''' </summary>
  Public Sub CriaTabelaIndicadorTipoOperacaoA100(ByRef combo As ComboBox)
    combo.Items.Clear()
    combo.Items.Add("0-Serviço Contratado pelo Estabelecimento")
    combo.Items.Add("1-Serviço Prestado pelo Estabelecimento")
  End Sub
  Public Sub CriaTabelaIndicadorEmitenteDocFiscalA100(ByRef combo As ComboBox)
    combo.Items.Clear()
    combo.Items.Add("0-Emissão Própria")
    combo.Items.Add("1-Emissão de Terceiros")
  End Sub
  Public Sub CriaTabelaCodigoSituacaoDocFiscalA100(ByRef combo As ComboBox)
    combo.Items.Clear()
    combo.Items.Add("00-Documento regular")
    combo.Items.Add("02-Documento Cancelado")
  End Sub
  Public Sub CriaTabelaIndicadorTipoPagamentoA100(ByRef combo As ComboBox)
    combo.Items.Clear()
    combo.Items.Add("0-À vista")
    combo.Items.Add("1-A prazo")
    combo.Items.Add("9-Sem pagamento")
  End Sub

  ''' <summary>
  ''' Builds a SELECT over A100 when BaseSPED is set, or over Buffer_A100 otherwise. It filters by
  ''' the class fields CaixaEntrada, ANO, MES, OrigemInformacao and NUM_DOC, then fills the table
  ''' "Tabela" in the given DataSet. It returns True on success; on failure it throws, so the False
  ''' assignment never reaches a caller.
  ''' </summary>
  Public Function MontaDataSet(ByVal TipoOperacao As String,
                               ByVal BaseSPED As Boolean,
                               ByRef dataset As DataSet) As Object
    MontaDataSet = True
    Dim Atualiza As OleDbDataAdapter
    Dim strServico() As String
    Dim Servico As String
    Dim i As Integer

    Try
      If DB.State = ConnectionState.Closed Then DB.Open()
      SQL = "SELECT"
      SQL += " IND_OPER,"
      SQL += " IND_EMIT,"
      SQL += " COD_PART,"
      SQL += " p.RazaoSocial,"
      SQL += " p.cnpjcpf,"
      SQL += " p.IE,"
      SQL += " p.endereco,"
      SQL += " p.complemento,"
      SQL += " p.Nro,"
      SQL += " p.CEP,"
      SQL += " p.bairro,"
      SQL += " p.cidade,"
      SQL += " p.CodigoCidade,"
      SQL += " p.CodigoPais,"
      SQL += " [Cod. Servico] = Cod_Servico,"
      SQL += " COD_SIT,"
      SQL += " SER,"
      SQL += " SUB,"
      SQL += " NUM_DOC = convert(bigint, NUM_DOC),"
      SQL += " NUM_DOC_EXCLUIR = NUM_DOC,"
      SQL += " DT_DOC,"
      SQL += " VL_DOC,"

      ' With BaseSPED, PLU is the largest COD_ITEM among A170 rows sharing the document key, and
      ' the tax columns keep their plain names. From the buffer, PLU and the base and tax columns
      ' come from A170_-prefixed columns, so the column names in the result differ.
      If BaseSPED Then
        SQL += " PLU = ( SELECT MAX(COD_ITEM) FROM A170 b WHERE"
        SQL += "                a.Ano           = b.Ano"
        SQL += "            AND a.Mes           = b.Mes"
        SQL += "            AND a.CaixaEntrada  = b.CaixaEntrada"
        SQL += "            AND a.IND_OPER      = b.IND_OPER"
        SQL += "            AND a.IND_EMIT      = b.IND_EMIT"
        SQL += "            AND a.COD_PART      = b.COD_PART"
        SQL += "            AND a.COD_SIT       = b.COD_SIT"
        SQL += "            AND a.SER           = b.SER"
        SQL += "            AND a.SUB           = b.SUB"
        SQL += "            AND a.NUM_DOC       = b.NUM_DOC),"
        SQL += "             a.VL_BC_PIS,"
        SQL += "             a.VL_PIS,"
        SQL += "             a.VL_BC_COFINS,"
        SQL += "             a.VL_COFINS,"
        SQL += "             a.VL_PIS_RET,"
        SQL += "             a.VL_COFINS_RET,"
        SQL += "             a.VL_ISS,"
        SQL += "             a.VL_IRRF_RET,"
        SQL += "             a.VL_INSS_RET,"
        SQL += "             a.VL_CSLL_RET,"
        SQL += "             a.Aliq_ISS,"
        SQL += "             a.ISS_RET, "
        SQL += "             a.Usuario, "
        SQL += "             u.Nome as [Nome Usuario], "
        SQL += "             a.DataInclusao "
        SQL += " FROM A100 a WITH (NOLOCK)"
      Else
        SQL += " PLU = A170_COD_ITEM,"
        SQL += "       a.A170_VL_BC_PIS,"
        SQL += "       a.A170_VL_PIS,"
        SQL += "       a.A170_VL_BC_COFINS,"
        SQL += "       a.A170_VL_COFINS,"
        SQL += "       a.VL_PIS_RET,"
        SQL += "       a.VL_COFINS_RET,"
        SQL += "       a.VL_ISS,"
        SQL += "       a.VL_IRRF_RET,"
        SQL += "       a.VL_INSS_RET,"
        SQL += "       a.VL_CSLL_RET,"
        SQL += "       a.Aliq_ISS,"
        SQL += "       a.ISS_RET, "
        SQL += "       a.Usuario, "
        SQL += "       u.Nome as [Nome Usuario], "
        SQL += "       a.DataInclusao "
        SQL += " FROM Buffer_A100 a (nolock)"
      End If

      ' Participants are joined on CNPJ/CPF, and user names come from a table addressed by a
      ' four-part name.
      SQL += " left join Participante p on (a.COD_PART = p.CnpjCPF)"
      SQL += " left join [branco].mygasger.dbo.TORROREXUsuariosAdmin u on (u.cpf=a.Usuario)"

      ' Parameters are cleared and then added in step with each "?" as it is appended, keeping
      ' their positional order.
      cmd.Parameters.Clear()
      SQL += " WHERE CaixaEntrada = ?"
      cmd.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
      SQL += " AND ANO  = ?"
      cmd.Parameters.AddWithValue("@ANO", ANO)
      SQL += " AND MES = ?"
      cmd.Parameters.AddWithValue("@MES", MES)
      SQL += " AND IND_OPER = ?"
      cmd.Parameters.AddWithValue("@IND_OPER", TipoOperacao)
      ' The origin filter applies only when OrigemInformacao is non-empty, and a NULL origin
      ' counts as 'D'.
      If OrigemInformacao.Length > 0 Then
        SQL += " AND ISNULL(OrigemInformacao,'D') = ?"
        cmd.Parameters.AddWithValue("@OrigemInformacao", OrigemInformacao)
      End If

      ' A single document number is inlined through Val; for example "abc" filters NUM_DOC = 0. A
      ' comma list such as "12, abc, 0, 15" keeps only its nonzero values and becomes IN (12,15).
      ' If every value is dropped, no document filter is added.
      If NUM_DOC.Trim.Length <> 0 Then
        strServico = NUM_DOC.Trim.Split(",")

        If strServico.Count = 1 Then
          SQL += " and a.NUM_DOC  = " & Val(NUM_DOC.Trim)
        Else

          Servico = ""
          For i = 0 To strServico.Count - 1
            If Val(strServico(i).Trim) <> 0 Then
              Servico += (Val(strServico(i).Trim) & ",")
            End If
          Next

          If Servico.Trim.Length <> 0 Then
            ' Removes the trailing comma.
            Servico = Mid(Servico, 1, Len(Servico) - 1)
            SQL += " and a.NUM_DOC IN (" & Servico & ")"
          End If

        End If

      End If

      SQL += " ORDER BY SER, NUM_DOC"
      cmd.CommandText = SQL
      Atualiza = New OleDbDataAdapter
      Atualiza.SelectCommand = cmd
      Atualiza.Fill(dataset, "Tabela")
    Catch ex As OleDbException
      MontaDataSet = False
      ' Rethrows as a plain Exception with a prefix, so callers lose the original exception type.
      Throw New Exception("Aviso do Banco de Dados: " & ex.Message)
    Catch ex As Exception
      MontaDataSet = False
      Throw New Exception("Mensagem do Processamento: " & ex.Message)
    Finally
      cmd.Parameters.Clear()
      If DB.State = ConnectionState.Open Then DB.Close()
    End Try
  End Function

  ''' <summary>
  ''' Finds a buffered row for the document that has a non-blank item code. It returns True and
  ''' fills Produto and DescricaoProduto from the first row read. The other ByRef arguments are only
  ''' read.
  ''' </summary>
  Public Function VerificaItemNFServico(ByVal CaixaEntrada As String, ByRef Ano As String, ByRef Mes As String, ByRef IND_OPER As String, ByRef COD_PART As String, ByRef NUM_DOC As String, ByRef Produto As String, ByRef DescricaoProduto As String) As Boolean
    VerificaItemNFServico = False

    Try
      If DB.State = ConnectionState.Closed Then DB.Open()

      SQL = "SELECT 1,A170_COD_ITEM,A170_DESCR_COMPL FROM Buffer_A100 (NOLOCK)"
      SQL += " WHERE CaixaEntrada = ?"
      SQL += " AND Ano = ?"
      SQL += " AND Mes = ?"
      SQL += " AND IND_OPER = ?"
      SQL += " AND COD_PART = ?"
      SQL += " AND NUM_DOC = ?"
      ' ISNULL makes the test exclude both NULL and empty codes.
      SQL += " AND ISNULL(A170_COD_ITEM,'') <> ''"
      cmd.CommandText = SQL
      cmd.Parameters.Clear()
      cmd.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
      cmd.Parameters.AddWithValue("@Ano", Ano)
      cmd.Parameters.AddWithValue("@Mes", Mes)
      cmd.Parameters.AddWithValue("@IND_OPER", IND_OPER)
      cmd.Parameters.AddWithValue("@COD_PART", COD_PART)
      cmd.Parameters.AddWithValue("@NUM_DOC", NUM_DOC)
      RS = cmd.ExecuteReader
      If RS.Read Then
        Produto = RS("A170_COD_ITEM").ToString.Trim
        DescricaoProduto = RS("A170_DESCR_COMPL").ToString.Trim
        VerificaItemNFServico = True
        ' The reader is closed before the early exit because Finally closes only the connection;
        ' Finally still runs after Exit Function.
        RS.Close()
        Exit Function
      End If
      RS.Close()
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
    Finally
      cmd.Parameters.Clear()
      If DB.State = ConnectionState.Open Then DB.Close()
    End Try

  End Function

  ''' <summary>
  ''' Returns the participant's service code, or "" when no row matches or an error was shown in a
  ''' message box.
  ''' </summary>
  Public Function Cod_Servico_Participante(ByVal COD_PART As String) As String
    Cod_Servico_Participante = ""

    Try
      If DB.State = ConnectionState.Closed Then DB.Open()

      SQL = "select CodigoServico = isnull(CodigoServico, '') from Participante (nolock)"
      SQL += " WHERE CNPJCPF = ?"
      cmd.CommandText = SQL
      cmd.Parameters.Clear()
      cmd.Parameters.AddWithValue("@CNPJCPF", COD_PART)
      RS = cmd.ExecuteReader

      If RS.Read Then
        Cod_Servico_Participante = RS("CodigoServico").ToString.Trim
      End If

      RS.Close()
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
    Finally
      cmd.Parameters.Clear()
      If DB.State = ConnectionState.Open Then DB.Close()
    End Try

    Return Cod_Servico_Participante
  End Function
End Class
