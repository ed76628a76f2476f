' Copies rows of a WinForms DataGridView into typed DataTables from the Relatorio dataset, binds
' each table to a Crystal Reports document and shows it in a modal rptViewer. Every report method
' follows the same order: copy each grid row cell by cell into a new table row, wrap the table in
' a new DataSet, call SetDataSource, set formula fields such as Title, CaixaEntrada and
' Competencia, show the viewer, then close and dispose the report. Grid columns are read by name,
' so the grid must carry every column a method reads. Numeric cells go through CDec or CDbl of
' their text, and date cells go through CDate. A separate function decides from a login or a
' profile code whether the user counts as an internal authorized user.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data
Imports System.Windows.Forms
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Public Class TORROREXMonitorFuncoes


#Region "Relatórios"

    ''' <summary>
    ''' Fills the InterestaduaisUso3_4 table and shows it in
    ''' rpt_Diverge_ItensNF_InterestaduaisUso345_ComTotais. The adjustment flag column splits each
    ''' row's amounts into two field groups: rows flagged "S" fill the plain Total fields and
    ''' TotalC197, and all other rows fill the _N fields and get a TotalC197 of zero. Fields left
    ''' unset on a row keep the table's default. A CaixaEntradaUF of "SP" adds a SubMensagem, unless
    ''' the table is empty.
    ''' </summary>
    Public Sub RelatorioInterestaduaisUso3_4(ByVal dgv As DataGridView, ByVal txtDe As String, ByVal txtAte As String, ByVal CaixaEntrada As String,
                                             ByVal NomeCaixaEntrada As String, ByVal Title As String, Optional ByVal CaixaEntradaUF As String = "")
        Try
            Dim ds3 As DataSet
            Dim Tabela3 As New Relatorio.InterestaduaisUso3_4DataTable
            Tabela3.Namespace = "InterestaduaisUso3_4"
            Dim Linha3 As Relatorio.InterestaduaisUso3_4Row
            Dim Total As Decimal = 0
            Dim relatorio1 As ReportClass
            Dim rpt1 As rpt_Diverge_ItensNF_InterestaduaisUso345_ComTotais
            Dim rpt2 As rptViewer
            Dim ColunaAjusteAliquota As String = ""
            Dim OBS As Boolean = False

            ' The flag is read from column C197 when the grid has it, and from E113 otherwise. The
            ' chosen column name is also written into the report's colunaAjuste formula.
            If dgv.Columns.Contains("C197") Then
                ColunaAjusteAliquota = "C197"
            Else
                ColunaAjusteAliquota = "E113"
            End If

            For i = 0 To dgv.Rows.Count - 1
                Linha3 = Tabela3.NewRow
                ' CDate parses the cell text using the current culture, and the result is stored
                ' as "dd/MM/yyyy" text. An empty or non-date cell throws here, because this method
                ' does not check IsDate first.
                Linha3.DT_DOC = Format(CDate(dgv.Rows(i).Cells("DT_DOC").Value.ToString), "dd/MM/yyyy")
                Linha3.NUM_DOC = dgv.Rows(i).Cells("NUM_DOC").Value.ToString
                Linha3.COD_PART = dgv.Rows(i).Cells("COD_PART").Value.ToString
                Linha3.R150_PART_NOME = dgv.Rows(i).Cells("R150_PART_NOME").Value.ToString
                Linha3.R150_PART_UF = dgv.Rows(i).Cells("R150_PART_UF").Value.ToString
                Linha3.UsoItem = dgv.Rows(i).Cells("UsoItem").Value.ToString
                Linha3.NCM = dgv.Rows(i).Cells("NCM").Value.ToString
                Linha3.C170_COD_ITEM = dgv.Rows(i).Cells("C170_COD_ITEM").Value.ToString
                Linha3.C170_DESCR_COMPL = dgv.Rows(i).Cells("C170_DESCR_COMPL").Value.ToString
                Linha3.C170_CFOP = dgv.Rows(i).Cells("C170_CFOP").Value.ToString
                Linha3.C170_CST_ICMS = dgv.Rows(i).Cells("C170_CST_ICMS").Value.ToString
                ' A DBNull cell gives "" from ToString, and CDec("") throws. Under a comma-decimal
                ' culture, "12,50" becomes 12.50.
                Linha3.C170_VL_BC_ICMS = CDec(dgv.Rows(i).Cells("C170_VL_BC_ICMS").Value.ToString)
                Linha3.C170_ALIQ_ICMS = CDec(dgv.Rows(i).Cells("C170_ALIQ_ICMS").Value.ToString)
                Linha3.C170_VL_ICMS = CDec(dgv.Rows(i).Cells("C170_VL_ICMS").Value.ToString)
                Linha3.CADPROD_VL_BC_ICMS = CDec(dgv.Rows(i).Cells("CADPROD_VL_BC_ICMS").Value.ToString)
                Linha3.CADPROD_ALIQ_ICMS = CDec(dgv.Rows(i).Cells("CADPROD_ALIQ_ICMS").Value.ToString)
                Linha3.CADPROD_VL_ICMS = CDec(dgv.Rows(i).Cells("CADPROD_VL_ICMS").Value.ToString)
                Linha3.DIFERENCA = CDec(dgv.Rows(i).Cells("DIFERENCA").Value.ToString)
                Linha3.CADPROD_NCM = dgv.Rows(i).Cells("CADPROD_NCM").Value.ToString
                ' The C197 field takes the flag from whichever column was chosen above, so it
                ' holds the E113 value when C197 is absent.
                Linha3.C197 = dgv.Rows(i).Cells(ColunaAjusteAliquota).Value.ToString
                ' Only an exact uppercase "S" counts, so "s" or " S" fall to the else branch.
                ' Example: flag "S" with DIFERENCA "35,00" gives TotalC197 35.00, and flag "N"
                ' gives 0.
                If dgv.Rows(i).Cells(ColunaAjusteAliquota).Value.ToString = "S" Then
                    Linha3.TotalC197 = CDec(dgv.Rows(i).Cells("DIFERENCA").Value.ToString)
                Else
                    Linha3.TotalC197 = CDec("0")
                End If

                ' The check depends only on the grid's columns, so either every row gets obs1 or
                ' none does. Replace(",.", ".") drops a comma that sits directly before a period,
                ' so "x,." becomes "x.".
                If dgv.Columns.Contains("CADPROD_CST_ICMS_Observacao") Then

                    OBS = True

                    Linha3.obs1 = "Observação: " & dgv.Rows(i).Cells("CADPROD_CST_ICMS_Observacao").Value.ToString.Replace(",.", ".")

                End If
                ' Example: flag "S" with C170_VL_ICMS 100, CADPROD_VL_ICMS 120 and DIFERENCA 20
                ' sets Total_VL_ICMS 100, Total_CADPROD_VL_ICMS 120 and Total_Diferenca 20, and
                ' leaves the _N fields unset. Any other flag fills only the _N fields.
                If dgv.Rows(i).Cells(ColunaAjusteAliquota).Value.ToString = "S" Then

                    Linha3.Total_VL_ICMS = CDec(dgv.Rows(i).Cells("C170_VL_ICMS").Value.ToString)
                    Linha3.Total_CADPROD_VL_ICMS = CDec(dgv.Rows(i).Cells("CADPROD_VL_ICMS").Value.ToString)
                    Linha3.Total_Diferenca = CDec(dgv.Rows(i).Cells("DIFERENCA").Value.ToString)
                Else
                    Linha3.Total_VL_ICMS_N = CDec(dgv.Rows(i).Cells("C170_VL_ICMS").Value.ToString)
                    Linha3.Total_CADPROD_VL_ICMS_N = CDec(dgv.Rows(i).Cells("CADPROD_VL_ICMS").Value.ToString)
                    Linha3.Total_Diferenca_N = CDec(dgv.Rows(i).Cells("DIFERENCA").Value.ToString)
                End If

                Tabela3.Rows.Add(Linha3)
            Next
            ds3 = New DataSet
            ds3.Tables.Add(Tabela3)

            rpt1 = New rpt_Diverge_ItensNF_InterestaduaisUso345_ComTotais
            relatorio1 = rpt1
            relatorio1.SetDataSource(ds3)
            relatorio1.DataDefinition.FormulaFields("Title").Text = aspas(Title)
            relatorio1.DataDefinition.FormulaFields("colunaAjuste").Text = aspas(ColunaAjusteAliquota)
            ' Values are wrapped in single quotes to form formula string literals, and a single
            ' quote in a name is doubled.
            relatorio1.DataDefinition.FormulaFields("CaixaEntrada").Text = "'" & CaixaEntrada.Replace("'", "''") & " (" & NomeCaixaEntrada.Replace("'", "''") & ") '"
            ' txtDe and txtAte are placed inside the formula literal without doubling quotes, so a
            ' single quote in either would end the literal early.
            relatorio1.DataDefinition.FormulaFields("Competencia").Text = "'Período de Emissão: " & txtDe & " até " & txtAte & "'"

            ' The comparison is exact and case-sensitive, so "sp" adds no message.
            If CaixaEntradaUF = "SP" Then
                relatorio1.DataDefinition.FormulaFields("SubMensagem").Text = "'https://www.fazenda.sp.gov.br/guiasinternet/Gare/Paginas/Gare.aspx'"
            End If

            ' This check runs after the UF check, so for an empty table the no-data text replaces
            ' the SP message.
            If Tabela3.Rows.Count = 0 Then
                relatorio1.DataDefinition.FormulaFields("SubMensagem").Text = "'Não houve informação para impressão.'"
            End If

            ' ShowDialog blocks until the user closes the viewer, so the report is closed and
            ' disposed only after viewing has finished.
            rpt2 = New rptViewer
            rpt2.rptDocument = relatorio1
            rpt2.ShowDialog()
            rpt2.Dispose()
            rpt1.Close()
            rpt1.Dispose()

        Catch ex As Exception
            ' Only the message text reaches the caller; the original exception type and stack
            ' trace are not carried over.
            Throw New Exception(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the AnaliseICMSProprio table and shows one of two layouts, depending on whether the
    ''' grid has observation columns. The optional SubMensagem is written into the HEADER formula
    ''' exactly as given, without the quote wrapping applied to the other fields.
    ''' </summary>
    Public Sub RelatorioAnaliseICMSProprio(ByVal dgv As DataGridView, ByVal txtDe As String, ByVal txtAte As String, ByVal CaixaEntrada As String,
                                           ByVal NomeCaixaEntrada As String, ByVal Title As String, Optional SubMensagem As String = "")
        Try
            Dim ds3 As DataSet
            Dim Tabela3 As New Relatorio.AnaliseICMSProprioDataTable
            Tabela3.Namespace = "AnaliseICMSProprio"
            Dim Linha3 As Relatorio.AnaliseICMSProprioRow
            Dim relatorio1 As ReportClass
            Dim rpt1 As rptNFe_AnaliseICMSProprio
            Dim rpt4 As rptNFe_AnaliseICMSProprio_COM_Agrupado_OBS
            Dim rpt3 As rptNFe_AnaliseICMSProprio_COM_OBS
            Dim rpt2 As rptViewer
            Dim OBS As Boolean = False

            For i = 0 To dgv.Rows.Count - 1
                Linha3 = Tabela3.NewRow
                Linha3.DT_DOC = Format(CDate(dgv.Rows(i).Cells("DT_DOC").Value.ToString), "dd/MM/yyyy")
                Linha3.NUM_DOC = dgv.Rows(i).Cells("NUM_DOC").Value.ToString
                Linha3.COD_PART = dgv.Rows(i).Cells("COD_PART").Value.ToString
                Linha3.R150_PART_NOME = dgv.Rows(i).Cells("R150_PART_NOME").Value.ToString
                Linha3.UsoItem = dgv.Rows(i).Cells("UsoItem").Value.ToString
                Linha3.NCM = dgv.Rows(i).Cells("NCM").Value.ToString
                Linha3.C170_COD_ITEM = dgv.Rows(i).Cells("C170_COD_ITEM").Value.ToString
                Linha3.C170_DESCR_COMPL = dgv.Rows(i).Cells("C170_DESCR_COMPL").Value.ToString
                Linha3.C170_CFOP = dgv.Rows(i).Cells("C170_CFOP").Value.ToString
                ' XML_CFOP comes from the grid column "CFOP", while C170_CFOP above comes from its
                ' own column, so the grid needs both.
                Linha3.XML_CFOP = dgv.Rows(i).Cells("CFOP").Value.ToString

                Linha3.C170_CST_ICMS = dgv.Rows(i).Cells("C170_CST_ICMS").Value.ToString
                Linha3.C170_VL_BC_ICMS = CDec(dgv.Rows(i).Cells("C170_VL_BC_ICMS").Value.ToString)
                Linha3.C170_ALIQ_ICMS = CDec(dgv.Rows(i).Cells("C170_ALIQ_ICMS").Value.ToString)
                Linha3.C170_ICMSReducOpeInt = CDec(dgv.Rows(i).Cells("C170_ICMSReducOpeInt").Value.ToString)
                Linha3.C170_VL_ICMS = CDec(dgv.Rows(i).Cells("C170_VL_ICMS").Value.ToString)
                Linha3.CADPROD_CST_ICMS = dgv.Rows(i).Cells("CADPROD_CST_ICMS").Value.ToString
                Linha3.CADPROD_VL_BC_ICMS = CDec(dgv.Rows(i).Cells("CADPROD_VL_BC_ICMS").Value.ToString)
                ' CADPROD_ALIQ_ICMS is filled from the AliquotaEfetivaUsadaNoCalculo column, not
                ' from a column with its own name.
                Linha3.CADPROD_ALIQ_ICMS = CDec(dgv.Rows(i).Cells("AliquotaEfetivaUsadaNoCalculo").Value.ToString)
                Linha3.CADPROD_ICMSReducOpeInt = CDec(dgv.Rows(i).Cells("CADPROD_ICMSReducOpeInt").Value.ToString)
                Linha3.CADPROD_VL_ICMS = CDec(dgv.Rows(i).Cells("CADPROD_VL_ICMS").Value.ToString)
                Linha3.DIFERENCA = CDec(dgv.Rows(i).Cells("DIFERENCA").Value.ToString)

                ' The presence of CADPROD_C170_ALIQ_ICMS_Observacao turns on all three observation
                ' fields. The grid must then also have CADPROD_CST_ICMS_Observacao and
                ' CADPROD_VL_BC_ICMS_Observacao, or the cell lookup throws. Setting OBS here
                ' decides which layout is bound below.
                If dgv.Columns.Contains("CADPROD_C170_ALIQ_ICMS_Observacao") Then

                    OBS = True

                    Linha3.CST_Observavao = "CST: " & dgv.Rows(i).Cells("CADPROD_CST_ICMS_Observacao").Value.ToString.Replace(",.", ".")
                    Linha3.BaseCalculo_Observavao = "Base de Calculo: " & dgv.Rows(i).Cells("CADPROD_VL_BC_ICMS_Observacao").Value.ToString.Replace(",.", ".")
                    Linha3.Aliquota_Observacao = "Aliquota: " & dgv.Rows(i).Cells("CADPROD_C170_ALIQ_ICMS_Observacao").Value.ToString.Replace(",.", ".")

                End If

                Tabela3.Rows.Add(Linha3)
            Next
            ds3 = New DataSet
            ds3.Tables.Add(Tabela3)

            rpt1 = New rptNFe_AnaliseICMSProprio
            rpt3 = New rptNFe_AnaliseICMSProprio_COM_OBS
            rpt4 = New rptNFe_AnaliseICMSProprio_COM_Agrupado_OBS
            ' rptNFe_AnaliseICMSProprio is the default layout, and
            ' rptNFe_AnaliseICMSProprio_COM_Agrupado_OBS replaces it when OBS is set. All three
            ' report objects are created up front and are closed and disposed after the viewer
            ' returns, whichever one was shown.
            relatorio1 = rpt1
            If OBS = True Then
                relatorio1 = rpt4
            End If

            relatorio1.SetDataSource(ds3)
            relatorio1.DataDefinition.FormulaFields("Title").Text = aspas(Title)

            relatorio1.DataDefinition.FormulaFields("CaixaEntrada").Text = "'" & CaixaEntrada.Replace("'", "''") & " (" & NomeCaixaEntrada.Replace("'", "''") & ") '"
            relatorio1.DataDefinition.FormulaFields("Competencia").Text = "'Período de Emissão: " & txtDe & " até " & txtAte & "'"
            relatorio1.DataDefinition.FormulaFields("HEADER").Text = SubMensagem

            ' An empty grid leaves the table without rows, and this text then fills the
            ' SubMensagem formula.
            If Tabela3.Rows.Count = 0 Then
                relatorio1.DataDefinition.FormulaFields("SubMensagem").Text = "'Não Houve Informação para Impressão'"
            End If

            rpt2 = New rptViewer
            rpt2.rptDocument = relatorio1
            rpt2.ShowDialog()
            rpt2.Dispose()
            rpt1.Close()
            rpt1.Dispose()
            rpt3.Close()
            rpt3.Dispose()
            rpt4.Close()
            rpt4.Dispose()

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the DTE113 table with each document and its NUM_DOCReferenciado, and shows it in
    ''' rpt_Diverge_ItensNF_NFEReferenciada. Here the Competencia formula holds only the two dates,
    ''' with no label before them.
    ''' </summary>
    Public Sub RelatorioDevolucaoNFEReferenciada(ByVal dgv As DataGridView, ByVal txtDe As String, ByVal txtAte As String, ByVal CaixaEntrada As String, ByVal NomeCaixaEntrada As String, ByVal Title As String)
        Try
            Dim ds3 As DataSet
            Dim Tabela3 As New Relatorio.DTE113DataTable
            Tabela3.Namespace = "DTE113"
            Dim Linha3 As Relatorio.DTE113Row

            For i = 0 To dgv.Rows.Count - 1
                Linha3 = Tabela3.NewRow
                Linha3.SER = dgv.Rows(i).Cells("SER").Value.ToString

                ' The IsDate guard leaves DT_DOC unset for an empty or unparseable cell instead of
                ' throwing.
                If IsDate(dgv.Rows(i).Cells("DT_DOC").Value.ToString) Then
                    Linha3.DT_DOC = Format(CDate(dgv.Rows(i).Cells("DT_DOC").Value.ToString), "dd/MM/yyyy")
                End If

                Linha3.NUM_DOC = dgv.Rows(i).Cells("NUM_DOC").Value.ToString
                Linha3.COD_PART = dgv.Rows(i).Cells("COD_PART").Value.ToString
                Linha3.COD_MOD = dgv.Rows(i).Cells("COD_MOD").Value.ToString
                ' Grid and table names differ here: R150_PART_NOME feeds NOM_PART, C170_COD_ITEM
                ' feeds COD_ITEM, and C170_DESCR_COMPL feeds DESCR_COMPL.
                Linha3.NOM_PART = dgv.Rows(i).Cells("R150_PART_NOME").Value.ToString
                Linha3.COD_ITEM = dgv.Rows(i).Cells("C170_COD_ITEM").Value.ToString
                Linha3.DESCR_COMPL = dgv.Rows(i).Cells("C170_DESCR_COMPL").Value.ToString
                Linha3.NUM_DOCReferenciado = dgv.Rows(i).Cells("NUM_DOCReferenciado").Value.ToString

                Tabela3.Rows.Add(Linha3)
            Next
            ds3 = New DataSet
            ds3.Tables.Add(Tabela3)

            Dim relatorio1 As New rpt_Diverge_ItensNF_NFEReferenciada

            relatorio1.SetDataSource(ds3)
            relatorio1.DataDefinition.FormulaFields("Title").Text = aspas(Title)
            relatorio1.DataDefinition.FormulaFields("CaixaEntrada").Text = "'" & CaixaEntrada.Replace("'", "''") & " (" & NomeCaixaEntrada.Replace("'", "''") & ") '"
            relatorio1.DataDefinition.FormulaFields("Competencia").Text = "'" & txtDe & " até " & txtAte & "'"

            Dim rpt2 As New rptViewer
            rpt2.rptDocument = relatorio1
            rpt2.ShowDialog()
            rpt2.Dispose()
            relatorio1.Close()
            relatorio1.Dispose()

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the NFEReferenciada2 table. Each row pairs a document's number, series, date, CFOP,
    ''' name and total with the same fields of its referenced document, which carry the Ref suffix.
    ''' The table is shown in rpt_NFEReferenciada2.
    ''' </summary>
    Public Sub RelatorioNFEReferenciada(ByVal dgv As DataGridView, ByVal txtDe As String, ByVal txtAte As String, ByVal CaixaEntrada As String, ByVal NomeCaixaEntrada As String, ByVal Title As String)
        Try
            Dim ds4 As DataSet
            Dim Tabela4 As New Relatorio.NFEReferenciada2DataTable
            Tabela4.Namespace = "NFEReferenciada"
            Dim Linha4 As Relatorio.NFEReferenciada2Row

            For i = 0 To dgv.Rows.Count - 1
                Linha4 = Tabela4.NewRow
                Linha4.Numero = dgv.Rows(i).Cells("Numero").Value.ToString
                Linha4.Serie = dgv.Rows(i).Cells("Serie").Value.ToString
                ' Both date fields are guarded by IsDate, so a missing emission date leaves the
                ' field unset instead of throwing.
                If IsDate(dgv.Rows(i).Cells("DataEmissao").Value.ToString) Then
                    Linha4.DataEmissao = Format(CDate(dgv.Rows(i).Cells("DataEmissao").Value.ToString), "dd/MM/yyyy")
                End If
                Linha4.CFOP = dgv.Rows(i).Cells("CFOP").Value.ToString
                Linha4.RazaoSocial = dgv.Rows(i).Cells("RazaoSocial").Value.ToString
                ' ValorTotal goes through CDbl of the cell text, so a DBNull cell (text "")
                ' throws. ValorTotalRef below maps DBNull to 0 instead.
                Linha4.ValorTotal = CDbl(dgv.Rows(i).Cells("ValorTotal").Value.ToString)

                Linha4.NumeroRef = dgv.Rows(i).Cells("NumeroRef").Value.ToString
                Linha4.SerieRef = dgv.Rows(i).Cells("SerieRef").Value.ToString
                If IsDate(dgv.Rows(i).Cells("DataEmissaoRef").Value.ToString) Then
                    Linha4.DataEmissaoRef = Format(CDate(dgv.Rows(i).Cells("DataEmissaoRef").Value.ToString), "dd/MM/yyyy")
                End If
                Linha4.CFOPRef = dgv.Rows(i).Cells("CFOPRef").Value.ToString
                Linha4.RazaoSocialRef = dgv.Rows(i).Cells("RazaoSocialRef").Value.ToString
                ' IIf returns an Object that is converted when it is assigned. A DBNull cell gives
                ' 0, and a cell holding 150.5 gives 150.5.
                Linha4.ValorTotalRef = IIf(IsDBNull(dgv.Rows(i).Cells("ValorTotalRef").Value), 0, dgv.Rows(i).Cells("ValorTotalRef").Value)

                ' Diferenca is optional. When the grid lacks that column, the field stays unset on
                ' every row.
                If dgv.Columns.Contains("Diferenca") Then
                    Linha4.Diferenca = IIf(IsDBNull(dgv.Rows(i).Cells("Diferenca").Value), 0, dgv.Rows(i).Cells("Diferenca").Value)
                End If

                Tabela4.Rows.Add(Linha4)
            Next
            ds4 = New DataSet
            ds4.Tables.Add(Tabela4)

            Dim relatorio1 As New rpt_NFEReferenciada2

            relatorio1.SetDataSource(ds4)
            relatorio1.DataDefinition.FormulaFields("Title").Text = aspas(Title)
            relatorio1.DataDefinition.FormulaFields("CaixaEntrada").Text = "'" & CaixaEntrada.Replace("'", "''") & " (" & NomeCaixaEntrada.Replace("'", "''") & ") '"
            relatorio1.DataDefinition.FormulaFields("Competencia").Text = "'" & txtDe & " até " & txtAte & "'"

            Dim rpt2 As New rptViewer
            rpt2.rptDocument = relatorio1
            rpt2.ShowDialog()
            rpt2.Dispose()
            relatorio1.Close()
            relatorio1.Dispose()

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Returns True when the trimmed login matches the UsuarioInternoLogin setting ignoring case, or the trimmed
    ''' profile is exactly "2", "3" or "4". For example, " Usrx " or " 3" pass, while "03", "1" or
    ''' empty fail. Nothing passed for either argument throws on Trim.
    ''' </summary>
    Public Function UsuarioInternoAutorizado(MySettingsUsuarioLogin As String, MySettingsPerfilUsuario As String) As Boolean

        Dim UsuarioAutorizado As Boolean = False


        ' When the login matches, the ElseIf branches are skipped, so the profile is never read.
        ' In that case a Nothing profile does not throw. The ToUpper calls use the current
        ' culture's casing rules.
        If MySettingsUsuarioLogin.Trim.ToUpper = My.Settings.UsuarioInternoLogin.Trim.ToUpper Then

            UsuarioAutorizado = True

        ElseIf MySettingsPerfilUsuario.Trim = "2" Then

            UsuarioAutorizado = True

        ElseIf MySettingsPerfilUsuario.Trim = "3" Then

            UsuarioAutorizado = True

        ElseIf MySettingsPerfilUsuario.Trim = "4" Then

            UsuarioAutorizado = True

        End If

        Return UsuarioAutorizado

    End Function

End Class
