' Validates product rows a user has loaded into a DataGridView before import, writing each row's
' problems into a trailing "InconsitImp" column and returning False when any check fails. Both
' functions first build an expected table structure in DataSet.Tables(0), reject the grid if any
' expected column is missing, and add the inconsistency column when it is not already last.
' ValidaReferencialSPED opens an OleDb connection, resolves the UF of the given inbox, and looks
' up each row's referential code for that UF among entries valid today. The second function runs
' only in-memory checks: field lengths, entry and exit CST ranges, nature codes that depend on the
' exit CST, and agreement between PIS and COFINS CSTs.
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.OleDb
Imports DocumentFormat.OpenXml
Imports System

Partial Public Class Produtos


    ''' <summary>
    ''' Returns True only when the structure check passes, the inbox UF is found, and no row's
    ''' referential lookup fails. It writes into the class fields Produto, ProdutoReferencialSPED,
    ''' CaixaEntradaUF and OrigemProcesso rather than locals.
    ''' </summary>
    Public Function ValidaReferencialSPED(ByRef DataGridView1 As DataGridView, ByVal MySettingsConnectionStringMYGASGER As String, ByVal CaixaEntrada As String, ByVal ExigeConsistenciaTela As Boolean) As Boolean
        Dim Result As Boolean = True
        ' CriarEstruturaTabela is called first because the loop below compares grid column names,
        ' ignoring case, with the columns of DataSet.Tables(0). Every missing column goes into one
        ' message, so the user sees all gaps at once.
        CriarEstruturaTabela("Importar")

        Dim Estrutura As String
        Estrutura = ""
        For x = 0 To DataSet.Tables(0).Columns.Count - 1
            Dim Achei As Boolean
            Achei = False
            For y = 0 To DataGridView1.Columns.Count - 1
                If DataGridView1.Columns(y).Name.ToUpper = DataSet.Tables(0).Columns(x).ColumnName.ToUpper Then
                    Achei = True
                    Exit For
                End If
            Next
            If Achei = False Then
                Estrutura = Estrutura & vbCrLf & DataSet.Tables(0).Columns(x).ColumnName & " -> não presente na importação"
            End If
        Next
        If Estrutura.Trim.Length <> 0 Then
            MsgBox("Erro na Estrutura: " & Estrutura)
            Result = False
            Return Result
        End If

        ' Only the last grid column is examined, so repeated calls on the same grid reuse the
        ' column. The row loops later stop at Cells.Count - 2, which relies on this column being
        ' last.
        If DataGridView1.Columns(DataGridView1.Columns.Count - 1).Name <> "InconsitImp" Then
            DataGridView1.Columns.Add("InconsitImp", "Inconsistência")
        End If

        Dim Validado As Boolean
        Validado = True

        Dim Inconsistencia As String
        Inconsistencia = ""
        Dim Produto As String
        Produto = ""
        Dim Existe As Boolean
        Existe = False
        Dim SQL As String
        SQL = ""

        Dim ConexaoMyGasGer As OleDbConnection
        ConexaoMyGasGer = New OleDbConnection()
        Dim CommandMyGasGer = New OleDb.OleDbCommand
        Dim ReaderMyGasGer As OleDb.OleDbDataReader
        Dim SQLMyGasGer As String = ""
        ConexaoMyGasGer.ConnectionString = MySettingsConnectionStringMYGASGER
        CommandMyGasGer.Connection = ConexaoMyGasGer
        If ConexaoMyGasGer.State = ConnectionState.Closed Then ConexaoMyGasGer.Open()

        ' The inbox must be active (Status 'A'). If several rows match, the UF of the last one
        ' read is kept. An empty UF ends the function with False before any row is checked, after
        ' closing the reader and connection.
        SQLMyGasGer = vbTab & "SELECT UF FROM TORROREXCaixaEntrada WHERE Identificacao = ?"
        SQLMyGasGer = SQLMyGasGer & " AND Status = 'A'"

        CommandMyGasGer.CommandText = SQLMyGasGer
        CommandMyGasGer.Parameters.Clear()
        ' OleDb binds parameters to the ? markers by position, not by name. The AddWithValue calls
        ' must therefore follow the order of the markers, as in the two-parameter query below.
        CommandMyGasGer.Parameters.AddWithValue("@Identificacao", CaixaEntrada)
        ReaderMyGasGer = CommandMyGasGer.ExecuteReader
        While ReaderMyGasGer.Read
            CaixaEntradaUF = ReaderMyGasGer("UF").ToString
        End While
        If CaixaEntradaUF = "" Then
            ReaderMyGasGer.Close()
            If ConexaoMyGasGer.State = ConnectionState.Open Then ConexaoMyGasGer.Close()
            Result = False
            Return Result
        End If
        ReaderMyGasGer.Close()

        For x = 0 To DataGridView1.Rows.Count - 1
            ProdutoReferencialSPED = ""
            ' Scrolling to the current row and pumping messages lets the user watch progress and
            ' keeps the form responsive while each row may cost a database round trip.
            DataGridView1.FirstDisplayedScrollingRowIndex = x
            Application.DoEvents()
            ' Each cell's trimmed text passes through the local Produto variable. The Produto
            ' column copies it into the Me.Produto field, which the error message uses, so that
            ' column must come before ProdutoReferencialSPED for the message to name the product.
            For y = 0 To DataGridView1.Rows(x).Cells.Count - 2
                Dim Valor As String
                Valor = ""
                Produto = DataGridView1.Rows(x).Cells(y).Value.ToString.Trim
                If DataGridView1.Columns(y).Name.ToUpper = "Produto".ToUpper Then
                    Me.Produto = Produto.Trim
                End If
                If DataGridView1.Columns(y).Name.ToUpper = "ProdutoReferencialSPED".ToUpper Then
                    ProdutoReferencialSPED = Produto.Trim
                    If ExigeConsistenciaTela = True Then
                        ' The lookup runs only when ExigeConsistenciaTela is True. An empty code
                        ' or the literal 12345678.999 skips it, and the row is accepted.
                        If ProdutoReferencialSPED <> "" And ProdutoReferencialSPED <> "12345678.999" Then
                            SQLMyGasGer = vbTab & "SELECT Produto FROM EFDMatrizProdutosSefaz WHERE Produto = ?"
                            SQLMyGasGer = SQLMyGasGer & " AND UF = ?"
                            ' A referential passes only if a row exists with the same product code
                            ' and the inbox UF whose validity range contains the database server's
                            ' current date.
                            SQLMyGasGer = SQLMyGasGer & " AND Getdate() BETWEEN VigenciaInicio AND VigenciaFinal"
                            CommandMyGasGer.CommandText = SQLMyGasGer
                            CommandMyGasGer.Parameters.Clear()
                            CommandMyGasGer.Parameters.AddWithValue("@Produto", ProdutoReferencialSPED)
                            CommandMyGasGer.Parameters.AddWithValue("@UF", CaixaEntradaUF)
                            ReaderMyGasGer = CommandMyGasGer.ExecuteReader
                            ' Any returned row jumps straight to Pula. The remaining columns of
                            ' this row are abandoned, OrigemProcesso is not set, and the reader is
                            ' closed there instead.
                            While ReaderMyGasGer.Read
                                GoTo Pula
                            End While
                            ' Reached only when the lookup returned nothing. The message is
                            ' appended after a pipe to whatever the cell already holds, so a
                            ' second run adds to earlier text rather than replacing it.
                            Valor = "O Referencial informado no Produto " & Me.Produto & " não existe na UF da caixa de entrada."
                            If Valor.Trim.Length > 0 Then
                                DataGridView1.Rows(x).Cells("InconsitImp").Value = DataGridView1.Rows(x).Cells("InconsitImp").Value & "|" & Valor.Trim
                                Result = False
                            End If
                            ReaderMyGasGer.Close()
                        End If
                    End If
                End If

            Next
            ' Set for each row whose columns were all walked without the jump, including rows
            ' without a referential and rows whose referential was not found.
            OrigemProcesso = "GravaImportacaoPre"
Pula:
            Me.Produto = ""
            ' This close covers the reader that the jump leaves open.
            ReaderMyGasGer.Close()
        Next

        If ConexaoMyGasGer.State = ConnectionState.Open Then ConexaoMyGasGer.Close()
        ' AllCells widens the inconsistency column to fit its longest message.
        DataGridView1.Columns("InconsitImp").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        Return Result
    End Function

    ''' <summary>
    ''' Writes the complete list of each row's problems into its inconsistency cell, replacing
    ''' earlier content. Returns False if the structure is incomplete or any row has a problem.
    ''' </summary>
    Public Function ValidaImportacaoProdutosSimplesClientesSemrevisao(ByRef DataGridView1 As DataGridView, ByVal IndAtiv As String, ByVal RegimeTributario As String) As Boolean
        Dim Result As Boolean = True
        CriarEstruturaTabelaProdutosSimplesClientesSemrevisao()

        Dim Estrutura As String
        Estrutura = ""
        For x = 0 To DataSet.Tables(0).Columns.Count - 1
            Dim Achei As Boolean
            Achei = False
            For y = 0 To DataGridView1.Columns.Count - 1
                If DataGridView1.Columns(y).Name.ToUpper = DataSet.Tables(0).Columns(x).ColumnName.ToUpper Then
                    Achei = True
                    Exit For
                End If
            Next
            If Achei = False Then
                ' NCM is the only expected column allowed to be absent from the grid.
                If DataSet.Tables(0).Columns(x).ColumnName.Trim.ToUpper <> "NCM" Then
                    Estrutura = Estrutura & vbCrLf & DataSet.Tables(0).Columns(x).ColumnName & " -> não presente na importação"
                End If
            End If
        Next
        If Estrutura.Trim.Length <> 0 Then
            MsgBox("Erro na Estrutura: " & Estrutura)
            Result = False
            Return Result
        End If

        If DataGridView1.Columns(DataGridView1.Columns.Count - 1).Name <> "InconsitImp" Then
            DataGridView1.Columns.Add("InconsitImp", "Inconsistência")
        End If

        Dim CSTPis As String
        CSTPis = ""
        Dim CSTCofins As String
        CSTCofins = ""

        Dim CSTPisSaida As String
        CSTPisSaida = ""
        Dim CSTCofinsSaida As String
        CSTCofinsSaida = ""

        ' The four CST variables are reset for every row, so codes from one row never feed the
        ' checks of the next.
        For x = 0 To DataGridView1.Rows.Count - 1
            Dim Valor As String
            Valor = ""
            CSTPis = ""
            CSTCofins = ""

            CSTPisSaida = ""
            CSTCofinsSaida = ""

            For y = 0 To DataGridView1.Rows(x).Cells.Count - 2
                Dim Conteudo As String = DataGridView1.Rows(x).Cells(y).Value.ToString.Trim
                For z = 0 To DataSet.Tables(0).Columns.Count - 1
                    If DataSet.Tables(0).Columns(z).ColumnName.ToUpper = DataGridView1.Columns(y).Name.ToUpper Then
                        ' Each cell is measured against the MaxLength of the same-named column in
                        ' the expected structure. Exit For stops at the first name match.
                        If Conteudo.Length > DataSet.Tables(0).Columns(z).MaxLength Then
                            Valor = Valor & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(y).Name & "] Maior que " & DataSet.Tables(0).Columns(z).MaxLength & " caracteres"
                        End If
                        Exit For
                    End If
                Next
                If DataGridView1.Columns(y).Name.ToUpper = "cnpjcpfMandatorio".ToUpper Then
                    ' This column accepts only an empty value or exactly 99999999999999.
                    If Conteudo.Trim.Length <> 0 And Conteudo.Trim <> "99999999999999" Then
                        Valor = Valor & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(y).Name & "] Inválido "
                    End If
                End If
                If DataGridView1.Columns(y).Name.ToUpper = "Produto".ToUpper Then
                    If Conteudo.Trim.Length = 0 Then
                        Valor = Valor & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(y).Name & "] Inválido "
                    End If
                End If

                If DataGridView1.Columns(y).Name.ToUpper = "CSTPis".ToUpper Then
                    ' These are string comparisons, character by character. "49" fails because '4'
                    ' sorts before '5', and "5" also fails because a shorter prefix sorts first.
                    ' "50" and "70" pass and are stored as the entry CST.
                    If Conteudo.Trim.Length = 0 Or Conteudo.Trim < "50" Then
                        Valor = Valor & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(y).Name & "] Inválido "
                    Else
                        CSTPis = Conteudo.Trim
                    End If
                End If
                If DataGridView1.Columns(y).Name.ToUpper = "CSTPisSaida".ToUpper Then
                    ' This mirrors the entry rule: the exit CST must sort below "50". "01" is
                    ' stored, while "50" and "99" are reported.
                    If Conteudo.Trim.Length = 0 Or Conteudo.Trim >= "50" Then
                        Valor = Valor & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(y).Name & "] Inválido "
                    Else
                        CSTPisSaida = Conteudo.Trim
                    End If
                End If

                If DataGridView1.Columns(y).Name.ToUpper = "CSTCofins".ToUpper Then
                    If Conteudo.Trim.Length = 0 Or Conteudo.Trim < "50" Then
                        Valor = Valor & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(y).Name & "] Inválido "
                    Else
                        CSTCofins = Conteudo.Trim
                    End If
                End If
                If DataGridView1.Columns(y).Name.ToUpper = "CSTCofinsSaida".ToUpper Then
                    If Conteudo.Trim.Length = 0 Or Conteudo.Trim >= "50" Then
                        Valor = Valor & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(y).Name & "] Inválido "
                    Else
                        CSTCofinsSaida = Conteudo.Trim
                    End If
                End If



                If DataGridView1.Columns(y).Name.ToUpper = "NatRecPIS".ToUpper Then
                    ' The rule uses CSTPisSaida captured earlier in this same row, so that column
                    ' must sit to the left of this one; otherwise CSTPisSaida is still "" and only
                    ' an empty code passes. For an exit CST from "04" to "09" (a string range, so
                    ' "4" without its zero falls outside), exactly three characters are required.
                    ' Any other CST requires the field to be empty.
                    If CSTPisSaida >= "04" And CSTPisSaida <= "09" Then
                        If Conteudo.Trim.Length = 0 Then
                            Valor = Valor & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(y).Name & "] Inválido "
                        Else
                            If Conteudo.Trim.Length <> 3 Then
                                Valor = Valor & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(y).Name & "] Inválido "
                            End If
                        End If
                    Else
                        If Conteudo.Trim.Length <> 0 Then
                            Valor = Valor & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(y).Name & "] Inválido "
                        End If
                    End If
                End If

                ' Same rule as NatRecPIS, applied to the second PIS nature column.
                If DataGridView1.Columns(y).Name.ToUpper = "NatRecPIS0".ToUpper Then
                    If CSTPisSaida >= "04" And CSTPisSaida <= "09" Then
                        If Conteudo.Trim.Length = 0 Then
                            Valor = Valor & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(y).Name & "] Inválido "
                        Else
                            If Conteudo.Trim.Length <> 3 Then
                                Valor = Valor & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(y).Name & "] Inválido "
                            End If
                        End If
                    Else
                        If Conteudo.Trim.Length <> 0 Then
                            Valor = Valor & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(y).Name & "] Inválido "
                        End If
                    End If
                End If

                ' Same rule, driven by CSTCofinsSaida.
                If DataGridView1.Columns(y).Name.ToUpper = "NatRecCOFINS".ToUpper Then
                    If CSTCofinsSaida >= "04" And CSTCofinsSaida <= "09" Then
                        If Conteudo.Trim.Length = 0 Then
                            Valor = Valor & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(y).Name & "] Inválido "
                        Else
                            If Conteudo.Trim.Length <> 3 Then
                                Valor = Valor & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(y).Name & "] Inválido "
                            End If
                        End If
                    Else
                        If Conteudo.Trim.Length <> 0 Then
                            Valor = Valor & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(y).Name & "] Inválido "
                        End If
                    End If
                End If

                ' Same rule for the second COFINS nature column, also driven by CSTCofinsSaida.
                If DataGridView1.Columns(y).Name.ToUpper = "NatRecCOFINS0".ToUpper Then
                    If CSTCofinsSaida >= "04" And CSTCofinsSaida <= "09" Then
                        If Conteudo.Trim.Length = 0 Then
                            Valor = Valor & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(y).Name & "] Inválido "
                        Else
                            If Conteudo.Trim.Length <> 3 Then
                                Valor = Valor & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(y).Name & "] Inválido "
                            End If
                        End If
                    Else
                        If Conteudo.Trim.Length <> 0 Then
                            Valor = Valor & vbCrLf & "Conteúdo em [" & DataGridView1.Columns(y).Name & "] Inválido "
                        End If
                    End If
                End If

            Next

            ' Runs once per row, after all columns have been read, when both codes are known.
            If CSTPis.Trim.Length <> 0 And CSTCofins.Trim.Length <> 0 Then
                ' Only CSTs that passed their range checks are stored. An invalid code is
                ' therefore reported once above and is not compared here.
                If CSTPis.Trim <> CSTCofins.Trim Then
                    Valor = Valor & vbCrLf & "CSTs de Etranda do PIS e COFINS estão Diferentes e Inválido "
                End If
            End If
            ' Exit CSTs must match in the same way: "01" against "02" is reported, while "01"
            ' against a rejected, and so empty, COFINS code is not compared.
            If CSTPisSaida.Trim.Length <> 0 And CSTCofinsSaida.Trim.Length <> 0 Then
                If CSTPisSaida.Trim <> CSTCofinsSaida.Trim Then
                    Valor = Valor & vbCrLf & "CSTs de Etranda do PIS e COFINS estão Diferentes e Inválido "
                End If
            End If

            If Valor.Trim.Length > 0 Then
                ' Messages are joined by line breaks, and Trim removes the break added before the
                ' first one.
                DataGridView1.Rows(x).Cells("InconsitImp").Value = Valor.Trim
                Result = False
            Else
                ' A row that now passes has any earlier message cleared.
                DataGridView1.Rows(x).Cells("InconsitImp").Value = ""
            End If
        Next
        Return Result

    End Function

End Class
