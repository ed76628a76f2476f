Imports System.Data
Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' Holds one R2070REINF row as public string fields. The load, participant lookup, XML, validation
''' and save methods all read and write these same fields and share one connection, command and
''' reader, so calls on one instance must not overlap.
''' </summary>
Public Class R2070Funcoes
    ''' <summary>
    ''' Helper used to turn field values into SQL literals (aspas for text, SQLDate for dates,
    ''' SQLDecimal for amounts) and to run the spreadsheet export.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Every method in this class connects with this string, so it must be set before any of them
    ''' is called.
    ''' </summary>
    Public ConnectionStringCENTRALIZADOR As String = ""
    Public ConnectionStringMYGASGER As String = ""
    ''' <summary>
    ''' Scopes every query, delete and export in this class, so a record is found or replaced only
    ''' within the same CaixaEntrada value.
    ''' </summary>
    Public CaixaEntrada As String = ""

    ''' <summary>
    ''' One connection shared by all methods. Each method assigns ConnectionString and then opens
    ''' it, which only works while the connection is closed, so every method closes it again in its
    ''' Finally block.
    ''' </summary>
    Dim DB As New OleDb.OleDbConnection
    ''' <summary>
    ''' Shared command whose Connection and CommandText are reassigned by each method; SalvaR2070
    ''' also attaches and then detaches its transaction.
    ''' </summary>
    Dim cmd As New OleDb.OleDbCommand
    ''' <summary>
    ''' Set by SalvaR2070; its Finally block uses this field's Connection to decide whether a
    ''' rollback is still needed.
    ''' </summary>
    Dim objTran As OleDb.OleDbTransaction

    Public DataSet As New DataSet
    Dim dtAdapter As New OleDb.OleDbDataAdapter
    ''' <summary>
    ''' Reader reused by the methods that read row by row; it is not closed on its own, and each
    ''' method ends by closing DB.
    ''' </summary>
    Dim RS As OleDb.OleDbDataReader
    Dim SQL As String

    ''' <summary>
    ''' Record key used in the load filter and the save delete, written as the Id element of the
    ''' XML, and used as the temporary XML file name.
    ''' </summary>
    Public ID As String = ""
    Public Ano As String = ""
    Public Mes As String = ""
    ''' <summary>
    ''' Checked by ValidaConteudo: the value "2" requires nrRecibo to be filled.
    ''' </summary>
    Public indRetif As String = ""
    Public nrRecibo As String = ""
    ''' <summary>
    ''' Kept as text; when the stored column is null, BuscaRegistroIDR2070 puts the current date and
    ''' time here instead.
    ''' </summary>
    Public perApur As String = ""
    Public tpAmb As String = ""
    Public procEmi As String = ""
    Public verProc As String = ""
    Public tpInsc As String = ""
    Public nrInsc As String = ""
    ''' <summary>
    ''' When non-empty, SalvaR2070 also deletes rows with the same NumDocNFS and codPgto.
    ''' ExportaExcel selects rows by this column.
    ''' </summary>
    Public NumDocNFS As String = ""
    ''' <summary>
    ''' The value "1889" adds the infoRRA block inside pgtoPF when the XML is generated.
    ''' </summary>
    Public codPgto As String = ""
    Public tpInscBenef As String = ""
    ''' <summary>
    ''' The value "2" makes the XML carry pgtoPF; any other value gives pgtoPJ (unless the foreign
    ''' branch is chosen).
    ''' </summary>
    Public nrInscBenef As String = ""
    Public nmRazaoBenef As String = ""
    Public PaisResid As String = ""
    Public codPostal As String = ""
    Public dscLograd As String = ""
    Public nrLograd As String = ""
    Public complem As String = ""
    Public bairro As String = ""
    Public cidade As String = ""
    Public indNIF As String = ""
    Public nifBenef As String = ""
    Public relFontePagad As String = ""
    Public dtLaudo As String = ""
    Public tpInscEstab As String = ""
    Public nrInscEstab As String = ""
    ''' <summary>
    ''' The Ext fields feed only the pgtoResidExt block, which is written when CodPagtoClass is
    ''' "Remessa Exterior". Dates go through SQLDate and amounts through SQLDecimal on save.
    ''' </summary>
    Public dtPagtoExt As String = ""
    Public vlrPgtoExt As String = ""
    Public vlrRetExt As String = ""
    Public tpRendimentoExt As String = ""
    Public formaTributacaoExt As String = ""
    ''' <summary>
    ''' The PJ payment fields feed the pgtoPJ block.
    ''' </summary>
    Public dtPagtoPJ As String = ""
    Public vlrRendTributavelPJ As String = ""
    Public vlrRetPJ As String = ""
    ''' <summary>
    ''' The PF fields feed the pgtoPF block and its detDeducao, rendIsento, detCompet and compJud
    ''' children.
    ''' </summary>
    Public dtPgtoPF As String = ""
    Public indSuspExigPF As String = ""
    Public indDecTerceiroPF As String = ""
    Public vlrRendTributavelPF As String = ""
    Public vlrIRFPF As String = ""
    Public indTpDeducaoPF As String = ""
    Public vlrDeducaoPF As String = ""
    Public tpIsencaoPF As String = ""
    Public vlrIsentoPF As String = ""
    Public descRendimentoPF As String = ""
    Public indPerReferenciaPF As String = ""
    Public perRefPagtoPF As String = ""
    Public vlrRendTributavelCompPF As String = ""
    Public vlrCompAnoCalendPF As String = ""
    Public vlrCompAnoAntPF As String = ""
    ''' <summary>
    ''' The RRA fields and the CJ fields below form infoRRA and its despProcJud/ideAdvogado. They
    ''' are written only when codPgto is "1889" on the pgtoPF path.
    ''' </summary>
    Public tpProcRRA As String = ""
    Public nrProcRRA As String = ""
    Public codSuspRRA As String = ""
    Public natRRA As String = ""
    Public qtdMesesRRA As String = ""
    Public vlrDespCustasCJ As String = ""
    Public vlrDespAdvogadosCJ As String = ""
    Public tpInscAdvogadoCJ As String = ""
    Public nrInscAdvogadoCJ As String = ""
    Public vlrAdvogadoCJ As String = ""
    ''' <summary>
    ''' The DJ fields form the infoProcJud and depJudicial blocks of pgtoPF.
    ''' </summary>
    Public nrProcJudDJ As String = ""
    Public codSuspJudDJ As String = ""
    Public indOrigemRecursosDJ As String = ""
    Public cnpjOrigemRecursosJudDJ As String = ""
    Public vlrDepJudicialJudDJ As String = ""
    Public vlrDespCustasJudDJ As String = ""
    Public vlrDespAdvogadosJudDJ As String = ""
    Public tpInscAdvogadoProcJudDJ As String = ""
    Public nrInscAdvogadoJudDJ As String = ""
    Public vlrAdvogadoJudDJ As String = ""
    ''' <summary>
    ''' These PJ fields form the infoProcJud block of pgtoPJ.
    ''' </summary>
    Public nrProcJudPJ As String = ""
    Public codSuspPJ As String = ""
    Public indOrigemRecursosPJ As String = ""
    Public cnpjOrigemRecursosPJ As String = ""
    Public vlrDespCustasPJ As String = ""
    Public vlrDespAdvogadosPJ As String = ""
    Public tpInscAdvogadoPJ As String = ""
    Public nrInscAdvogadoPJ As String = ""
    Public vlrAdvogadoPJ As String = ""

    ''' <summary>
    ''' Saved into the Usuario column on insert; no method here reads it from the database.
    ''' </summary>
    Public Usuario As String = ""
    ''' <summary>
    ''' Filled by GeraR2070XML with the generated document text. SalvaR2070 stores whatever it
    ''' holds, so the XML should be generated after the last field change and before saving.
    ''' </summary>
    Public XMLEvt As String = ""
    ''' <summary>
    ''' Not loaded from the database. Only the exact text "Remessa Exterior" selects the
    ''' pgtoResidExt branch in GeraR2070XML.
    ''' </summary>
    Public CodPagtoClass As String = ""
    ''' <summary>
    ''' Accumulates validation text. ValidaConteudo appends to it but never clears it, so callers
    ''' reset it before validating again.
    ''' </summary>
    Public MensagemErro As String = ""

    ''' <summary>
    ''' Loads the row matching ID and CaixaEntrada into the public fields. If no row matches, the
    ''' fields keep their previous values and no error is raised.
    ''' </summary>
    Public Sub BuscaRegistroIDR2070()
        Try

            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = System.Data.ConnectionState.Closed Then
                DB.Open()
            End If

            cmd.Connection = DB

            ' The filter is on an exact ID, so the loop normally runs once; if several rows
            ' matched, the last row read would win.
            SQL = "select * FROM R2070REINF"
            SQL += " where ID = " & Funcoes.aspas(ID)
            SQL += " and CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL += " order by ID desc "

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader()
            ' Most columns are assigned straight to string fields, so they are expected to hold
            ' non-null values. A null there fails the conversion and surfaces as a "Mensagem:"
            ' exception.
            Do While RS.Read()
                indRetif = RS("indRetif")
                nrRecibo = RS("nrRecibo")
                ' IIf evaluates both branches, which is harmless here. A null perApur becomes Now
                ' converted to text by VB's implicit conversion, so its format follows the
                ' machine's regional settings.
                perApur = IIf(IsDBNull(RS("perApur")), Now, RS("perApur"))
                tpAmb = RS("tpAmb")
                procEmi = RS("procEmi")
                verProc = RS("verProc")
                tpInsc = RS("tpInsc")
                nrInsc = RS("nrInsc")
                codPgto = RS("codPgto")
                tpInscBenef = RS("tpInscBenef")
                nrInscBenef = RS("nrInscBenef")
                nmRazaoBenef = RS("nmRazaoBenef")
                PaisResid = RS("PaisResid")
                codPostal = RS("codPostal")
                dscLograd = RS("dscLograd")
                nrLograd = RS("nrLograd")
                complem = RS("complem")
                bairro = RS("bairro")
                cidade = RS("cidade")
                indNIF = RS("indNIF")
                nifBenef = RS("nifBenef")
                relFontePagad = RS("relFontePagad")
                ' Nullable date columns become "" rather than the current time, unlike perApur and
                ' perRefPagtoPF.
                dtLaudo = IIf(IsDBNull(RS("dtLaudo")), "", RS("dtLaudo"))
                tpInscEstab = RS("tpInscEstab")
                nrInscEstab = RS("nrInscEstab")
                dtPagtoExt = IIf(IsDBNull(RS("dtPagtoExt")), "", RS("dtPagtoExt"))
                vlrPgtoExt = RS("vlrPgtoExt")
                vlrRetExt = RS("vlrRetExt")
                tpRendimentoExt = RS("tpRendimentoExt")
                formaTributacaoExt = RS("formaTributacaoExt")
                dtPagtoPJ = IIf(IsDBNull(RS("dtPagtoPJ")), "", RS("dtPagtoPJ"))
                vlrRendTributavelPJ = RS("vlrRendTributavelPJ")
                vlrRetPJ = RS("vlrRetPJ")
                dtPgtoPF = IIf(IsDBNull(RS("dtPgtoPF")), "", RS("dtPgtoPF"))
                indSuspExigPF = RS("indSuspExigPF")
                indDecTerceiroPF = RS("indDecTerceiroPF")
                vlrRendTributavelPF = RS("vlrRendTributavelPF")
                vlrIRFPF = RS("vlrIRFPF")
                indTpDeducaoPF = RS("indTpDeducaoPF")
                vlrDeducaoPF = RS("vlrDeducaoPF")
                tpIsencaoPF = RS("tpIsencaoPF")
                vlrIsentoPF = RS("vlrIsentoPF")
                descRendimentoPF = RS("descRendimentoPF")
                indPerReferenciaPF = RS("indPerReferenciaPF")
                ' Same fallback as perApur: a null reference period becomes the current date and
                ' time as text.
                perRefPagtoPF = IIf(IsDBNull(RS("perRefPagtoPF")), Now, RS("perRefPagtoPF"))
                vlrRendTributavelCompPF = RS("vlrRendTributavelCompPF")
                vlrCompAnoCalendPF = RS("vlrCompAnoCalendPF")
                vlrCompAnoAntPF = RS("vlrCompAnoAntPF")
                tpProcRRA = RS("tpProcRRA")
                nrProcRRA = RS("nrProcRRA")
                codSuspRRA = RS("codSuspRRA")
                natRRA = RS("natRRA")
                qtdMesesRRA = RS("qtdMesesRRA")
                vlrDespCustasCJ = RS("vlrDespCustasCJ")
                vlrDespAdvogadosCJ = RS("vlrDespAdvogadosCJ")
                tpInscAdvogadoCJ = RS("tpInscAdvogadoCJ")
                nrInscAdvogadoCJ = RS("nrInscAdvogadoCJ")
                vlrAdvogadoCJ = RS("vlrAdvogadoCJ")
                nrProcJudDJ = RS("nrProcJudDJ")
                codSuspJudDJ = RS("codSuspJudDJ")
                indOrigemRecursosDJ = RS("indOrigemRecursosDJ")
                cnpjOrigemRecursosJudDJ = RS("cnpjOrigemRecursosJudDJ")
                vlrDepJudicialJudDJ = RS("vlrDepJudicialJudDJ")
                vlrDespCustasJudDJ = RS("vlrDespCustasJudDJ")
                vlrDespAdvogadosJudDJ = RS("vlrDespAdvogadosJudDJ")
                tpInscAdvogadoProcJudDJ = RS("tpInscAdvogadoProcJudDJ")
                nrInscAdvogadoJudDJ = RS("nrInscAdvogadoJudDJ")
                vlrAdvogadoJudDJ = RS("vlrAdvogadoJudDJ")
                nrProcJudPJ = RS("nrProcJudPJ")
                codSuspPJ = RS("codSuspPJ")
                indOrigemRecursosPJ = RS("indOrigemRecursosPJ")
                cnpjOrigemRecursosPJ = RS("cnpjOrigemRecursosPJ")
                vlrDespCustasPJ = RS("vlrDespCustasPJ")
                vlrDespAdvogadosPJ = RS("vlrDespAdvogadosPJ")
                tpInscAdvogadoPJ = RS("tpInscAdvogadoPJ")
                nrInscAdvogadoPJ = RS("nrInscAdvogadoPJ")
                vlrAdvogadoPJ = RS("vlrAdvogadoPJ")
                NumDocNFS = IIf(IsDBNull(RS("NumDocNFS")), "", RS("NumDocNFS"))
                ' ToString turns a null XMLEvt, Ano or Mes into "" instead of failing.
                XMLEvt = RS("XMLEvt").ToString
                Ano = RS("Ano").ToString
                Mes = RS("Mes").ToString

            Loop

        Catch ex As OleDb.OleDbException
            ' Both handlers rewrap the error as a plain Exception with a prefix, so callers cannot
            ' catch OleDbException by type and the original exception is not attached.
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' Leaves DB closed between calls; the next method depends on this because it assigns
            ' ConnectionString first.
            If DB.State = System.Data.ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Binds the whole REINFPaises table to the given combo, with Codigo as the value and Descricao
    ''' as the displayed text.
    ''' </summary>
    Sub PreencheComboPaises(ByRef combobox As ComboBox)
        Try

            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = System.Data.ConnectionState.Closed Then
                DB.Open()
            End If

            cmd.Connection = DB

            ' Reuses the shared cmd as the adapter's SelectCommand, so the query runs on the
            ' connection opened just above.
            SQL = "select * from REINFPaises"

            cmd.CommandText = SQL

            Dim dsPaises As New DataSet
            Dim dtAdapterProdutos As New OleDb.OleDbDataAdapter
            dtAdapterProdutos.SelectCommand = cmd

            ' Fill copies the rows into a DataSet that stays valid after the Finally block closes
            ' the connection, so the combo keeps its items.
            dtAdapterProdutos.Fill(dsPaises, "Paises")

            combobox.DataSource = dsPaises.Tables("Paises")
            combobox.ValueMember = "Codigo"
            combobox.DisplayMember = "Descricao"
            ' Starts with nothing selected even though the list has rows.
            combobox.SelectedIndex = -1

        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = System.Data.ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns the next ID as a five-digit, zero-padded string, or "00001" when the table is empty.
    ''' It never reserves the number, so two callers before a save get the same value.
    ''' </summary>
    Function BuscaUltimoIDR2070()
        Try
            ' Starts empty so the check after the loop can tell that no row was returned.
            BuscaUltimoIDR2070 = ""

            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = System.Data.ConnectionState.Closed Then
                DB.Open()
            End If

            cmd.Connection = DB

            ' The database converts the last five characters of the highest ID to a number and
            ' adds 1. For example, a top ID ending in "00042" yields 43, padded below to "00043".
            ' A non-numeric tail makes the query fail. Ordering is by ID text, so the highest ID
            ' is the one that sorts last.
            SQL = "select top 1  RIGHT(isnull(ID,''), 5) + 1 as NovoID FROM R2070REINF order by ID desc "

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader()
            Do While RS.Read()
                ' PadLeft only adds zeros: 7 becomes "00007", while 100000 stays six characters.
                BuscaUltimoIDR2070 = RS("NovoID").ToString.PadLeft(5, "0")
            Loop

            ' The table is empty, so TOP 1 returned no row.
            If BuscaUltimoIDR2070.ToString = "" Then
                BuscaUltimoIDR2070 = "00001"
            End If

        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = System.Data.ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Replaces a record by deleting its old row(s) and inserting the current field values inside
    ''' one transaction, so a failure leaves the previous row in place.
    ''' </summary>
    Function SalvaR2070()
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = System.Data.ConnectionState.Closed Then
                DB.Open()
            End If

            cmd.Connection = DB
            ' The transaction must be attached to cmd before either statement runs; otherwise the
            ' delete would not be undone on failure.
            objTran = DB.BeginTransaction()
            cmd.Transaction = objTran

            ' Deleting first lets the same method serve for both a new and an edited record.
            SQL = "delete R2070REINF "
            SQL = SQL & " where CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            ' With a document number, the delete also removes any row in this CaixaEntrada that
            ' has the same NumDocNFS and codPgto, even under another ID. For example, saving ID
            ' "00009" for document 123 replaces an older "00004" row for document 123 with the
            ' same codPgto.
            If NumDocNFS.Length <> 0 Then
                SQL = SQL & " and ((NumDocNFS = " & Funcoes.aspas(NumDocNFS)
                SQL = SQL & " and codPgto = " & Funcoes.aspas(codPgto)
                SQL = SQL & " ) or (ID = " & Funcoes.aspas(ID) & "))"
            Else
                ' Without a document number, only the row with this ID is replaced.
                SQL = SQL & " and ID = " & Funcoes.aspas(ID)
            End If

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' The column list and the value list below must stay in the same order and count,
            ' because values are matched to columns by position only.
            SQL = "insert into R2070REINF ( "
            SQL += "CaixaEntrada,"
            SQL += "Ano,"
            SQL += "Mes,"
            SQL += "Usuario,"
            SQL += "DataHoraCriacao,"
            SQL += "ID,"
            SQL += "indRetif,"
            SQL += "nrRecibo,"
            SQL += "perApur,"
            SQL += "tpAmb,"
            SQL += "procEmi,"
            SQL += "verProc,"
            SQL += "tpInsc,"
            SQL += "nrInsc,"
            SQL += "codPgto,"
            SQL += "tpInscBenef,"
            SQL += "nrInscBenef,"
            SQL += "nmRazaoBenef,"
            SQL += "PaisResid,"
            SQL += "codPostal,"
            SQL += "dscLograd,"
            SQL += "nrLograd,"
            SQL += "complem,"
            SQL += "bairro,"
            SQL += "cidade,"
            SQL += "indNIF,"
            SQL += "nifBenef,"
            SQL += "relFontePagad,"
            SQL += "dtLaudo,"
            SQL += "tpInscEstab,"
            SQL += "nrInscEstab,"
            SQL += "dtPagtoExt,"
            SQL += "vlrPgtoExt,"
            SQL += "vlrRetExt,"
            SQL += "tpRendimentoExt,"
            SQL += "formaTributacaoExt,"
            SQL += "dtPagtoPJ,"
            SQL += "vlrRendTributavelPJ,"
            SQL += "vlrRetPJ,"
            SQL += "dtPgtoPF,"
            SQL += "indSuspExigPF,"
            SQL += "indDecTerceiroPF,"
            SQL += "vlrRendTributavelPF,"
            SQL += "vlrIRFPF,"
            SQL += "indTpDeducaoPF,"
            SQL += "vlrDeducaoPF,"
            SQL += "tpIsencaoPF,"
            SQL += "vlrIsentoPF,"
            SQL += "descRendimentoPF,"
            SQL += "indPerReferenciaPF,"
            SQL += "perRefPagtoPF,"
            SQL += "vlrRendTributavelCompPF,"
            SQL += "vlrCompAnoCalendPF,"
            SQL += "vlrCompAnoAntPF,"
            SQL += "tpProcRRA,"
            SQL += "nrProcRRA,"
            SQL += "codSuspRRA,"
            SQL += "natRRA,"
            SQL += "qtdMesesRRA,"
            SQL += "vlrDespCustasCJ,"
            SQL += "vlrDespAdvogadosCJ,"
            SQL += "tpInscAdvogadoCJ,"
            SQL += "nrInscAdvogadoCJ,"
            SQL += "vlrAdvogadoCJ,"
            SQL += "nrProcJudDJ,"
            SQL += "codSuspJudDJ,"
            SQL += "indOrigemRecursosDJ,"
            SQL += "cnpjOrigemRecursosJudDJ,"
            SQL += "vlrDepJudicialJudDJ,"
            SQL += "vlrDespCustasJudDJ,"
            SQL += "vlrDespAdvogadosJudDJ,"
            SQL += "tpInscAdvogadoProcJudDJ,"
            SQL += "nrInscAdvogadoJudDJ,"
            SQL += "vlrAdvogadoJudDJ,"
            SQL += "nrProcJudPJ,"
            SQL += "codSuspPJ,"
            SQL += "indOrigemRecursosPJ,"
            SQL += "cnpjOrigemRecursosPJ,"
            SQL += "vlrDespCustasPJ,"
            SQL += "vlrDespAdvogadosPJ,"
            SQL += "tpInscAdvogadoPJ,"
            SQL += "nrInscAdvogadoPJ,"
            SQL += "vlrAdvogadoPJ,"
            SQL += "XMLEvt,"
            SQL += "NumDocNFS"
            ' Text fields go through aspas, date fields through SQLDate, and amount fields through
            ' SQLDecimal. A field added to the class must be added to both lists at the same
            ' position.
            SQL += ") values ("
            SQL += Funcoes.aspas(CaixaEntrada) & ","
            SQL += Funcoes.aspas(Ano) & ","
            SQL += Funcoes.aspas(Mes) & ","
            SQL += Funcoes.aspas(Usuario) & ","
            ' Creation time comes from the database server's clock. Because a save is a delete
            ' plus insert, every re-save sets it anew.
            SQL += "GETDATE(),"
            SQL += Funcoes.aspas(ID) & ","
            SQL += Funcoes.aspas(indRetif) & ","
            SQL += Funcoes.aspas(nrRecibo) & ","
            ' perApur and perRefPagtoPF may hold Now converted to text from a load, and that text
            ' is passed to SQLDate unchanged.
            SQL += Funcoes.SQLDate(perApur, "S", "smalldatetime") + ","
            SQL += Funcoes.aspas(tpAmb) & ","
            SQL += Funcoes.aspas(procEmi) & ","
            SQL += Funcoes.aspas(verProc) & ","
            SQL += Funcoes.aspas(tpInsc) & ","
            SQL += Funcoes.aspas(nrInsc) & ","
            SQL += Funcoes.aspas(codPgto) & ","
            SQL += Funcoes.aspas(tpInscBenef) & ","
            SQL += Funcoes.aspas(nrInscBenef) & ","
            SQL += Funcoes.aspas(nmRazaoBenef) & ","
            SQL += Funcoes.aspas(PaisResid) & ","
            SQL += Funcoes.aspas(codPostal) & ","
            SQL += Funcoes.aspas(dscLograd) & ","
            SQL += Funcoes.aspas(nrLograd) & ","
            SQL += Funcoes.aspas(complem) & ","
            SQL += Funcoes.aspas(bairro) & ","
            SQL += Funcoes.aspas(cidade) & ","
            SQL += Funcoes.aspas(indNIF) & ","
            SQL += Funcoes.aspas(nifBenef) & ","
            SQL += Funcoes.aspas(relFontePagad) & ","
            SQL += Funcoes.SQLDate(dtLaudo, "S", "smalldatetime") + ","
            SQL += Funcoes.aspas(tpInscEstab) & ","
            SQL += Funcoes.aspas(nrInscEstab) & ","
            SQL += Funcoes.SQLDate(dtPagtoExt, "S", "smalldatetime") + ","
            SQL += Funcoes.SQLDecimal(vlrPgtoExt) + ","
            SQL += Funcoes.SQLDecimal(vlrRetExt) + ","
            SQL += Funcoes.aspas(tpRendimentoExt) & ","
            SQL += Funcoes.aspas(formaTributacaoExt) & ","
            SQL += Funcoes.SQLDate(dtPagtoPJ, "S", "smalldatetime") + ","
            SQL += Funcoes.SQLDecimal(vlrRendTributavelPJ) + ","
            SQL += Funcoes.SQLDecimal(vlrRetPJ) + ","
            SQL += Funcoes.SQLDate(dtPgtoPF, "S", "smalldatetime") + ","
            SQL += Funcoes.aspas(indSuspExigPF) & ","
            SQL += Funcoes.aspas(indDecTerceiroPF) & ","
            SQL += Funcoes.SQLDecimal(vlrRendTributavelPF) + ","
            SQL += Funcoes.SQLDecimal(vlrIRFPF) + ","
            SQL += Funcoes.aspas(indTpDeducaoPF) & ","
            SQL += Funcoes.SQLDecimal(vlrDeducaoPF) + ","
            SQL += Funcoes.aspas(tpIsencaoPF) & ","
            SQL += Funcoes.SQLDecimal(vlrIsentoPF) + ","
            SQL += Funcoes.aspas(descRendimentoPF) & ","
            SQL += Funcoes.aspas(indPerReferenciaPF) & ","
            SQL += Funcoes.SQLDate(perRefPagtoPF, "S", "smalldatetime") + ","
            SQL += Funcoes.SQLDecimal(vlrRendTributavelCompPF) + ","
            SQL += Funcoes.SQLDecimal(vlrCompAnoCalendPF) + ","
            SQL += Funcoes.SQLDecimal(vlrCompAnoAntPF) + ","
            SQL += Funcoes.aspas(tpProcRRA) & ","
            SQL += Funcoes.aspas(nrProcRRA) & ","
            SQL += Funcoes.aspas(codSuspRRA) & ","
            SQL += Funcoes.aspas(natRRA) & ","
            SQL += Funcoes.aspas(qtdMesesRRA) & ","
            SQL += Funcoes.SQLDecimal(vlrDespCustasCJ) + ","
            SQL += Funcoes.SQLDecimal(vlrDespAdvogadosCJ) + ","
            SQL += Funcoes.aspas(tpInscAdvogadoCJ) & ","
            SQL += Funcoes.aspas(nrInscAdvogadoCJ) & ","
            SQL += Funcoes.SQLDecimal(vlrAdvogadoCJ) + ","
            SQL += Funcoes.aspas(nrProcJudDJ) & ","
            SQL += Funcoes.aspas(codSuspJudDJ) & ","
            SQL += Funcoes.aspas(indOrigemRecursosDJ) & ","
            SQL += Funcoes.aspas(cnpjOrigemRecursosJudDJ) & ","
            SQL += Funcoes.SQLDecimal(vlrDepJudicialJudDJ) + ","
            SQL += Funcoes.SQLDecimal(vlrDespCustasJudDJ) + ","
            SQL += Funcoes.SQLDecimal(vlrDespAdvogadosJudDJ) + ","
            SQL += Funcoes.aspas(tpInscAdvogadoProcJudDJ) & ","
            SQL += Funcoes.aspas(nrInscAdvogadoJudDJ) & ","
            SQL += Funcoes.SQLDecimal(vlrAdvogadoJudDJ) + ","
            SQL += Funcoes.aspas(nrProcJudPJ) & ","
            SQL += Funcoes.aspas(codSuspPJ) & ","
            SQL += Funcoes.aspas(indOrigemRecursosPJ) & ","
            SQL += Funcoes.aspas(cnpjOrigemRecursosPJ) & ","
            SQL += Funcoes.SQLDecimal(vlrDespCustasPJ) + ","
            SQL += Funcoes.SQLDecimal(vlrDespAdvogadosPJ) + ","
            SQL += Funcoes.aspas(tpInscAdvogadoPJ) & ","
            SQL += Funcoes.aspas(nrInscAdvogadoPJ) & ","
            SQL += Funcoes.SQLDecimal(vlrAdvogadoPJ) + ","
            SQL += Funcoes.aspas(XMLEvt) & ","
            SQL += Funcoes.aspas(NumDocNFS) & ")"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' After Commit the transaction's Connection becomes Nothing, which is what the Finally
            ' block checks to skip the rollback.
            objTran.Commit()

            ' Success is reported only as True; every failure throws instead of returning False.
            Return True

        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' This check is reached only if Commit did not run, so it undoes the delete when the
            ' insert or anything before the commit failed.
            If objTran IsNot Nothing AndAlso objTran.Connection IsNot Nothing Then
                objTran.Rollback()
            End If
            ' Detaches the finished transaction so later methods that reuse cmd run without it.
            cmd.Transaction = Nothing
            If DB.State = System.Data.ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Builds the evtPgtosDivs XML from the current fields and leaves the text in XMLEvt. The
    ''' document is written to a temporary file named after ID in the working directory, read back,
    ''' and then deleted.
    ''' </summary>
    Function GeraR2070XML()
        Try
            ' Set up front; the function otherwise only throws, so a normal return always yields
            ' True.
            GeraR2070XML = True

            ' A relative path, so the file lands in the current working directory. An existing
            ' file with the same name is overwritten, and ID must be usable as a file name.
            Dim Arquivo As New System.Xml.XmlTextWriter(ID + ".xml", Nothing)

            Arquivo.WriteStartDocument()
            Arquivo.WriteStartElement("Reinf")
            Arquivo.WriteStartElement("evtPgtosDivs")
            Arquivo.WriteElementString("Id", ID)

            Arquivo.WriteStartElement("ideEvento")
            Arquivo.WriteElementString("indRetif", indRetif)
            Arquivo.WriteElementString("nrRecibo", nrRecibo)
            Arquivo.WriteElementString("perApur", perApur)
            Arquivo.WriteElementString("tpAmb", tpAmb)
            Arquivo.WriteElementString("procEmi", procEmi)
            Arquivo.WriteElementString("verProc", verProc)
            Arquivo.WriteEndElement()

            Arquivo.WriteStartElement("ideContri")
            Arquivo.WriteElementString("tpInsc", tpInsc)
            ' Only the first eight characters of nrInsc are written; for example, a 14-character
            ' value keeps characters 1 to 8, and a shorter one is written whole.
            Arquivo.WriteElementString("nrInsc", Mid(nrInsc, 1, 8))
            Arquivo.WriteEndElement()

            Arquivo.WriteStartElement("ideBenef")
            Arquivo.WriteElementString("codPgto", codPgto)
            Arquivo.WriteElementString("tpInscBenef", tpInscBenef)
            Arquivo.WriteElementString("nrInscBenef", nrInscBenef)
            Arquivo.WriteElementString("nmRazaoBenef", nmRazaoBenef)

            ' infoResidExt is not closed after infoEnder, so infoFiscal, infoMolestia and infoPgto
            ' are written as its children.
            Arquivo.WriteStartElement("infoResidExt")
            Arquivo.WriteStartElement("infoEnder")
            Arquivo.WriteElementString("paisResid", PaisResid)
            Arquivo.WriteElementString("dscLograd", dscLograd)
            Arquivo.WriteElementString("nrLograd", nrLograd)
            Arquivo.WriteElementString("complem", complem)
            Arquivo.WriteElementString("bairro", bairro)
            Arquivo.WriteElementString("cidade", cidade)
            Arquivo.WriteElementString("codPostal", codPostal)
            Arquivo.WriteEndElement()

            Arquivo.WriteStartElement("infoFiscal")
            Arquivo.WriteElementString("indNIF", indNIF)
            Arquivo.WriteElementString("nifBenef", nifBenef)
            Arquivo.WriteElementString("relFontePagad", relFontePagad)
            Arquivo.WriteEndElement()

            Arquivo.WriteStartElement("infoMolestia")
            Arquivo.WriteElementString("dtLaudo", dtLaudo)
            Arquivo.WriteEndElement()

            ' infoPgto and ideEstab stay open, so the payment block chosen below is nested inside
            ' ideEstab.
            Arquivo.WriteStartElement("infoPgto")
            Arquivo.WriteStartElement("ideEstab")
            Arquivo.WriteElementString("tpInsc", tpInscEstab)
            Arquivo.WriteElementString("nrInsc", nrInscEstab)

            ' Any CodPagtoClass other than "Remessa Exterior", including "", takes the pgtoResidBR
            ' path.
            If CodPagtoClass <> "Remessa Exterior" Then
                Arquivo.WriteStartElement("pgtoResidBR")
                ' Only the exact string "2" selects pgtoPF; "" or any other value writes pgtoPJ.
                If tpInscBenef = "2" Then
                    Arquivo.WriteStartElement("pgtoPF")
                    Arquivo.WriteElementString("dtPgto", dtPgtoPF)
                    Arquivo.WriteElementString("indSuspExig", indSuspExigPF)
                    Arquivo.WriteElementString("indDecTerceiro", indDecTerceiroPF)
                    Arquivo.WriteElementString("vlrRendTributavel", vlrRendTributavelPF)
                    Arquivo.WriteElementString("vlrIRRF", vlrIRFPF)
                    Arquivo.WriteStartElement("detDeducao")
                    Arquivo.WriteElementString("indTpDeducao", indTpDeducaoPF)
                    Arquivo.WriteElementString("vlrDeducao", vlrDeducaoPF)
                    Arquivo.WriteEndElement()

                    Arquivo.WriteStartElement("rendIsento")
                    Arquivo.WriteElementString("tpIsencao", tpIsencaoPF)
                    Arquivo.WriteElementString("vlrIsento", vlrIsentoPF)
                    Arquivo.WriteElementString("descRendimento", descRendimentoPF)
                    Arquivo.WriteEndElement()

                    Arquivo.WriteStartElement("detCompet")
                    Arquivo.WriteElementString("indPerReferencia", indPerReferenciaPF)
                    Arquivo.WriteElementString("perRefPagto", perRefPagtoPF)
                    Arquivo.WriteElementString("vlrRendTributavel", vlrRendTributavelCompPF)
                    Arquivo.WriteEndElement()

                    Arquivo.WriteStartElement("compJud")
                    Arquivo.WriteElementString("vlrCompAnoCalend", vlrCompAnoCalendPF)
                    Arquivo.WriteElementString("vlrCompAnoAnt", vlrCompAnoAntPF)
                    Arquivo.WriteEndElement()

                    ' infoRRA is nested in pgtoPF after compJud and before infoProcJud, and
                    ' appears only for this exact payment code.
                    If codPgto = "1889" Then
                        Arquivo.WriteStartElement("infoRRA")
                        Arquivo.WriteElementString("tpProcRRA", tpProcRRA)
                        Arquivo.WriteElementString("nrProcRRA", nrProcRRA)
                        Arquivo.WriteElementString("codSusp", codSuspRRA)
                        Arquivo.WriteElementString("natRRA", natRRA)
                        Arquivo.WriteElementString("qtdMesesRRA", qtdMesesRRA)

                        Arquivo.WriteStartElement("despProcJud")
                        Arquivo.WriteElementString("vlrDespCustas", vlrDespCustasCJ)
                        Arquivo.WriteElementString("vlrDespAdvogados", vlrDespAdvogadosCJ)

                        Arquivo.WriteStartElement("ideAdvogado")
                        Arquivo.WriteElementString("tpInscAdvogado", tpInscAdvogadoCJ)
                        Arquivo.WriteElementString("nrInscAdvogado", nrInscAdvogadoCJ)
                        Arquivo.WriteElementString("vlrAdvogado", vlrAdvogadoCJ)
                        Arquivo.WriteEndElement()

                        Arquivo.WriteEndElement()
                        Arquivo.WriteEndElement()
                    End If

                    ' This infoProcJud uses the DJ fields; pgtoPJ writes its own infoProcJud from
                    ' the PJ fields.
                    Arquivo.WriteStartElement("infoProcJud")
                    Arquivo.WriteElementString("nrProcJud", nrProcJudDJ)
                    Arquivo.WriteElementString("codSusp", codSuspJudDJ)
                    Arquivo.WriteElementString("indOrigemRecursos", indOrigemRecursosDJ)

                    Arquivo.WriteStartElement("despProcJud")
                    Arquivo.WriteElementString("vlrDespCustas", vlrDespCustasJudDJ)
                    Arquivo.WriteElementString("vlrDespAdvogados", vlrDespAdvogadosJudDJ)

                    Arquivo.WriteStartElement("ideAdvogado")
                    Arquivo.WriteElementString("tpInscAdvogado", tpInscAdvogadoProcJudDJ)
                    Arquivo.WriteElementString("nrInscAdvogado", nrInscAdvogadoJudDJ)
                    Arquivo.WriteElementString("vlrAdvogado", vlrAdvogadoJudDJ)
                    Arquivo.WriteEndElement()
                    Arquivo.WriteEndElement()

                    Arquivo.WriteStartElement("origemRecursos")
                    Arquivo.WriteElementString("cnpjOrigemRecursos", cnpjOrigemRecursosJudDJ)
                    Arquivo.WriteEndElement()
                    Arquivo.WriteEndElement()

                    Arquivo.WriteStartElement("depJudicial")
                    Arquivo.WriteElementString("vlrDepJudicial", vlrDepJudicialJudDJ)
                    Arquivo.WriteEndElement()

                    ' Closes pgtoPF. pgtoResidBR is still open on this path and is closed by the
                    ' first end call after the If.
                    Arquivo.WriteEndElement()

                Else
                    ' The pgtoPJ path has no depJudicial block and closes pgtoResidBR itself at
                    ' its last end call.
                    Arquivo.WriteStartElement("pgtoPJ")
                    Arquivo.WriteElementString("dtPagto", dtPagtoPJ)
                    Arquivo.WriteElementString("vlrRendTributavel", vlrRendTributavelPJ)
                    Arquivo.WriteElementString("vlrRet", vlrRetPJ)

                    Arquivo.WriteStartElement("infoProcJud")
                    Arquivo.WriteElementString("nrProcJud", nrProcJudPJ)
                    Arquivo.WriteElementString("codSusp", codSuspPJ)
                    Arquivo.WriteElementString("indOrigemRecursos", indOrigemRecursosPJ)

                    Arquivo.WriteStartElement("despProcJud")
                    Arquivo.WriteElementString("vlrDespCustas", vlrDespCustasPJ)
                    Arquivo.WriteElementString("vlrDespAdvogados", vlrDespAdvogadosPJ)

                    Arquivo.WriteStartElement("ideAdvogado")
                    Arquivo.WriteElementString("tpInscAdvogado", tpInscAdvogadoPJ)
                    Arquivo.WriteElementString("nrInscAdvogado", nrInscAdvogadoPJ)
                    Arquivo.WriteElementString("vlrAdvogado", vlrAdvogadoPJ)
                    Arquivo.WriteEndElement()
                    Arquivo.WriteEndElement()

                    Arquivo.WriteStartElement("origemRecursos")
                    Arquivo.WriteElementString("cnpjOrigemRecursos", cnpjOrigemRecursosPJ)
                    Arquivo.WriteEndElement()
                    Arquivo.WriteEndElement()

                    Arquivo.WriteEndElement()
                    ' Closes pgtoResidBR, so after this branch the open depth matches the
                    ' pgtoResidExt path.
                    Arquivo.WriteEndElement()
                End If
            Else
                ' pgtoResidExt sits directly under ideEstab, with no pgtoResidBR wrapper.
                Arquivo.WriteStartElement("pgtoResidExt")
                Arquivo.WriteElementString("dtPagto", dtPagtoExt)
                Arquivo.WriteElementString("tpRendimento", tpRendimentoExt)
                Arquivo.WriteElementString("formaTributacao", formaTributacaoExt)
                Arquivo.WriteElementString("vlrPgto", vlrPgtoExt)
                Arquivo.WriteElementString("vlrRet", vlrRetExt)
                Arquivo.WriteEndElement()

            End If
            ' The six end calls unwind ideEstab, infoPgto, infoResidExt, ideBenef, evtPgtosDivs
            ' and Reinf on the pgtoPJ and pgtoResidExt paths. On the pgtoPF path they start one
            ' level deeper, at pgtoResidBR, and Close ends the Reinf element left open.
            Arquivo.WriteEndElement()

            Arquivo.WriteEndElement()
            Arquivo.WriteEndElement()

            Arquivo.WriteEndElement()

            Arquivo.WriteEndElement()
            Arquivo.WriteEndElement()
            ' Close finishes any open elements and releases the file so it can be read and deleted
            ' below.
            Arquivo.Close()

            ' The file is read back after Close, so XMLEvt receives the complete document,
            ' including its XML declaration.
            Dim ArquivoLeitor As New StreamReader(ID + ".xml")
            XMLEvt = ArquivoLeitor.ReadToEnd()
            ArquivoLeitor.Close()

            ' The temporary file is removed once its text is held in XMLEvt.
            File.Delete(ID + ".xml")

        Catch ex As Exception
            ' Any writer or file error is rewrapped with the same "Mensagem:" prefix used
            ' elsewhere.
            Throw New Exception("Mensagem: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns False when MensagemErro holds any text after the check, including text left from an
    ''' earlier call; otherwise returns the True set at the start.
    ''' </summary>
    Function ValidaConteudo()
        ValidaConteudo = True

        ' Example: indRetif "2" with nrRecibo "" appends the message and the result is False.
        ' indRetif "1" passes this check whatever nrRecibo holds.
        If indRetif = "2" And nrRecibo.Length = 0 Then
            MensagemErro = "O preenchimento do número do recibo é obrigatório em casos de arquivo de retificação." + vbNewLine
        End If

        ' Tests the accumulated message rather than the check above, so any message set beforehand
        ' also makes validation fail.
        If MensagemErro.Length > 0 Then
            Return False
        End If
    End Function

    ''' <summary>
    ''' Fills the beneficiary name and address fields from the Participante row whose cnpjcpf equals
    ''' nrInscBenef. If no row matches, those fields keep their current values.
    ''' </summary>
    Sub BuscaDadosParticipante()
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = System.Data.ConnectionState.Closed Then
                DB.Open()
            End If

            cmd.Connection = DB

            ' PaisResid is not part of this lookup and is left unchanged.
            SQL = "select top 1 razaosocial, CEP, endereco, Nro, Complemento, bairro, Cidade from Participante"
            SQL += " where cnpjcpf = " & Funcoes.aspas(nrInscBenef)
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader()
            ' TOP 1 limits the loop to a single row.
            Do While RS.Read()
                ' ToString.Trim turns null columns into "" and strips padding, so the saved values
                ' carry no trailing blanks.
                nmRazaoBenef = RS("razaosocial").ToString.Trim
                codPostal = RS("CEP").ToString.Trim
                dscLograd = RS("endereco").ToString.Trim
                nrLograd = RS("Nro").ToString.Trim
                complem = RS("Complemento").ToString.Trim
                bairro = RS("bairro").ToString.Trim
                cidade = RS("Cidade").ToString.Trim
            Loop

        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = System.Data.ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Exports the R2070 rows whose NumDocNFS values are selected in the first grid, filtered by
    ''' the given year, month and CaixaEntrada. The result is shown in dtgRelatorios and passed to
    ''' the spreadsheet export.
    ''' </summary>
    Sub ExportaExcel(ByRef datagridview As DataGridView, dtgRelatorios As DataGridView, ano As String, mes As String)
        Try

            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = System.Data.ConnectionState.Closed Then
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "select"
            SQL += " CaixaEntrada,"
            SQL += " ID,"
            SQL += " Ano,"
            SQL += " Mes,"
            ' indRetif values other than 1 and 2 get a null label from the CASE.
            SQL += " 'Tipo de arquivo' = case indRetif "
            SQL += " when 1 then '1 - Arquivo original'"
            SQL += " when 2 then '2 - Arquivo de retificação'"
            SQL += " end,"
            SQL += " NrRecibo as 'Número do Recibo',"
            SQL += " perApur as 'Mês/ano das informações',"
            SQL += " codPgto as 'Código de Pagamento',"
            SQL += " nrInscBenef as 'Número de inscrição do beneficiário',"
            SQL += " nmRazaoBenef as 'Razão social do beneficiário',"
            SQL += " NumDocNFS as 'Número de Documento Ref.',"
            ' A 14-character nrInscBenef takes the PJ amount columns; any other length takes the
            ' PF columns.
            SQL += " 'Valor da Renda Tributável' =  case LEN(nrInscBenef)"
            SQL += " when 14 then vlrRendTributavelPJ"
            SQL += " else	vlrRendTributavelPF"
            SQL += " end,"
            SQL += " 'Valor retido' =  case LEN(nrInscBenef)"
            SQL += " when 14 then vlrRetPJ"
            SQL += " else	vlrIRFPF"
            SQL += " end"
            SQL += " from R2070REINF"

            ' Built as a comma-separated list of aspas-wrapped document numbers for the IN clause
            ' below.
            Dim notas As String = ""

            ' Every selected row must have a NumDocNFS cell; rows are taken in SelectedRows order,
            ' which does not affect the IN result.
            For i = 0 To datagridview.SelectedRows.Count - 1

                notas += Funcoes.aspas(CStr(datagridview.SelectedRows(i).Cells("NumDocNFS").Value)) & ","

            Next

            ' Removes the trailing comma. With no selected rows the string is empty, Substring
            ' fails, and the error surfaces as a "Mensagem:" exception before any query runs.
            notas = notas.Substring(0, notas.Length - 1)

            ' Filters by the ano and mes parameters, not by this class's Ano and Mes fields.
            SQL += " where Ano = " & Funcoes.aspas(ano)
            SQL += " and Mes = " & Funcoes.aspas(mes)
            SQL += " and CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            ' Only rows whose document number is in the selected list are exported; rows with the
            ' same number under another codPgto are included as well.
            SQL += " and NumDocNFS in (" + notas + ")"

            cmd.CommandText = SQL

            Dim dsRelatorio As New DataSet
            Dim dtAdapter As New OleDb.OleDbDataAdapter

            dtAdapter.SelectCommand = cmd

            ' Fill copies the result into memory, so the grid keeps its rows after the Finally
            ' block closes the connection.
            dtAdapter.Fill(dsRelatorio, "Relatorio")

            ' The results grid must be bound before the export call, which reads its rows from
            ' that grid.
            dtgRelatorios.DataSource = dsRelatorio.Tables("Relatorio")

            Funcoes.ExportToExcel(dtgRelatorios, "", True, False)

        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = System.Data.ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

End Class
