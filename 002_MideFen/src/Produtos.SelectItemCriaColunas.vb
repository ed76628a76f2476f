' Reads one product's details from the SPED products table and prepares the column layouts of two
' DataGridViews, one for EAN codes and one for per-state tax settings. SelectItem works through
' the class-level DB connection, cmd command, RS reader and SQL string. It sets the connection
' string, opens the connection, runs a parameterized query, fills its ByRef outputs and closes the
' connection in Finally, so callers never manage it. ModoBackground decides whether errors go to a
' message box or are rethrown. Each grid builder first removes any binding, rows and columns, then
' adds columns whose DataPropertyName equals the column name, so a DataSource set later binds each
' field by name.
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class Produtos

    ''' <summary>
    ''' Returns the trimmed description, or "" when no row matches, when the fuel check rejects the
    ''' product, or when an error is shown in a message box. ProdutoReferencialSpedOuNCM and
    ''' Desativado are reset on entry. TipoItem is not reset, so it keeps the caller's value unless
    ''' a row is found and passes the fuel check.
    ''' </summary>
    Public Function SelectItem(ByVal COD_ITEM As String, ByVal SomenteCombustivel As Boolean, ByRef ProdutoReferencialSpedOuNCM As String, ByRef Desativado As String, Optional ByVal ModoBackground As Boolean = False, Optional ByRef TipoItem As String = "") As String
        ' Clearing the outputs first means callers see empty values when there is no row or when
        ' an error is displayed rather than rethrown.
        SelectItem = ""
        ProdutoReferencialSpedOuNCM = ""
        Desativado = ""
        Try
            ' OleDbConnection only accepts a new ConnectionString while it is closed; the Finally
            ' block closes DB so the next call can set it again.
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then DB.Open()
            ' The (nolock) table hint makes SQL Server read without waiting on locks held by other
            ' transactions.
            SQL = "SELECT Descricao,  Capitulo, Item, ProdutoReferencialSped, Desativado, FlagCombustivel, cProdANP, TipoItem FROM Produtos (nolock)"
            ' rtrim applies only to the stored Produto, so stored codes with trailing spaces still
            ' match, but a COD_ITEM with trailing spaces will not. OleDb binds ? placeholders by
            ' position, so the parameter name added below is ignored and only the order counts.
            SQL += " WHERE rtrim(Produto)=?"
            cmd.CommandText = SQL
            ' cmd is shared with other methods, so parameters from an earlier query are removed
            ' before this one is added.
            cmd.Parameters.Clear()
            ' A Nothing code is replaced by "", so the query searches for an empty product code.
            cmd.Parameters.AddWithValue("@Produto", If(COD_ITEM, ""))
            RS = cmd.ExecuteReader
            ' Only the first row is read; if several products share the same trimmed code, the
            ' first one returned is used.
            If RS.Read Then
                ' Trim removes spaces at the ends, and Replace then removes line-feed characters
                ' inside the text, keeping the description on one line.
                SelectItem = RS("Descricao").ToString.Trim.Replace(vbLf, "")
                ProdutoReferencialSpedOuNCM = RS("ProdutoReferencialSped").ToString.Trim
                ' Fallback when no SPED reference is stored: the code is Capitulo followed by
                ' Item, so Capitulo "12" and Item "34" give "1234".
                If ProdutoReferencialSpedOuNCM.Trim.Length = 0 Then
                    ProdutoReferencialSpedOuNCM = RS("Capitulo").ToString.Trim & RS("Item").ToString.Trim
                End If
                Desativado = RS("Desativado").ToString.Trim
                ' The fuel filter accepts a product only when FlagCombustivel is exactly "S" after
                ' trimming and cProdANP is not blank; failing either condition rejects it.
                If SomenteCombustivel Then
                    If RS("FlagCombustivel").ToString.Trim <> "S" Or RS("cProdANP").ToString.Trim.Length = 0 Then
                        SelectItem = ""
                        ' The exception is caught by the generic handler below. Without
                        ' ModoBackground it is shown in a message box and the function returns "".
                        ' With ModoBackground it is rethrown with the database-error prefix.
                        Throw New Exception("Produto não está no cadastro como combustivel")
                    End If
                End If
                ' Only set once the fuel check has passed, or when that check is not requested.
                TipoItem = RS("TipoItem").ToString.Trim
            End If
            ' The reader is closed before Finally closes the connection.
            RS.Close()
        Catch ex2 As OleDbException
            ' This Catch must stay ahead of the generic one, because VB uses the first matching
            ' Catch; swapping them would send database errors to the generic handler. In
            ' background mode only the message goes on, wrapped in a plain Exception.
            If Not ModoBackground Then
                MsgBox("Erro No Banco de Dados: " & ex2.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Else
                Throw New Exception("Erro No Banco de Dados: " & ex2.Message)
            End If

        Catch ex As Exception
            ' Also receives the fuel-check exception. In background mode both handlers add the
            ' same prefix, so a caller cannot tell a rejected product from a database failure by
            ' the exception type.
            If Not ModoBackground Then
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Else
                Throw New Exception("Erro No Banco de Dados: " & ex.Message)
            End If
        Finally
            ' Runs on every path, so the shared command keeps no parameter from this call, and the
            ' connection is closed whenever it is still open.
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function


    ''' <summary>
    ''' Builds a grid with two bound columns, CB shown as "EAN" and FatorConvComercial shown as
    ''' "Fator Conv.", and no rows.
    ''' </summary>
    Public Sub CriaColunasDataGridEAN(ByRef dtg As DataGridView)
        ' The binding has to be removed first, because DataGridView.Rows.Clear throws on a
        ' data-bound grid.
        dtg.DataSource = Nothing
        dtg.Rows.Clear()
        ' Clearing the columns lets the method run repeatedly on the same grid; otherwise
        ' Columns.Add would keep adding more columns after those already present.
        dtg.Columns.Clear()
        dtg.Columns.Add("CB", "EAN")
        ' Columns.Add sets only the Name and header; DataPropertyName is what links the column to
        ' the CB field of a data source bound later.
        dtg.Columns("CB").DataPropertyName = "CB"
        dtg.Columns.Add("FatorConvComercial", "Fator Conv.")
        dtg.Columns("FatorConvComercial").DataPropertyName = "FatorConvComercial"

    End Sub

    ''' <summary>
    ''' Same reset steps as the EAN grid, followed by a fixed sequence of bound columns. Columns
    ''' appear in the order they are added, and families sharing a suffix (Ind, Var, Atc, InterEst,
    ''' Confaz, and the Saida group) are mostly added together. Every column's Name matches its
    ''' DataPropertyName, and lookups such as dtg.Columns("CSTInd") depend on that name.
    ''' </summary>
    Public Sub CriaColunasDataGridEstadual(ByRef dtg As DataGridView)
        dtg.DataSource = Nothing
        dtg.Rows.Clear()
        dtg.Columns.Clear()

        ' UF and the two validity columns come first, ahead of all the tax columns.
        dtg.Columns.Add("UF", "UF")
        dtg.Columns("UF").DataPropertyName = "UF"

        dtg.Columns.Add("VigenciaInicio", "VigenciaInicio")
        dtg.Columns("VigenciaInicio").DataPropertyName = "VigenciaInicio"
        dtg.Columns.Add("VigenciaFinal", "VigenciaFinal")
        dtg.Columns("VigenciaFinal").DataPropertyName = "VigenciaFinal"


        ' Add already sets the header to "CSTInd"; the HeaderText line below assigns the same text
        ' again.
        dtg.Columns.Add("CSTInd", "CSTInd")
        dtg.Columns("CSTInd").DataPropertyName = "CSTInd"
        dtg.Columns("CSTInd").HeaderText = "CSTInd"

        dtg.Columns.Add("ICMSAliqOpeInt", "ICMSAliqOpeInt")
        dtg.Columns("ICMSAliqOpeInt").DataPropertyName = "ICMSAliqOpeInt"
        ' Header and name differ here: the header shows "ICMSAliqOpeIntInd" while the Name and
        ' DataPropertyName stay "ICMSAliqOpeInt", so code that looks up the column must use the
        ' name, not the header. The same holds for ICMSReducOpeInt, ICMSAliqFinalOpeInt,
        ' IVAOpeInt, ICMSValorPautaOpeInt, LeiICMSOpetInt, IVAAjustado and IVAAjustadoImp.
        dtg.Columns("ICMSAliqOpeInt").HeaderText = "ICMSAliqOpeIntInd"

        dtg.Columns.Add("ICMSAliqOpeIntFCP", "ICMSAliqOpeIntFCP")
        dtg.Columns("ICMSAliqOpeIntFCP").DataPropertyName = "ICMSAliqOpeIntFCP"
        dtg.Columns("ICMSAliqOpeIntFCP").HeaderText = "ICMSAliqOpeIntFCP"

        dtg.Columns.Add("ICMSReducOpeInt", "ICMSReducOpeInt")
        dtg.Columns("ICMSReducOpeInt").DataPropertyName = "ICMSReducOpeInt"
        dtg.Columns("ICMSReducOpeInt").HeaderText = "ICMSReducOpeIntInd"

        dtg.Columns.Add("ICMSAliqFinalOpeInt", "ICMSAliqFinalOpeInt")
        dtg.Columns("ICMSAliqFinalOpeInt").DataPropertyName = "ICMSAliqFinalOpeInt"
        dtg.Columns("ICMSAliqFinalOpeInt").HeaderText = "ICMSAliqFinalOpeIntInd"

        dtg.Columns.Add("IVAOpeInt", "IVAOpeInt")
        dtg.Columns("IVAOpeInt").DataPropertyName = "IVAOpeInt"
        dtg.Columns("IVAOpeInt").HeaderText = "IVAOpeIntInd"

        dtg.Columns.Add("CSTBenefEspEntradaInd", "CSTBenefEspEntradaInd")
        dtg.Columns("CSTBenefEspEntradaInd").DataPropertyName = "CSTBenefEspEntradaInd"
        dtg.Columns("CSTBenefEspEntradaInd").HeaderText = "CSTBenefEspEntradaInd"

        dtg.Columns.Add("AliqBenefEspEntradaInd", "AliqBenefEspEntradaInd")
        dtg.Columns("AliqBenefEspEntradaInd").DataPropertyName = "AliqBenefEspEntradaInd"
        dtg.Columns("AliqBenefEspEntradaInd").HeaderText = "AliqBenefEspEntradaInd"

        dtg.Columns.Add("LeiBenefEspEntradaInd", "LeiBenefEspEntradaInd")
        dtg.Columns("LeiBenefEspEntradaInd").DataPropertyName = "LeiBenefEspEntradaInd"
        dtg.Columns("LeiBenefEspEntradaInd").HeaderText = "LeiBenefEspEntradaInd"

        dtg.Columns.Add("ICMSValorPautaOpeInt", "ICMSValorPautaOpeInt")
        dtg.Columns("ICMSValorPautaOpeInt").DataPropertyName = "ICMSValorPautaOpeInt"
        dtg.Columns("ICMSValorPautaOpeInt").HeaderText = "ICMSValorPautaOpeIntInd"

        dtg.Columns.Add("LeiICMSOpetInt", "LeiICMSOpetInt")
        dtg.Columns("LeiICMSOpetInt").DataPropertyName = "LeiICMSOpetInt"
        dtg.Columns("LeiICMSOpetInt").HeaderText = "LeiICMSOpetIntInd"

        dtg.Columns.Add("IVAAjustado", "IVAAjustado")
        dtg.Columns("IVAAjustado").DataPropertyName = "IVAAjustado"
        dtg.Columns("IVAAjustado").HeaderText = "IVAAjustadoInd"

        dtg.Columns.Add("IVAAjustadoImp", "IVAAjustadoImp")
        dtg.Columns("IVAAjustadoImp").DataPropertyName = "IVAAjustadoImp"
        dtg.Columns("IVAAjustadoImp").HeaderText = "IVAAjustadoImpInd"

        ' From here the columns keep the header given in Add, so the header text equals the column
        ' name.
        dtg.Columns.Add("Artigo", "Artigo")
        dtg.Columns("Artigo").DataPropertyName = "Artigo"

        dtg.Columns.Add("LeiICMSOpetIntFCP", "LeiICMSOpetIntFCP")
        dtg.Columns("LeiICMSOpetIntFCP").DataPropertyName = "LeiICMSOpetIntFCP"

        dtg.Columns.Add("ICMSValorPautaOpeIntInterEst", "ICMSValorPautaOpeIntInterEst")
        dtg.Columns("ICMSValorPautaOpeIntInterEst").DataPropertyName = "ICMSValorPautaOpeIntInterEst"

        ' The Var family repeats the fields above with a Var suffix, each bound to a field of the
        ' same name.
        dtg.Columns.Add("CSTVar", "CSTVar")
        dtg.Columns("CSTVar").DataPropertyName = "CSTVar"

        dtg.Columns.Add("ICMSAliqOpeIntVar", "ICMSAliqOpeIntVar")
        dtg.Columns("ICMSAliqOpeIntVar").DataPropertyName = "ICMSAliqOpeIntVar"

        dtg.Columns.Add("ICMSAliqOpeIntFCPVar", "ICMSAliqOpeIntFCPVar")
        dtg.Columns("ICMSAliqOpeIntFCPVar").DataPropertyName = "ICMSAliqOpeIntFCPVar"

        dtg.Columns.Add("ICMSReducOpeIntVar", "ICMSReducOpeIntVar")
        dtg.Columns("ICMSReducOpeIntVar").DataPropertyName = "ICMSReducOpeIntVar"

        dtg.Columns.Add("ICMSAliqFinalOpeIntVar", "ICMSAliqFinalOpeIntVar")
        dtg.Columns("ICMSAliqFinalOpeIntVar").DataPropertyName = "ICMSAliqFinalOpeIntVar"

        dtg.Columns.Add("IVAOpeIntVar", "IVAOpeIntVar")
        dtg.Columns("IVAOpeIntVar").DataPropertyName = "IVAOpeIntVar"

        dtg.Columns.Add("ICMSValorPautaOpeIntVar", "ICMSValorPautaOpeIntVar")
        dtg.Columns("ICMSValorPautaOpeIntVar").DataPropertyName = "ICMSValorPautaOpeIntVar"

        dtg.Columns.Add("LeiICMSOpetIntVar", "LeiICMSOpetIntVar")
        dtg.Columns("LeiICMSOpetIntVar").DataPropertyName = "LeiICMSOpetIntVar"

        dtg.Columns.Add("IVAAjustadoVar", "IVAAjustadoVar")
        dtg.Columns("IVAAjustadoVar").DataPropertyName = "IVAAjustadoVar"

        dtg.Columns.Add("IVAAjustadoImpVar", "IVAAjustadoImpVar")
        dtg.Columns("IVAAjustadoImpVar").DataPropertyName = "IVAAjustadoImpVar"

        dtg.Columns.Add("ArtigoVar", "ArtigoVar")
        dtg.Columns("ArtigoVar").DataPropertyName = "ArtigoVar"

        dtg.Columns.Add("LeiICMSOpetIntFCPVar", "LeiICMSOpetIntFCPVar")
        dtg.Columns("LeiICMSOpetIntFCPVar").DataPropertyName = "LeiICMSOpetIntFCPVar"

        ' The column is named and bound as "CST" but headed "CSTAtc", so it reads as part of the
        ' Atc family that follows while binding to the CST field.
        dtg.Columns.Add("CST", "CST")
        dtg.Columns("CST").DataPropertyName = "CST"
        dtg.Columns("CST").HeaderText = "CSTAtc"


        dtg.Columns.Add("ICMSAliqOpeIntAtc", "ICMSAliqOpeIntAtc")
        dtg.Columns("ICMSAliqOpeIntAtc").DataPropertyName = "ICMSAliqOpeIntAtc"


        dtg.Columns.Add("ICMSAliqOpeIntFCPAtc", "ICMSAliqOpeIntFCPAtc")
        dtg.Columns("ICMSAliqOpeIntFCPAtc").DataPropertyName = "ICMSAliqOpeIntFCPAtc"

        dtg.Columns.Add("ICMSReducOpeIntAtc", "ICMSReducOpeIntAtc")
        dtg.Columns("ICMSReducOpeIntAtc").DataPropertyName = "ICMSReducOpeIntAtc"

        dtg.Columns.Add("ICMSAliqFinalOpeIntAtc", "ICMSAliqFinalOpeIntAtc")
        dtg.Columns("ICMSAliqFinalOpeIntAtc").DataPropertyName = "ICMSAliqFinalOpeIntAtc"

        dtg.Columns.Add("IVAOpeIntAtc", "IVAOpeIntAtc")
        dtg.Columns("IVAOpeIntAtc").DataPropertyName = "IVAOpeIntAtc"

        dtg.Columns.Add("ICMSValorPautaOpeIntAtc", "ICMSValorPautaOpeIntAtc")
        dtg.Columns("ICMSValorPautaOpeIntAtc").DataPropertyName = "ICMSValorPautaOpeIntAtc"

        dtg.Columns.Add("LeiICMSOpetIntAtc", "LeiICMSOpetIntAtc")
        dtg.Columns("LeiICMSOpetIntAtc").DataPropertyName = "LeiICMSOpetIntAtc"

        dtg.Columns.Add("IVAAjustadoAtc", "IVAAjustadoAtc")
        dtg.Columns("IVAAjustadoAtc").DataPropertyName = "IVAAjustadoAtc"

        dtg.Columns.Add("IVAAjustadoImpAtc", "IVAAjustadoImpAtc")
        dtg.Columns("IVAAjustadoImpAtc").DataPropertyName = "IVAAjustadoImpAtc"

        dtg.Columns.Add("ArtigoAtc", "ArtigoAtc")
        dtg.Columns("ArtigoAtc").DataPropertyName = "ArtigoAtc"

        dtg.Columns.Add("LeiICMSOpetIntFCPAtc", "LeiICMSOpetIntFCPAtc")
        dtg.Columns("LeiICMSOpetIntFCPAtc").DataPropertyName = "LeiICMSOpetIntFCPAtc"

        dtg.Columns.Add("CSTBenefEspEntradaAtc", "CSTBenefEspEntradaAtc")
        dtg.Columns("CSTBenefEspEntradaAtc").DataPropertyName = "CSTBenefEspEntradaAtc"

        dtg.Columns.Add("AliqBenefEspEntradaAtc", "AliqBenefEspEntradaAtc")
        dtg.Columns("AliqBenefEspEntradaAtc").DataPropertyName = "AliqBenefEspEntradaAtc"

        dtg.Columns.Add("LeiBenefEspEntradaAtc", "LeiBenefEspEntradaAtc")
        dtg.Columns("LeiBenefEspEntradaAtc").DataPropertyName = "LeiBenefEspEntradaAtc"


        ' The outgoing interstate benefit columns are added here, apart from the other InterEst
        ' columns near the end.
        dtg.Columns.Add("SaidaCSTInterEst", "SaidaCSTInterEst")
        dtg.Columns("SaidaCSTInterEst").DataPropertyName = "SaidaCSTInterEst"

        dtg.Columns.Add("CSTBenefEspSaidaInterEst", "CSTBenefEspSaidaInterEst")
        dtg.Columns("CSTBenefEspSaidaInterEst").DataPropertyName = "CSTBenefEspSaidaInterEst"

        dtg.Columns.Add("AliqBenefEspSaidaInterEst", "AliqBenefEspSaidaInterEst")
        dtg.Columns("AliqBenefEspSaidaInterEst").DataPropertyName = "AliqBenefEspSaidaInterEst"

        dtg.Columns.Add("LeiBenefEspSaidaInterEst", "LeiBenefEspSaidaInterEst")
        dtg.Columns("LeiBenefEspSaidaInterEst").DataPropertyName = "LeiBenefEspSaidaInterEst"

        dtg.Columns.Add("IVAAjustadoConfaz", "IVAAjustadoConfaz")
        dtg.Columns("IVAAjustadoConfaz").DataPropertyName = "IVAAjustadoConfaz"

        dtg.Columns.Add("IVAAjustadoImpConfaz", "IVAAjustadoImpConfaz")
        dtg.Columns("IVAAjustadoImpConfaz").DataPropertyName = "IVAAjustadoImpConfaz"

        ' The remaining benefit columns for the Ind, Var and Atc families are added late, so on
        ' screen they sit after the main groups and not next to their families.
        dtg.Columns.Add("ICMSValorPautaIndQtdeProduto", "ICMSValorPautaIndQtdeProduto")
        dtg.Columns("ICMSValorPautaIndQtdeProduto").DataPropertyName = "ICMSValorPautaIndQtdeProduto"

        dtg.Columns.Add("ICMSReducBenefEspEntradaInd", "ICMSReducBenefEspEntradaInd")
        dtg.Columns("ICMSReducBenefEspEntradaInd").DataPropertyName = "ICMSReducBenefEspEntradaInd"

        dtg.Columns.Add("CSTBenefEspEntradaVar", "CSTBenefEspEntradaVar")
        dtg.Columns("CSTBenefEspEntradaVar").DataPropertyName = "CSTBenefEspEntradaVar"

        dtg.Columns.Add("ICMSReducBenefEspEntradaVar", "ICMSReducBenefEspEntradaVar")
        dtg.Columns("ICMSReducBenefEspEntradaVar").DataPropertyName = "ICMSReducBenefEspEntradaVar"

        dtg.Columns.Add("AliqBenefEspEntradaVar", "AliqBenefEspEntradaVar")
        dtg.Columns("AliqBenefEspEntradaVar").DataPropertyName = "AliqBenefEspEntradaVar"

        dtg.Columns.Add("LeiBenefEspEntradaVar", "LeiBenefEspEntradaVar")
        dtg.Columns("LeiBenefEspEntradaVar").DataPropertyName = "LeiBenefEspEntradaVar"

        dtg.Columns.Add("ICMSReducBenefEspEntradaAtc", "ICMSReducBenefEspEntradaAtc")
        dtg.Columns("ICMSReducBenefEspEntradaAtc").DataPropertyName = "ICMSReducBenefEspEntradaAtc"

        ' Six numbered Aliq/Reduc pairs, added as pairs from 1 to 6; Aliq1 is followed by Reduc1,
        ' then Aliq2 by Reduc2, and so on.
        dtg.Columns.Add("ICMSReducOpeInterAliq1", "ICMSReducOpeInterAliq1")
        dtg.Columns("ICMSReducOpeInterAliq1").DataPropertyName = "ICMSReducOpeInterAliq1"

        dtg.Columns.Add("ICMSReducOpeInterReduc1", "ICMSReducOpeInterReduc1")
        dtg.Columns("ICMSReducOpeInterReduc1").DataPropertyName = "ICMSReducOpeInterReduc1"

        dtg.Columns.Add("ICMSReducOpeInterAliq2", "ICMSReducOpeInterAliq2")
        dtg.Columns("ICMSReducOpeInterAliq2").DataPropertyName = "ICMSReducOpeInterAliq2"

        dtg.Columns.Add("ICMSReducOpeInterReduc2", "ICMSReducOpeInterReduc2")
        dtg.Columns("ICMSReducOpeInterReduc2").DataPropertyName = "ICMSReducOpeInterReduc2"

        dtg.Columns.Add("ICMSReducOpeInterAliq3", "ICMSReducOpeInterAliq3")
        dtg.Columns("ICMSReducOpeInterAliq3").DataPropertyName = "ICMSReducOpeInterAliq3"

        dtg.Columns.Add("ICMSReducOpeInterReduc3", "ICMSReducOpeInterReduc3")
        dtg.Columns("ICMSReducOpeInterReduc3").DataPropertyName = "ICMSReducOpeInterReduc3"

        dtg.Columns.Add("ICMSReducOpeInterAliq4", "ICMSReducOpeInterAliq4")
        dtg.Columns("ICMSReducOpeInterAliq4").DataPropertyName = "ICMSReducOpeInterAliq4"

        dtg.Columns.Add("ICMSReducOpeInterReduc4", "ICMSReducOpeInterReduc4")
        dtg.Columns("ICMSReducOpeInterReduc4").DataPropertyName = "ICMSReducOpeInterReduc4"

        dtg.Columns.Add("ICMSReducOpeInterAliq5", "ICMSReducOpeInterAliq5")
        dtg.Columns("ICMSReducOpeInterAliq5").DataPropertyName = "ICMSReducOpeInterAliq5"

        dtg.Columns.Add("ICMSReducOpeInterReduc5", "ICMSReducOpeInterReduc5")
        dtg.Columns("ICMSReducOpeInterReduc5").DataPropertyName = "ICMSReducOpeInterReduc5"

        dtg.Columns.Add("ICMSReducOpeInterAliq6", "ICMSReducOpeInterAliq6")
        dtg.Columns("ICMSReducOpeInterAliq6").DataPropertyName = "ICMSReducOpeInterAliq6"

        dtg.Columns.Add("ICMSReducOpeInterReduc6", "ICMSReducOpeInterReduc6")
        dtg.Columns("ICMSReducOpeInterReduc6").DataPropertyName = "ICMSReducOpeInterReduc6"


        ' Confaz columns, separate from IVAAjustadoConfaz and IVAAjustadoImpConfaz, which were
        ' added earlier.
        dtg.Columns.Add("ICMSAliqConfaz", "ICMSAliqConfaz")
        dtg.Columns("ICMSAliqConfaz").DataPropertyName = "ICMSAliqConfaz"

        dtg.Columns.Add("IVAConfaz", "IVAConfaz")
        dtg.Columns("IVAConfaz").DataPropertyName = "IVAConfaz"

        dtg.Columns.Add("LeiICMSConfaz", "LeiICMSConfaz")
        dtg.Columns("LeiICMSConfaz").DataPropertyName = "LeiICMSConfaz"

        ' The Saida group covers the outgoing CST, CEST, rates, reductions and legal references,
        ' each bound to a field of the same name.
        dtg.Columns.Add("SaidaCST", "SaidaCST")
        dtg.Columns("SaidaCST").DataPropertyName = "SaidaCST"

        dtg.Columns.Add("SaidaCSTECF", "SaidaCSTECF")
        dtg.Columns("SaidaCSTECF").DataPropertyName = "SaidaCSTECF"

        dtg.Columns.Add("CEST", "CEST")
        dtg.Columns("CEST").DataPropertyName = "CEST"

        dtg.Columns.Add("SaidaICMSAliq", "SaidaICMSAliq")
        dtg.Columns("SaidaICMSAliq").DataPropertyName = "SaidaICMSAliq"

        dtg.Columns.Add("SaidaICMSAliqFCP", "SaidaICMSAliqFCP")
        dtg.Columns("SaidaICMSAliqFCP").DataPropertyName = "SaidaICMSAliqFCP"

        dtg.Columns.Add("SaidaICMSAliqConsFinalReducao", "SaidaICMSAliqConsFinalReducao")
        dtg.Columns("SaidaICMSAliqConsFinalReducao").DataPropertyName = "SaidaICMSAliqConsFinalReducao"

        dtg.Columns.Add("SaidaICMSAliqReducao", "SaidaICMSAliqReducao")
        dtg.Columns("SaidaICMSAliqReducao").DataPropertyName = "SaidaICMSAliqReducao"

        dtg.Columns.Add("SaidaICMSAliqECF", "SaidaICMSAliqECF")
        dtg.Columns("SaidaICMSAliqECF").DataPropertyName = "SaidaICMSAliqECF"

        dtg.Columns.Add("SaidaLeiICMSFCP", "SaidaLeiICMSFCP")
        dtg.Columns("SaidaLeiICMSFCP").DataPropertyName = "SaidaLeiICMSFCP"

        dtg.Columns.Add("SaidaLeiICMS", "SaidaLeiICMS")
        dtg.Columns("SaidaLeiICMS").DataPropertyName = "SaidaLeiICMS"


        ' The interstate reduction, rate and legal reference are placed after the Saida group.
        dtg.Columns.Add("ICMSReducOpeInterEst", "ICMSReducOpeInterEst")
        dtg.Columns("ICMSReducOpeInterEst").DataPropertyName = "ICMSReducOpeInterEst"

        dtg.Columns.Add("ICMSAliqOpeInterEst", "ICMSAliqOpeInterEst")
        dtg.Columns("ICMSAliqOpeInterEst").DataPropertyName = "ICMSAliqOpeInterEst"

        dtg.Columns.Add("LeiICMSOpeInterEst", "LeiICMSOpeInterEst")
        dtg.Columns("LeiICMSOpeInterEst").DataPropertyName = "LeiICMSOpeInterEst"

        ' The outgoing special-benefit columns come next.
        dtg.Columns.Add("CSTBenefEspSaida", "CSTBenefEspSaida")
        dtg.Columns("CSTBenefEspSaida").DataPropertyName = "CSTBenefEspSaida"

        dtg.Columns.Add("SaidaICMSAliqReducaoBenefEsp", "SaidaICMSAliqReducaoBenefEsp")
        dtg.Columns("SaidaICMSAliqReducaoBenefEsp").DataPropertyName = "SaidaICMSAliqReducaoBenefEsp"

        dtg.Columns.Add("AliqBenefEspSaida", "AliqBenefEspSaida")
        dtg.Columns("AliqBenefEspSaida").DataPropertyName = "AliqBenefEspSaida"

        ' The last two columns are CreditoOutorgado and its ArtigoCreditoOutorgado reference, so
        ' they are the rightmost in the grid.
        dtg.Columns.Add("CreditoOutorgado", "CreditoOutorgado")
        dtg.Columns("CreditoOutorgado").DataPropertyName = "CreditoOutorgado"

        dtg.Columns.Add("ArtigoCreditoOutorgado", "ArtigoCreditoOutorgado")
        dtg.Columns("ArtigoCreditoOutorgado").DataPropertyName = "ArtigoCreditoOutorgado"


    End Sub


End Class
