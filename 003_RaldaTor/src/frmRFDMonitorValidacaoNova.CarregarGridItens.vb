' Loads one incoming fiscal document, chosen by the access key typed on the form, for the current
' caixa and prepares its items for validation. Pressing Enter in the key box clears the screen,
' derives TipoXML from the key, runs ConsultarNFe for an NF-e, and then runs CarregarGridItens.
' ConsultarNFe reads the note's emitter and status, hands ConteudoXML to the archive routine and
' stores the SEFAZ consultation result in form fields; CarregarGridItens later reads ConteudoXML
' for the installments. CarregarGridItens fills the header controls, builds an untyped item table,
' maps each supplier code to an effective product code and use, and binds the table to
' DataGridItens. Double-clicking an item lets the user pick that code from the product search.
Imports System.Data.OleDb
Imports System.Xml
Imports System.Net.Mail
Imports System.Web
Imports System.Math


Imports RalvaNia.RFDWebservicesMonitor
Imports MideFen

Partial Public Class frmRFDMonitorValidacaoNova
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the grid has been bound and no return message was set. An outbound
    ''' note or an item already allocated to tanks jumps to the exit label before the result is ever
    ''' set, so the result stays False; any exception also leaves it False. When the note is already
    ''' in SPED, the items are still loaded and shown, but the return message turns the result back
    ''' to False, so callers must not read False as an empty grid.
    ''' </summary>
    Private Function CarregarGridItens() As Boolean

        ' Keeps the date notices to one per load. The reader loop runs once per item row and every
        ' row repeats the same header dates, so without this flag a note with ten items would show
        ' the same message box ten times.
        Dim MsgAvisoDataApuracao As Boolean
        Dim strIdentificacaoCaixaEntradaBaseRelacionaProduto As String = ""
        ' MsgCompartilhaCadastro is form state rather than a local. It becomes True below only
        ' when the emitter and this caixa share one product catalog, so it is cleared here or the
        ' previous note's answer would carry over.
        MsgCompartilhaCadastro = False

        lblValorTotal.Visible = True
        txtValorTotal.Visible = True

        'DATA DIFERENCIADA PARA CADA NFEs de Entrada
        MsgAvisoDataApuracao = False

        ' These five labels form the already-in-SPED warning; they start hidden and are shown only
        ' when the note row carries DataHoraImpSPED.
        lblVermelho.Visible = False
        lblVermelho2.Visible = False
        lblDataHoraConsultaNFe.Visible = False
        lblVermelho3.Visible = False
        lblDataApuracao.Visible = False

        ' The reader loop writes the combo selections only when the stored value is non-empty, and
        ' the two C112 dates only when they are not null, so every C112 control is reset here to
        ' keep values from the previous note out of the new one.
        txtFaturas.Text = ""
        cmbC112_COD_DA.SelectedIndex = -1
        cmbC112_UF.SelectedIndex = -1
        txtC112_NUM_DA.Text = ""
        txtC112_COD_REC.Text = ""
        txtC112_DT_VCTO.Value = Now
        txtC112_DT_PGTO.Value = Now
        txtC112_VL_DA.Text = ""
        txtC112_VL_TOT_DA.Text = ""
        txtC112_VL_MULTA_DA.Text = ""
        txtC112_VL_JUROS_DA.Text = ""
        txtC112_COD_AUT.Text = ""
        chkEmitenteSNac.Checked = False

        ' The masked placeholder stands for an empty date. The apuração box keeps it unless a date
        ' is found or assumed below, and it is forced back to it when the apuração date must be
        ' typed.
        txtDataEntradaSaidaApuracao.Text = "__/__/____"
        txtDataEntradaSaida.Text = "__/__/____"

        Dim MyCmdDB1 As OleDbCommand
        Dim MyCnDB1 As OleDbConnection
        Dim strSQL As String

        Dim MyDrDB1 As OleDbDataReader

        Dim varFlagValidoRelacionaProduto As Boolean
        Dim varFlagEntrou As Boolean

        Dim TSPED As MideFen.TSPED

        Dim strMsg As String
        Dim strMsgRetorno As String = ""

        ' Unbinding comes first because a DataGridView refuses Rows.Clear while it has a data
        ' source; the rows and columns are then rebuilt so each load starts from the same layout.
        DataGridItens.DataSource = Nothing

        'deleta todas as linhas
        DataGridItens.Rows.Clear()

        'deleta todas as colunas
        DataGridItens.Columns.Clear()

        ' Each grid column's Name is used for the later lookups, and its DataPropertyName must
        ' equal a column of the TabItens table built below, so the binding puts the table values
        ' into these columns in this display order. Renaming only one side breaks the binding.
        DataGridItens.Columns.Add("CodigoProduto", "Código Produto")
        DataGridItens.Columns("CodigoProduto").DataPropertyName = "CodigoProduto"

        DataGridItens.Columns.Add("CodigoProdutoEfetivado", "Código Produto Efetivado")
        DataGridItens.Columns("CodigoProdutoEfetivado").DataPropertyName = "CodigoProdutoEfetivado"

        DataGridItens.Columns.Add("VeioSalvo", "Veio Salvo")
        DataGridItens.Columns("VeioSalvo").DataPropertyName = "VeioSalvo"

        DataGridItens.Columns.Add("UsoNFEntrada", "(*) Uso 1/2/3/4/5/6/7)")
        DataGridItens.Columns("UsoNFEntrada").DataPropertyName = "UsoNFEntrada"

        DataGridItens.Columns.Add("FatorConvEstoque", "Fator Conv. Estoque")
        DataGridItens.Columns("FatorConvEstoque").DataPropertyName = "FatorConvEstoque"

        DataGridItens.Columns.Add("Qtde", "Qtde")
        DataGridItens.Columns("Qtde").DataPropertyName = "Qtde"

        DataGridItens.Columns.Add("EAN", "Codigo EAN")
        DataGridItens.Columns("EAN").DataPropertyName = "EAN"

        DataGridItens.Columns.Add("EANTRIB", "EAN Tributável")
        DataGridItens.Columns("EANTRIB").DataPropertyName = "EANTRIB"


        DataGridItens.Columns.Add("NCM", "NCM")
        DataGridItens.Columns("NCM").DataPropertyName = "NCM"

        DataGridItens.Columns.Add("Descricao", "Descricao")
        DataGridItens.Columns("Descricao").DataPropertyName = "Descricao"

        DataGridItens.Columns.Add("infAdProd", "Inf. Adicionais Produto (integração)")
        DataGridItens.Columns("infAdProd").DataPropertyName = "infAdProd"

        DataGridItens.Columns.Add("AuxCli1", "AuxCli1 (integração)")
        DataGridItens.Columns("AuxCli1").DataPropertyName = "AuxCli1"

        DataGridItens.Columns.Add("Unidade", "Unidade")
        DataGridItens.Columns("Unidade").DataPropertyName = "Unidade"

        DataGridItens.Columns.Add("CFOPItem", "CFOP XML")
        DataGridItens.Columns("CFOPItem").DataPropertyName = "CFOPItem"

        DataGridItens.Columns.Add("Tributacao", "CST ICMS XML")
        DataGridItens.Columns("Tributacao").DataPropertyName = "Tributacao"

        DataGridItens.Columns.Add("TributacaoPIS", "CST PIS XML")
        DataGridItens.Columns("TributacaoPIS").DataPropertyName = "TributacaoPIS"

        DataGridItens.Columns.Add("TributacaoCOFINS", "CST COFINS XML")
        DataGridItens.Columns("TributacaoCOFINS").DataPropertyName = "TributacaoCOFINS"

        DataGridItens.Columns.Add("TributacaoIPI", "CST IPI XML")
        DataGridItens.Columns("TributacaoIPI").DataPropertyName = "TributacaoIPI"

        DataGridItens.Columns.Add("DataHoraRelacionamento", "DataHoraRelacionamento (invisivel)")
        DataGridItens.Columns("DataHoraRelacionamento").DataPropertyName = "DataHoraRelacionamento"

        DataGridItens.Columns.Add("FinalidadeNFE", "FinalidadeNFE (Invisivel)")
        DataGridItens.Columns("FinalidadeNFE").DataPropertyName = "FinalidadeNFE"

        ' The value and tax-calculation columns exist only when MySettingsPRD is S. The same test
        ' guards the matching table columns, the extra SQL fields and the values copied per row,
        ' so all four places must change together.
        If MySettingsPRD = "S" Then

            DataGridItens.Columns.Add("ValTot", "Total do Item")
            DataGridItens.Columns("ValTot").DataPropertyName = "ValTot"

            DataGridItens.Columns.Add("DescontoItem", "Desconto")
            DataGridItens.Columns("DescontoItem").DataPropertyName = "DescontoItem"

            DataGridItens.Columns.Add("ValorFreteItem", "Frete Item")
            DataGridItens.Columns("ValorFreteItem").DataPropertyName = "ValorFreteItem"

            DataGridItens.Columns.Add("ValorSeguroItem", "Seguro Item")
            DataGridItens.Columns("ValorSeguroItem").DataPropertyName = "ValorSeguroItem"

            DataGridItens.Columns.Add("ValorOutrasItem", "Outras Desp. Item")
            DataGridItens.Columns("ValorOutrasItem").DataPropertyName = "ValorOutrasItem"

            DataGridItens.Columns.Add("ValorIPI", "Valor IPI")
            DataGridItens.Columns("ValorIPI").DataPropertyName = "ValorIPI"

            DataGridItens.Columns.Add("ICMS", "% ICMS")
            DataGridItens.Columns("ICMS").DataPropertyName = "ICMS"


            DataGridItens.Columns.Add("ValorICMSSubs", "Valor ICMS ST XML")
            DataGridItens.Columns("ValorICMSSubs").DataPropertyName = "ValorICMSSubs"

            'CALCULO PARA PRD PARCIAL OU ITENS

            DataGridItens.Columns.Add("ValorBaseICMSCalculado", "Valor BASE Op. Int. Calculado")
            DataGridItens.Columns("ValorBaseICMSCalculado").DataPropertyName = "ValorBaseICMSCalculado"

            DataGridItens.Columns.Add("ValorICMSCalculado", "Valor ICMS Op. Int. Calculado")
            DataGridItens.Columns("ValorICMSCalculado").DataPropertyName = "ValorICMSCalculado"

            DataGridItens.Columns.Add("ValorBaseICMSSubsCalculado", "Valor BASE ST Calculado")
            DataGridItens.Columns("ValorBaseICMSSubsCalculado").DataPropertyName = "ValorBaseICMSSubsCalculado"

            DataGridItens.Columns.Add("ValorICMSSubsCalculado", "Valor ICMS ST Calculado")
            DataGridItens.Columns("ValorICMSSubsCalculado").DataPropertyName = "ValorICMSSubsCalculado"

            DataGridItens.Columns.Add("ICMSReducOpeIntUsadoCalculo", "ICMSReducOpeInt")
            DataGridItens.Columns("ICMSReducOpeIntUsadoCalculo").DataPropertyName = "ICMSReducOpeIntUsadoCalculo"

            DataGridItens.Columns.Add("ICMSAliqOpeIntUsadoCalculo", "ICMSAliqOpeInt")
            DataGridItens.Columns("ICMSAliqOpeIntUsadoCalculo").DataPropertyName = "ICMSAliqOpeIntUsadoCalculo"

            DataGridItens.Columns.Add("ICMSAliqFinalOpeIntUsadoCalculo", "ICMSAliqFinalOpeInt")
            DataGridItens.Columns("ICMSAliqFinalOpeIntUsadoCalculo").DataPropertyName = "ICMSAliqFinalOpeIntUsadoCalculo"

            DataGridItens.Columns.Add("IVAAjustadoUsadoCalculo", "IVAAjustado")
            DataGridItens.Columns("IVAAjustadoUsadoCalculo").DataPropertyName = "IVAAjustadoUsadoCalculo"

            DataGridItens.Columns.Add("IVAOpeIntUsadoCalculo", "IVAOpeInt")
            DataGridItens.Columns("IVAOpeIntUsadoCalculo").DataPropertyName = "IVAOpeIntUsadoCalculo"


            DataGridItens.Columns.Add("CSTUsadoCalculo", "CSTUsadoCalculo")
            DataGridItens.Columns("CSTUsadoCalculo").DataPropertyName = "CSTUsadoCalculo"

            DataGridItens.Columns.Add("ICMSValorPautaOpeIntUsadoCalculo", "ICMSValorPautaOpeIntUsadoCalculo")
            DataGridItens.Columns("ICMSValorPautaOpeIntUsadoCalculo").DataPropertyName = "ICMSValorPautaOpeIntUsadoCalculo"

        End If

        ' Sequencial and DataHoraImpSPED are added last and kept out of sight: DataHoraImpSPED is
        ' hidden here, and Sequencial is hidden with the other invisible columns after binding.
        DataGridItens.Columns.Add("Sequencial", "Sequencial (invisivel)")
        DataGridItens.Columns("Sequencial").DataPropertyName = "Sequencial"

        DataGridItens.Columns.Add("DataHoraImpSPED", "DataHoraImpSPED (invisivel)")
        DataGridItens.Columns("DataHoraImpSPED").DataPropertyName = "DataHoraImpSPED"
        DataGridItens.Columns("DataHoraImpSPED").Visible = False

        ' TSPED is used only for the locked-competence check when an already-imported note may be
        ' revalidated.
        TSPED = New MideFen.TSPED

        'BASE RFD45
        MyCnDB1 = New OleDbConnection
        MyCmdDB1 = New OleDbCommand
        strSQL = ""
        ' MyCnDB1 points at the centralizer database, which holds the note, item, CT-e and caixa
        ' tables that are read first.
        MyCnDB1.ConnectionString = ConnectionStringDBCentralizador
        MyCmdDB1.Connection = MyCnDB1

        Dim MyCnIE As OleDbConnection
        Dim MyCmdIE As OleDbCommand

        'BASE IE
        MyCnIE = New OleDbConnection
        MyCmdIE = New OleDbCommand

        ' Product lookups on Produtos, ProdutoEmitente and RFDCFOPUsoItem run on this second
        ' connection. With UsarBaseFisicaSPED it opens the SPED database; otherwise it uses the
        ' centralizer string, which gives a second open connection to the same database.
        If UsarBaseFisicaSPED Then
            MyCnIE.ConnectionString = MySettingsConnectionStringSPED
        Else
            MyCnIE.ConnectionString = MyCnDB1.ConnectionString
        End If

        MyCmdIE.Connection = MyCnIE

        Try

            ' Dormenia is form state, set for the current caixa on each load. It chooses the
            ' stock-factor expression in the item query and, together with the emitter check,
            ' which relationship branch each item takes. It is set inside the Try so that a
            ' failure here is reported by the handlers below.
            Dormenia = Funcoes.VerificaCaixaEntradaDormenia(ConnectionStringDB2, Identificacao)
            If MyCnDB1.State = ConnectionState.Closed Then
                MyCnDB1.Open()
            End If

            If MyCnIE.State = ConnectionState.Closed Then
                MyCnIE.Open()
            End If

            ' The table name TabItens is the DataMember used when the grid is bound. The columns
            ' are added without types, so every value is kept as text and numbers are formatted
            ' into strings before they are stored.
            Dim MyDS As New DataSet
            Dim MyDT As New DataTable("TabItens")
            Dim MyDW As DataRow

            MyDT.Columns.Add("CodigoProduto")
            MyDT.Columns.Add("CodigoProdutoEfetivado")
            MyDT.Columns.Add("VeioSalvo")
            MyDT.Columns.Add("UsoNFEntrada")
            MyDT.Columns.Add("FatorConvEstoque")
            MyDT.Columns.Add("Qtde")
            MyDT.Columns.Add("EAN")
            MyDT.Columns.Add("EANTRIB")
            MyDT.Columns.Add("NCM")
            MyDT.Columns.Add("Descricao")
            MyDT.Columns.Add("infAdProd")
            MyDT.Columns.Add("AuxCli1")
            MyDT.Columns.Add("Unidade")
            MyDT.Columns.Add("CFOPItem")
            MyDT.Columns.Add("Tributacao")
            MyDT.Columns.Add("TributacaoPIS")
            MyDT.Columns.Add("TributacaoCOFINS")
            MyDT.Columns.Add("TributacaoIPI")
            MyDT.Columns.Add("DataHoraRelacionamento")
            MyDT.Columns.Add("FinalidadeNFE")
            MyDT.Columns.Add("DataHoraImpSPED")


            If MySettingsPRD = "S" Then

                MyDT.Columns.Add("ValTot")
                MyDT.Columns.Add("DescontoItem")
                MyDT.Columns.Add("ValorFreteItem")
                MyDT.Columns.Add("ValorSeguroItem")
                MyDT.Columns.Add("ValorOutrasItem")
                MyDT.Columns.Add("ValorIPI")
                MyDT.Columns.Add("ICMS")
                MyDT.Columns.Add("ValorICMSSubs")

                'CALCULO PARA PRD PARCIAL OU ITENS

                MyDT.Columns.Add("ValorBaseICMSCalculado")
                MyDT.Columns.Add("ValorICMSCalculado")
                MyDT.Columns.Add("ValorBaseICMSSubsCalculado")
                MyDT.Columns.Add("ValorICMSSubsCalculado")

                MyDT.Columns.Add("ICMSReducOpeIntUsadoCalculo")
                MyDT.Columns.Add("ICMSAliqOpeIntUsadoCalculo")
                MyDT.Columns.Add("ICMSAliqFinalOpeIntUsadoCalculo")
                MyDT.Columns.Add("IVAAjustadoUsadoCalculo")
                MyDT.Columns.Add("IVAOpeIntUsadoCalculo")

                MyDT.Columns.Add("CSTUsadoCalculo")
                MyDT.Columns.Add("ICMSValorPautaOpeIntUsadoCalculo")

            End If

            MyDT.Columns.Add("Sequencial")


            ' A CT-e has no item table, so its query reads one RFDCTE row and fills the item
            ' fields with constants. Only NF-e rows are copied into the item table, so a CT-e load
            ' fills the header controls and leaves the grid empty. The relationship and CFOP steps
            ' are then skipped because there are no rows.
            If TipoXML = "CTE" Then

                strSQL = "select DataEntradaSaida = n.DataHoraRecibo,"
                strSQL = strSQL & "Faturas = '',"
                strSQL = strSQL & "n.CNPJCPFEmitente, "
                strSQL = strSQL & "n.DataEmissao,"
                strSQL = strSQL & "ValorTotal = n.ValorReceber,"
                strSQL = strSQL & "IE = n.IEEmitente,"
                strSQL = strSQL & "C112_COD_DA = NULL,"
                strSQL = strSQL & "C112_UF = NULL,"
                strSQL = strSQL & "C112_NUM_DA = NULL,"
                strSQL = strSQL & "C112_COD_REC = NULL,"
                strSQL = strSQL & "C112_DT_VCTO = NULL,"
                strSQL = strSQL & "C112_DT_PGTO = NULL,"
                strSQL = strSQL & "C112_VL_DA = NULL,"
                strSQL = strSQL & "C112_VL_TOT_DA = NULL,"
                strSQL = strSQL & "C112_VL_MULTA_DA = NULL,"
                strSQL = strSQL & "C112_VL_JUROS_DA = NULL,"
                strSQL = strSQL & "C112_COD_AUT = NULL,"
                strSQL = strSQL & "EmitenteSNac = 'S',"
                strSQL = strSQL & "n.DataEntradaSaidaApuracao,"
                strSQL = strSQL & "n.DataHoraImpSPED,"
                strSQL = strSQL & "Tanques = '',"
                strSQL = strSQL & "n.CaixaEntrada, "
                strSQL = strSQL & "n.Serie,"
                strSQL = strSQL & "n.Numero,"


                'CAMPOS PARA INCLUSÃO DO CTE NA NOTA1 DO SPED
                strSQL = strSQL & "Sequencial = '1',"
                strSQL = strSQL & "CodigoProduto = '',"
                strSQL = strSQL & "Descricao = '',"
                strSQL = strSQL & "infAdProd = '',"
                strSQL = strSQL & "AuxCli1 = '',"
                strSQL = strSQL & "Unidade = '',"
                strSQL = strSQL & "EAN = '',"
                strSQL = strSQL & "EANTRIB = '',"
                strSQL = strSQL & "NCM = '',"

                strSQL = strSQL & "CodigoProdutoEfetivado = '',"
                strSQL = strSQL & "CFOPItem = n.CFOP,"
                strSQL = strSQL & "Tributacao = '0',"
                strSQL = strSQL & "TributacaoPIS = '0',"
                strSQL = strSQL & "TributacaoCOFINS = '0',"
                strSQL = strSQL & "TributacaoIPI = '0',"
                strSQL = strSQL & "UsoNFEntrada = 'N',"
                strSQL = strSQL & "FatorConvEstoque = '1.0',"
                strSQL = strSQL & "Qtde = '1.0',"
                strSQL = strSQL & "DefaulUsoNFEntrada = ( select DefaulUsoNFEntrada from RFDCaixaEntrada c with (nolock) where c.Identificacao = n.CaixaEntrada),"
                strSQL = strSQL & "DataHoraRelacionamento = space(30)"

                strSQL = strSQL & " from" & ControlChars.Tab & "RFDCTE n with (nolock)"
                ' The CT-e row is found by the typed access key and the current caixa, each passed
                ' through Funcoes.aspas before it is joined into the SQL text.
                strSQL = strSQL & " where ChaveAcessoCTE = " & Funcoes.aspas(txtChaveAcessoNFE.Text)
                strSQL = strSQL & " and CaixaEntrada = " & Funcoes.aspas(Identificacao)

            Else

                ' For an NF-e the header in RFDNota1 is joined to its items in RFDNota1Item on
                ' caixa, emitter, number and series. The reader therefore returns one row per item
                ' with the header fields repeated on each, and the header controls are rewritten
                ' once per item with the same values.
                strSQL = "select n.DataEntradaSaida,"
                strSQL = strSQL & "n.CNPJCPFEmitente,"
                strSQL = strSQL & "n.Faturas,"
                strSQL = strSQL & "n.DataEmissao,"
                strSQL = strSQL & "n.ValorTotal,"
                strSQL = strSQL & "n.IE,"
                strSQL = strSQL & "n.C112_COD_DA,"
                strSQL = strSQL & "n.C112_UF,"
                strSQL = strSQL & "n.C112_NUM_DA,"
                strSQL = strSQL & "n.C112_COD_REC,"
                strSQL = strSQL & "n.C112_DT_VCTO,"
                strSQL = strSQL & "n.C112_DT_PGTO,"
                strSQL = strSQL & "n.C112_VL_DA,"
                strSQL = strSQL & "n.C112_VL_TOT_DA,"
                strSQL = strSQL & "n.C112_VL_MULTA_DA,"
                strSQL = strSQL & "n.C112_VL_JUROS_DA,"
                strSQL = strSQL & "n.C112_COD_AUT,"
                strSQL = strSQL & "n.EmitenteSNac,"

                strSQL = strSQL & "n.DataEntradaSaidaApuracao,"
                strSQL = strSQL & "n.DataHoraImpSPED,"
                strSQL = strSQL & "i.Tanques,"
                strSQL = strSQL & "i.CaixaEntrada, "
                strSQL = strSQL & "i.Serie,"
                strSQL = strSQL & "i.Numero,"
                strSQL = strSQL & "i.Sequencial,"
                strSQL = strSQL & "i.CodigoProduto,"
                strSQL = strSQL & "i.Descricao,"
                strSQL = strSQL & "i.infAdProd,"
                strSQL = strSQL & "i.AuxCli1,"
                strSQL = strSQL & "i.Unidade,"

                'medicamento com dois codigos de barra
                strSQL = strSQL & "EAN = isnull(i.EAN, isnull(i.EANTrib,'')),"
                strSQL = strSQL & "EANTRIB = i.EANTrib,"

                ' A blank NCM or effective code comes back as empty text. An empty effective code
                ' is what the later steps test: the shared-catalog stamp and the relationship
                ' queries may fill it, and the fallback codes for uses 3, 4 and 6 apply only while
                ' it is still empty.
                strSQL = strSQL & "NCM = isnull(i.NCM,''),"
                strSQL = strSQL & "CodigoProdutoEfetivado = isnull(i.CodigoProdutoEfetivado,''),"

                strSQL = strSQL & "i.CFOPItem,"
                strSQL = strSQL & "i.Tributacao,"
                strSQL = strSQL & "i.TributacaoPIS,"
                strSQL = strSQL & "i.TributacaoCOFINS,"
                strSQL = strSQL & "i.TributacaoIPI,"
                strSQL = strSQL & "i.UsoNFEntrada,"

                If Dormenia Then
                    ' Applies to an emitter in the DORMENIA economic group on a non-complementary
                    ' operation. There the stock factor is derived as qTrib / Qtde; for example,
                    ' 12 taxable units over 1 commercial unit gives 12. Otherwise the stored
                    ' factor is used, defaulting to 1.0. A zero Qtde fails on the server, and the
                    ' load ends in the OleDbException handler.
                    strSQL = strSQL & "FatorConvEstoque = Case When exists (select 1 from [BRANCO].[MYGASGER].dbo.RFDCaixaEntrada c with (nolock) where n.CNPJCPFEmitente = identificacao and GrupoEconomico ='DORMENIA' AND NaturezaOperacao <> 'NF COMPLEMENTAR') then qTrib / Qtde else  isnull(i.FatorConvEstoque,1.0) end, "
                Else
                    ' Without the Dormenia flag the stored factor is used, and a null factor
                    ' becomes 1.0, so the item converts one for one.
                    strSQL = strSQL & "FatorConvEstoque = isnull(i.FatorConvEstoque,1.0),"
                End If

                strSQL = strSQL & "i.Qtde,"
                strSQL = strSQL & "n.TipoEntrada,"
                strSQL = strSQL & "n.TipoSaida,"
                ' The caixa's default use is read with every row. It is copied into the item only
                ' when the item's own UsoNFEntrada is blank.
                strSQL = strSQL & "DefaulUsoNFEntrada = ( select DefaulUsoNFEntrada from RFDCaixaEntrada c with (nolock) where c.Identificacao = n.CaixaEntrada),"
                ' Thirty blanks stand in for the relationship time. They trim to empty when the
                ' row is built and are replaced only by a shared-catalog stamp or by a
                ' relationship row found below.
                strSQL = strSQL & "DataHoraRelacionamento = space(30),"
                strSQL = strSQL & "FinalidadeNFE"

                ' Each value and calculation field defaults to 0 in SQL, and CSTUsadoCalculo to an
                ' empty string, so the two-decimal formatting below always gets a number to read.
                If MySettingsPRD = "S" Then

                    strSQL = strSQL & ", ValTot = isnull(i.ValTot,0)"
                    strSQL = strSQL & ", DescontoItem = isnull(i.DescontoItem,0)"
                    strSQL = strSQL & ", ValorFreteItem = isnull(i.ValorFreteItem,0)"
                    strSQL = strSQL & ", ValorSeguroItem = isnull(i.ValorSeguroItem,0)"
                    strSQL = strSQL & ", ValorOutrasItem = isnull(i.ValorOutrasItem,0)"
                    strSQL = strSQL & ", ValorIPI = isnull(i.ValorIPI,0)"
                    strSQL = strSQL & ", ICMS = isnull(i.ICMS,0)"
                    strSQL = strSQL & ", ValorICMSSubs = isnull(i.ValorICMSSubs,0)"

                    'CALCULO PARA PRD PARCIAL OU ITENS

                    strSQL = strSQL & ", ValorBaseICMSCalculado = isnull(i.ValorBaseICMSCalculado,0)"
                    strSQL = strSQL & ", ValorICMSCalculado = isnull(i.ValorICMSCalculado,0)"
                    strSQL = strSQL & ", ValorBaseICMSSubsCalculado = isnull(i.ValorBaseICMSSubsCalculado,0)"
                    strSQL = strSQL & ", ValorICMSSubsCalculado = isnull(i.ValorICMSSubsCalculado,0)"

                    strSQL = strSQL & ", ICMSReducOpeIntUsadoCalculo = isnull(i.ICMSReducOpeIntUsadoCalculo,0)"
                    strSQL = strSQL & ", ICMSAliqOpeIntUsadoCalculo = isnull(i.ICMSAliqOpeIntUsadoCalculo,0)"
                    strSQL = strSQL & ", ICMSAliqFinalOpeIntUsadoCalculo = isnull(i.ICMSAliqFinalOpeIntUsadoCalculo,0)"
                    strSQL = strSQL & ", IVAAjustadoUsadoCalculo = isnull(i.IVAAjustadoUsadoCalculo,0)"
                    strSQL = strSQL & ", IVAOpeIntUsadoCalculo = isnull(i.IVAOpeIntUsadoCalculo,0)"

                    strSQL = strSQL & ", CSTUsadoCalculo = isnull(i.CSTUsadoCalculo,'')"
                    strSQL = strSQL & ", ICMSValorPautaOpeIntUsadoCalculo = isnull(i.ICMSValorPautaOpeIntUsadoCalculo,0)"
                End If

                ' The tab after "from" separates the keyword from the table list; the join
                ' conditions follow in the where clause.
                strSQL = strSQL & " from" & ControlChars.Tab & "RFDNota1 n with (nolock), RFDNota1Item i with (nolock)"
                strSQL = strSQL & " where n.CaixaEntrada = i.CaixaEntrada"
                strSQL = strSQL & " and n.CNPJCPFEmitente = i.CNPJCPFEmitente"
                strSQL = strSQL & " and n.Numero  = i.Numero"
                strSQL = strSQL & " and n.Serie = i.Serie"
                strSQL = strSQL & " and n.CaixaEntrada = " & Funcoes.aspas(Identificacao)
                strSQL = strSQL & " and n.ChaveAcessoNFE = " & Funcoes.aspas(txtChaveAcessoNFE.Text)

            End If

            MyCmdDB1.CommandText = strSQL

            ' The header checks and control updates below run inside this loop, before any item
            ' mapping, because each item row also carries the header fields.
            MyDrDB1 = MyCmdDB1.ExecuteReader

            Do While MyDrDB1.Read

                ' A CT-e query has no TipoSaida column, and reading it would throw, so the
                ' outbound check is made only for other document types.
                If TipoXML.Trim.ToUpper <> "CTE".ToUpper Then

                    ' An outbound note with TipoSaida X is refused. The reader is closed and
                    ' control jumps to the exit label, which leaves the result False and the grid
                    ' with its columns but no data.
                    If MyDrDB1("TipoSaida").ToString.Trim = "X" Then
                        MsgBox("Nota Fiscal de Saída não é Necessário Validar!", MsgBoxStyle.Exclamation, "MENSAGEM")
                        MyDrDB1.Close()
                        GoTo RetornaZinho
                    End If

                End If

                ' A non-null DataHoraImpSPED means the note is already imported into SPED. The
                ' warning text is built and the five warning labels are shown before the code
                ' decides whether that warning blocks anything.
                If Not IsDBNull(MyDrDB1("DataHoraImpSPED")) Then

                    strMsg = "ATENÇÃO: Esta Nota Já Se encontra no SPED desde " + Format(MyDrDB1("DataHoraImpSPED"), "dd/MM/yyyy HH:mm:ss") + ControlChars.CrLf
                    strMsg = strMsg + ControlChars.CrLf + "Para Validar Novamente é necessário que se faça a Exclusão da mesma no SPED."
                    lblVermelho.Visible = True
                    lblVermelho2.Visible = True
                    lblDataHoraConsultaNFe.Visible = True
                    lblVermelho3.Visible = True
                    lblDataApuracao.Visible = True

                    'Se permitir Revalidar RevalidarNotasJaImportadasTSPED = true 
                    If RevalidarNotasJaImportadasTSPED And My.Settings.RespeitaDataLimite = "N" Then

                        'Só irá permitir mostrar as Notas para Revalidação se a Competência estiver aberta
                        If TSPED.FilaTicketTSPEDCompetenciaBloqueada(ConnectionStringDB2,
                                                                     Identificacao,
                                                                     CDate(MyDrDB1("DataEntradaSaidaApuracao").ToString).Year,
                                                                     CDate(MyDrDB1("DataEntradaSaidaApuracao").ToString).Month) And MySettingsTicketCompetenciaFechada <> "S" Then

                            ' Reached only when revalidation is allowed and RespeitaDataLimite is
                            ' N. In that case the already-imported warning is dropped, and only a
                            ' locked competence for the apuração year and month stops the load,
                            ' unless the user may send tickets to a closed competence; the save
                            ' then queues the ticket as "W".
                            ' That year and month are read from DataEntradaSaidaApuracao through
                            ' its string form. A null value gives an empty string, CDate then
                            ' throws, and the load ends in the generic Catch.
                            strMsg = "ATENÇÃO: Competência Se Encontra Bloqueada! " + ControlChars.CrLf
                            strMsg = strMsg + ControlChars.CrLf + " Não será possivel Revalidar Notas sem antes abertura da Competência."

                            ' Setting the return message does not stop the load. The items are
                            ' still read, mapped and bound, and only at the exit label is the
                            ' message shown and the result turned to False.
                            strMsgRetorno = strMsg

                        End If

                    Else

                        ' When revalidation is not allowed, or RespeitaDataLimite is not N, the
                        ' already-in-SPED warning itself becomes the return message. Such a note
                        ' is shown, but the load reports False.
                        strMsgRetorno = strMsg

                    End If

                End If

                'inserido 03/06/2021
                If MyDrDB1("Tanques").ToString.Trim.Length <> 0 Then
                    ' The first item row with a non-empty Tanques stops the whole load. Rows
                    ' already copied into the local item table are discarded with it, and the
                    ' result stays False because the exit label is reached before the result is
                    ' set. A CT-e row carries empty Tanques and never stops here.
                    Dim strMsgTanquesPreenchidos As String

                    strMsgTanquesPreenchidos = "ATENÇÃO: Esta Nota Possui Itens Já Alocados a Tanques para o L.M.C." + ControlChars.CrLf
                    strMsgTanquesPreenchidos = strMsgTanquesPreenchidos + ControlChars.CrLf + "Para Validar Novamente é necessário que se faça a Exclusão dos Tanques Associados aos Itens da mesma"
                    MsgBox(strMsgTanquesPreenchidos, MsgBoxStyle.Exclamation, "MENSAGEM")

                    MyDrDB1.Close()
                    GoTo RetornaZinho

                End If
                'inserido 03/06/2021

                txtSerie.Text = MyDrDB1("Serie").ToString.Trim
                txtNumero.Text = MyDrDB1("Numero").ToString.Trim
                txtCNPJCPFEmitente.Text = MyDrDB1("CNPJCPFEmitente").ToString.Trim

                ' The mask drops a leading zero: 1234.5 shows as 1234.50 and 0.5 as .50.
                txtValorTotal.Text = Format(MyDrDB1("ValorTotal"), "#########.00")

                'inserido em 24/09/2019
                chkEmitenteSNac.Checked = IIf(MyDrDB1("EmitenteSNac").ToString.Trim = "S", True, False)

                ' The stored installments text is shown first. It is replaced by the installments
                ' read from the XML only when it is empty.
                txtFaturas.Text = MyDrDB1("Faturas").ToString.Trim

                If MyDrDB1("C112_COD_DA").ToString.Trim.Length <> 0 Then
                    ' FindString is a case-insensitive prefix match that returns -1 when nothing
                    ' matches, so an unknown stored code leaves the combo with no selection.
                    cmbC112_COD_DA.SelectedIndex = cmbC112_COD_DA.FindString(MyDrDB1("C112_COD_DA").ToString.Trim)
                End If

                If MyDrDB1("C112_UF").ToString.Trim.Length <> 0 Then
                    cmbC112_UF.SelectedIndex = cmbC112_UF.FindString(MyDrDB1("C112_UF").ToString.Trim)
                End If

                txtC112_NUM_DA.Text = MyDrDB1("C112_NUM_DA").ToString.Trim
                txtC112_COD_REC.Text = MyDrDB1("C112_COD_REC").ToString.Trim

                If Not IsDBNull(MyDrDB1("C112_DT_VCTO")) Then
                    ' Formatting to dd/MM/yyyy and converting back drops the time part. The text
                    ' is parsed with the current culture, so day and month come back in place only
                    ' under a day-first culture.
                    txtC112_DT_VCTO.Value = CDate(Format(MyDrDB1("C112_DT_VCTO"), "dd/MM/yyyy"))
                End If

                If Not IsDBNull(MyDrDB1("C112_DT_PGTO")) Then
                    txtC112_DT_PGTO.Value = CDate(Format(MyDrDB1("C112_DT_PGTO"), "dd/MM/yyyy"))
                End If

                ' Each amount is read as text, a decimal comma is turned into a point, and the
                ' text is parsed with Val, which ignores the culture and returns 0 for an empty or
                ' null value. For example, 12,5 becomes 12.5 and shows as 12.50. A null shows as
                ' 0.00 because of the final 0 in the mask. The output uses the current culture's
                ' separator.
                txtC112_VL_DA.Text = Format(Val(MyDrDB1("C112_VL_DA").ToString.Trim.Replace(",", ".")), "###########0.00")
                txtC112_COD_AUT.Text = MyDrDB1("C112_COD_AUT").ToString.Trim
                txtC112_VL_TOT_DA.Text = Format(Val(MyDrDB1("C112_VL_TOT_DA").ToString.Trim.Replace(",", ".")), "###########0.00")
                txtC112_VL_JUROS_DA.Text = Format(Val(MyDrDB1("C112_VL_JUROS_DA").ToString.Trim.Replace(",", ".")), "###########0.00")
                txtC112_VL_MULTA_DA.Text = Format(Val(MyDrDB1("C112_VL_MULTA_DA").ToString.Trim.Replace(",", ".")), "###########0.00")

                ' Both fields get the emission date as dd/MM/yyyy text, not the entry date.
                DataEntradaSaidaOriginal = Format(MyDrDB1("DataEmissao"), "dd/MM/yyyy")

                DataEmissaoNFE = Format(MyDrDB1("DataEmissao"), "dd/MM/yyyy")

                ' The dates follow three cases. With a saved apuração date, only the entry/exit
                ' box is filled here. Without it but with an entry date in the XML, both boxes get
                ' that date unless the apuração date must be typed. With neither date, and no
                ' notice shown yet, the apuração box gets today when DataEntradaDefaultHoje is set
                ' and the emission date otherwise. Each notice is shown at most once per load.
                If Not IsDBNull(MyDrDB1("DataEntradaSaidaApuracao")) Then

                    txtDataEntradaSaida.Text = Format(MyDrDB1("DataEntradaSaida"), "dd/MM/yyyy")

                    If DataEntradaDefaultHoje Then
                        'DATA DIFERENCIADA PARA CADA NFEs de Entrada
                        If Not MsgAvisoDataApuracao Then
                            MsgBox("Atenção! Data de Entrada/Saída Para Apuração Ja se Encontra Salva no XML e NÃO FOI ASSUMIDO a Data de Hoje. Informe/Corrija a Data Desejada/Correta se for o caso!", MsgBoxStyle.Information, "MENSAGEM")
                        End If
                        MsgAvisoDataApuracao = True
                    End If

                Else

                    If Not IsDBNull(MyDrDB1("DataEntradaSaida")) Then

                        If Not ObrigatorioDigitarDataApuracao Then
                            txtDataEntradaSaidaApuracao.Text = Format(MyDrDB1("DataEntradaSaida"), "dd/MM/yyyy")
                            txtDataEntradaSaida.Text = Format(MyDrDB1("DataEntradaSaida"), "dd/MM/yyyy")

                            If DataEntradaDefaultHoje Then
                                'DATA DIFERENCIADA PARA CADA NFEs de Entrada
                                If Not MsgAvisoDataApuracao Then
                                    MsgBox("Atenção! Data de Entrada/Saída Existe no XML e NÃO FOI ASSUMIDO a Data de Hoje. Informe/Corrija a Data Desejada/Correta se for o caso!", MsgBoxStyle.Information, "MENSAGEM")
                                End If
                                MsgAvisoDataApuracao = True
                            End If

                        End If

                    Else

                        If Not ObrigatorioDigitarDataApuracao Then

                            'DATA DIFERENCIADA PARA CADA NFEs de Entrada
                            If Not MsgAvisoDataApuracao Then

                                If DataEntradaDefaultHoje Then

                                    txtDataEntradaSaidaApuracao.Text = Format(Now, "dd/MM/yyyy")

                                    MsgBox("Atenção! Data de Entrada Não Estava Presente no XML, e foi assumido a Data de Hoje. Informe a Data Desejada/Correta!", MsgBoxStyle.Information, "MENSAGEM")

                                Else
                                    '*06/08/2020 - sugerir data de emissao qdo NÃO tem data entrada no XML
                                    txtDataEntradaSaidaApuracao.Text = Format(MyDrDB1("DataEmissao"), "dd/MM/yyyy")

                                    If Not IsDBNull(MyDrDB1("DataEntradaSaida")) Then
                                        txtDataEntradaSaida.Text = Format(MyDrDB1("DataEntradaSaida"), "dd/MM/yyyy")
                                    End If

                                    MsgBox("Atenção! Data de Entrada Não Estava Presente no XML, e foi assumido a Data de Emissão. Informe a Data Desejada/Correta!", MsgBoxStyle.Information, "MENSAGEM")

                                End If

                                MsgAvisoDataApuracao = True

                            End If

                        End If

                    End If

                End If

                ' When the apuração date must be typed and none is saved, the box is reset to the
                ' empty mask, so the user has to enter it.
                If ObrigatorioDigitarDataApuracao Then

                    If IsDBNull(MyDrDB1("DataEntradaSaidaApuracao")) Then

                        txtDataEntradaSaidaApuracao.Text = "__/__/____"

                    End If

                End If


                ' Only NF-e rows become item rows; the CT-e row serves only to fill the header
                ' controls.
                If TipoXML <> "CTE" Then


                    MyDW = MyDT.NewRow
                    MyDW("CodigoProduto") = MyDrDB1("CodigoProduto").ToString.Trim
                    MyDW("CodigoProdutoEfetivado") = MyDrDB1("CodigoProdutoEfetivado").ToString.Trim
                    ' VeioSalvo starts as N for every item and is set to N again when a
                    ' shared-catalog stamp is applied; nothing in this load sets another value.
                    MyDW("VeioSalvo") = "N"

                    ' An item keeps its own stored use when it has one; otherwise it takes the
                    ' caixa's default use, read with the row.
                    If MyDrDB1("UsoNFEntrada").ToString.Trim.Length <> 0 Then
                        MyDW("UsoNFEntrada") = MyDrDB1("UsoNFEntrada").ToString.Trim
                    Else
                        MyDW("UsoNFEntrada") = MyDrDB1("DefaulUsoNFEntrada").ToString.Trim
                    End If

                    ' The factor keeps six decimals and the quantity four. For example, a Dormenia
                    ' factor of 12 is stored as 12.000000 and a quantity of 2,5 as 2.5000.
                    MyDW("FatorConvEstoque") = Format(Val(MyDrDB1("FatorConvEstoque").ToString.Trim.Replace(",", ".")), "#0.000000")
                    MyDW("Qtde") = Format(Val(MyDrDB1("Qtde").ToString.Trim.Replace(",", ".")), "#0.0000")
                    MyDW("EAN") = MyDrDB1("EAN").ToString.Trim
                    MyDW("EANTRIB") = MyDrDB1("EANTRIB").ToString.Trim
                    MyDW("NCM") = MyDrDB1("NCM").ToString.Trim

                    MyDW("Descricao") = MyDrDB1("Descricao").ToString.Trim
                    MyDW("infAdProd") = MyDrDB1("infAdProd").ToString.Trim
                    MyDW("AuxCli1") = MyDrDB1("AuxCli1").ToString.Trim
                    MyDW("Unidade") = MyDrDB1("Unidade").ToString.Trim
                    MyDW("CFOPItem") = MyDrDB1("CFOPItem").ToString.Trim
                    MyDW("Tributacao") = MyDrDB1("Tributacao").ToString.Trim
                    MyDW("TributacaoPIS") = MyDrDB1("TributacaoPIS").ToString.Trim
                    MyDW("TributacaoCOFINS") = MyDrDB1("TributacaoCOFINS").ToString.Trim
                    MyDW("TributacaoIPI") = MyDrDB1("TributacaoIPI").ToString.Trim
                    ' The thirty-blank placeholder trims to empty here, which is how a row without
                    ' a relationship is recognized later.
                    MyDW("DataHoraRelacionamento") = MyDrDB1("DataHoraRelacionamento").ToString.Trim
                    MyDW("FinalidadeNFE") = MyDrDB1("FinalidadeNFE").ToString.Trim

                    ' The import time is kept as text and is empty for a note that is not in SPED.
                    MyDW("DataHoraImpSPED") = MyDrDB1("DataHoraImpSPED").ToString.Trim
                    If Not IsDBNull(MyDrDB1("DataEntradaSaidaApuracao")) Then
                        ' The label shows the saved apuração date. It is written once per item
                        ' with the same value and stays hidden unless the already-in-SPED warning
                        ' shows it.
                        lblDataApuracao.Text = Format(MyDrDB1("DataEntradaSaidaApuracao"), "dd/MM/yyyy")
                    End If

                    If MySettingsPRD = "S" Then

                        ' Each PRD value is parsed the same way as the C112 amounts and kept with
                        ' two decimals, so 10,5 is stored as 10.50.
                        MyDW("ValTot") = Format(Val(MyDrDB1("ValTot").ToString.Trim.Replace(",", ".")), "#0.00")
                        MyDW("DescontoItem") = Format(Val(MyDrDB1("DescontoItem").ToString.Trim.Replace(",", ".")), "#0.00")
                        MyDW("ValorFreteItem") = Format(Val(MyDrDB1("ValorFreteItem").ToString.Trim.Replace(",", ".")), "#0.00")
                        MyDW("ValorSeguroItem") = Format(Val(MyDrDB1("ValorSeguroItem").ToString.Trim.Replace(",", ".")), "#0.00")
                        MyDW("ValorOutrasItem") = Format(Val(MyDrDB1("ValorOutrasItem").ToString.Trim.Replace(",", ".")), "#0.00")

                        MyDW("ValorIPI") = Format(Val(MyDrDB1("ValorIPI").ToString.Trim.Replace(",", ".")), "#0.00")
                        MyDW("ICMS") = Format(Val(MyDrDB1("ICMS").ToString.Trim.Replace(",", ".")), "#0.00")
                        MyDW("ValorICMSSubs") = Format(Val(MyDrDB1("ValorICMSSubs").ToString.Trim.Replace(",", ".")), "#0.00")

                        'CALCULO PARA PRD PARCIAL OU ITENS
                        MyDW("ValorBaseICMSCalculado") = Format(Val(MyDrDB1("ValorBaseICMSCalculado").ToString.Trim.Replace(",", ".")), "#0.00")
                        MyDW("ValorICMSCalculado") = Format(Val(MyDrDB1("ValorICMSCalculado").ToString.Trim.Replace(",", ".")), "#0.00")
                        MyDW("ValorBaseICMSSubsCalculado") = Format(Val(MyDrDB1("ValorBaseICMSSubsCalculado").ToString.Trim.Replace(",", ".")), "#0.00")
                        MyDW("ValorICMSSubsCalculado") = Format(Val(MyDrDB1("ValorICMSSubsCalculado").ToString.Trim.Replace(",", ".")), "#0.00")

                        MyDW("ICMSReducOpeIntUsadoCalculo") = Format(Val(MyDrDB1("ICMSReducOpeIntUsadoCalculo").ToString.Trim.Replace(",", ".")), "#0.00")
                        MyDW("ICMSAliqOpeIntUsadoCalculo") = Format(Val(MyDrDB1("ICMSAliqOpeIntUsadoCalculo").ToString.Trim.Replace(",", ".")), "#0.00")
                        MyDW("ICMSAliqFinalOpeIntUsadoCalculo") = Format(Val(MyDrDB1("ICMSAliqFinalOpeIntUsadoCalculo").ToString.Trim.Replace(",", ".")), "#0.00")
                        MyDW("IVAAjustadoUsadoCalculo") = Format(Val(MyDrDB1("IVAAjustadoUsadoCalculo").ToString.Trim.Replace(",", ".")), "#0.00")
                        MyDW("IVAOpeIntUsadoCalculo") = Format(Val(MyDrDB1("IVAOpeIntUsadoCalculo").ToString.Trim.Replace(",", ".")), "#0.00")
                        MyDW("CSTUsadoCalculo") = MyDrDB1("CSTUsadoCalculo").ToString.Trim
                        MyDW("ICMSValorPautaOpeIntUsadoCalculo") = Format(Val(MyDrDB1("ICMSValorPautaOpeIntUsadoCalculo").ToString.Trim.Replace(",", ".")), "#0.00")

                    End If

                    MyDW("Sequencial") = MyDrDB1("Sequencial").ToString.Trim
                    MyDT.Rows.Add(MyDW)

                End If

            Loop

            ' The commands that follow reuse MyCmdDB1 on this connection, so this reader must be
            ' closed before another one is opened.
            MyDrDB1.Close()

            Dim strFaturas As String

            strFaturas = ""

            If ConteudoXML.Trim.Length <> 0 Then
                ' Installments are extracted from ConteudoXML only when it holds text. For an
                ' NF-e, ConteudoXML was handed to the archive routine during the consultation that
                ' ran before this load.
                strFaturas = Funcoes.FaturaExtrairDoXMLMontarString(ConteudoXML)
            End If

            ' Saved installments take precedence: the XML ones are shown only when the database
            ' had none.
            If txtFaturas.Text.Trim.Length = 0 Then
                txtFaturas.Text = strFaturas.Trim
            End If

            Funcoes.FaturaFormataDataGridFaturas(DataGridFaturas, txtFaturas.Text)

            ' The installments grid can be edited only when the XML yields no installments and
            ' ObrigatorioValidarDuplicata is set. XML installments are always locked, and without
            ' that requirement the grid is locked in every case.
            If strFaturas.Trim.Length <> 0 Then
                btnLimparGridFaturas.Enabled = False
                DataGridFaturas.Enabled = False
            Else
                btnLimparGridFaturas.Enabled = True
                DataGridFaturas.Enabled = True
            End If

            If Not ObrigatorioValidarDuplicata Then
                btnLimparGridFaturas.Enabled = False
                DataGridFaturas.Enabled = False
            End If

            '*** Relacionamento 29/01/2020

            If (MySettingsINTE = "S" And Not MinhaCaixaEntradaBaseRelacionaProduto.Trim.Length = 0) Or Dormenia Then

                ' Shared-catalog setup. It runs when integration mode has a base relationship
                ' caixa, and always under Dormenia. It reads the emitter's own base caixa, and if
                ' that base equals ours, the supplier codes are treated as our product codes.
                strSQL = "select CaixaEntradaBaseRelacionaProduto from RFDCaixaEntrada e with (nolock) "
                ' The emitter's own caixa record is looked up by using its CNPJ/CPF as the
                ' identification, to learn which base caixa it shares its product catalog with.
                strSQL = strSQL & " where identificacao = " & Funcoes.aspas(txtCNPJCPFEmitente.Text)

                MyCmdDB1.CommandText = strSQL
                MyDrDB1 = MyCmdDB1.ExecuteReader

                ' Only the first row is read. If no row is found, the base identification stays
                ' empty and the shared-catalog step is skipped, unless the Dormenia override below
                ' sets it.
                If MyDrDB1.Read Then
                    strIdentificacaoCaixaEntradaBaseRelacionaProduto = MyDrDB1("CaixaEntradaBaseRelacionaProduto").ToString.Trim
                End If

                MyDrDB1.Close()
                ' Applies when the centralizador, the emitter and this caixa all pass
                ' VerificaCaixaEntradaDormenia. The fixed identification then replaces both the
                ' emitter's base and MinhaCaixaEntradaBaseRelacionaProduto.
                ' MinhaCaixaEntradaBaseRelacionaProduto is not local, so the new value also steers
                ' the ProdutoEmitente caixa filter further down and remains for later loads.
                If Funcoes.VerificaCaixaEntradaDormenia(ConnectionStringDB2, MySettingsIDCentralizador) Then
                    If Funcoes.VerificaCaixaEntradaDormenia(ConnectionStringDB2, txtCNPJCPFEmitente.Text) Then
                        If Funcoes.VerificaCaixaEntradaDormenia(ConnectionStringDB2, Identificacao) Then
                            strIdentificacaoCaixaEntradaBaseRelacionaProduto = "07705530000184"
                            MinhaCaixaEntradaBaseRelacionaProduto = strIdentificacaoCaixaEntradaBaseRelacionaProduto
                        End If
                    End If
                End If


                If Not strIdentificacaoCaixaEntradaBaseRelacionaProduto.Trim.Length = 0 Then
                    ' Both sides share the same base, so every item's effective code is set to its
                    ' supplier code, and VeioSalvo and DataHoraRelacionamento are stamped. For a
                    ' pair of Dormenia caixas the code is left-padded to six characters, so 333
                    ' becomes 000333. PadLeft never shortens, so a seven-character code is kept
                    ' unchanged.
                    If MinhaCaixaEntradaBaseRelacionaProduto.Trim = strIdentificacaoCaixaEntradaBaseRelacionaProduto.Trim Then
                        MsgCompartilhaCadastro = True

                        For i = 0 To MyDT.Rows.Count - 1

                            If Funcoes.VerificaCaixaEntradaDormenia(ConnectionStringDB2, txtCNPJCPFEmitente.Text) And Funcoes.VerificaCaixaEntradaDormenia(ConnectionStringDB2, Identificacao) Then
                                MyDT.Rows(i)("CodigoProdutoEfetivado") = MyDT.Rows(i)("CodigoProduto").ToString.PadLeft(6, "0"c)
                            Else
                                MyDT.Rows(i)("CodigoProdutoEfetivado") = MyDT.Rows(i)("CodigoProduto")
                            End If

                            MyDT.Rows(i)("VeioSalvo") = "N"
                            ' The relationship time is stamped with the current local time as
                            ' dd/MM/yyyy HH:mm:ss.
                            MyDT.Rows(i)("DataHoraRelacionamento") = Format(Now, "dd/MM/yyyy HH:mm:ss")

                        Next

                    End If
                End If
            End If

            'INICIO******************************************************************************

            Dim strMSGAviso As String
            ' strMSGAviso collects one line for each relationship that points to a deactivated
            ' product. It is shown once, after all items are mapped.
            strMSGAviso = ""
            Dim strSQLRelacionaProduto As String
            strSQLRelacionaProduto = ""
            Dim strSQLCFOP As String
            strSQLCFOP = ""

            ' Two comma-separated lists are built from all items: supplier codes for the
            ' relationship IN filters, and CFOPs for the use-by-CFOP lookup. Each value goes
            ' through Funcoes.aspas, duplicates are kept, and the trailing comma is removed before
            ' use.
            For i = 0 To MyDT.Rows.Count - 1

                'MONTANDO A STRING DOS PRODUTOS PARA GERAR O STRSQL
                strSQLRelacionaProduto = strSQLRelacionaProduto & Funcoes.aspas(MyDT.Rows(i)("CodigoProduto").ToString) & ","
                strSQLCFOP = strSQLCFOP & Funcoes.aspas(MyDT.Rows(i)("CFOPItem").ToString) & ","

            Next

            ' Both lists are empty when the table has no rows, as for a CT-e or a note without
            ' items. In that case the relationship queries, the CFOP override, the deactivation
            ' notice and the fallback codes are all skipped.
            If strSQLRelacionaProduto.Length > 0 Then

                varFlagEntrou = False
                strSQLRelacionaProduto = strSQLRelacionaProduto.Substring(0, strSQLRelacionaProduto.Length - 1) 'Retira a ultima vírgula que ficou

                varFlagValidoRelacionaProduto = False

                ' Each item takes one of three paths. Under Dormenia with an emitter that passes
                ' the check, the catalog is read directly. Under Dormenia otherwise,
                ' ProdutoEmitente is read and then the catalog. Without Dormenia, ProdutoEmitente
                ' alone is read, with a query shaped for SPED or filtered by caixa.
                For i = 0 To MyDT.Rows.Count - 1

                    'a posição I dentro do MyDT Rows é a mesma colocada no filtro da String so SQL
                    'e testada na tabela ProdutoEmitente o CodigoProduto disntinto de DT.Rows(I)("CodigoProduto"

                    varFlagValidoRelacionaProduto = Funcoes.VerificaCaixaEntradaDormenia(ConnectionStringDB2, txtCNPJCPFEmitente.Text)

                    ' Under Dormenia with a flagged emitter, the catalog is read directly. It tries
                    ' the current effective code and the MyRight form of the supplier code with
                    ' six zeros prefixed. TipoItem sets UsoNFEntrada as follows: 00 and 01 give 1,
                    ' 02 gives 2, 07 gives 3 when ProdutoEssencial is S and 7 otherwise, 08 gives
                    ' 4, and 09 gives 5. Any other TipoItem falls back to the CFOP rules and then
                    ' to 99, which gives 5. If both forms match, the last row read wins for both
                    ' the use and the effective code. The emitter check above depends only on the
                    ' emitter, so it gives the same answer for every row.
                    If Dormenia And varFlagValidoRelacionaProduto Then
                        strSQL = "select Produto,"
                        strSQL = strSQL & " TipoItem,"
                        strSQL = strSQL & " ProdutoEssencial = isnull(ProdutoEssencial,'N'),"
                        strSQL = strSQL & " Desativado = isnull(Desativado,'N')"
                        strSQL = strSQL & " from Produtos "
                        strSQL = strSQL & " Where (Produto = " & Funcoes.aspas(MyDT.Rows(i)("CodigoProdutoEfetivado").ToString.Trim) 'Try 0000000333
                        strSQL = strSQL & " OR Produto = " & Funcoes.aspas(Funcoes.MyRight("000000" & MyDT.Rows(i)("CodigoProduto").ToString.Trim, 6)) & ")" 'Try sem os zeros 000333
                        ' Only active catalog products are considered.
                        strSQL = strSQL & " and IsNull(Desativado,'N') = 'N' "

                        ' The catalog and relationship tables are read on the second connection,
                        ' which is the SPED database when UsarBaseFisicaSPED is set.
                        MyCmdIE.CommandText = strSQL
                        MyDrDB1 = MyCmdIE.ExecuteReader

                        'SOMENTE DEVE ENTRAR AQUI QUANDO HOUVER BASE DE Relacionamento DE PRODUTOS
                        'NÃO ENTRA AQUI PARA QUALQUER OUTRO.

                        Do While MyDrDB1.Read

                            varFlagEntrou = True

                            Select Case MyDrDB1("TipoItem").ToString.Trim

                                Case "00"
                                    MyDT.Rows(i)("UsoNFEntrada") = "1"
                                Case "01"
                                    MyDT.Rows(i)("UsoNFEntrada") = "1"
                                Case "02"
                                    MyDT.Rows(i)("UsoNFEntrada") = "2"
                                Case "07"
                                    If MyDrDB1("ProdutoEssencial").ToString.Trim = "S" Then
                                        MyDT.Rows(i)("UsoNFEntrada") = "3"
                                    Else
                                        MyDT.Rows(i)("UsoNFEntrada") = "7"
                                    End If

                                Case "08"
                                    MyDT.Rows(i)("UsoNFEntrada") = "4"

                                Case "09"
                                    MyDT.Rows(i)("UsoNFEntrada") = "5"

                                Case Else

                                    Select Case MyDT.Rows(i)("CFOPItem").ToString.Trim

                                        Case "5923", "6923"
                                            MyDT.Rows(i)("UsoNFEntrada") = "5"
                                        Case "5120", "6120"
                                            MyDT.Rows(i)("UsoNFEntrada") = "1"
                                        Case "5119"
                                            MyDT.Rows(i)("UsoNFEntrada") = "1"
                                        Case "5912"
                                            MyDT.Rows(i)("UsoNFEntrada") = "1"
                                        Case Else
                                            ' Within the CFOP fallback, only TipoItem 99 sets a
                                            ' use, which is 5. Any other type with a CFOP outside
                                            ' the listed ones leaves the item's use as it was; for
                                            ' example, TipoItem 04 with CFOP 5102 keeps its stored
                                            ' or default use.
                                            Select Case MyDrDB1("TipoItem").ToString.Trim
                                                Case "99"
                                                    MyDT.Rows(i)("UsoNFEntrada") = "5"
                                            End Select

                                    End Select

                            End Select

                            ' The effective code takes the catalog's own form of the product. An
                            ' item whose first form fails but whose six-digit form matches
                            ' therefore ends with the six-digit code.
                            MyDT.Rows(i)("CodigoProdutoEfetivado") = MyDrDB1("Produto").ToString.Trim

                        Loop

                        MyDrDB1.Close()

                    ElseIf Dormenia Then

                        ' Used under Dormenia when the emitter fails the check. Items are mapped
                        ' through ProdutoEmitente for this emitter only, with no caixa filter. A
                        ' relationship row counts only when it carries a UsoNFEntrada, and then it
                        ' also supplies the stock factor and the relationship time.
                        strSQL = "SELECT pe.ProdutoEmitente, "
                        strSQL = strSQL & " pe.Produto,"
                        strSQL = strSQL & " pe.DataHoraRelacionamento,"
                        strSQL = strSQL & " pe.UsoNFEntrada,"
                        strSQL = strSQL & " pe.FatorConvEstoque,"
                        strSQL = strSQL & " Desativado = pe.Desativado "
                        strSQL = strSQL & " FROM ProdutoEmitente pe (nolock)"
                        strSQL = strSQL & " WHERE cnpjcpf = " & Funcoes.aspas(txtCNPJCPFEmitente.Text)
                        strSQL = strSQL & " AND pe.ProdutoEmitente in (" & strSQLRelacionaProduto & ")"
                        strSQL = strSQL & " AND IsNull(pe.Desativado,'N') = 'N' "
                        ' The equality with the current item's code narrows the IN list to this
                        ' item, so only this item's relationships are read.
                        strSQL = strSQL & " AND pe.ProdutoEmitente = " & Funcoes.aspas(MyDT.Rows(i)("CodigoProduto").ToString.Trim)

                        MyCmdIE.CommandText = strSQL
                        MyDrDB1 = MyCmdIE.ExecuteReader

                        Do While MyDrDB1.Read

                            'Encontrou produto totalmente relacionado no ProdutoEmitente entao entra aqui
                            varFlagEntrou = True

                            ' The codes are compared trimmed and without regard to case, so a
                            ' relationship stored as abc123 matches an item code ABC123.
                            If MyDT.Rows(i)("CodigoProduto").ToString.Trim.ToUpper = MyDrDB1("ProdutoEmitente").ToString.Trim.ToUpper Then
                                If MyDrDB1("UsoNFEntrada").ToString.Trim.Length > 0 Then

                                    varFlagEntrou = True
                                    MyDT.Rows(i)("CodigoProdutoEfetivado") = MyDrDB1("Produto").ToString.Trim
                                    MyDT.Rows(i)("UsoNFEntrada") = MyDrDB1("UsoNFEntrada").ToString.Trim
                                    MyDT.Rows(i)("FatorConvEstoque") = Format(Val(MyDrDB1("FatorConvEstoque").ToString.Trim.Replace(",", ".")), "#0.000000")
                                    MyDT.Rows(i)("DataHoraRelacionamento") = MyDrDB1("DataHoraRelacionamento").ToString.Trim

                                End If

                            End If

                        Loop

                        MyDrDB1.Close()

                        'DORMENIA
                        strSQL = "SELECT p.Produto,"
                        strSQL = strSQL & " p.TipoItem,"
                        strSQL = strSQL & " p.ProdutoEssencial"
                        strSQL = strSQL & " FROM Produtos p (nolock)"
                        strSQL = strSQL & " Where Produto = " & Funcoes.aspas(MyDT.Rows(i)("CodigoProdutoEfetivado").ToString.Trim)


                        MyCmdIE.CommandText = strSQL
                        MyDrDB1 = MyCmdIE.ExecuteReader()

                        Do While MyDrDB1.Read

                            If MyDT.Rows(i)("CFOPItem").ToString.Trim = "5923" Or MyDT.Rows(i)("CFOPItem").ToString.Trim = "6923" Then
                                MyDT.Rows(i)("UsoNFEntrada") = "5"
                            ElseIf MyDT.Rows(i)("CFOPItem").ToString.Trim = "5120" Or MyDT.Rows(i)("CFOPItem").ToString.Trim = "6120" Then
                                MyDT.Rows(i)("UsoNFEntrada") = "1"
                            ElseIf MyDT.Rows(i)("CFOPItem").ToString.Trim = "5119" Then
                                MyDT.Rows(i)("UsoNFEntrada") = "1"
                            ElseIf MyDT.Rows(i)("CFOPItem").ToString.Trim = "5912" Then
                                MyDT.Rows(i)("UsoNFEntrada") = "1"
                            ElseIf (MyDrDB1("TipoItem").ToString.Trim = "02") Then
                                'Alteração solicitada em 12/06/2015 - CR10 - 8134
                                MyDT.Rows(i)("UsoNFEntrada") = "2"

                            ElseIf (MyDrDB1("TipoItem").ToString.Trim = "07" And MyDrDB1("ProdutoEssencial").ToString.Trim = "S") Then

                                MyDT.Rows(i)("UsoNFEntrada") = "3"

                            ElseIf (MyDrDB1("TipoItem").ToString.Trim = "08") Then
                                'Alteração solicitada em 30/07/2015
                                MyDT.Rows(i)("UsoNFEntrada") = "4"

                            ElseIf (MyDrDB1("TipoItem").ToString.Trim = "07" And MyDrDB1("ProdutoEssencial").ToString.Trim = "S") Then
                                'Alteração solicitada em 04/02/2016 - CR11001
                                MyDT.Rows(i)("UsoNFEntrada") = "3"

                            ElseIf (MyDrDB1("TipoItem").ToString.Trim = "07" And MyDrDB1("ProdutoEssencial").ToString.Trim <> "S") Then
                                'Alteração solicitada em 07/04/2016 - CR11001
                                MyDT.Rows(i)("UsoNFEntrada") = "7"

                            Else
                                ' Any other combination keeps the use set so far, whether it came
                                ' from the relationship, the item or the caixa default.
                                MyDT.Rows(i)("UsoNFEntrada") = MyDT.Rows(i)("UsoNFEntrada")
                            End If

                        Loop

                        MyDrDB1.Close()

                    Else

                        If UsarBaseFisicaSPED Or MySettingsTSPED = "S" Then

                            ' The SPED-shaped query joins each relationship to its catalog product
                            ' to get TipoItem and ProdutoEssencial. It reports the product's own
                            ' deactivation flag, while the relationship itself must be active. The
                            ' relationship must carry the fixed cnpjcpfMandatorio value given
                            ' here, and a row matches when either the catalog code or the supplier
                            ' code equals the item's code.
                            strSQL = "select pe.ProdutoEmitente, pe.Produto, pe.DataHoraRelacionamento, pe.UsoNFEntrada, pe.FatorConvEstoque, p.TipoItem, p.ProdutoEssencial, "
                            strSQL = strSQL & " Desativado = isnull(p.Desativado,'N')"
                            strSQL = strSQL & " from ProdutoEmitente pe (nolock)"
                            strSQL = strSQL & " LEFT JOIN Produtos p (nolock) ON (p.Produto = pe.Produto and pe.cnpjcpfMandatorio = p.cnpjcpfMandatorio )"
                            strSQL = strSQL & " where cnpjcpf = " & Funcoes.aspas(txtCNPJCPFEmitente.Text)
                            strSQL = strSQL & " and pe.ProdutoEmitente in (" & strSQLRelacionaProduto & ")"
                            strSQL = strSQL & " and pe.cnpjcpfMandatorio = '99999999999999'"
                            strSQL = strSQL & " and IsNull(pe.Desativado,'N') = 'N' "
                            '------Condição necessária para buscar o relacionamento com zeros ou sem 12/08/2013
                            strSQL = strSQL & " AND ( p.Produto = " & Funcoes.aspas(MyDT.Rows(i)("CodigoProduto").ToString.Trim)
                            strSQL = strSQL & " OR pe.ProdutoEmitente = " & Funcoes.aspas(MyDT.Rows(i)("CodigoProduto").ToString.Trim) & ")"

                        Else

                            ' Outside SPED the relationship is read alone and restricted to one
                            ' caixa, and its Desativado is the relationship's own flag. The filter
                            ' keeps only active relationships, so the deactivation notice below
                            ' can only come from the SPED-shaped query.
                            strSQL = "select pe.ProdutoEmitente, pe.Produto, pe.DataHoraRelacionamento, pe.UsoNFEntrada, pe.FatorConvEstoque,"
                            strSQL = strSQL & " Desativado = pe.Desativado "
                            strSQL = strSQL & " from ProdutoEmitente pe (nolock)"
                            strSQL = strSQL & " where cnpjcpf = " & Funcoes.aspas(txtCNPJCPFEmitente.Text)
                            strSQL = strSQL & " and pe.ProdutoEmitente in (" & strSQLRelacionaProduto & ")"
                            strSQL = strSQL & " and IsNull(pe.Desativado,'N') = 'N' "
                            ' Without a shared base, relationships are limited to this caixa. With
                            ' a shared base they are limited to that base caixa, which the Dormenia
                            ' setup above may have replaced.
                            If MinhaCaixaEntradaBaseRelacionaProduto.Trim.Length = 0 Then
                                strSQL = strSQL & " and pe.CaixaEntrada = " & Funcoes.aspas(Identificacao)
                            Else
                                'SOMENTE DEVE ENTRAR AQUI QUANDO HOUVER BASE DE Relacionamento DE PRODUTOS
                                'NÃO ENTRA AQUI PARA QUALQUER OUTRO.
                                strSQL = strSQL & " and pe.CaixaEntrada = " & Funcoes.aspas(MinhaCaixaEntradaBaseRelacionaProduto)
                            End If
                            strSQL = strSQL & " AND pe.ProdutoEmitente = " & Funcoes.aspas(MyDT.Rows(i)("CodigoProduto").ToString.Trim)

                        End If

                        MyCmdIE.CommandText = strSQL
                        MyDrDB1 = MyCmdIE.ExecuteReader

                        Do While MyDrDB1.Read

                            ' A deactivated product adds a line to the notice, such as -> NF: ABC
                            ' / Cadastro: 123, and leaves the item unmapped.
                            If MyDrDB1("Desativado").ToString.Trim = "S" Then

                                strMSGAviso = strMSGAviso + ControlChars.CrLf + " -> NF: " +
                                                            MyDrDB1("ProdutoEmitente").ToString.Trim + " / Cadastro: " +
                                                            MyDrDB1("Produto").ToString.Trim

                            Else

                                ' As in the Dormenia branch, codes are compared trimmed and
                                ' without regard to case.
                                If MyDT.Rows(i)("CodigoProduto").ToString.Trim.ToUpper = MyDrDB1("ProdutoEmitente").ToString.Trim.ToUpper Then
                                    If MyDrDB1("UsoNFEntrada").ToString.Trim.Length > 0 Then

                                        MyDT.Rows(i)("CodigoProdutoEfetivado") = MyDrDB1("Produto").ToString.Trim

                                        varFlagEntrou = True
                                        ' For SPED, a catalog type 07 forces use 3 unless the
                                        ' relationship says 7. For example, a relationship use of
                                        ' 1 on a type 07 product becomes 3, while 7 stays 7.
                                        If UsarBaseFisicaSPED Or MySettingsTSPED = "S" Then
                                            If Not MyDrDB1("UsoNFEntrada").ToString.Trim.Length = 0 Then
                                                If MyDrDB1("TipoItem").ToString.Trim = "07" And MyDrDB1("UsoNFEntrada").ToString.Trim <> "7" Then

                                                    MyDT.Rows(i)("UsoNFEntrada") = "3"
                                                Else
                                                    MyDT.Rows(i)("UsoNFEntrada") = MyDrDB1("UsoNFEntrada").ToString.Trim
                                                End If
                                            End If
                                        Else
                                            MyDT.Rows(i)("UsoNFEntrada") = MyDrDB1("UsoNFEntrada").ToString.Trim
                                        End If

                                    End If

                                    ' Unlike the code and the use, the factor and relationship
                                    ' time are copied for every matching active relationship, even
                                    ' one with a blank use. A null factor parses as 0 and is
                                    ' stored as 0.000000.
                                    MyDT.Rows(i)("FatorConvEstoque") = Format(Val(MyDrDB1("FatorConvEstoque").ToString.Trim.Replace(",", ".")), "#0.000000")
                                    MyDT.Rows(i)("DataHoraRelacionamento") = MyDrDB1("DataHoraRelacionamento").ToString.Trim

                                End If

                            End If

                        Loop

                        MyDrDB1.Close()

                    End If

                Next

                '------------------------------------------------------------------------------------------------
                'PRODUCAO - 09/06/2015
                '*** CFOPUSOITEM
                If strSQLCFOP.Length > 0 Then

                    ' The CFOP list keeps one entry per item, duplicates included; the trailing
                    ' comma is removed here.
                    strSQLCFOP = strSQLCFOP.Substring(0, strSQLCFOP.Length - 1) 'Retira a ultima vírgula que ficou

                    ' RFDCFOPUsoItem gives a use per CFOP. This step runs after every item has
                    ' been mapped, so a non-blank UsoItem overrides the use from the relationship,
                    ' the catalog or the default for every item with that CFOP. For example, an
                    ' item mapped to use 1 whose CFOP is listed with use 2 ends with 2.
                    strSQL = "select CFOP, UsoItem "
                    strSQL = strSQL & " from RFDCFOPUsoItem (nolock)"
                    strSQL = strSQL & " where CFOP in (" & strSQLCFOP & ")"

                    MyCmdIE.CommandText = strSQL
                    MyDrDB1 = MyCmdIE.ExecuteReader

                    Do While MyDrDB1.Read

                        For i = 0 To MyDT.Rows.Count - 1

                            If MyDT.Rows(i)("CFOPItem").ToString.Trim = MyDrDB1("CFOP") And Not MyDrDB1("UsoItem").ToString.Trim = "" Then
                                MyDT.Rows(i)("UsoNFEntrada") = MyDrDB1("UsoItem").ToString.Trim
                                ' VeioCFOP is form state. It becomes True when any item takes its
                                ' use from this table, and this method never clears it.
                                VeioCFOP = True
                            End If

                        Next

                    Loop

                    MyDrDB1.Close()

                End If

                ' A single notice lists every deactivated product found, after all items have been
                ' mapped.
                If Not strMSGAviso.Trim.Length = 0 Then
                    MsgBox("Os produtos abaixo vieram do relacionamento porém se encontram desativados no cadastro:" + ControlChars.CrLf + strMSGAviso, MsgBoxStyle.Exclamation, "MENSAGEM")
                End If

                'PARA NÃO ATIVAR PARA PRODUTOS 9999
                For i = 0 To MyDT.Rows.Count - 1

                    ' Items still without an effective code get a fixed code by use, unless
                    ' FlagCod9999 is set: use 3 gives CodigoProdutoEfetivadoUsoConsumo, 4 gives
                    ' CodigoProdutoEfetivadoAtivo and 6 gives CodigoProdutoEfetivadoFormulacao.
                    ' Uses 1, 2, 5 and 7 stay empty. This step runs after the CFOP override, so
                    ' the final use decides the code.
                    If MyDT.Rows(i)("CodigoProdutoEfetivado").ToString.Trim.Length = 0 Then

                        If MyDT.Rows(i)("UsoNFEntrada").ToString.Trim = "3" And Not FlagCod9999 Then
                            MyDT.Rows(i)("CodigoProdutoEfetivado") = CodigoProdutoEfetivadoUsoConsumo
                        ElseIf MyDT.Rows(i)("UsoNFEntrada").ToString.Trim = "4" And Not FlagCod9999 Then
                            MyDT.Rows(i)("CodigoProdutoEfetivado") = CodigoProdutoEfetivadoAtivo
                        ElseIf MyDT.Rows(i)("UsoNFEntrada").ToString.Trim = "6" And Not FlagCod9999 Then
                            MyDT.Rows(i)("CodigoProdutoEfetivado") = CodigoProdutoEfetivadoFormulacao
                        End If

                    End If

                Next

            End If
            '------------------------------------------------------------------------------------------------

            If MySettingsINTE = "S" And AssumirZerosPLU = "S" Then

                ' With integration and AssumirZerosPLU both S, every non-empty effective code,
                ' including the fallback codes just set, is prefixed with thirteen zeros and
                ' passed to Funcoes.MyRight with a length of 13. This step lies outside the
                ' mapping block, so it also runs when that block was skipped.
                For i = 0 To MyDT.Rows.Count - 1

                    If Not MyDT.Rows(i)("CodigoProdutoEfetivado").ToString.Trim.Length = 0 Then
                        MyDT.Rows(i)("CodigoProdutoEfetivado") = Funcoes.MyRight("0000000000000" & MyDT.Rows(i)("CodigoProdutoEfetivado").ToString.Trim, 13)
                    End If

                Next

            End If

            'FIM******************************************************************************

            MyDS.Tables.Add(MyDT)

            ' Binding with DataMember TabItens fills the prebuilt columns through their
            ' DataPropertyName; the per-column settings below apply to those same columns.
            DataGridItens.DataSource = MyDS
            DataGridItens.DataMember = "TabItens"

            'inicio CodigoProduto
            DataGridItens.Columns("CodigoProduto").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("CodigoProduto").Width = 100
            DataGridItens.Columns("CodigoProduto").DefaultCellStyle.Format = ""
            DataGridItens.Columns("CodigoProduto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridItens.Columns("CodigoProduto").ReadOnly = True
            'fim CodigoProduto

            'inicio CodigoProdutoEfetivado
            DataGridItens.Columns("CodigoProdutoEfetivado").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("CodigoProdutoEfetivado").Width = 100
            DataGridItens.Columns("CodigoProdutoEfetivado").DefaultCellStyle.Format = ""
            DataGridItens.Columns("CodigoProdutoEfetivado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            '18/07/07  - permitir editar o produto relacionado na grid
            If MySettingsDigitarProdutoRelacionado = "S" Then
                ' The effective code can be edited in the grid only when
                ' MySettingsDigitarProdutoRelacionado is S. Otherwise it changes only through the
                ' product search opened by a double click, which writes the cell directly.
                DataGridItens.Columns("CodigoProdutoEfetivado").ReadOnly = False
            Else
                DataGridItens.Columns("CodigoProdutoEfetivado").ReadOnly = True
            End If
            'fim CodigoProdutoEfetivado

            'inicio VeioSalvo
            DataGridItens.Columns("VeioSalvo").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("VeioSalvo").Width = 35
            DataGridItens.Columns("VeioSalvo").DefaultCellStyle.Format = ""
            DataGridItens.Columns("VeioSalvo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("VeioSalvo").ReadOnly = True
            'fim VeioSalvo

            'inicio UsoNFEntrada
            DataGridItens.Columns("UsoNFEntrada").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("UsoNFEntrada").Width = 80
            DataGridItens.Columns("UsoNFEntrada").DefaultCellStyle.Format = ""
            DataGridItens.Columns("UsoNFEntrada").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Apart from AuxCli1, the use and the stock factor are the only columns here that the
            ' user can always edit. The use may still be locked per row by the CFOP block further
            ' down.
            DataGridItens.Columns("UsoNFEntrada").ReadOnly = False
            'fim UsoNFEntrada

            'inicio FatorConvEstoque
            DataGridItens.Columns("FatorConvEstoque").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("FatorConvEstoque").Width = 80
            DataGridItens.Columns("FatorConvEstoque").DefaultCellStyle.Format = ""
            DataGridItens.Columns("FatorConvEstoque").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("FatorConvEstoque").ReadOnly = False
            'fim FatorConvEstoque

            'inicio Qtde
            DataGridItens.Columns("Qtde").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("Qtde").Width = 35
            DataGridItens.Columns("Qtde").DefaultCellStyle.Format = ""
            DataGridItens.Columns("Qtde").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("Qtde").ReadOnly = True
            'fim Qtde

            'inicio Descricao
            DataGridItens.Columns("Descricao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("Descricao").Width = 250
            DataGridItens.Columns("Descricao").DefaultCellStyle.Format = ""
            DataGridItens.Columns("Descricao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridItens.Columns("Descricao").ReadOnly = True
            'fim Descricao


            DataGridItens.Columns("infAdProd").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("infAdProd").Width = 350
            DataGridItens.Columns("infAdProd").DefaultCellStyle.Format = ""
            DataGridItens.Columns("infAdProd").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridItens.Columns("infAdProd").ReadOnly = True

            DataGridItens.Columns("AuxCli1").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("AuxCli1").Width = 67
            DataGridItens.Columns("AuxCli1").DefaultCellStyle.Format = ""
            DataGridItens.Columns("AuxCli1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridItens.Columns("AuxCli1").ReadOnly = False


            'inicio Unidade
            DataGridItens.Columns("Unidade").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("Unidade").Width = 67
            DataGridItens.Columns("Unidade").DefaultCellStyle.Format = ""
            DataGridItens.Columns("Unidade").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridItens.Columns("Unidade").ReadOnly = True
            'fim Unidade

            'inicio EAN
            DataGridItens.Columns("EAN").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("EAN").Width = 100
            DataGridItens.Columns("EAN").DefaultCellStyle.Format = ""
            DataGridItens.Columns("EAN").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridItens.Columns("EAN").ReadOnly = True
            'fim EAN

            'inicio NCM
            DataGridItens.Columns("NCM").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("NCM").Width = 85
            DataGridItens.Columns("NCM").DefaultCellStyle.Format = ""
            DataGridItens.Columns("NCM").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridItens.Columns("NCM").ReadOnly = True
            'fim NCM

            'inicio CFOPItem
            DataGridItens.Columns("CFOPItem").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("CFOPItem").Width = 40
            DataGridItens.Columns("CFOPItem").DefaultCellStyle.Format = ""
            DataGridItens.Columns("CFOPItem").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("CFOPItem").ReadOnly = True
            'fim CFOPItem


            'inicio Tributacao
            DataGridItens.Columns("Tributacao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("Tributacao").Width = 45
            DataGridItens.Columns("Tributacao").DefaultCellStyle.Format = ""
            DataGridItens.Columns("Tributacao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("Tributacao").ReadOnly = True
            'fim Tributacao

            'inicio TributacaoPIS
            DataGridItens.Columns("TributacaoPIS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("TributacaoPIS").Width = 40
            DataGridItens.Columns("TributacaoPIS").DefaultCellStyle.Format = ""
            DataGridItens.Columns("TributacaoPIS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("TributacaoPIS").ReadOnly = True
            'fim TributacaoPIS

            'inicio TributacaoCOFINS
            DataGridItens.Columns("TributacaoCOFINS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("TributacaoCOFINS").Width = 55
            DataGridItens.Columns("TributacaoCOFINS").DefaultCellStyle.Format = ""
            DataGridItens.Columns("TributacaoCOFINS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("TributacaoCOFINS").ReadOnly = True
            'fim TributacaoCOFINS

            'inicio TributacaoIPI
            DataGridItens.Columns("TributacaoIPI").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("TributacaoIPI").Width = 40
            DataGridItens.Columns("TributacaoIPI").DefaultCellStyle.Format = ""
            DataGridItens.Columns("TributacaoIPI").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("TributacaoIPI").ReadOnly = True
            'fim TributacaoIPI

            'inicio Campos Invisiveis

            DataGridItens.Columns("DataHoraRelacionamento").Visible = False
            ' These columns stay bound, so their values remain in each row, but the user does not
            ' see them.
            DataGridItens.Columns("FinalidadeNFE").Visible = False
            DataGridItens.Columns("Sequencial").Visible = False

            DataGridItens.DefaultCellStyle.WrapMode = DataGridViewTriState.False

            ' Turning off user-added rows also removes the grid's empty new row. The CFOP block
            ' below would otherwise reach that row, whose cell holds no value.
            DataGridItens.AllowUserToAddRows = False
            DataGridItens.AllowUserToDeleteRows = False
            DataGridItens.AllowUserToResizeColumns = True
            DataGridItens.AllowUserToResizeRows = False

            Dim viewstyloimp As New DataGridViewCellStyle()
            ' Alternate rows get a light blue background.
            viewstyloimp.BackColor = Color.FromArgb(216, 228, 248)
            DataGridItens.AlternatingRowsDefaultCellStyle = viewstyloimp

            DataGridItens.Font = New System.Drawing.Font(DataGridItens.Font, FontStyle.Regular)

            'inicio relaciona produto CNPJ em centro de produção
            If MySettingsINTE = "S" And Me.ActiveControl IsNot Nothing Then

                If Me.ActiveControl.Name = "DataGridItens" Then
                    DataGridItens.MultiSelect = True
                Else
                    DataGridItens.MultiSelect = False
                End If

            Else
                DataGridItens.MultiSelect = False
            End If


            ' With the grid itself editable, the per-column ReadOnly flags set above decide which
            ' cells the user can change.
            DataGridItens.ReadOnly = False

            DataGridItens.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            DataGridItens.RowHeadersVisible = False

            'inicio bloqueio do uso por CFOP
            If MySettingsBloqueioAplicacao = "S" Then
                ' When MySettingsBloqueioAplicacao is S, the use is locked on every row and
                ' unlocked only where the item's CFOP occurs in MySettingsCfopBloqueio with its
                ' dots removed. InStr is a plain substring test: a setting of 5.102;6.102 becomes
                ' 5102;6102 and unlocks CFOP 5102 and 6102.
                For i = 0 To DataGridItens.Rows.Count - 1
                    DataGridItens.Rows(i).Cells("UsoNFEntrada").ReadOnly = True
                    If InStr(MySettingsCfopBloqueio.Trim.Replace(".", ""), DataGridItens.Rows(i).Cells("CFOPItem").Value.ToString.Trim) > 0 Then
                        DataGridItens.Rows(i).Cells("UsoNFEntrada").ReadOnly = False
                    End If
                Next
            End If
            'fim bloqueio do uso por CFOP

            'SUGERE SE O CARREGAMENTO NO GRID DE ITENS FOI BEM SUCEDIDO
            CarregarGridItens = True

' Reached either by falling through after a complete load or by a jump from the outbound or tank
' checks. In the jump case the result has not been set and stays False.
RetornaZinho:

            ' A pending return message, such as the already-in-SPED or locked-competence warning,
            ' is shown here and turns the result to False even though the grid was filled.
            If Not strMsgRetorno.Trim.Length = 0 Then
                CarregarGridItens = False
                MsgBox(strMsgRetorno, MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Function
            End If


        Catch ex As OleDbException
            ' Database errors, including a failure in any generated SQL, end the load with False.
            ' The Finally block still closes both connections.
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function

        Catch ex As Exception
            ' Any other error, such as a date that cannot be converted, also ends the load with
            ' False and an error box.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Finally

            ' Both connections are closed on every exit, including the jumps and the Exit Function
            ' calls in the handlers.
            If MyCnDB1.State = System.Data.ConnectionState.Open Then
                MyCnDB1.Close()
            End If

            If MyCnIE.State = System.Data.ConnectionState.Open Then
                MyCnIE.Close()
            End If

        End Try

    End Function

    ''' <summary>
    ''' What the program holds for the NF-e about to load, read before its items (whose installments
    ''' come from its XML): the emitter and status of its XML record (RFDNFE, the row the save
    ''' updates), its stored XML (NFEXML, also what "Salvar XML" writes), and the SEFAZ consultation
    ''' of its key. The reply fills the message box and the events grid, and gives what the save
    ''' writes: valid for an authorized note (100/150), invalid otherwise, and status C (cancelled,
    ''' still without XML) for a cancellation (101/151/155) that came with no cancellation event, as
    ''' NFEEVE moves such a note. Each part ends in its own message when it fails.
    ''' </summary>
    Private Sub ConsultarNFe()
        ' cn starts as Nothing so the Finally block can tell whether the connection was ever
        ' created.
        Dim cn As OleDbConnection = Nothing
        Dim cm As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim ProtocoloXMLCancel As String = ""
        Try
            cn = New OleDbConnection(ConnectionStringDBCentralizador)
            cm.Connection = cn
            cn.Open()
            ' The two ? placeholders are positional in OleDb, so the parameters must be added in
            ' this order: access key, then caixa. Only the row with SeqRecepcao 1 is read.
            cm.CommandText = "select RazaoSocialEmitente, UFEmitente, Status from RFDNFE with (nolock) where ChaveAcessoNFE = ? and CaixaEntrada = ? and SeqRecepcao = 1"
            cm.Parameters.AddWithValue("?", txtChaveAcessoNFE.Text.Trim)
            cm.Parameters.AddWithValue("?", Identificacao)
            dr = cm.ExecuteReader
            ' When the note is not found, the three boxes keep whatever they held before.
            If dr.Read Then
                txtRazaoSocialEmitente.Text = dr("RazaoSocialEmitente").ToString.Trim
                txtUFEmitente.Text = dr("UFEmitente").ToString.Trim
                txtStatus.Text = dr("Status").ToString.Trim
            End If
            dr.Close()
            ' UF and UFEmitente are taken from the box, so they hold its current text even when no
            ' row was read.
            UF = txtUFEmitente.Text
            UFEmitente = txtUFEmitente.Text
            ' ARCHIVE_XMLNFE puts its own SQL, which takes no parameters, on the same command.
            cm.Parameters.Clear()
            Funcoes.ARCHIVE_XMLNFE(cm, txtChaveAcessoNFE.Text.Trim, ConteudoXML, ProtocoloXMLCancel)
        Catch ex As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If cn IsNot Nothing AndAlso cn.State = ConnectionState.Open Then cn.Close()
        End Try

        ' The SEFAZ consultation runs in its own Try, so it still happens when the database part
        ' above failed.
        Dim WServ As New MideFen.NFE
        Try
            WServ.Ambiente = "1"
            WServ.NomeRespostaXML = MySettingsPathNFeXML & "\ConsultaNFe-rec.XML"
            WServ.ExecutaWebServicesConsultaNFE(MySettingsIDCentralizador, Identificacao, txtChaveAcessoNFE.Text.Trim, OpcaoCertificadoPublico, MySettingsPathNFeXML)
            ' A response code of -01 is turned into an exception. The handler below shows the
            ' message, and the status fields and events grid keep their previous values.
            If WServ.CodigoResposta.Trim = "-01" Then
                Throw New Exception("Erro - Retorno da Verificação na SEFAZ da chave: " & txtChaveAcessoNFE.Text.Trim & " - " & WServ.CodigoResposta.Trim & " - " & WServ.MensagemResposta)
            End If
            txtMensagemResposta.Text = WServ.CodigoResposta.Trim & "-" & WServ.MensagemResposta.Trim
            ' Only 100 and 150 give V; any other code, including a cancellation such as 101, gives
            ' I.
            StatusConsultaNFe = IIf(WServ.CodigoResposta = "100" Or WServ.CodigoResposta = "150", "V", "I")
            CodMsgSefaz = WServ.CodMsgSefaz
            MsgSefaz = WServ.MsgSefaz
            ' For example, 101 without a cancellation event in the reply gives True, 101 with the
            ' event gives False, and 100 gives False.
            VirarStatusC = (WServ.CodigoResposta = "101" Or WServ.CodigoResposta = "151" Or WServ.CodigoResposta = "155") And Not WServ.HouveRespostaEventoDeCancelamento
            Dim DSEventos As New DataSet
            ' The events table is wrapped in a new data set; DataMember TabelaEventos finds it
            ' only if the table carries that name.
            DSEventos.Tables.Add(WServ.TabelaEventos)
            DataGridEventos.DataSource = DSEventos
            DataGridEventos.DataMember = "TabelaEventos"
            ' The reply XML is written to NomeRespostaXML only with the reply's protocol row.
            If WServ.CodigoResposta.Length <> 0 Then
                Dim doc As New XmlDocument
                ' A reply file that cannot be loaded throws, and the handler reports it.
                ' NfeXMLInnerXml then keeps its previous value, as it also does when the response
                ' code is empty.
                doc.Load(WServ.NomeRespostaXML)
                NfeXMLInnerXml = doc.InnerXml.Trim
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
    End Sub

    ''' <summary>
    ''' Enter in the access key loads that note (model 57 is a CT-e, any other an NF-e, which is
    ''' first consulted); Escape closes the screen.
    ''' </summary>
    Private Sub frmRFDMonitorValidacaoNova_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter acts only while the key box has focus, so Enter elsewhere on the form does not
        ' reload the note. The steps run in this order because the load reads TipoXML and
        ' ConteudoXML: clear the screen, set TipoXML, consult an NF-e, then load the grid.
        If e.KeyCode = Keys.Enter And Me.ActiveControl Is txtChaveAcessoNFE Then
            LimparTela()
            ' Characters 21 and 22 of the access key are compared with 57. A key shorter than 21
            ' characters yields an empty string and is treated as an NF-e.
            TipoXML = IIf(Mid(txtChaveAcessoNFE.Text.Trim, 21, 2) = "57", "CTE", "NFE")
            If TipoXML = "NFE" Then ConsultarNFe()
            ' The result of the load is not checked here; the load itself has already shown any
            ' notice.
            CarregarGridItens()
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking an item opens the product search with the filters checked for it, and the
    ''' product chosen there becomes the item's effective code.
    ''' </summary>
    Private Sub DataGridItens_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridItens.CellDoubleClick
        ' Double-clicking a header gives a row index of -1 and is ignored, as is any double click
        ' in consultation-only mode.
        If e.RowIndex < 0 Or SomenteConsulta Then Exit Sub
        ' The product search gets this form's connection strings, identification and settings, so
        ' it reads the same databases and applies the same permissions.
        Dim FormAuxiliar As New frmPRD
        FormAuxiliar.ConnectionStringDB2 = ConnectionStringDB2
        FormAuxiliar.ConnectionStringDBCentralizador = ConnectionStringDBCentralizador
        FormAuxiliar.ConnectionStringSPED = MySettingsConnectionStringSPED
        FormAuxiliar.NomeDatabaseSPED = NomeDatabaseSPED
        FormAuxiliar.Identificacao = Identificacao
        FormAuxiliar.MySettingsPRD = MySettingsPRD
        FormAuxiliar.MySettingsDigitarProdutoRelacionado = MySettingsDigitarProdutoRelacionado
        FormAuxiliar.MySettingsPermCadastroProdutos = MySettingsPermCadastroProdutos
        FormAuxiliar.MySettingsIDCentralizador = MySettingsIDCentralizador
        FormAuxiliar.MySettingsUsuarioLogin = MySettingsUsuarioLogin
        FormAuxiliar.MySettingsPermSincronizacaoCad = MySettingsPermSincronizacaoCad
        FormAuxiliar.MySettingsValidaNCM = MySettingsValidaNCM
        FormAuxiliar.NomeCentralizador = NomeCentralizador
        FormAuxiliar.NomeCaixaEntrada = NomeCaixaEntrada
        FormAuxiliar.IndAtiv = IndAtiv
        FormAuxiliar.INTE = MySettingsINTE
        FormAuxiliar.INV = INV
        FormAuxiliar.TSPED = MySettingsTSPED
        FormAuxiliar.WSProducaoPRD = WSProducaoPRD
        ' Each filter is passed only when its box is checked. The current EAN, taxable EAN and NCM
        ' come from fields set elsewhere on the form.
        If chkFiltroEAN.Checked Then FormAuxiliar.FiltroEAN = EANCorrente
        If chkFiltroEANTrib.Checked Then FormAuxiliar.FiltroEANTrib = EANTribCorrente
        If chkFiltroNCM.Checked Then FormAuxiliar.FiltroNCM = NCMCorrente
        If chkFiltroDesc.Checked Then FormAuxiliar.FiltroDesc = txtFiltroDesc.Text.Trim
        ' The manufacturer shortcuts are always passed, whatever the filter boxes say.
        FormAuxiliar.AtalhoNCMFabricante = NCMCorrente
        FormAuxiliar.AtalhoEANFabricante = EANCorrente
        FormAuxiliar.AtalhoDescricaoFabricante = DescricaoCorrente
        FormAuxiliar.AtalhoUnidadeFabricante = UnidadeCorrente
        ' ShowDialog blocks until the search closes, so the selection is read only afterwards.
        FormAuxiliar.ShowDialog()
        ' An empty selection leaves the cell unchanged. Setting Value from code works even when
        ' the column is read-only, and the new value is written through to the bound TabItens row.
        If FormAuxiliar.SelecionadoCodigoProduto <> "" Then
            DataGridItens.Rows(e.RowIndex).Cells("CodigoProdutoEfetivado").Value = FormAuxiliar.SelecionadoCodigoProduto
        End If
    End Sub

End Class
