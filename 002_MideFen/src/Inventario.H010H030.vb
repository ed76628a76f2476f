' Moves a monthly inventory, as edited in a DataGridView, into SQL tables H010 (items and values)
' and H030 (ST amounts per item), or into a Buffer_Inventario staging table that is then filled
' from Produtos. It also fills a grid with one row of fixed values that sets the grid's columns.
' All three public methods share the class's DB connection, cmd command, SQL string and
' CaixaEntrada value. Each method picks the SPED connection string when it is not empty, opens the
' connection, and closes it in Finally. Text values go through Funcoes.aspas and numbers through
' ValorNumerico and Funcoes.SQLDecimal before they are joined into the SQL text.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Web.Services
Imports Microsoft.Office.Interop

Partial Public Class Inventario

    ''' <summary>
    ''' Writes every grid row of one period into H010 and H030 after deleting what those tables
    ''' already hold for the same CaixaEntrada, Ano, Mes and MOT_INV. Returns True only when all
    ''' rows were written. Any exception shows a message box and leaves the result False, and rows
    ''' already written stay written.
    ''' </summary>
    Function EfetivarH010_H030(ByVal Datagridview1 As DataGridView, ByVal Mes As String, ByVal Ano As String, ByVal progressbar1 As ToolStripProgressBar) As Boolean
        ' Starts as False so that every exit through a Catch block reports failure.
        EfetivarH010_H030 = False
        Try
            ' The SPED connection string wins when it is set; otherwise the CENTRALIZADOR string
            ' is used.
            If ConnectionStringSPED <> "" Then
                DB.ConnectionString = ConnectionStringSPED
            Else
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
            End If
            ' Opens the connection only if it is closed, so an already open connection is reused
            ' rather than opened twice.
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            progressbar1.Minimum = 0
            progressbar1.Value = 0
            ' One step per grid row, matching the single increment at the end of each loop pass.
            progressbar1.Maximum = Datagridview1.Rows.Count
            progressbar1.Visible = True

            ' The delete key comes from the first row only. On an empty grid, Rows(0) throws, the
            ' Catch shows the message and the function returns False before anything is deleted.
            Dim AnoPVA As String = Datagridview1.Rows(0).Cells("AnoPVA").Value.ToString.Trim
            Dim MesPVA As String = Datagridview1.Rows(0).Cells("MesPVA").Value.ToString.Trim
            Dim Motivo As String = Datagridview1.Rows(0).Cells("MOT_INV").Value.ToString.Trim

            ' Deleting before inserting lets the same period be written again without duplicating
            ' rows. The delete covers only the period and reason taken from row 0.
            SQL = "delete H010"
            SQL &= " where CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL &= " and Ano = " & Funcoes.aspas(AnoPVA)
            SQL &= " and Mes = " & Funcoes.aspas(MesPVA)
            SQL &= " and MOT_INV = " & Funcoes.aspas(Motivo)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' H030 is cleared with the same key as H010, so the two tables stay in step for the
            ' period.
            SQL = "delete H030"
            SQL &= " where CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL &= " and Ano = " & Funcoes.aspas(AnoPVA)
            SQL &= " and Mes = " & Funcoes.aspas(MesPVA)
            SQL &= " and MOT_INV = " & Funcoes.aspas(Motivo)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            For linha As Integer = 0 To Datagridview1.Rows.Count - 1
                AnoPVA = Datagridview1.Rows(linha).Cells("AnoPVA").Value.ToString.Trim
                MesPVA = Datagridview1.Rows(linha).Cells("MesPVA").Value.ToString.Trim
                ' Motivo is read from row 0 on every pass and is not used in the inserts below,
                ' which read MOT_INV from each row's own cell.
                Motivo = Datagridview1.Rows(0).Cells("MOT_INV").Value.ToString.Trim
                Dim Qtde As String = Datagridview1.Rows(linha).Cells("Qtd").Value.ToString.Trim
                ' Val reads only a period as the decimal point, so the comma is swapped first. A
                ' zero, negative or non-numeric quantity skips the H010 insert, which also keeps
                ' the division below from dividing by zero.
                If Val(Qtde.Replace(",", ".")) > 0 Then
                    Dim vlItem As String = Datagridview1.Rows(linha).Cells("VL_ITEM").Value.ToString.Trim
                    ' Unit value = item value / quantity, with six decimals. Example: VL_ITEM
                    ' "1573,50" and Qtd "150,0000" give 1573.5 / 150 = 10.49, formatted as
                    ' 10.490000 with the current culture's decimal separator.
                    Dim VLUNIT As String = Format(Val(vlItem.Replace(",", ".")) / Val(Qtde.Replace(",", ".")), "#0.000000")

                    '9.2. Fornecedor de software do PVA
                    '
                    '•    H010 (obrigatório – 1:N) – Identificação dos Itens e Valores originais;
                    'o    COD_ITEM – deve ser informado conforme o Registro 0200;
                    'o    UNID – deve ser informada conforme o Registro 0190;
                    'o    QTD – quantidade em conformidade com a unidade informada no campo “UNID”; informar e validar quando o Registro H020 não for obrigatório, a quantidade em Kg, para produtos sujeitos ao regime de ST;
                    'o    VL_UNIT – valor unitário em reais do item da Mercadoria-Estoque;
                    'o    IND_PROP – tipo de propriedade do item: campo não-numérico e deve conter um dos seguintes valores válidos:
                    '§   0 – item de propriedade do informante e em seu poder; 
                    '§   1 – item de propriedade do informante em posse de terceiros; 
                    '§   2 – item de propriedade de terceiros em posse do informante; 
                    'o    COD_PART - CNPJ/CPF do proprietário, quando ID_PROP=1 ou ID_PROP=2; 
                    'o    TXT_COMPL – caso esta somatória esteja INCORRETA, apontar erro impeditivo, solicitando a retransmissão correta;
                    'o    COD_CTA –Código da conta analítica contábil debitada ou creditada na entrada e saída; informar e validar quando o tipo de inventário for diferente de 02-Desfazimento
                    'o    VL_ITEM_IR – valor do item para efeito de cálculo de IR e perdas: informar e validar VL_ITEM_IR com base no VL_ITEM e os DEMAIS CAMPOS juntamente com a QTD e o COD_ITEM de outros registros H010 de Inventário e o CÓDIGO DO MOTIVO do inventário, de forma a identificar a regra limitadora que impede a dedução de perdas no cálculo do IR relativo às mercadorias e/ou às matérias-primas, produtos em processo e produtos acabados; 
                    '•    H030 (condicional -1:N) – Informações complementares sobre as ST das mercadorias constantes do H010;
                    'o    VL_ICMS_OP – devem ter um só valor informado, para cada um dos itens, em uma das duas ocorrências: "ENTRADAS" ou "SAÍDAS";
                    'o    VL_BC_ICMS_ST – valores menores ou iguais ao VL_ITEM;
                    'o    VL_ICMS_ST – valores maiores ou iguais a 0,00;
                    'o    VL_FCP – valores maiores ou iguais a 0,00;

                    SQL = "insert	H010 ("
                    SQL &= "CaixaEntrada,"
                    SQL &= "Ano,"
                    SQL &= "Mes,"
                    SQL &= "MOT_INV,"
                    SQL &= "COD_ITEM,"
                    SQL &= "UNID,"
                    SQL &= "QTD,"
                    SQL &= "VL_UNIT,"
                    SQL &= "VL_ITEM,"
                    SQL &= "IND_PROP,"
                    SQL &= "COD_PART,"
                    SQL &= "TXT_COMPL,"
                    SQL &= "COD_CTA,"
                    SQL &= "VL_ITEM_IR"
                    SQL &= ") values ("
                    SQL &= Funcoes.aspas(CaixaEntrada) & ","
                    SQL &= Funcoes.aspas(Datagridview1.Rows(linha).Cells("AnoPVA").Value.ToString.Trim) & ","
                    SQL &= Funcoes.aspas(Datagridview1.Rows(linha).Cells("MesPVA").Value.ToString.Trim) & ","
                    SQL &= Funcoes.aspas(Datagridview1.Rows(linha).Cells("MOT_INV").Value.ToString.Trim) & ","
                    SQL &= Funcoes.aspas(Datagridview1.Rows(linha).Cells("COD_ITEM").Value.ToString.Trim) & ","
                    SQL &= Funcoes.aspas(Datagridview1.Rows(linha).Cells("UNID").Value.ToString.Trim) & ","
                    ' Quantity, unit value and item value are reduced by ValorNumerico to digits,
                    ' comma, period and minus before Funcoes.SQLDecimal builds the literal.
                    SQL &= Funcoes.SQLDecimal(ValorNumerico(Qtde)) & ","
                    SQL &= Funcoes.SQLDecimal(ValorNumerico(VLUNIT)) & ","
                    SQL &= Funcoes.SQLDecimal(ValorNumerico(vlItem)) & ","
                    SQL &= Funcoes.aspas(Datagridview1.Rows(linha).Cells("IND_PROP").Value.ToString.Trim) & ","
                    SQL &= Funcoes.aspas(Datagridview1.Rows(linha).Cells("COD_PART").Value.ToString.Trim) & ","
                    SQL &= Funcoes.aspas(Datagridview1.Rows(linha).Cells("TXT_COMPL").Value.ToString.Trim) & ","
                    SQL &= Funcoes.aspas(Datagridview1.Rows(linha).Cells("COD_CTA").Value.ToString.Trim) & ","
                    SQL &= Funcoes.SQLDecimal(ValorNumerico(Datagridview1.Rows(linha).Cells("VL_ITEM_IR").Value.ToString.Trim)) & ")"
                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()

                End If

                ' The H030 insert sits outside the quantity check, so a row with zero quantity
                ' still gets an H030 row even though it has no H010 row.
                SQL = "insert	H030 ("
                SQL &= "CaixaEntrada,"
                SQL &= "Ano,"
                SQL &= "Mes,"
                SQL &= "MOT_INV,"
                SQL &= "COD_ITEM,"
                SQL &= "VL_ICMS_OP,"
                SQL &= "VL_BC_ICMS_ST,"
                SQL &= "VL_ICMS_ST,"
                SQL &= "VL_FCP"
                SQL &= ") values ("
                SQL &= Funcoes.aspas(CaixaEntrada) & ","
                SQL &= Funcoes.aspas(Datagridview1.Rows(linha).Cells("AnoPVA").Value.ToString.Trim) & ","
                SQL &= Funcoes.aspas(Datagridview1.Rows(linha).Cells("MesPVA").Value.ToString.Trim) & ","
                SQL &= Funcoes.aspas(Datagridview1.Rows(linha).Cells("MOT_INV").Value.ToString.Trim) & ","
                SQL &= Funcoes.aspas(Datagridview1.Rows(linha).Cells("COD_ITEM").Value.ToString.Trim) & ","
                ' All four ST amounts go through the same ValorNumerico and Funcoes.SQLDecimal
                ' path as the H010 numbers.
                SQL &= Funcoes.SQLDecimal(ValorNumerico(Datagridview1.Rows(linha).Cells("VL_ICMS_OP").Value.ToString.Trim)) & ","
                SQL &= Funcoes.SQLDecimal(ValorNumerico(Datagridview1.Rows(linha).Cells("VL_BC_ICMS_ST").Value.ToString.Trim)) & ","
                SQL &= Funcoes.SQLDecimal(ValorNumerico(Datagridview1.Rows(linha).Cells("VL_ICMS_ST").Value.ToString.Trim)) & ","
                SQL &= Funcoes.SQLDecimal(ValorNumerico(Datagridview1.Rows(linha).Cells("VL_FCP").Value.ToString.Trim)) & ")"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

                ' Advances the bar once per row, whether or not the H010 insert ran.
                progressbar1.Value += 1

                ' Lets the form repaint and the bar move while the loop runs on the UI thread.
                Application.DoEvents()
            Next
            ' Reached only if every row was written without an exception.
            EfetivarH010_H030 = True
        Catch OleDbex As OleDbException
            ' Database errors are shown with their own message prefix. Both handlers show a box
            ' and return False rather than rethrowing.
            MsgBox("Mensagem do Banco de Dados: " & OleDbex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' Closes the connection on both success and failure, so each call leaves it closed.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        End Try
    End Function

    ''' <summary>
    ''' Loads an imported grid into Buffer_Inventario. After each row is inserted, it fills unit,
    ''' ownership, partner and account from Produtos, first by product code and then by the CB
    ''' column. It returns True only when every row and update succeeded.
    ''' </summary>
    Function GravaImportacaoH010_H030(ByRef DataGridView1 As DataGridView, ByRef ProgressBar1 As ToolStripProgressBar, ByVal TSPED As String, ByVal IndAtiv As String) As Boolean
        GravaImportacaoH010_H030 = False
        Try
            If ConnectionStringSPED <> "" Then
                DB.ConnectionString = ConnectionStringSPED
            Else
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
            End If
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = DataGridView1.Rows.Count
            ProgressBar1.Visible = True

            ' Clears the buffer for the period and reason in row 0 before loading, so an import
            ' can be repeated. An empty grid throws here and the function returns False.
            SQL = "delete Buffer_Inventario"
            SQL &= " where CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL &= " and Ano = " & Funcoes.aspas(DataGridView1.Rows(0).Cells("AnoPVA").Value.ToString.Trim)
            SQL &= " and Mes = " & Funcoes.aspas(DataGridView1.Rows(0).Cells("MesPVA").Value.ToString.Trim)
            SQL &= " and MOT_INV = " & Funcoes.aspas(DataGridView1.Rows(0).Cells("MOT_INV").Value.ToString.Trim)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            Dim DataNFAnt As String = ""
            Dim NumeroNFAnt As String = ""

            For I As Integer = 0 To DataGridView1.Rows.Count - 1
                ' This grid uses the columns Qtde, Produto and ValorInformado, not the Qtd,
                ' COD_ITEM and VL_ITEM columns read by EfetivarH010_H030.
                Dim Qtde As String = DataGridView1.Rows(I).Cells("Qtde").Value.ToString.Trim
                If Val(Qtde.Replace(",", ".")) > 0 Then
                    Dim ValorInformado As String = DataGridView1.Rows(I).Cells("ValorInformado").Value.ToString.Trim
                    ' Same rule as the H010 unit value. Example: ValorInformado "1573,50" and Qtde
                    ' "150,0000" give 10.490000. A quantity of zero or less skips the insert.
                    Dim VLUNIT As String = Format(Val(ValorInformado.Replace(",", ".")) / Val(Qtde.Replace(",", ".")), "#0.000000")

                    SQL = "insert	Buffer_Inventario ("
                    SQL &= "CaixaEntrada,"
                    SQL &= "Ano,"
                    SQL &= "Mes,"
                    SQL &= "MOT_INV,"
                    SQL &= "COD_ITEM,"
                    SQL &= "UNID,"
                    SQL &= "QTD,"
                    SQL &= "VL_UNIT,"
                    SQL &= "VL_ITEM,"
                    SQL &= "IND_PROP,"
                    SQL &= "COD_PART,"
                    SQL &= "TXT_COMPL,"
                    SQL &= "COD_CTA,"
                    SQL &= "VL_ITEM_IR,"
                    SQL &= "VL_ICMS_OP,"
                    SQL &= "VL_BC_ICMS_ST,"
                    SQL &= "VL_ICMS_ST,"
                    SQL &= "VL_FCP"
                    SQL &= ") values ("
                    SQL &= Funcoes.aspas(CaixaEntrada) & ","
                    SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("AnoPVA").Value.ToString.Trim) & ","
                    SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("MesPVA").Value.ToString.Trim) & ","
                    SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("MOT_INV").Value.ToString.Trim) & ","
                    SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("Produto").Value.ToString.Trim) & ","
                    ' UNID, IND_PROP, COD_PART and COD_CTA are inserted empty and filled by the
                    ' two updates below from Produtos.
                    SQL &= Funcoes.aspas("") & ","
                    SQL &= Funcoes.SQLDecimal(ValorNumerico(Qtde)) & ","
                    SQL &= Funcoes.SQLDecimal(ValorNumerico(VLUNIT)) & ","
                    SQL &= Funcoes.SQLDecimal(ValorNumerico(ValorInformado)) & ","
                    SQL &= Funcoes.aspas("") & ","
                    SQL &= Funcoes.aspas("") & ","
                    SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("TXT_COMPL").Value.ToString.Trim) & ","
                    SQL &= Funcoes.aspas("") & ","
                    SQL &= Funcoes.SQLDecimal(ValorNumerico(DataGridView1.Rows(I).Cells("ValorInformadoIR").Value.ToString.Trim)) & ","
                    SQL &= Funcoes.SQLDecimal(ValorNumerico(DataGridView1.Rows(I).Cells("VL_ICMS_OP").Value.ToString.Trim)) & ","
                    SQL &= Funcoes.SQLDecimal(ValorNumerico(DataGridView1.Rows(I).Cells("VL_BC_ICMS_ST").Value.ToString.Trim)) & ","
                    SQL &= Funcoes.SQLDecimal(ValorNumerico(DataGridView1.Rows(I).Cells("VL_ICMS_ST").Value.ToString.Trim)) & ","
                    SQL &= Funcoes.SQLDecimal(ValorNumerico(DataGridView1.Rows(I).Cells("VL_FCP").Value.ToString.Trim)) & ")"
                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()
                End If

                ' The update has no condition on the current row's item, so on each pass it
                ' refreshes every buffer row of that period and reason for this CaixaEntrada,
                ' matching Produtos.Produto to COD_ITEM.
                SQL = "update Buffer_Inventario  " & _
                                 " set "
                SQL &= "UNID		= p.UnidadeEstoque,"
                ' A null or empty ownership indicator in Produtos becomes '0'; any other value is
                ' copied as it stands.
                SQL &= "IND_PROP	= case when isnull(p.IndicadorPropriedade,'') = '' then '0' else p.IndicadorPropriedade end,"
                SQL &= "COD_PART	= p.CnpjCpfPropriedade, "
                SQL &= "COD_CTA	= p.ContaContabil"
                SQL &= " from Produtos p with (nolock)"
                SQL &= " where Buffer_Inventario.CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                SQL &= " and Buffer_Inventario.Ano = " & Funcoes.aspas(DataGridView1.Rows(I).Cells("AnoPVA").Value.ToString.Trim)
                SQL &= " and Buffer_Inventario.Mes = " & Funcoes.aspas(DataGridView1.Rows(I).Cells("MesPVA").Value.ToString.Trim)
                SQL &= " and Buffer_Inventario.MOT_INV = " & Funcoes.aspas(DataGridView1.Rows(I).Cells("MOT_INV").Value.ToString.Trim)
                ' Only Produtos rows with this exact cnpjcpfMandatorio value take part in the
                ' join.
                SQL &= " and p.cnpjcpfMandatorio = '99999999999999'"
                SQL &= " and Buffer_Inventario.CaixaEntrada = p.CaixaEntrada"
                SQL &= " and p.Produto = Buffer_Inventario.COD_ITEM"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

                ' Second pass for codes that did not match a product code. Where the buffer's
                ' COD_ITEM equals Produtos.CB, COD_ITEM is replaced by Produtos.Produto and the
                ' other fields are filled.
                SQL = "update Buffer_Inventario  " & _
                 " set "
                SQL &= "COD_ITEM	= p.Produto,"
                SQL &= "UNID		= p.UnidadeEstoque,"
                SQL &= "IND_PROP	= case when isnull(p.IndicadorPropriedade,'') = '' then '0' else p.IndicadorPropriedade end,"
                SQL &= "COD_PART	= p.CnpjCpfPropriedade, "
                SQL &= "COD_CTA	= p.ContaContabil"
                SQL &= " from Produtos p with (nolock)"
                SQL &= " where Buffer_Inventario.CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                SQL &= " and Buffer_Inventario.Ano = " & Funcoes.aspas(DataGridView1.Rows(I).Cells("AnoPVA").Value.ToString.Trim)
                SQL &= " and Buffer_Inventario.Mes = " & Funcoes.aspas(DataGridView1.Rows(I).Cells("MesPVA").Value.ToString.Trim)
                SQL &= " and Buffer_Inventario.MOT_INV = " & Funcoes.aspas(DataGridView1.Rows(I).Cells("MOT_INV").Value.ToString.Trim)
                SQL &= " and p.cnpjcpfMandatorio = '99999999999999'"
                ' An empty UNID marks a row the first update did not fill. Running this update
                ' first would let rows be rewritten before the direct match had a chance.
                SQL &= " and isnull(Buffer_Inventario.UNID, '') = ''"
                SQL &= " and p.CB = Buffer_Inventario.COD_ITEM"
                ' Excludes products whose CB equals their own Produto, since the first update
                ' already handled those.
                SQL &= " and p.Produto <> Buffer_Inventario.COD_ITEM"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

                ProgressBar1.Value += 1
                Application.DoEvents()
            Next
            GravaImportacaoH010_H030 = True
        Catch OleDbex As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & OleDbex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
            ' The bar is hidden on both success and failure. EfetivarH010_H030 leaves it visible.
            ProgressBar1.Visible = False
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the grid from the TabAjusteInventario table in the shared DataSet and adds the one
    ''' row returned by a query of literal values. Errors inside the Try are shown in a message box
    ''' and not rethrown.
    ''' </summary>
    Public Sub PopulaGridImpExpH010_H030(ByRef DataGridView1 As DataGridView)

        ' Called before the Try, so an exception here is not caught by this method's handlers.
        CriarEstruturaTabelaH010_H030()
        Try
            ' Columns are cleared so the grid regenerates them from the table when it is bound
            ' below.
            DataGridView1.Columns.Clear()
            If ConnectionStringSPED <> "" Then
                DB.ConnectionString = ConnectionStringSPED
            Else
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
            End If

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' The select reads no table and returns exactly one row. The values use a comma as the
            ' decimal separator, the form the save methods expect before their comma-to-period
            ' swap.
            SQL = "select "
            SQL &= "AnoPVA         = '2010',"
            SQL &= "MesPVA         = '12',"
            SQL &= "MOT_INV        = '01',"
            SQL &= "Produto        = '123321',"
            SQL &= "EntradaSaida   = 'I',"
            SQL &= "DataAjuste     = '2010.12.31',"
            SQL &= "Qtde           = '150,0000',"
            SQL &= "ValorInformado = '1573,50',"
            SQL &= "ValorInformadoIR = '1573,50',"
            SQL &= "TXT_COMPL      = 'SALDO IMPLANTAÇÃO',"
            SQL &= "VL_ICMS_OP     = '1234,50',"
            SQL &= "VL_BC_ICMS_ST  = '2345,60',"
            SQL &= "VL_ICMS_ST     = '1573,50',"
            SQL &= "VL_FCP         = '123,90'"
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader

            Do While RS.Read
                Dim DR As DataRow = DataSet.Tables("TabAjusteInventario").NewRow
                DR.Item("AnoPVA") = RS.Item("AnoPVA").ToString.Trim
                DR.Item("MesPVA") = RS.Item("MesPVA").ToString.Trim
                ' MOT_INV is stored with a leading apostrophe, so "01" becomes "'01".
                ' GravaImportacaoH010_H030 reads this cell back with only Trim applied.
                DR.Item("MOT_INV") = "'" & RS.Item("MOT_INV").ToString.Trim
                DR.Item("Produto") = RS.Item("Produto").ToString.Trim
                DR.Item("Qtde") = RS.Item("Qtde").ToString.Trim
                DR.Item("ValorInformado") = RS.Item("ValorInformado").ToString.Trim
                DR.Item("ValorInformadoIR") = RS.Item("ValorInformadoIR").ToString.Trim
                DR.Item("TXT_COMPL") = RS.Item("TXT_COMPL").ToString.Trim
                DR.Item("VL_ICMS_OP") = RS.Item("VL_ICMS_OP").ToString.Trim
                DR.Item("VL_BC_ICMS_ST") = RS.Item("VL_BC_ICMS_ST").ToString.Trim
                DR.Item("VL_ICMS_ST") = RS.Item("VL_ICMS_ST").ToString.Trim
                DR.Item("VL_FCP") = RS.Item("VL_FCP").ToString.Trim
                DataSet.Tables("TabAjusteInventario").Rows.Add(DR)
            Loop
            RS.Close()
            ' Binds through DataMember, so the grid shows the TabAjusteInventario table from the
            ' DataSet.
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "TabAjusteInventario"
        Catch OleDbex As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & OleDbex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Keeps only the characters 0 to 9, comma, period and minus, in their original order. For
    ''' example, "R$ 1.573,50" becomes "1.573,50". Text with none of these characters gives an empty
    ''' string.
    ''' </summary>
    Private Function ValorNumerico(ByVal valor As String) As String
        Dim sb As New System.Text.StringBuilder()
        For Each c As Char In valor
            If (c >= "0"c AndAlso c <= "9"c) OrElse c = ","c OrElse c = "."c OrElse c = "-"c Then
                sb.Append(c)
            End If
        Next
        Return sb.ToString()
    End Function

End Class
