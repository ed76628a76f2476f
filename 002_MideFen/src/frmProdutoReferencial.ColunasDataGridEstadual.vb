' Builds a fixed column layout on a DataGridView that belongs to the frmProdutoReferencial form,
' whose other parts live in separate partial files. The grid passed in is first unbound and
' emptied. Each column is then added as a text column whose Name and DataPropertyName are the same
' string, so a data source assigned later fills each column from the field or property of that
' name. Header text equals the name unless a line overrides it. A data source must be assigned
' only after this routine runs, because its first step sets DataSource to Nothing and drops any
' binding made before the call.
Imports RestSharp
Imports RalvaNia
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Office2010.Excel
Imports DocumentFormat.OpenXml.Office2010.Word
Imports DocumentFormat.OpenXml.Spreadsheet
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DocumentFormat.OpenXml.CustomProperties
Imports System.Web.Services.Protocols
Imports Ionic.Zip
Imports System.Web.SessionState
Imports System.Net.Mail
Imports System.Security

Partial Public Class frmProdutoReferencial
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the grid's columns in place: the control passed in is changed directly and the
    ''' parameter is never reassigned. Calling it again on the same grid gives the same layout,
    ''' because everything is cleared before the columns are added. Columns appear left to right in
    ''' the order they are added here, so moving an Add call changes where that column is displayed.
    ''' </summary>
    Public Sub CriaColunasDataGridEstadual(ByRef dtg As DataGridView)
        ' The binding is removed first because WinForms raises an InvalidOperationException when
        ' Rows.Clear is called on a grid that still has a DataSource. This step also keeps old
        ' columns and rows from lingering once the collections below are emptied.
        dtg.DataSource = Nothing
        ' With the grid unbound, this removes any rows that were added by hand or left over from a
        ' previous call.
        dtg.Rows.Clear()
        ' Starting from an empty column collection means the layout below is the complete and
        ' exact set of columns, with no duplicates from an earlier call.
        dtg.Columns.Clear()

        ' Columns.Add(name, headerText) creates a text box column. Setting DataPropertyName to the
        ' same string binds it by name, so a source field named UF fills this column. If the
        ' source has no field with that name, the cells are left blank.
        dtg.Columns.Add("UF", "UF")
        dtg.Columns("UF").DataPropertyName = "UF"

        dtg.Columns.Add("VigenciaInicio", "VigenciaInicio")
        dtg.Columns("VigenciaInicio").DataPropertyName = "VigenciaInicio"

        dtg.Columns.Add("VigenciaFinal", "VigenciaFinal")
        dtg.Columns("VigenciaFinal").DataPropertyName = "VigenciaFinal"

        ' From here several columns override HeaderText. Code that looks a column up with
        ' dtg.Columns(...) must use the Name given in Add, not the caption the user sees.
        dtg.Columns.Add("CSTInd", "CSTInd")
        dtg.Columns("CSTInd").DataPropertyName = "CSTInd"
        dtg.Columns("CSTInd").HeaderText = "CSTInd"

        ' The caption gets an Ind suffix (ICMSAliqOpeIntInd) while the Name and DataPropertyName
        ' stay ICMSAliqOpeInt. This lets the header match the Ind naming used by the neighbouring
        ' columns without renaming the bound field.
        dtg.Columns.Add("ICMSAliqOpeInt", "ICMSAliqOpeInt")
        dtg.Columns("ICMSAliqOpeInt").DataPropertyName = "ICMSAliqOpeInt"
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

        ' This column and the next two already carry the Ind suffix in their Name, so their
        ' captions need no change.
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

        ' This column sets no HeaderText override, so its caption stays exactly the name passed to
        ' Add.
        dtg.Columns.Add("ICMSValorPautaIndQtdeProduto", "ICMSValorPautaIndQtdeProduto")
        dtg.Columns("ICMSValorPautaIndQtdeProduto").DataPropertyName = "ICMSValorPautaIndQtdeProduto"

        ' The name is spelled LeiICMSOpetInt. The data source field has to use this exact spelling
        ' for the binding to find it, and the same is true for the Var and Atc variants further
        ' down.
        dtg.Columns.Add("LeiICMSOpetInt", "LeiICMSOpetInt")
        dtg.Columns("LeiICMSOpetInt").DataPropertyName = "LeiICMSOpetInt"
        dtg.Columns("LeiICMSOpetInt").HeaderText = "LeiICMSOpetIntInd"

        dtg.Columns.Add("IVAAjustado", "IVAAjustado")
        dtg.Columns("IVAAjustado").DataPropertyName = "IVAAjustado"
        dtg.Columns("IVAAjustado").HeaderText = "IVAAjustadoInd"

        dtg.Columns.Add("IVAAjustadoImp", "IVAAjustadoImp")
        dtg.Columns("IVAAjustadoImp").DataPropertyName = "IVAAjustadoImp"
        dtg.Columns("IVAAjustadoImp").HeaderText = "IVAAjustadoImpInd"

        dtg.Columns.Add("Artigo", "Artigo")
        dtg.Columns("Artigo").DataPropertyName = "Artigo"

        dtg.Columns.Add("LeiICMSOpetIntFCP", "LeiICMSOpetIntFCP")
        dtg.Columns("LeiICMSOpetIntFCP").DataPropertyName = "LeiICMSOpetIntFCP"

        ' This starts the Var group, which repeats the field pattern of the block above with a Var
        ' suffix. None of these columns overrides HeaderText, so their captions show the suffixed
        ' names as they are.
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

        ' This is the only column whose caption adds a suffix the Name lacks. It binds to the CST
        ' field but shows CSTAtc, matching the Atc group that follows. A lookup by name must
        ' therefore use "CST".
        dtg.Columns.Add("CST", "CST")
        dtg.Columns("CST").DataPropertyName = "CST"
        dtg.Columns("CST").HeaderText = "CSTAtc"

        ' This starts the Atc group, which again repeats the field pattern with an Atc suffix and
        ' binds each column to the field of the same name.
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

        ' The entrada columns for the Atc suffix come after the main Atc block rather than inside
        ' it. Their display position follows this order of addition, not any grouping by suffix.
        dtg.Columns.Add("CSTBenefEspEntradaAtc", "CSTBenefEspEntradaAtc")
        dtg.Columns("CSTBenefEspEntradaAtc").DataPropertyName = "CSTBenefEspEntradaAtc"

        dtg.Columns.Add("AliqBenefEspEntradaAtc", "AliqBenefEspEntradaAtc")
        dtg.Columns("AliqBenefEspEntradaAtc").DataPropertyName = "AliqBenefEspEntradaAtc"

        dtg.Columns.Add("LeiBenefEspEntradaAtc", "LeiBenefEspEntradaAtc")
        dtg.Columns("LeiBenefEspEntradaAtc").DataPropertyName = "LeiBenefEspEntradaAtc"

        ' These columns bind fields ending in InterEst. Together with the columns near the end of
        ' the method, they form a group of columns whose names end that way.
        dtg.Columns.Add("SaidaCSTInterEst", "SaidaCSTInterEst")
        dtg.Columns("SaidaCSTInterEst").DataPropertyName = "SaidaCSTInterEst"

        dtg.Columns.Add("CSTBenefEspSaidaInterEst", "CSTBenefEspSaidaInterEst")
        dtg.Columns("CSTBenefEspSaidaInterEst").DataPropertyName = "CSTBenefEspSaidaInterEst"

        dtg.Columns.Add("AliqBenefEspSaidaInterEst", "AliqBenefEspSaidaInterEst")
        dtg.Columns("AliqBenefEspSaidaInterEst").DataPropertyName = "AliqBenefEspSaidaInterEst"

        ' The Confaz columns are split: these two sit here, while ICMSAliqConfaz, IVAConfaz and
        ' LeiICMSConfaz are added further down. So they do not appear next to each other on
        ' screen.
        dtg.Columns.Add("IVAAjustadoConfaz", "IVAAjustadoConfaz")
        dtg.Columns("IVAAjustadoConfaz").DataPropertyName = "IVAAjustadoConfaz"

        dtg.Columns.Add("IVAAjustadoImpConfaz", "IVAAjustadoImpConfaz")
        dtg.Columns("IVAAjustadoImpConfaz").DataPropertyName = "IVAAjustadoImpConfaz"

        ' This column belongs with the Ind entrada columns by name, but it is added after the
        ' Confaz columns. Its on-screen position follows the order of addition.
        dtg.Columns.Add("ICMSReducBenefEspEntradaInd", "ICMSReducBenefEspEntradaInd")
        dtg.Columns("ICMSReducBenefEspEntradaInd").DataPropertyName = "ICMSReducBenefEspEntradaInd"


        ' The Var entrada columns are added together here, apart from the main Var group above.
        dtg.Columns.Add("CSTBenefEspEntradaVar", "CSTBenefEspEntradaVar")
        dtg.Columns("CSTBenefEspEntradaVar").DataPropertyName = "CSTBenefEspEntradaVar"

        dtg.Columns.Add("ICMSReducBenefEspEntradaVar", "ICMSReducBenefEspEntradaVar")
        dtg.Columns("ICMSReducBenefEspEntradaVar").DataPropertyName = "ICMSReducBenefEspEntradaVar"

        dtg.Columns.Add("AliqBenefEspEntradaVar", "AliqBenefEspEntradaVar")
        dtg.Columns("AliqBenefEspEntradaVar").DataPropertyName = "AliqBenefEspEntradaVar"

        dtg.Columns.Add("LeiBenefEspEntradaVar", "LeiBenefEspEntradaVar")
        dtg.Columns("LeiBenefEspEntradaVar").DataPropertyName = "LeiBenefEspEntradaVar"

        ' This is the Atc counterpart of the reduction column above, added last among the entrada
        ' columns.
        dtg.Columns.Add("ICMSReducBenefEspEntradaAtc", "ICMSReducBenefEspEntradaAtc")
        dtg.Columns("ICMSReducBenefEspEntradaAtc").DataPropertyName = "ICMSReducBenefEspEntradaAtc"

        ' Six numbered Aliq and Reduc pairs follow, each Aliq column followed directly by its
        ' Reduc partner (Aliq1, Reduc1, Aliq2, Reduc2 and so on). The source needs fields named
        ' with the matching number for every column to fill.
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

        ' Pairs 4 to 6 follow the same pattern as 1 to 3. Adding a seventh pair would mean adding
        ' both columns here, in the same order, so the pairs stay next to each other.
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

        ' These are the remaining Confaz columns, added after the numbered pairs.
        dtg.Columns.Add("ICMSAliqConfaz", "ICMSAliqConfaz")
        dtg.Columns("ICMSAliqConfaz").DataPropertyName = "ICMSAliqConfaz"

        dtg.Columns.Add("IVAConfaz", "IVAConfaz")
        dtg.Columns("IVAConfaz").DataPropertyName = "IVAConfaz"

        dtg.Columns.Add("LeiICMSConfaz", "LeiICMSConfaz")
        dtg.Columns("LeiICMSConfaz").DataPropertyName = "LeiICMSConfaz"

        ' This starts the Saida block of output columns. It also holds CEST, which has no Saida
        ' prefix but sits among them in display order.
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

        ' SaidaLeiICMSFCP is added before SaidaLeiICMS, so the FCP column appears to its left.
        dtg.Columns.Add("SaidaLeiICMSFCP", "SaidaLeiICMSFCP")
        dtg.Columns("SaidaLeiICMSFCP").DataPropertyName = "SaidaLeiICMSFCP"

        dtg.Columns.Add("SaidaLeiICMS", "SaidaLeiICMS")
        dtg.Columns("SaidaLeiICMS").DataPropertyName = "SaidaLeiICMS"

        ' These columns are added after the Saida block and bind by the exact names shown, like
        ' every other column.
        dtg.Columns.Add("ICMSReducOpeInterEst", "ICMSReducOpeInterEst")
        dtg.Columns("ICMSReducOpeInterEst").DataPropertyName = "ICMSReducOpeInterEst"

        dtg.Columns.Add("ICMSAliqOpeInterEst", "ICMSAliqOpeInterEst")
        dtg.Columns("ICMSAliqOpeInterEst").DataPropertyName = "ICMSAliqOpeInterEst"

        dtg.Columns.Add("LeiICMSOpeInterEst", "LeiICMSOpeInterEst")
        dtg.Columns("LeiICMSOpeInterEst").DataPropertyName = "LeiICMSOpeInterEst"

        ' These two columns bind CreditoOutorgado and ArtigoCreditoOutorgado, and they appear one
        ' after the other.
        dtg.Columns.Add("CreditoOutorgado", "CreditoOutorgado")
        dtg.Columns("CreditoOutorgado").DataPropertyName = "CreditoOutorgado"

        dtg.Columns.Add("ArtigoCreditoOutorgado", "ArtigoCreditoOutorgado")
        dtg.Columns("ArtigoCreditoOutorgado").DataPropertyName = "ArtigoCreditoOutorgado"

        ' This column is named like the other InterEst columns near the start of that group but is
        ' added here. As a result, it is displayed near the right end of the grid.
        dtg.Columns.Add("LeiBenefEspSaidaInterEst", "LeiBenefEspSaidaInterEst")
        dtg.Columns("LeiBenefEspSaidaInterEst").DataPropertyName = "LeiBenefEspSaidaInterEst"

        ' This is the last column added, so it is the rightmost on screen. Any column appended
        ' below it would appear after it.
        dtg.Columns.Add("ICMSValorPautaOpeIntInterEst", "ICMSValorPautaOpeIntInterEst")
        dtg.Columns("ICMSValorPautaOpeIntInterEst").DataPropertyName = "ICMSValorPautaOpeIntInterEst"

    End Sub

End Class
