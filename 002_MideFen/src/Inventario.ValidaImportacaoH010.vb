' Validates an H010 inventory import held in a DataGridView and builds a one-row sample grid that
' shows the expected layout. ValidaImportacaoH010 first checks that every column of the first
' DataSet table is present in the grid. It then checks each row's cells and writes any problems
' into that row's InconsitImp cell. Only when every row passes does it load the product codes into
' a #t temporary table on DB and compare them with Produtos. Both methods share the members DB,
' cmd, RS, SQL, DataSet and the connection strings, and the temporary tables exist only while DB
' stays open.
Imports System.Data.OleDb
Imports System.IO.File
Imports System
Imports Microsoft.VisualBasic
Imports Microsoft.Office.Interop
Imports System.Windows.Forms

Partial Public Class Inventario

    ''' <summary>
    ''' Returns True only when the structure, every row and every database check pass. A missing
    ''' column returns False after a message box. A row error exits with the default False and
    ''' leaves the reasons in InconsitImp. Mes and Ano must match each row's MesPVA and AnoPVA. PRD
    ''' = "N" adds the UNID, COD_CTA and Descricao checks and skips the catalogue checks that follow
    ''' the duplicate test, while PRD = "S" also requires a SPED referential code.
    ''' </summary>
    Public Function ValidaImportacaoH010(ByRef DataGridView1 As DataGridView, ByVal Mes As String, ByVal Ano As String, ByRef ProgressBar1 As ToolStripProgressBar, ByVal Opcao As String, ByVal PRD As String) As Boolean

        ' EstoqueZerado starts True and becomes the return value; any row flagged by a row or
        ' database check sets it False.
        Dim Mensagem As String, AnoMesUltimoDiaInventario As String, BaseZeros As String, EstoqueZerado As Boolean = True, Inconsistencia As Boolean, IncMensagem As String, ValorUnitario As Decimal = 0

        CriarEstruturaTabelaH010()

        ConsultaPermiteCalculoInventario()

        '****************************************************************
        'valida estrutura
        '****************************************************************

        IncMensagem = ""

        ' Names are compared case-insensitively, so a grid column named AnoPva satisfies AnoPVA;
        ' extra grid columns are accepted and only missing ones are reported.
        For i As Integer = 0 To DataSet.Tables(0).Columns.Count - 1

            Dim Achou As Boolean = False

            For k As Integer = 0 To DataGridView1.Columns.Count - 1

                If DataGridView1.Columns(k).Name.ToUpper = DataSet.Tables(0).Columns(i).ColumnName.ToUpper Then
                    Achou = True
                    Exit For
                End If

            Next

            If Achou = False Then IncMensagem = IncMensagem & vbCrLf & DataSet.Tables(0).Columns(i).ColumnName & " -> não presente na importação"

        Next

        ' All missing columns are shown in one message, and the method returns before any row
        ' check or database work is done on that import.
        If IncMensagem.Trim.Length <> 0 Then
            MsgBox("Erro na Estrutura: " & IncMensagem)
            Return False
        End If

        '****************************************************************
        'valida linhas
        '****************************************************************

        DataGridView1.DataMember = ""
        ' The grid must have an InconsitImp column, because each row's findings are written into
        ' it.
        DataGridView1.Columns("InconsitImp").Visible = True

        AnoMesUltimoDiaInventario = Format(CDate("01/" & Mes & "/" & Ano).AddDays(-1), "yyyyMM")

        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ' One step per grid row, advanced at the end of each pass of the row loop.
        ProgressBar1.Maximum = DataGridView1.Rows.Count
        ProgressBar1.Visible = True

        Inconsistencia = False

        For i As Integer = 0 To DataGridView1.Rows.Count - 1

            Mensagem = ""

            ' The loop stops one cell short of the last, so the content of the final column is not
            ' checked here.
            For k As Integer = 0 To DataGridView1.Rows(i).Cells.Count - 2

                Dim Conteudo As String = DataGridView1.Rows(i).Cells(k).Value.ToString.Trim

                ' Finds the DataSet column with the same name, ignoring case, and flags content
                ' longer than its MaxLength; 30 characters against a MaxLength of 25 adds a
                ' message.
                For j As Integer = 0 To DataSet.Tables(0).Columns.Count - 1
                    If DataSet.Tables(0).Columns(j).ColumnName.ToUpper = DataGridView1.Columns(k).Name.ToUpper Then
                        If Conteudo.Length > DataSet.Tables(0).Columns(j).MaxLength Then Mensagem = Mensagem & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(k).Name & "] Maior que " & DataSet.Tables(0).Columns(j).MaxLength & " caracteres"
                        Exit For
                    End If
                Next

                If DataGridView1.Columns(k).Name.ToUpper = "AnoPVA".ToUpper Then
                    ' Val reads the leading number, so "2010" gives 2010 and text such as "abc"
                    ' gives 0. The year must be at least 2010 and equal Ano, and a value that
                    ' fails both tests adds the message twice.
                    If Val(DataGridView1.Rows(i).Cells("AnoPVA").Value.ToString) < 2010 Then Mensagem = Mensagem & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(k).Name & "] Inválido "
                    If Val(DataGridView1.Rows(i).Cells("AnoPVA").Value.ToString) <> Val(Ano) Then Mensagem = Mensagem & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(k).Name & "] Inválido "
                End If

                If DataGridView1.Columns(k).Name.ToUpper = "MesPVA".ToUpper Then
                    ' The month must lie in 1 to 12 and also equal the Mes being imported.
                    If Val(DataGridView1.Rows(i).Cells("MesPVA").Value.ToString.Trim) < 1 Or Val(DataGridView1.Rows(i).Cells("MesPVA").Value.ToString.Trim) > 12 Then Mensagem = Mensagem & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(k).Name & "] Inválido "
                    If Val(DataGridView1.Rows(i).Cells("MesPVA").Value.ToString) <> Val(Mes) Then Mensagem = Mensagem & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(k).Name & "] Inválido "
                End If

                If DataGridView1.Columns(k).Name.ToUpper = "MOT_INV".ToUpper Then
                    ' MOT_INV needs exactly two characters and a value from 1 to 6: "01" passes,
                    ' "1" fails the length test and "07" fails the range test.
                    If DataGridView1.Rows(i).Cells("MOT_INV").Value.ToString.Trim.Length <> 2 Then Mensagem = Mensagem & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(k).Name & "] Inválido "
                    If Val(DataGridView1.Rows(i).Cells("MOT_INV").Value.ToString.Trim) < 1 Or Val(DataGridView1.Rows(i).Cells("MOT_INV").Value.ToString.Trim) > 6 Then Mensagem = Mensagem & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(k).Name & "] Inválido "
                End If

                If DataGridView1.Columns(k).Name.ToUpper = "Produto".ToUpper Then
                    If DataGridView1.Rows(i).Cells("Produto").Value.ToString.Trim.Length = 0 Then Mensagem = Mensagem & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(k).Name & "] Inválido "
                End If

                If DataGridView1.Columns(k).Name.ToUpper = "Qtde".ToUpper Then
                    ' Commas become periods before Val, so "150,0000" reads as 150. A quantity
                    ' that shows as 0.000 at three decimals, such as 0,0004, is flagged along with
                    ' zero, negative or blank values.
                    If Format(Val(DataGridView1.Rows(i).Cells("Qtde").Value.ToString.Replace(",", ".")), "#0.000") <= 0 Then Mensagem = Mensagem & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(k).Name & "] Inválido "
                End If

                If DataGridView1.Columns(k).Name.ToUpper = "ValorInformado".ToUpper Then
                    ' Blank or non-numeric text reads as 0 here, so it gets the "Menor ou Igual a
                    ' 0" message.
                    If Val(DataGridView1.Rows(i).Cells("ValorInformado").Value.ToString.Replace(",", ".")) <= 0 Then Mensagem = Mensagem & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(k).Name & "] Menor ou Igual a 0 "
                End If

                ' UNID, COD_CTA and Descricao are required only when PRD is "N".
                If PRD = "N" Then

                    If DataGridView1.Columns(k).Name.ToUpper = "UNID".ToUpper Then
                        If DataGridView1.Rows(i).Cells("UNID").Value.ToString.Trim.Length = 0 Then Mensagem = Mensagem & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(k).Name & "] Inválido "
                    End If

                    If DataGridView1.Columns(k).Name.ToUpper = "COD_CTA".ToUpper Then
                        If DataGridView1.Rows(i).Cells("COD_CTA").Value.ToString.Trim.Length = 0 Then Mensagem = Mensagem & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(k).Name & "] Inválido "
                    End If

                    If DataGridView1.Columns(k).Name.ToUpper = "Descricao".ToUpper Then
                        If DataGridView1.Rows(i).Cells("Descricao").Value.ToString.Trim.Length = 0 Then Mensagem = Mensagem & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(k).Name & "] Inválido "
                    End If

                End If

            Next

            ' The unit value is computed only for a positive quantity, which keeps the division
            ' below from dividing by zero; a row with a zero quantity already carries the Qtde
            ' message.
            If Format(Val(DataGridView1.Rows(i).Cells("Qtde").Value.ToString.Replace(",", ".")), "#0.000") > 0 Then

                ' The cell strings are read with Val after commas become periods, so
                ' "1573,50" / "150,0000" gives 10.49, and blank or non-numeric text reads as 0.
                ' Rounding to 2 places means a unit value below 0.005, such as 0,40 /
                ' 100, becomes 0 and is flagged.
                ValorUnitario = Math.Round(Val(DataGridView1.Rows(i).Cells("ValorInformado").Value.ToString.Trim.Replace(",", ".")) / Val(DataGridView1.Rows(i).Cells("Qtde").Value.ToString.Trim.Replace(",", ".")), 2)

                If ValorUnitario <= 0 Then Mensagem = Mensagem & vbCrLf & "Valor Informado Dividido pela Qtde Menor ou Igual a 0"

            End If

            ' A row with any message marks the method as failed. A clean row has its InconsitImp
            ' cleared, so messages from an earlier run do not linger.
            If Mensagem.Trim.Length > 0 Then
                DataGridView1.Rows(i).Cells("InconsitImp").Value = Mensagem.Trim
                EstoqueZerado = False
                Inconsistencia = True
            Else
                DataGridView1.Rows(i).Cells("InconsitImp").Value = ""
            End If

            ProgressBar1.Value = ProgressBar1.Value + 1
            ' DoEvents lets the progress bar repaint while a long import is being checked.
            Application.DoEvents()

        Next

        ' Exit Function without a Return gives the Boolean default False, so no database check
        ' runs while any row has an error.
        If Inconsistencia = True Then Exit Function

        EstoqueZerado = True

        cmd.Connection = DB
        ' The connection is closed before its string is changed, because ConnectionString can only
        ' be set on a closed connection; the SPED string is used whenever it is not empty.
        If DB.State = ConnectionState.Open Then DB.Close()
        If ConnectionStringSPED <> "" Then
            DB.ConnectionString = ConnectionStringSPED
        Else
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
        End If
        If DB.State = ConnectionState.Closed Then DB.Open()
        ' #t is a session temporary table, so it exists only on this open DB connection and every
        ' later query here must run on it. It keeps one entry per grid row, duplicates included,
        ' so the grouping query below can find them.
        SQL = "create table #t (Produto char(25))"
        cmd.CommandText = SQL : cmd.ExecuteNonQuery()

        BaseZeros = ""

        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            BaseZeros = BaseZeros & "(" & Funcoes.aspas(DataGridView1.Rows(i).Cells("Produto").Value.ToString.Trim) & "),"

            ' The first insert fires at i = 999 with rows 0 to 999, which is 1000 rows, the most
            ' one SQL Server VALUES list accepts; later inserts fire every 999 rows. The trailing
            ' comma is cut first. With 2500 rows the batches are 1000, 999 and the 501 left for
            ' the insert after the loop.
            If i Mod 999 = 0 And i <> 0 Then
                BaseZeros = BaseZeros.Substring(0, BaseZeros.Length - 1)
                cmd.CommandText = "insert #t (Produto) values " & BaseZeros : cmd.ExecuteNonQuery()
                BaseZeros = ""
            End If

        Next

        ' Sends the rows left over from the last partial batch, if any.
        If BaseZeros.Trim.Length > 0 Then
            BaseZeros = BaseZeros.Substring(0, BaseZeros.Length - 1)
            cmd.CommandText = "insert #t (Produto) values " & BaseZeros : cmd.ExecuteNonQuery()
        End If

        '****************************************************************
        'verifica se existem produto sem conta contabil no cadastro ou sem produto no cadastro no cadastro
        '****************************************************************

        Dim ProdutosSemCodigoContabil As String = "", ProdutosSemCodigoProduto As String = ""

        ' Each #t code is looked up in Produtos both by Produto and by CB, for the fixed
        ' cnpjcpfMandatorio value; ProdutoCadastro is empty only when neither join matched.
        SQL = "select #t.Produto, ProdutoCadastro = isnull(isnull(p.Produto,p2.CB),''), "
        ' The inventory account from the matching TORROREXCaixaEntrada row wins when it is not
        ' empty. An empty, null or unmatched value falls back to the product's
        ' ContaContabilEntradas.
        SQL = SQL & " ContaContabilEntradas = case WHEN len(c.CContabilInventario) = 0 then isnull(isnull(p.ContaContabilEntradas,p2.ContaContabilEntradas),'') ELSE "
        SQL = SQL & " isnull(isnull(c.CContabilInventario,p.ContaContabilEntradas),p2.ContaContabilEntradas) END "
        SQL = SQL & " from #t "

        SQL = SQL & " Left Join Produtos p with (nolock) ON ( p.Produto = #t.Produto"
        SQL = SQL & " and" & vbTab & "p.cnpjcpfMandatorio = '99999999999999'"
        SQL = SQL & " )"
        SQL = SQL & " Left Join Produtos p2 with (nolock) ON ( p2.CB = #t.Produto"
        SQL = SQL & " and" & vbTab & "p2.cnpjcpfMandatorio = '99999999999999'"
        SQL = SQL & " )"

        ' OleDb binds parameters by position, so the single ? takes the @CaixaEntrada value
        ' whatever its name; a CaixaEntrada of Nothing is sent as an empty string.
        SQL = SQL & " Left Join TORROREXCaixaEntrada c with (nolock) ON ( c.Identificacao = ?)"

        cmd.CommandText = SQL
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@CaixaEntrada", If(CaixaEntrada, ""))
        RS = cmd.ExecuteReader()
        cmd.Parameters.Clear()

        Do While RS.Read()

            ' An unknown product goes only to the first list, and a known product with an empty
            ' account goes only to the second; each list entry ends with "|".
            If RS("ProdutoCadastro").ToString.Trim.Length = 0 Then
                ProdutosSemCodigoProduto = ProdutosSemCodigoProduto & RS("Produto").ToString.Trim & "|"
            Else
                If RS("ContaContabilEntradas").ToString.Trim.Length = 0 Then
                    ProdutosSemCodigoContabil = ProdutosSemCodigoContabil & RS("Produto").ToString.Trim & "|"
                End If
            End If

        Loop : RS.Close()

        If ProdutosSemCodigoContabil.Trim.Length <> 0 Or ProdutosSemCodigoProduto.Trim.Length <> 0 Then

            ' The trailing "|" leaves an empty last element after Split, which could only match a
            ' row whose Produto is empty.
            Dim SemCodigoContabil() As String = ProdutosSemCodigoContabil.Split("|")
            Dim SemCodigoProduto() As String = ProdutosSemCodigoProduto.Split("|")

            For j As Integer = 0 To SemCodigoProduto.Length - 1
                For i As Integer = 0 To DataGridView1.Rows.Count - 1
                    ' Only the first grid row with that code is marked, because Exit For stops the
                    ' scan there.
                    If SemCodigoProduto(j).ToString.Trim = DataGridView1.Rows(i).Cells("Produto").Value.ToString.Trim Then
                        DataGridView1.Rows(i).Cells("InconsitImp").Value = DataGridView1.Rows(i).Cells("InconsitImp").Value.ToString.Trim & " Produto Inexistente no Cadastro"
                        EstoqueZerado = False
                        Exit For
                    End If
                Next
            Next

            For j As Integer = 0 To SemCodigoContabil.Length - 1
                For i As Integer = 0 To DataGridView1.Rows.Count - 1
                    If SemCodigoContabil(j).ToString.Trim = DataGridView1.Rows(i).Cells("Produto").Value.ToString.Trim Then
                        ' A new message is joined to existing text with "/", and an empty cell
                        ' simply takes the message.
                        If DataGridView1.Rows(i).Cells("InconsitImp").Value.ToString.Trim.Length = 0 Then
                            DataGridView1.Rows(i).Cells("InconsitImp").Value = "Produto Sem Conta Contabil Entradas no Cadastro"
                        Else
                            DataGridView1.Rows(i).Cells("InconsitImp").Value = DataGridView1.Rows(i).Cells("InconsitImp").Value.ToString.Trim & "/Produto Sem Conta Contabil no Cadastro"
                        End If
                        EstoqueZerado = False
                        Exit For
                    End If
                Next
            Next

        End If

        '****************************************************************
        'verifica se existe duplicidade de Códigos na Planilha
        '****************************************************************


        SQL = "select Produto from #t group by Produto having count(*) > 1"

        ' A code counted more than once in #t sits on several grid rows; only the first of those
        ' rows is marked.
        cmd.CommandText = SQL
        RS = cmd.ExecuteReader()

        Do While RS.Read()

            For i As Integer = 0 To DataGridView1.Rows.Count - 1

                If RS("Produto").ToString.Trim = DataGridView1.Rows(i).Cells("Produto").Value.ToString.Trim Then

                    If DataGridView1.Rows(i).Cells("InconsitImp").Value.ToString.Trim.Length = 0 Then
                        DataGridView1.Rows(i).Cells("InconsitImp").Value = "Produto Duplicado na Planilha"
                    Else
                        DataGridView1.Rows(i).Cells("InconsitImp").Value = DataGridView1.Rows(i).Cells("InconsitImp").Value.ToString.Trim & "/Produto Duplicado na Planilha"
                    End If

                    EstoqueZerado = False

                    Exit For

                End If

            Next

        Loop : RS.Close()


        If PRD <> "N" Then

            '****************************************************************
            'verifica se existe duplicidade de Códigos no Cadastro de Produtos
            '****************************************************************


            SQL = "select cod_item = t.Produto, p.produto"
            ' The batch runs three statements. #teste1 pairs each import code with the product
            ' whose Produto equals it, and #teste2 with the product whose CB equals it. The final
            ' select returns pairs of different import codes that reach the same product: if code
            ' A is product X's Produto and code B is X's CB, the reader yields A with B.
            SQL = SQL & " into #teste1"
            SQL = SQL & " from #t t, Produtos p"
            SQL = SQL & " where" & vbTab & "p.cnpjcpfMandatorio = '99999999999999'"
            SQL = SQL & " and t.Produto = p.produto"
            SQL = SQL & " select cod_item = t.Produto, p.produto"
            SQL = SQL & " into #teste2"
            SQL = SQL & " from #t t, Produtos p"
            SQL = SQL & " where" & vbTab & "p.cnpjcpfMandatorio = '99999999999999'"
            SQL = SQL & " and t.Produto = p.CB"
            SQL = SQL & " select a.COD_ITEM, COD_ITEM2 = b.COD_ITEM from #teste1 a, #teste2 b where a.produto = b.produto and a.cod_item <> b.cod_item"

            cmd.CommandText = SQL
            ' A CommandTimeout of 0 waits without limit, and it stays set for later commands that
            ' use cmd.
            cmd.CommandTimeout = 0
            RS = cmd.ExecuteReader()

            Do While RS.Read()

                For i As Integer = 0 To DataGridView1.Rows.Count - 1

                    ' Both codes of a pair are marked, each row naming the other code.
                    If RS("COD_ITEM").ToString.Trim = DataGridView1.Rows(i).Cells("Produto").Value.ToString.Trim Then

                        DataGridView1.Rows(i).Cells("InconsitImp").Value = DataGridView1.Rows(i).Cells("InconsitImp").Value.ToString.Trim & " / " & RS("COD_ITEM2").ToString.Trim & " Produto Duplicado (PLU / CB)"
                        EstoqueZerado = False
                        Exit For

                    End If

                Next

                For i As Integer = 0 To DataGridView1.Rows.Count - 1

                    If RS("COD_ITEM2").ToString.Trim = DataGridView1.Rows(i).Cells("Produto").Value.ToString.Trim Then

                        DataGridView1.Rows(i).Cells("InconsitImp").Value = DataGridView1.Rows(i).Cells("InconsitImp").Value.ToString.Trim & " / " & RS("COD_ITEM").ToString.Trim & " Produto Duplicado (PLU / CB)"
                        EstoqueZerado = False
                        Exit For

                    End If

                Next

            Loop : RS.Close()

            '****************************************************************
            'verifica se existe produto sem codigo referencial sped no cadastro
            '****************************************************************

            SQL = "delete #t "
            ' The delete removes every #t code found in Produtos by Produto or CB. With PRD = "S"
            ' only products with a non-empty ProdutoReferencialSPED are removed, so the select
            ' that follows returns codes that are unknown or lack that code.
            SQL = SQL & " from" & vbTab & "Produtos p with (nolock)"
            SQL = SQL & " where" & vbTab & "p.cnpjcpfMandatorio = '99999999999999'"
            SQL = SQL & " and" & vbTab & "(      p.Produto = #t.Produto"
            SQL = SQL & "           or p.CB = #t.Produto)"

            If PRD = "S" Then SQL = SQL & " and" & vbTab & "isnull(p.ProdutoReferencialSPED,'') <> ''"

            SQL = SQL & " select * from #t"

            cmd.CommandText = SQL
            cmd.CommandTimeout = 0
            RS = cmd.ExecuteReader()

            Do While RS.Read()

                For i As Integer = 0 To DataGridView1.Rows.Count - 1

                    ' Rows are marked only when PermiteCalculoInventario is not "N"; with "N" this
                    ' check never fails a row.
                    If RS("Produto").ToString.Trim = DataGridView1.Rows(i).Cells("Produto").Value.ToString.Trim And PermiteCalculoInventario <> "N" Then
                        DataGridView1.Rows(i).Cells("InconsitImp").Value = DataGridView1.Rows(i).Cells("InconsitImp").Value.ToString.Trim & " / Produto Inexistente na Base ou Sem Código Referencial SPED"
                        EstoqueZerado = False
                        Exit For
                    End If

                Next

            Loop : RS.Close()

        End If

        ' Still True only if no database check marked a row.
        Return EstoqueZerado

    End Function

    ''' <summary>
    ''' Replaces the grid's columns with a one-row example of the import layout. The select has no
    ''' FROM, so it returns its literal values once; these are copied into TabAjusteInventarioH010,
    ''' which is then bound to the grid. PRD is not a parameter here, so whether the UNID, IND_PROP,
    ''' COD_CTA and Descricao columns are filled depends on a PRD value set outside this method.
    ''' </summary>
    Public Sub PopulaGridImpExpH010(ByRef DataGridView1 As DataGridView)

        CriarEstruturaTabelaH010()

        Try
            ' The columns are cleared so that the binding below replaces any columns left from an
            ' earlier grid.
            DataGridView1.Columns.Clear()

            If ConnectionStringSPED <> "" Then
                DB.ConnectionString = ConnectionStringSPED
            Else
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
            End If
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "select "
            SQL = SQL & "AnoPVA         = '2010',"
            SQL = SQL & "MesPVA         = '12',"
            SQL = SQL & "MOT_INV        = '01',"
            SQL = SQL & "Produto        = '123321',"
            SQL = SQL & "Qtde           = '150,0000',"
            SQL = SQL & "ValorInformado = '1573,50',"
            SQL = SQL & "ValorInformadoIR = '1573,50',"
            SQL = SQL & "TXT_COMPL      = 'SALDO IMPLANTAÇÃO'"
            If PRD = "N" Then
                SQL = SQL & ", UNID       = 'UN'"
                SQL = SQL & ", IND_PROP   = '0'"
                SQL = SQL & ", COD_CTA    = '0000'"
                SQL = SQL & ", Descricao  = 'PRODUTO 001'"
            End If
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader()

            Do While RS.Read()

                ' The table TabAjusteInventarioH010 must already have these columns, or an
                ' assignment throws and the catch below shows the message.
                Dim dv As DataRow = DataSet.Tables("TabAjusteInventarioH010").NewRow

                dv("AnoPVA") = RS("AnoPVA").ToString.Trim
                dv("MesPVA") = RS("MesPVA").ToString.Trim
                ' MOT_INV is stored with a leading apostrophe, so the sample row holds '01 rather
                ' than 01.
                dv("MOT_INV") = "'" & RS("MOT_INV").ToString.Trim
                dv("Produto") = RS("Produto").ToString.Trim
                dv("Qtde") = RS("Qtde").ToString.Trim
                dv("ValorInformado") = RS("ValorInformado").ToString.Trim
                dv("ValorInformadoIR") = RS("ValorInformadoIR").ToString.Trim
                dv("TXT_COMPL") = RS("TXT_COMPL").ToString.Trim
                If PRD = "N" Then
                    dv("UNID") = RS("UNID").ToString.Trim
                    dv("IND_PROP") = RS("IND_PROP").ToString.Trim
                    dv("COD_CTA") = RS("COD_CTA").ToString.Trim
                    dv("Descricao") = RS("Descricao").ToString.Trim
                End If
                DataSet.Tables("TabAjusteInventarioH010").Rows.Add(dv)

            Loop : RS.Close()

            ' DataSource together with DataMember selects which DataSet table the grid shows.
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "TabAjusteInventarioH010"


        Catch ex As OleDb.OleDbException

            ' Database errors are shown with the provider's message; any other exception goes to
            ' the general catch below.
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Catch ex As Exception

            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Finally

            ' Runs on success and on error, so the connection is not left open after the sample is
            ' built.
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try

    End Sub

End Class
