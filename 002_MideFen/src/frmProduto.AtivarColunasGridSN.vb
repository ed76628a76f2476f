' Configures the frmProduto form's state tax grid for one layout and handles four product
' maintenance buttons. AtivarColunasGridSN hides every column of the grid it is given, then shows
' only the UF and vigência columns plus whichever code columns the output checkboxes ask for. It
' also colours each column group with the BackColor and ForeColor of a matching checkbox on the
' form. The three buttons that open a dialog first pass the same three checks: a permission check
' through Seguranca, then EstaServidorHistorico, then ManutencaoProibida. They then copy the
' form's connection strings and context into a new modal dialog, and the verification button
' confirms with the user and passes the work to btnRefresh_Click.
Imports TORROREXBiblioteca

Imports System.Data.SqlClient

Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet

Imports System.Data.OleDb

Partial Public Class frmProduto
    Inherits System.Windows.Forms.Form

#Region "Variaveis Publicas"
#End Region

#Region "Varaiveis Privadas"
#End Region


    ''' <summary>
    ''' Rebuilds column visibility, header text and colours of the given grid from the current state
    ''' of chkSaidasSN and the ckb*SN checkboxes. It reads and changes only columns and their
    ''' styles, never rows, so it can run again whenever a checkbox changes. Every column name used
    ''' below without a Contains check is expected to exist in the grid.
    ''' </summary>
    Private Sub AtivarColunasGridSN(ByRef dtgIEstadual As DataGridView)

        ' Flags saying which output column groups the checkboxes request. Of these, only
        ' GridSaidaAtacado and GridSaidaECF are read further down, to drive the two CSOSN columns.
        Dim GridSaidaAtacado As Boolean
        Dim GridSaidaVarejo As Boolean
        Dim GridSaidaECF As Boolean
        Dim GridSaidaIntEst As Boolean
        Dim GridSaidaInterReduc1 As Boolean
        Dim GridSaidaInterReduc2 As Boolean
        Dim GridSaidaInterReduc5 As Boolean
        Dim GridSaidaCFop As Boolean

        ' A grid with no columns yet, for example before its data source is bound, is left alone
        ' so that the name lookups below have something to find.
        If dtgIEstadual.Columns.Count = 0 Then
            Exit Sub
        End If

        ' Hides the interstate, industry, retail and wholesale column groups by name. The loop
        ' further down hides every column again anyway, so whether these stay hidden depends on
        ' nothing but that later loop.
        dtgIEstadual.Columns("SaidaCSTInterEst").Visible = False
        dtgIEstadual.Columns("CSTBenefEspSaidaInterEst").Visible = False

        dtgIEstadual.Columns("ICMSAliqConfaz").Visible = False
        dtgIEstadual.Columns("IVAConfaz").Visible = False
        dtgIEstadual.Columns("IVAAjustadoConfaz").Visible = False
        dtgIEstadual.Columns("IVAAjustadoImpConfaz").Visible = False
        dtgIEstadual.Columns("LeiICMSConfaz").Visible = False
        dtgIEstadual.Columns("CreditoOutorgado").Visible = False
        dtgIEstadual.Columns("ArtigoCreditoOutorgado").Visible = False




        dtgIEstadual.Columns("ICMSReducOpeInterEst").Visible = False
        dtgIEstadual.Columns("ICMSAliqOpeInterEst").Visible = False
        dtgIEstadual.Columns("AliqBenefEspSaidaInterEst").Visible = False
        dtgIEstadual.Columns("LeiBenefEspSaidaInterEst").Visible = False
        dtgIEstadual.Columns("LeiICMSOpeInterEst").Visible = False
        dtgIEstadual.Columns("ICMSValorPautaOpeIntInterEst").Visible = False

        dtgIEstadual.Columns("ICMSReducOpeInterAliq1").Visible = False
        dtgIEstadual.Columns("ICMSReducOpeInterReduc1").Visible = False

        dtgIEstadual.Columns("ICMSReducOpeInterAliq2").Visible = False
        dtgIEstadual.Columns("ICMSReducOpeInterReduc2").Visible = False

        dtgIEstadual.Columns("ICMSReducOpeInterAliq3").Visible = False
        dtgIEstadual.Columns("ICMSReducOpeInterReduc3").Visible = False

        dtgIEstadual.Columns("ICMSReducOpeInterAliq4").Visible = False
        dtgIEstadual.Columns("ICMSReducOpeInterReduc4").Visible = False

        dtgIEstadual.Columns("ICMSReducOpeInterAliq5").Visible = False
        dtgIEstadual.Columns("ICMSReducOpeInterReduc5").Visible = False

        dtgIEstadual.Columns("ICMSReducOpeInterAliq6").Visible = False
        dtgIEstadual.Columns("ICMSReducOpeInterReduc6").Visible = False

        dtgIEstadual.Columns("IVAOpeInt").Visible = False
        dtgIEstadual.Columns("ICMSValorPautaOpeInt").Visible = False

        ' This column is the only one checked with Contains first, because the grid may be bound
        ' without it. The same check is repeated where it gets its style.
        If dtgIEstadual.Columns.Contains("ICMSValorPautaIndQtdeProduto") = True Then
            dtgIEstadual.Columns("ICMSValorPautaIndQtdeProduto").Visible = False
        End If

        dtgIEstadual.Columns("IVAAjustado").Visible = False
        dtgIEstadual.Columns("IVAAjustadoImp").Visible = False
        dtgIEstadual.Columns("Artigo").Visible = False
        dtgIEstadual.Columns("CSTInd").Visible = False
        dtgIEstadual.Columns("ICMSAliqOpeInt").Visible = False
        dtgIEstadual.Columns("ICMSAliqOpeIntFCP").Visible = False
        dtgIEstadual.Columns("ICMSReducOpeInt").Visible = False
        dtgIEstadual.Columns("ICMSReducBenefEspEntradaInd").Visible = False
        dtgIEstadual.Columns("ICMSAliqFinalOpeInt").Visible = False
        dtgIEstadual.Columns("LeiICMSOpetIntFCP").Visible = False
        dtgIEstadual.Columns("LeiICMSOpetInt").Visible = False
        dtgIEstadual.Columns("CSTBenefEspEntradaInd").Visible = False
        dtgIEstadual.Columns("AliqBenefEspEntradaInd").Visible = False
        dtgIEstadual.Columns("LeiBenefEspEntradaInd").Visible = False

        dtgIEstadual.Columns("IVAOpeIntVar").Visible = False
        dtgIEstadual.Columns("ICMSValorPautaOpeIntVar").Visible = False
        dtgIEstadual.Columns("IVAAjustadoVar").Visible = False
        dtgIEstadual.Columns("IVAAjustadoImpVar").Visible = False
        dtgIEstadual.Columns("ArtigoVar").Visible = False
        dtgIEstadual.Columns("CSTVar").Visible = False
        dtgIEstadual.Columns("CSTBenefEspEntradaVar").Visible = False
        dtgIEstadual.Columns("ICMSAliqOpeIntVar").Visible = False
        dtgIEstadual.Columns("ICMSAliqOpeIntFCPVar").Visible = False
        dtgIEstadual.Columns("ICMSReducOpeIntVar").Visible = False
        dtgIEstadual.Columns("ICMSReducBenefEspEntradaVar").Visible = False
        dtgIEstadual.Columns("ICMSAliqFinalOpeIntVar").Visible = False
        dtgIEstadual.Columns("AliqBenefEspEntradaVar").Visible = False
        dtgIEstadual.Columns("LeiICMSOpetIntFCPVar").Visible = False
        dtgIEstadual.Columns("LeiICMSOpetIntVar").Visible = False
        dtgIEstadual.Columns("LeiBenefEspEntradaVar").Visible = False

        dtgIEstadual.Columns("IVAOpeIntAtc").Visible = False
        dtgIEstadual.Columns("ICMSValorPautaOpeIntAtc").Visible = False
        dtgIEstadual.Columns("IVAAjustadoAtc").Visible = False
        dtgIEstadual.Columns("IVAAjustadoImpAtc").Visible = False
        dtgIEstadual.Columns("ArtigoAtc").Visible = False
        dtgIEstadual.Columns("CST").Visible = False
        dtgIEstadual.Columns("ICMSAliqOpeIntAtc").Visible = False
        dtgIEstadual.Columns("ICMSAliqOpeIntFCPAtc").Visible = False
        dtgIEstadual.Columns("ICMSReducOpeIntAtc").Visible = False
        dtgIEstadual.Columns("ICMSReducBenefEspEntradaAtc").Visible = False
        dtgIEstadual.Columns("ICMSAliqFinalOpeIntAtc").Visible = False
        dtgIEstadual.Columns("LeiICMSOpetIntFCPAtc").Visible = False
        dtgIEstadual.Columns("LeiICMSOpetIntAtc").Visible = False
        dtgIEstadual.Columns("CSTBenefEspEntradaAtc").Visible = False
        dtgIEstadual.Columns("AliqBenefEspEntradaAtc").Visible = False
        dtgIEstadual.Columns("LeiBenefEspEntradaAtc").Visible = False

        ' All flags start False so that a checkbox left unchecked leaves its column group hidden.
        GridSaidaAtacado = False
        GridSaidaVarejo = False
        GridSaidaECF = False
        GridSaidaIntEst = False
        GridSaidaInterReduc1 = False
        GridSaidaInterReduc2 = False
        GridSaidaInterReduc5 = False
        GridSaidaCFop = False

        ' chkSaidasSN checked turns on every output group at once except GridSaidaECF, which can
        ' only become True through ckbECFSN in the Else branch.
        If chkSaidasSN.Checked = True Then
            GridSaidaAtacado = True
            GridSaidaIntEst = True
            GridSaidaVarejo = True
            GridSaidaInterReduc1 = True
            GridSaidaInterReduc2 = True
            GridSaidaInterReduc5 = True
            GridSaidaCFop = True
        Else
            ' Any one of SAT, NFCe or XML enables the wholesale CSOSN column (SaidaCST). ECF alone
            ' does not.
            If ckbSATSN.Checked = True Or ckbNFCeSN.Checked = True Or ckbXMLSN.Checked = True Then
                GridSaidaAtacado = True
            End If

            If ckbSATSN.Checked = True Or ckbNFCeSN.Checked = True Then
                GridSaidaIntEst = True
            End If

            ' ECF counts toward the retail group here, while the SAT/NFCe/XML group above excludes
            ' it.
            If ckbSATSN.Checked = True Or ckbECFSN.Checked = True Or ckbNFCeSN.Checked = True Then
                GridSaidaVarejo = True
            End If

            ' InterReduc1 and CFop share the same trigger as GridSaidaAtacado.
            If ckbSATSN.Checked = True Or ckbNFCeSN.Checked = True Or ckbXMLSN.Checked = True Then
                GridSaidaInterReduc1 = True
                GridSaidaCFop = True
            End If

            If ckbXMLSN.Checked = True Then
                GridSaidaInterReduc2 = True
            End If

            ' ECF is the only checkbox that turns on the ECF CSOSN column (SaidaCSTECF).
            If ckbECFSN.Checked = True Then
                GridSaidaECF = True
            End If

            If ckbNFCeSN.Checked = True Then
                GridSaidaInterReduc5 = True
            End If
        End If

        ' Both output code columns are relabelled CSOSN, so in this layout the user sees two
        ' columns with the same header, told apart only by position and by which checkboxes are
        ' set.
        dtgIEstadual.Columns("SaidaCST").HeaderText = "CSOSN"
        dtgIEstadual.Columns("SaidaCSTECF").HeaderText = "CSOSN"

        ' Every column name differs from at least one of the three names in this test, so the
        ' condition holds for each column and every column, those three included, ends up hidden.
        ' The lines after the loop switch back on the ones this layout needs.
        For i As Integer = 0 To dtgIEstadual.Columns.Count - 1
            If dtgIEstadual.Columns(i).Name <> "UF" Or dtgIEstadual.Columns(i).Name <> "VigenciaInicio" Or dtgIEstadual.Columns(i).Name <> "VigenciaFinal" Then
                dtgIEstadual.Columns(i).Visible = False
            End If
        Next

        ' UF and the two vigência dates are shown in every case, so each row can still be
        ' identified even when no output checkbox is set.
        dtgIEstadual.Columns("UF").Visible = True
        dtgIEstadual.Columns("VigenciaInicio").Visible = True
        dtgIEstadual.Columns("VigenciaFinal").Visible = True
        ' For example, with chkSaidasSN unchecked and only ckbECFSN checked, Atacado is False and
        ' ECF is True, so SaidaCSTECF shows and SaidaCST hides. With chkSaidasSN checked, SaidaCST
        ' shows and SaidaCSTECF hides. With ckbSATSN and ckbECFSN both checked, both columns show.
        dtgIEstadual.Columns("SaidaCST").Visible = GridSaidaAtacado
        dtgIEstadual.Columns("SaidaCSTECF").Visible = GridSaidaECF


        ' The output rate, reduction and law columns remain hidden whatever the checkboxes say. In
        ' this layout only the two CSOSN columns of the output group can appear.
        dtgIEstadual.Columns("SaidaICMSAliq").Visible = False
        dtgIEstadual.Columns("SaidaICMSAliqFCP").Visible = False
        dtgIEstadual.Columns("SaidaICMSAliqReducao").Visible = False
        dtgIEstadual.Columns("SaidaICMSAliqECF").Visible = False
        dtgIEstadual.Columns("SaidaLeiICMSFCP").Visible = False
        dtgIEstadual.Columns("SaidaICMSAliqConsFinalReducao").Visible = False
        dtgIEstadual.Columns("SaidaLeiICMS").Visible = False

        ' These three columns are kept hidden too, although CEST still receives the output style
        ' further down.
        dtgIEstadual.Columns("flagFEEF").Visible = False
        dtgIEstadual.Columns("ICMSAliqEfetiva").Visible = False
        dtgIEstadual.Columns("CEST").Visible = False

        'DEFINE AS CORES DO GRID
        Dim MyDataGridViewCellStyleInterEst As DataGridViewCellStyle
        MyDataGridViewCellStyleInterEst = New DataGridViewCellStyle
        MyDataGridViewCellStyleInterEst.BackColor = chkInter.BackColor
        MyDataGridViewCellStyleInterEst.ForeColor = chkInter.ForeColor

        Dim MyDataGridViewCellStyleInd As DataGridViewCellStyle
        MyDataGridViewCellStyleInd = New DataGridViewCellStyle
        MyDataGridViewCellStyleInd.BackColor = chkIndustria.BackColor
        MyDataGridViewCellStyleInd.ForeColor = chkIndustria.ForeColor

        Dim MyDataGridViewCellStyleVarejo As DataGridViewCellStyle
        MyDataGridViewCellStyleVarejo = New DataGridViewCellStyle
        MyDataGridViewCellStyleVarejo.BackColor = chkVarejo.BackColor
        MyDataGridViewCellStyleVarejo.ForeColor = chkVarejo.ForeColor

        Dim MyDataGridViewCellStyleAtc As DataGridViewCellStyle
        MyDataGridViewCellStyleAtc = New DataGridViewCellStyle
        MyDataGridViewCellStyleAtc.BackColor = chkAtacado.BackColor
        MyDataGridViewCellStyleAtc.ForeColor = chkAtacado.ForeColor

        Dim MyDataGridViewCellStylechkSaidas As DataGridViewCellStyle
        MyDataGridViewCellStylechkSaidas = New DataGridViewCellStyle
        MyDataGridViewCellStylechkSaidas.BackColor = chkSaidas1.BackColor
        MyDataGridViewCellStylechkSaidas.ForeColor = chkSaidas1.ForeColor

        ' The same style instance is assigned to every column of a group, so a change to one of
        ' these objects later would affect all columns that share it.
        dtgIEstadual.Columns("SaidaCSTInterEst").DefaultCellStyle = MyDataGridViewCellStyleInterEst
        dtgIEstadual.Columns("CSTBenefEspSaidaInterEst").DefaultCellStyle = MyDataGridViewCellStyleInterEst
        dtgIEstadual.Columns("ICMSAliqConfaz").DefaultCellStyle = MyDataGridViewCellStyleInterEst
        dtgIEstadual.Columns("IVAConfaz").DefaultCellStyle = MyDataGridViewCellStyleInterEst
        dtgIEstadual.Columns("IVAAjustadoConfaz").DefaultCellStyle = MyDataGridViewCellStyleInterEst
        dtgIEstadual.Columns("IVAAjustadoImpConfaz").DefaultCellStyle = MyDataGridViewCellStyleInterEst
        dtgIEstadual.Columns("LeiICMSConfaz").DefaultCellStyle = MyDataGridViewCellStyleInterEst
        dtgIEstadual.Columns("CreditoOutorgado").DefaultCellStyle = MyDataGridViewCellStyleInterEst
        dtgIEstadual.Columns("ArtigoCreditoOutorgado").DefaultCellStyle = MyDataGridViewCellStyleInterEst

        dtgIEstadual.Columns("ICMSReducOpeInterEst").DefaultCellStyle = MyDataGridViewCellStyleInterEst
        dtgIEstadual.Columns("ICMSAliqOpeInterEst").DefaultCellStyle = MyDataGridViewCellStyleInterEst
        dtgIEstadual.Columns("AliqBenefEspSaidaInterEst").DefaultCellStyle = MyDataGridViewCellStyleInterEst
        dtgIEstadual.Columns("LeiBenefEspSaidaInterEst").DefaultCellStyle = MyDataGridViewCellStyleInterEst
        dtgIEstadual.Columns("LeiICMSOpeInterEst").DefaultCellStyle = MyDataGridViewCellStyleInterEst
        dtgIEstadual.Columns("ICMSValorPautaOpeIntInterEst").DefaultCellStyle = MyDataGridViewCellStyleInterEst

        dtgIEstadual.Columns("ICMSReducOpeInterAliq1").DefaultCellStyle = MyDataGridViewCellStyleInterEst
        dtgIEstadual.Columns("ICMSReducOpeInterReduc1").DefaultCellStyle = MyDataGridViewCellStyleInterEst

        dtgIEstadual.Columns("ICMSReducOpeInterAliq2").DefaultCellStyle = MyDataGridViewCellStyleInterEst
        dtgIEstadual.Columns("ICMSReducOpeInterReduc2").DefaultCellStyle = MyDataGridViewCellStyleInterEst

        dtgIEstadual.Columns("ICMSReducOpeInterAliq3").DefaultCellStyle = MyDataGridViewCellStyleInterEst
        dtgIEstadual.Columns("ICMSReducOpeInterReduc3").DefaultCellStyle = MyDataGridViewCellStyleInterEst

        dtgIEstadual.Columns("ICMSReducOpeInterAliq4").DefaultCellStyle = MyDataGridViewCellStyleInterEst
        dtgIEstadual.Columns("ICMSReducOpeInterReduc4").DefaultCellStyle = MyDataGridViewCellStyleInterEst

        dtgIEstadual.Columns("ICMSReducOpeInterAliq5").DefaultCellStyle = MyDataGridViewCellStyleInterEst
        dtgIEstadual.Columns("ICMSReducOpeInterReduc5").DefaultCellStyle = MyDataGridViewCellStyleInterEst

        dtgIEstadual.Columns("ICMSReducOpeInterAliq6").DefaultCellStyle = MyDataGridViewCellStyleInterEst
        dtgIEstadual.Columns("ICMSReducOpeInterReduc6").DefaultCellStyle = MyDataGridViewCellStyleInterEst

        ' The industry group takes its colours from chkIndustria. Its column set matches the
        ' industry columns hidden earlier, plus the optional ICMSValorPautaIndQtdeProduto.
        dtgIEstadual.Columns("CSTInd").DefaultCellStyle = MyDataGridViewCellStyleInd
        dtgIEstadual.Columns("ICMSAliqOpeInt").DefaultCellStyle = MyDataGridViewCellStyleInd
        dtgIEstadual.Columns("ICMSAliqOpeIntFCP").DefaultCellStyle = MyDataGridViewCellStyleInd
        dtgIEstadual.Columns("ICMSReducOpeInt").DefaultCellStyle = MyDataGridViewCellStyleInd
        dtgIEstadual.Columns("ICMSReducBenefEspEntradaInd").DefaultCellStyle = MyDataGridViewCellStyleInd
        dtgIEstadual.Columns("ICMSAliqFinalOpeInt").DefaultCellStyle = MyDataGridViewCellStyleInd
        dtgIEstadual.Columns("IVAOpeInt").DefaultCellStyle = MyDataGridViewCellStyleInd
        dtgIEstadual.Columns("ICMSValorPautaOpeInt").DefaultCellStyle = MyDataGridViewCellStyleInd

        ' The Contains guard is repeated here for the same optional column. Styling a missing
        ' column by name would fail just as hiding it would.
        If dtgIEstadual.Columns.Contains("ICMSValorPautaIndQtdeProduto") = True Then
            dtgIEstadual.Columns("ICMSValorPautaIndQtdeProduto").DefaultCellStyle = MyDataGridViewCellStyleInd
        End If

        dtgIEstadual.Columns("IVAAjustado").DefaultCellStyle = MyDataGridViewCellStyleInd
        dtgIEstadual.Columns("IVAAjustadoImp").DefaultCellStyle = MyDataGridViewCellStyleInd
        dtgIEstadual.Columns("Artigo").DefaultCellStyle = MyDataGridViewCellStyleInd
        dtgIEstadual.Columns("LeiICMSOpetIntFCP").DefaultCellStyle = MyDataGridViewCellStyleInd
        dtgIEstadual.Columns("LeiICMSOpetInt").DefaultCellStyle = MyDataGridViewCellStyleInd
        dtgIEstadual.Columns("CSTBenefEspEntradaInd").DefaultCellStyle = MyDataGridViewCellStyleInd
        dtgIEstadual.Columns("AliqBenefEspEntradaInd").DefaultCellStyle = MyDataGridViewCellStyleInd
        dtgIEstadual.Columns("LeiBenefEspEntradaInd").DefaultCellStyle = MyDataGridViewCellStyleInd

        ' The retail group takes its colours from chkVarejo. The names follow the industry group
        ' with a Var suffix, except for CSTVar.
        dtgIEstadual.Columns("CSTVar").DefaultCellStyle = MyDataGridViewCellStyleVarejo
        dtgIEstadual.Columns("CSTBenefEspEntradaVar").DefaultCellStyle = MyDataGridViewCellStyleVarejo
        dtgIEstadual.Columns("ICMSAliqOpeIntVar").DefaultCellStyle = MyDataGridViewCellStyleVarejo
        dtgIEstadual.Columns("ICMSAliqOpeIntFCPVar").DefaultCellStyle = MyDataGridViewCellStyleVarejo
        dtgIEstadual.Columns("ICMSReducOpeIntVar").DefaultCellStyle = MyDataGridViewCellStyleVarejo
        dtgIEstadual.Columns("ICMSReducBenefEspEntradaVar").DefaultCellStyle = MyDataGridViewCellStyleVarejo
        dtgIEstadual.Columns("ICMSAliqFinalOpeIntVar").DefaultCellStyle = MyDataGridViewCellStyleVarejo
        dtgIEstadual.Columns("AliqBenefEspEntradaVar").DefaultCellStyle = MyDataGridViewCellStyleVarejo
        dtgIEstadual.Columns("IVAOpeIntVar").DefaultCellStyle = MyDataGridViewCellStyleVarejo
        dtgIEstadual.Columns("ICMSValorPautaOpeIntVar").DefaultCellStyle = MyDataGridViewCellStyleVarejo
        dtgIEstadual.Columns("IVAAjustadoVar").DefaultCellStyle = MyDataGridViewCellStyleVarejo
        dtgIEstadual.Columns("IVAAjustadoImpVar").DefaultCellStyle = MyDataGridViewCellStyleVarejo
        dtgIEstadual.Columns("ArtigoVar").DefaultCellStyle = MyDataGridViewCellStyleVarejo

        dtgIEstadual.Columns("LeiICMSOpetIntFCPVar").DefaultCellStyle = MyDataGridViewCellStyleVarejo
        dtgIEstadual.Columns("LeiICMSOpetIntVar").DefaultCellStyle = MyDataGridViewCellStyleVarejo
        dtgIEstadual.Columns("LeiBenefEspEntradaVar").DefaultCellStyle = MyDataGridViewCellStyleVarejo

        ' The output group takes its colours from chkSaidas1 and also includes CEST, so CEST is
        ' coloured as an output column even while hidden.
        dtgIEstadual.Columns("SaidaCST").DefaultCellStyle = MyDataGridViewCellStylechkSaidas
        dtgIEstadual.Columns("SaidaCSTECF").DefaultCellStyle = MyDataGridViewCellStylechkSaidas
        dtgIEstadual.Columns("SaidaICMSAliq").DefaultCellStyle = MyDataGridViewCellStylechkSaidas
        dtgIEstadual.Columns("SaidaICMSAliqFCP").DefaultCellStyle = MyDataGridViewCellStylechkSaidas
        dtgIEstadual.Columns("SaidaICMSAliqReducao").DefaultCellStyle = MyDataGridViewCellStylechkSaidas
        dtgIEstadual.Columns("SaidaICMSAliqECF").DefaultCellStyle = MyDataGridViewCellStylechkSaidas
        dtgIEstadual.Columns("SaidaLeiICMSFCP").DefaultCellStyle = MyDataGridViewCellStylechkSaidas
        dtgIEstadual.Columns("SaidaICMSAliqConsFinalReducao").DefaultCellStyle = MyDataGridViewCellStylechkSaidas
        dtgIEstadual.Columns("SaidaLeiICMS").DefaultCellStyle = MyDataGridViewCellStylechkSaidas
        dtgIEstadual.Columns("CEST").DefaultCellStyle = MyDataGridViewCellStylechkSaidas

        ' The wholesale group takes its colours from chkAtacado. Its code column is the unsuffixed
        ' CST, while the other wholesale columns carry the Atc suffix.
        dtgIEstadual.Columns("CST").DefaultCellStyle = MyDataGridViewCellStyleAtc
        dtgIEstadual.Columns("ICMSAliqOpeIntAtc").DefaultCellStyle = MyDataGridViewCellStyleAtc
        dtgIEstadual.Columns("ICMSAliqOpeIntFCPAtc").DefaultCellStyle = MyDataGridViewCellStyleAtc
        dtgIEstadual.Columns("ICMSReducOpeIntAtc").DefaultCellStyle = MyDataGridViewCellStyleAtc
        dtgIEstadual.Columns("ICMSReducBenefEspEntradaAtc").DefaultCellStyle = MyDataGridViewCellStyleAtc
        dtgIEstadual.Columns("ICMSAliqFinalOpeIntAtc").DefaultCellStyle = MyDataGridViewCellStyleAtc
        dtgIEstadual.Columns("IVAOpeIntAtc").DefaultCellStyle = MyDataGridViewCellStyleAtc
        dtgIEstadual.Columns("ICMSValorPautaOpeIntAtc").DefaultCellStyle = MyDataGridViewCellStyleAtc
        dtgIEstadual.Columns("IVAAjustadoAtc").DefaultCellStyle = MyDataGridViewCellStyleAtc
        dtgIEstadual.Columns("IVAAjustadoImpAtc").DefaultCellStyle = MyDataGridViewCellStyleAtc
        dtgIEstadual.Columns("ArtigoAtc").DefaultCellStyle = MyDataGridViewCellStyleAtc
        dtgIEstadual.Columns("LeiICMSOpetIntFCPAtc").DefaultCellStyle = MyDataGridViewCellStyleAtc
        dtgIEstadual.Columns("LeiICMSOpetIntAtc").DefaultCellStyle = MyDataGridViewCellStyleAtc
        dtgIEstadual.Columns("CSTBenefEspEntradaAtc").DefaultCellStyle = MyDataGridViewCellStyleAtc
        dtgIEstadual.Columns("AliqBenefEspEntradaAtc").DefaultCellStyle = MyDataGridViewCellStyleAtc
        dtgIEstadual.Columns("LeiBenefEspEntradaAtc").DefaultCellStyle = MyDataGridViewCellStyleAtc


    End Sub

    ''' <summary>
    ''' Opens the product deactivation dialog in DESATIVAR mode, after the same three checks that
    ''' the other maintenance buttons run.
    ''' </summary>
    Private Sub btnDesativarProdutosEscrituracao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesativarProdutosEscrituracao.Click

        Dim objfrmProdutoDesativarSemMovimento As frmProdutoDesativarSemMovimento

        ' The permission check receives the clicked button as sender, so authorization can differ
        ' per button. Any exception while checking is shown to the user and stops the action
        ' instead of letting it proceed.
        Try
            Dim objSeguranca As New Seguranca(MySettingsUsuarioLogin)
            If Not objSeguranca.TelaAutorizada(MySettingsConnectionStringMYGASGER, sender, MySettingsPerfilUsuario) Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try

        ' EstaServidorHistorico holds the text "S" when the form is connected to the historical
        ' database. Maintenance is refused there.
        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' ManutencaoProibida blocks the action for any inbox other than the one named by
        ' CaixaEntradaBaseRelacionaProduto, and the message names that inbox.
        If ManutencaoProibida Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbNewLine _
                 & "Esta Funcionalidade esta Desabilitada nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If

        ' The dialog receives all its context through properties (connection strings, login, inbox
        ' and SPED settings), so each one must be set before ShowDialog.
        objfrmProdutoDesativarSemMovimento = New frmProdutoDesativarSemMovimento
        objfrmProdutoDesativarSemMovimento.CaixaEntradaBaseRelacionaProduto = CaixaEntradaBaseRelacionaProduto
        objfrmProdutoDesativarSemMovimento.MySettingsConnectionStringMYGASGER = MySettingsConnectionStringMYGASGER
        objfrmProdutoDesativarSemMovimento.MySettingsConnectionStringCENTRALIZADOR = MySettingsConnectionStringCENTRALIZADOR
        objfrmProdutoDesativarSemMovimento.MySettingsConnectionStringSPED = ConnectionStringSPED
        objfrmProdutoDesativarSemMovimento.MySettingsUsuarioLogin = MySettingsUsuarioLogin
        ' OrigemTela selects the dialog's mode. The other values used in this form are LIMPAR and
        ' DELETAR PRODUTOS NA GRID.
        objfrmProdutoDesativarSemMovimento.OrigemTela = "DESATIVAR"
        objfrmProdutoDesativarSemMovimento.CaixaEntrada = CaixaEntrada
        objfrmProdutoDesativarSemMovimento.WSProducaoPRD = WSProducaoPRD
        objfrmProdutoDesativarSemMovimento.NomeDatabaseSPED = NomeDatabaseSPED
        objfrmProdutoDesativarSemMovimento.TSPED = TSPED
        ' Deactivation asks for no reason, so an empty motivo is passed. The clean-up handler
        ' below is the one that collects a reason.
        objfrmProdutoDesativarSemMovimento.TextoMotivo = ""

        ' DoEvents lets the wait cursor paint before the modal dialog takes over the message loop.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ' ShowDialog blocks until the dialog closes, and only then is the dialog disposed.
        objfrmProdutoDesativarSemMovimento.ShowDialog()
        objfrmProdutoDesativarSemMovimento.Dispose()

    End Sub

    ''' <summary>
    ''' Asks for confirmation and then runs the refresh handler with this button as sender. It
    ''' performs none of the permission or inbox checks the other buttons do.
    ''' </summary>
    Private Sub btnVerificarProdutoComCBDuplicado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerificarProdutoComCBDuplicado.Click

        ' Answering No returns without calling the refresh, so nothing is changed.
        If MsgBox("Confirma a Verificação?", vbYesNo + vbQuestion, "MENSAGEM") = vbNo Then
            Exit Sub
        End If

        btnRefresh_Click(btnVerificarProdutoComCBDuplicado, e)

    End Sub

    ''' <summary>
    ''' Opens the TORROREXExcelToDB window to edit one field across the products currently listed in
    ''' dtgProdutos. It runs the same three checks first and also requires at least one listed
    ''' product.
    ''' </summary>
    Private Sub btnAlteracaoCampoEspecifico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlteracaoCampoEspecifico.Click

        Try
            Dim objSeguranca As New Seguranca(MySettingsUsuarioLogin)
            If Not objSeguranca.TelaAutorizada(MySettingsConnectionStringMYGASGER, sender, MySettingsPerfilUsuario) Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try

        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If ManutencaoProibida Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbNewLine _
                 & "Esta Funcionalidade esta Desabilitada nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If

        ' RowCount reflects the current filter, so an empty filter result stops the action before
        ' any table is read.
        If dtgProdutos.RowCount = 0 Then
            MsgBox("Nenhum Produto Filtrado para uso da Funcionalidade!", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If

        ' dtgProdutos.DataSource must be a DataSet containing a table named Produtos. The empty
        ' DataSet created on the line above is replaced right away.
        Dim ds As New DataSet
        ds = dtgProdutos.DataSource

        Dim objTORROREX As New TORROREXExcelToDB
        ' Copy hands the dialog its own table, with structure and data, so its edits do not change
        ' the rows bound to dtgProdutos.
        objTORROREX.TabelaProdutos = ds.Tables("Produtos").Copy
        objTORROREX.MySettingsConnectionStringMYGASGER = MySettingsConnectionStringMYGASGER
        objTORROREX.ConnectionStringSPED = ConnectionStringSPED
        objTORROREX.MySettingsUsuarioLogin = MySettingsUsuarioLogin
        objTORROREX.Text = "Alterar Campo Especifico - (" & CaixaEntrada & ")"
        objTORROREX.CaixaEntrada = CaixaEntrada
        objTORROREX.IndAtiv = IndAtiv
        ' BotaoOrigem tells the shared dialog which button opened it. The window title also shows
        ' the inbox in parentheses.
        objTORROREX.BotaoOrigem = "btnAlteracaoCampoEspecifico"

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ' The dialog is shown modally, after the wait cursor has had a chance to paint.
        objTORROREX.ShowDialog()

    End Sub

    ''' <summary>
    ''' Handles both the single clean-up button and the batch button. The sender's name decides the
    ''' dialog mode, and both paths require a written reason first.
    ''' </summary>
    Private Sub btnLimparCadastro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnLimparCadastro.Click, btnLimparCadastroEmLote.Click

        Dim objfrmProdutoDesativarSemMovimento As frmProdutoDesativarSemMovimento

        Try
            Dim objSeguranca As New Seguranca(MySettingsUsuarioLogin)
            If Not objSeguranca.TelaAutorizada(MySettingsConnectionStringMYGASGER, sender, MySettingsPerfilUsuario) Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try

        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If ManutencaoProibida Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbNewLine _
                 & "Esta Funcionalidade esta Desabilitada nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If

        Dim Motivo As String

        Motivo = ""

        ' InputBox returns an empty string when the user cancels, so cancelling is treated like a
        ' blank reason.
        Motivo = InputBox("Entre com o Motivo", "MOTIVO EXCLUSÃO PRODUTO")

        ' Whitespace alone counts as no reason: "   " trims to length 0 and is rejected.
        If Motivo.Trim.Length = 0 Then
            MsgBox("Motivo Não Informado", vbExclamation, "MENSAGEM")
            Exit Sub
        End If

        ' The 350-character limit is measured on the trimmed text, while the text is passed on
        ' exactly as typed.
        If Motivo.Trim.Length > 350 Then
            MsgBox("Motivo deve ter no maximo 350 caracteres!", vbExclamation, "MENSAGEM")
            Exit Sub
        End If

        objfrmProdutoDesativarSemMovimento = New frmProdutoDesativarSemMovimento
        objfrmProdutoDesativarSemMovimento.CaixaEntradaBaseRelacionaProduto = CaixaEntradaBaseRelacionaProduto
        objfrmProdutoDesativarSemMovimento.MySettingsConnectionStringMYGASGER = MySettingsConnectionStringMYGASGER
        objfrmProdutoDesativarSemMovimento.MySettingsConnectionStringCENTRALIZADOR = MySettingsConnectionStringCENTRALIZADOR
        objfrmProdutoDesativarSemMovimento.MySettingsConnectionStringSPED = ConnectionStringSPED
        objfrmProdutoDesativarSemMovimento.MySettingsUsuarioLogin = MySettingsUsuarioLogin

        ' sender is typed Object, so .name is resolved at run time. The two names match the two
        ' buttons listed in Handles, and if either button were renamed, OrigemTela would stay
        ' unset.
        If sender.name = "btnLimparCadastro" Then
            objfrmProdutoDesativarSemMovimento.OrigemTela = "LIMPAR"
        ElseIf sender.name = "btnLimparCadastroEmLote" Then
            objfrmProdutoDesativarSemMovimento.OrigemTela = "DELETAR PRODUTOS NA GRID"
        End If

        objfrmProdutoDesativarSemMovimento.CaixaEntrada = CaixaEntrada
        objfrmProdutoDesativarSemMovimento.WSProducaoPRD = WSProducaoPRD
        objfrmProdutoDesativarSemMovimento.NomeDatabaseSPED = NomeDatabaseSPED
        objfrmProdutoDesativarSemMovimento.TSPED = TSPED
        ' The reason entered above goes to the dialog as TextoMotivo, in place of the empty string
        ' the deactivation button sends.
        objfrmProdutoDesativarSemMovimento.TextoMotivo = Motivo

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ' The dialog runs modally and is disposed once it closes, the same pattern as the
        ' deactivation handler.
        objfrmProdutoDesativarSemMovimento.ShowDialog()
        objfrmProdutoDesativarSemMovimento.Dispose()

    End Sub

End Class
