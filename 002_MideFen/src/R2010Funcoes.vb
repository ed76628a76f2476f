' Stores REINF R2010 and R2020 records in the centralizer database and turns them into XML event
' files. Each record is a header row per provider and period, plus its note items. Callers fill
' the public String fields, then call a lookup (BuscaRegistroIDR2010 or BuscaRegistroIDR2020) that
' loads the header into those fields and the items into DataSetItens, or call a save method that
' replaces rows by delete-then-insert from the fields or from a DataGridView. GeraR2010XML and
' GeraR2020XML read the same fields and DataSetItens, write the event file, pass it to
' TORROREXReinfPrincipalFuncoes and load the file back into XMLEvt, which SalvaR2010 and
' SalvaR2020 persist. Every database method shares one connection and command: it opens the
' connection if closed, closes it in Finally, and rethrows errors as a plain Exception with a
' prefixed message.
Imports System.Data.OleDb
Imports RalvaNia.TORROREXMonitorFuncoes
Imports System.Xml
Imports System.Windows.Forms
Imports TORROREXCripto.TORROREXCripto

''' <summary>
''' Methods communicate through the instance fields rather than through parameters. A lookup
''' overwrites the values that the save and XML methods later read, and DataSetItens must already
''' hold the items when an XML build runs.
''' </summary>
Public Class R2010Funcoes

  ''' <summary>
  ''' Helper instance behind every literal placed into SQL here (aspas, SQLDate, SQLDecimal) and
  ''' behind MyVal when amounts are formatted into the XML.
  ''' </summary>
  Dim Funcoes As New TORROREXMonitorFuncoes
  ''' <summary>
  ''' Assigned to DB before each open by every database method in this class.
  ''' </summary>
  Public ConnectionStringCENTRALIZADOR As String = ""
  ''' <summary>
  ''' Only forwarded to TORROREXReinfPrincipalFuncoes by the two XML builders; no query in this
  ''' class runs against it.
  ''' </summary>
  Public ConnectionStringMYGASGER As String = ""
  ''' <summary>
  ''' Only its first seven characters take part in matching. Each filter compares
  ''' SUBSTRING(CaixaEntrada,0,8) with Mid(CaixaEntrada, 1, 7), and in SQL Server a start of 0 with
  ''' length 8 yields characters 1 to 7, so a 10-character value matches every row sharing its first
  ''' 7. Inserts store the full value.
  ''' </summary>
  Public CaixaEntrada As String = ""
  ''' <summary>
  ''' One connection, command and reader are reused by every method. Each method sets the connection
  ''' string, opens only when closed and closes in Finally, so calls on one instance must not
  ''' overlap.
  ''' </summary>
  Dim DB As New OleDbConnection
  Dim cmd As New OleDbCommand
  ''' <summary>
  ''' Set only inside SalvaR2010 and SalvaR2020, and reset to Nothing in their Finally blocks.
  ''' </summary>
  Dim objTran As OleDbTransaction
  Public DataSet As New DataSet
  Dim dtAdapter As New OleDbDataAdapter
  Dim RS As OleDbDataReader
  ''' <summary>
  ''' Holds the last statement built; every method overwrites it before executing, so its value
  ''' after a call reflects only the final statement run.
  ''' </summary>
  Public SQL As String = ""
  ''' <summary>
  ''' These two are used only by ImprimeRelGeral, joined as code - name in the report's CNPJ
  ''' formula.
  ''' </summary>
  Public MySettingsNomeCentralizador As String = ""
  Public MySettingsCentralizador As String = ""

  ''' <summary>
  ''' T selects the R2010 tables in ImprimeRelGeral and makes indCPRB mandatory in ValidaConteudo;
  ''' any other value takes the R2020 side of ImprimeRelGeral.
  ''' </summary>
  Public TipoServico As String = ""

  ''' <summary>
  ''' Header fields, loaded by the lookups and read by the header saves and the XML builders.
  ''' Amounts are kept as text and converted with SQLDecimal for SQL and MyVal for XML. perApur is a
  ''' date string passed through SQLDate when saved and CDate when written.
  ''' </summary>
  Public ID As String = ""
  Public Ano As String = ""
  Public Mes As String = ""
  Public indRetif As String = ""
  Public nrRecibo As String = ""
  Public perApur As String = ""
  Public tpInsc As String = ""
  Public nrInsc As String = ""
  Public tpInscEstab As String = ""
  Public nrInscEstab As String = ""
  Public tpInscTomador As String = ""
  Public nrInscTomador As String = ""
  Public indObra As String = ""
  Public cnpjPrestador As String = ""
  Public RazaoSocial As String = ""
  Public vlrTotalBruto As String = ""
  Public vlrTotalBaseRet As String = ""
  Public vlrTotalRetPrinc As String = ""
  Public vlrTotalRetAdic As String = ""
  Public vlrTotalNRetPrinc As String = ""
  Public vlrTotalNRetAdic As String = ""
  Public codAnaCont As String = ""
  Public indCPRB As String = ""

  ''' <summary>
  ''' Single-note item fields, used by SalvaR2010Itens and SalvaR2020Itens and filled from the
  ''' header row by BuscaRegistroIDR2020; the XML builders take item values from DataSetItens
  ''' instead.
  ''' </summary>
  Public serie As String = ""
  Public numDocto As String = ""
  Public dtEmissaoNF As String = ""
  Public vlrBruto As String = ""
  Public obs As String = ""
  Public tpServico As String = ""
  Public codAtivEcon As String = ""
  Public vlrMatEquip As String = ""
  Public vlrDedAlim As String = ""
  Public vlrDedTrans As String = ""
  Public vlrBaseRet As String = ""
  Public vlrRetencao As String = ""
  Public vlrRetSub As String = ""
  Public vlrNRetPrinc As String = ""
  Public vlrServicos15 As String = ""
  Public vlrServicos20 As String = ""
  Public vlrServicos25 As String = ""
  Public vlrAdicional As String = ""
  Public vlrNRetAdic As String = ""
  Public tpProcRetPrinc As String = ""
  Public nrProcRetPrinc As String = ""
  Public codSuspPrinc As String = ""
  Public valorPrinc As String = ""
  Public tpProcRetAdic As String = ""
  Public nrProcRetAdic As String = ""
  Public codSuspAdic As String = ""
  Public valorAdic As String = ""

  Public Usuario As String = ""
  ''' <summary>
  ''' Event XML text, loaded by BuscaXMLR2010 and the lookups and replaced by the XML builders with
  ''' the file contents; the header saves store it as is.
  ''' </summary>
  Public XMLEvt As String = ""

  ''' <summary>
  ''' The lookups fill an Itens table here. DataAdapter.Fill adds to rows already present and
  ''' nothing in this class clears the table, so running a lookup twice on one instance accumulates
  ''' items.
  ''' </summary>
  Public DataSetItens As New DataSet

  ''' <summary>
  ''' Set by ValidaConteudo and never cleared anywhere in this class.
  ''' </summary>
  Public MensagemErro As String = ""
  Public Origem As String = ""
  Public Evento As String = ""
  Public Justificativa As String = ""

  'Salvando
  Public Sub BuscaXMLR2010()

    ' Loads the stored XML of the R2010 header matching Mes, Ano and ID into XMLEvt. Unlike the
    ' other lookups it does not filter on the CaixaEntrada group. With no matching row XMLEvt
    ' keeps its previous text, and Exit Sub still runs Finally, so the connection is closed on
    ' this path too.
    Try

      DB.ConnectionString = ConnectionStringCENTRALIZADOR
      If DB.State = ConnectionState.Closed Then DB.Open()
      cmd.Connection = DB

      'Nota
      SQL = "select top 1 XMLEvt FROM R2010REINF "
      SQL += " where Mes = " & Funcoes.aspas(Mes)
      SQL += " and Ano = " & Funcoes.aspas(Ano)
      SQL += " and ID = " & Funcoes.aspas(ID)

      cmd.CommandText = SQL
      RS = cmd.ExecuteReader
      While RS.Read
        XMLEvt = RS("XMLEvt")
      End While
      Exit Sub

    Catch ex As OleDbException
      Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
    Catch ex As Exception
      Throw New Exception("Mensagem: " & ex.Message)
    Finally
      If DB.State = ConnectionState.Open Then DB.Close()
    End Try

  End Sub

  ''' <summary>
  ''' Loads an R2020 header by ID within the CaixaEntrada group into the fields, then its items into
  ''' DataSetItens. Each matching row overwrites the fields, so the last row read wins. With no
  ''' match the fields keep their earlier values and the item query runs with them. Most columns are
  ''' assigned without ToString, so they must be non-NULL: a DBNull cannot be converted to String
  ''' and aborts the lookup.
  ''' </summary>
  Public Sub BuscaRegistroIDR2020()

    Try

      DB.ConnectionString = ConnectionStringCENTRALIZADOR
      If DB.State = ConnectionState.Closed Then DB.Open()
      cmd.Connection = DB

      'Nota
      SQL = "select * FROM R2020REINF"
      SQL += " where ID = " & Funcoes.aspas(ID)
      SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
      SQL += " order by ID desc "
      cmd.CommandText = SQL
      RS = cmd.ExecuteReader
      While RS.Read
        ID = RS("ID")
        indRetif = (RS("indRetif"))
        nrRecibo = (RS("nrRecibo"))
        perApur = (RS("perApur"))
        tpInsc = (RS("tpInsc"))
        nrInsc = (RS("nrInsc"))
        ' The R2020 table keeps the establishment under *Prest column names. They land in the
        ' shared tpInscEstab and nrInscEstab fields, which SalvaR2020 writes back to the same
        ' columns and GeraR2020XML emits as tpInscEstabPrest and nrInscEstabPrest.
        tpInscEstab = (RS("tpInscEstabPrest"))
        nrInscEstab = (RS("nrInscEstabPrest"))
        tpInscTomador = (RS("tpInscTomador"))
        nrInscTomador = (RS("nrInscTomador"))
        indObra = (RS("indObra"))
        cnpjPrestador = (RS("cnpjPrestador"))
        vlrTotalBruto = (RS("vlrTotalBruto"))
        vlrTotalBaseRet = (RS("vlrTotalBaseRet"))
        vlrTotalRetPrinc = (RS("vlrTotalRetPrinc"))
        vlrTotalRetAdic = (RS("vlrTotalRetAdic"))
        vlrTotalNRetPrinc = (RS("vlrTotalNRetPrinc"))
        vlrTotalNRetAdic = (RS("vlrTotalNRetAdic"))
        indCPRB = (RS("indCPRB"))

        serie = (RS("serie"))
        numDocto = (RS("numDocto"))
        dtEmissaoNF = (RS("dtEmissaoNF"))
        vlrBruto = (RS("vlrBruto"))
        obs = (RS("obs"))
        tpServico = (RS("tpServico"))
        vlrBaseRet = (RS("vlrBaseRet"))
        vlrRetencao = (RS("vlrRetencao"))
        vlrRetSub = (RS("vlrRetSub"))
        vlrNRetPrinc = (RS("vlrNRetPrinc"))
        vlrServicos15 = (RS("vlrServicos15"))
        vlrServicos20 = (RS("vlrServicos20"))
        vlrServicos25 = (RS("vlrServicos25"))
        vlrAdicional = (RS("vlrAdicional"))
        vlrNRetAdic = (RS("vlrNRetAdic"))
        tpProcRetPrinc = (RS("tpProcRetPrinc"))
        nrProcRetPrinc = (RS("nrProcRetPrinc"))
        codSuspPrinc = (RS("codSuspPrinc"))
        valorPrinc = (RS("valorPrinc"))
        tpProcRetAdic = (RS("tpProcRetAdic"))
        nrProcRetAdic = (RS("nrProcRetAdic"))
        codSuspAdic = (RS("codSuspAdic"))
        valorAdic = (RS("valorAdic"))
        XMLEvt = RS("XMLEvt").ToString
        ' Ano and Mes are replaced from the stored row, so the item query below filters on the
        ' header's period rather than the one the caller set.
        Ano = RS("Ano").ToString
        Mes = RS("Mes").ToString
      End While
      ' The reader has to be closed before the same command feeds the adapter, because the
      ' connection allows only one open reader at a time.
      RS.Close()

      'Itens
      SQL = "select "
      SQL += "CaixaEntrada, "
      SQL += "c.Nome, "
      SQL += "ID,  "
      SQL += "serie, "
      SQL += "numDocto, "
      SQL += "dtEmissaoNF, "
      SQL += "vlrBruto, "
      SQL += "b.obs, "
      SQL += "tpServico, "
      SQL += "vlrBaseRet, "
      SQL += "vlrRetSub, " 'Este está fora na Receita (não Existe) Vamos ver o que fazer com ele (Pode acumular com o Principal)
      SQL += "vlrRetencao, "
      SQL += "vlrNRetPrinc, "
      SQL += "vlrServicos15, "
      SQL += "vlrServicos20, "
      SQL += "vlrServicos25, "
      SQL += "vlrAdicional, "
      SQL += "vlrNRetAdic "
      ' The join to TORROREXCaixaEntrada supplies Nome for each item. NOLOCK lets the read proceed
      ' without waiting on locks held by concurrent writers.
      SQL += " from R2020REINFItens b with (NOLOCK), TORROREXCaixaEntrada c with (NOLOCK) "
      SQL += " where ID = " & Funcoes.aspas(ID)
      SQL += " and b.CaixaEntrada = c.Identificacao"
      SQL += " and Ano = " & Funcoes.aspas(Ano)
      SQL += " and Mes = " & Funcoes.aspas(Mes)
      SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
      SQL += " order by ID desc "
      cmd.CommandText = SQL
      Dim dtAdapter As New OleDbDataAdapter()
      dtAdapter.SelectCommand = cmd
      dtAdapter.Fill(DataSetItens, "Itens")


    Catch ex As OleDbException
      Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
    Catch ex As Exception
      Throw New Exception("Mensagem: " & ex.Message)
    Finally
      If DB.State = ConnectionState.Open Then DB.Close()
    End Try

  End Sub

  ''' <summary>
  ''' Looks up the R2010 header first by ID, CaixaEntrada group and cnpjPrestador. When that returns
  ''' nothing, it retries by provider, group, Mes and Ano, ignoring ID, so a blank or stale ID still
  ''' finds the provider's record for the period. Columns are read with ToString, so NULLs become
  ''' empty strings. The items for the ID, Ano and Mes left in the fields are then appended to
  ''' DataSetItens.
  ''' </summary>
  Public Sub BuscaRegistroIDR2010()

    Try

      DB.ConnectionString = ConnectionStringCENTRALIZADOR
      If DB.State = ConnectionState.Closed Then DB.Open()
      cmd.Connection = DB

      'Nota
      SQL = "select * FROM R2010REINF"
      SQL += " where ID = " & Funcoes.aspas(ID)
      SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
      SQL += " and cnpjPrestador = " & Funcoes.aspas(cnpjPrestador)
      SQL += " order by ID desc "
      cmd.CommandText = SQL
      RS = cmd.ExecuteReader
      ' HasRows tests the reader without consuming a row. The reader is closed before the command
      ' is rerun because only one reader can be open on the connection.
      If RS.HasRows = False Then
        RS.Close()
        SQL = "select * FROM R2010REINF"
        SQL += " where cnpjPrestador = " & Funcoes.aspas(cnpjPrestador)
        SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
        SQL += " and Mes = " & Funcoes.aspas(Mes)
        SQL += " and Ano = " & Funcoes.aspas(Ano)
        SQL += " order by ID desc "
        cmd.CommandText = SQL
        RS = cmd.ExecuteReader
      End If
      ' Every row overwrites the fields, and with order by ID desc the values left are those of
      ' the lowest ID. Example: the fallback finds IDs 00005 and 00003 for the provider's month,
      ' reads 00005 then 00003, and the fields end up holding 00003.
      While RS.Read
        ID = RS("ID")
        indRetif = (RS("indRetif").ToString)
        nrRecibo = (RS("nrRecibo").ToString)
        perApur = (RS("perApur").ToString)
        tpInsc = (RS("tpInsc").ToString)
        nrInsc = (RS("nrInsc").ToString)
        tpInscEstab = (RS("tpInscEstab").ToString)
        nrInscEstab = (RS("nrInscEstab").ToString)
        indObra = (RS("indObra").ToString)
        cnpjPrestador = (RS("cnpjPrestador").ToString)
        vlrTotalBruto = (RS("vlrTotalBruto").ToString)
        vlrTotalBaseRet = (RS("vlrTotalBaseRet").ToString)
        vlrTotalRetPrinc = (RS("vlrTotalRetPrinc").ToString)
        vlrTotalRetAdic = (RS("vlrTotalRetAdic").ToString)
        vlrTotalNRetPrinc = (RS("vlrTotalNRetPrinc").ToString)
        vlrTotalNRetAdic = (RS("vlrTotalNRetAdic").ToString)
        indCPRB = (RS("indCPRB").ToString)

        tpProcRetPrinc = (RS("tpProcRetPrinc").ToString)
        nrProcRetPrinc = (RS("nrProcRetPrinc").ToString)
        codSuspPrinc = (RS("codSuspPrinc").ToString)
        valorPrinc = (RS("valorPrinc").ToString)
        tpProcRetAdic = (RS("tpProcRetAdic").ToString)
        nrProcRetAdic = (RS("nrProcRetAdic").ToString)
        codSuspAdic = (RS("codSuspAdic").ToString)
        valorAdic = (RS("valorAdic").ToString)
        XMLEvt = RS("XMLEvt").ToString
        Ano = RS("Ano").ToString
        Mes = RS("Mes").ToString

      End While
      RS.Close()

      'Itens
      SQL = "select "
      SQL += "CaixaEntrada, "
      SQL += "c.Nome, "
      SQL += "ID,  "
      SQL += "serie, "
      SQL += "numDocto, "
      SQL += "dtEmissaoNF, "
      SQL += "vlrBruto, "
      SQL += "b.obs, "
      SQL += "tpServico, "
      SQL += "vlrBaseRet, "
      SQL += "vlrRetSub, " 'Este está fora na Receita (não Existe) Vamos ver o que fazer com ele (Pode acumular com o Principal)
      SQL += "vlrRetencao, "
      SQL += "vlrNRetPrinc, "
      SQL += "vlrServicos15, "
      SQL += "vlrServicos20, "
      SQL += "vlrServicos25, "
      SQL += "vlrAdicional, "
      SQL += "vlrNRetAdic "
      ' The implicit inner join drops any item whose CaixaEntrada has no matching Identificacao in
      ' TORROREXCaixaEntrada.
      SQL += " from R2010REINFItens b with (NOLOCK), TORROREXCaixaEntrada c with (NOLOCK) "
      SQL += " where ID = " & Funcoes.aspas(ID)
      SQL += " and b.CaixaEntrada = c.Identificacao"
      SQL += " and Ano = " & Funcoes.aspas(Ano)
      SQL += " and Mes = " & Funcoes.aspas(Mes)
      SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
      SQL += " order by ID desc "
      cmd.CommandText = SQL
      Dim dtAdapter As New OleDbDataAdapter()
      dtAdapter.SelectCommand = cmd
      dtAdapter.Fill(DataSetItens, "Itens")


    Catch ex As OleDbException
      Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
    Catch ex As Exception
      Throw New Exception("Mensagem: " & ex.Message)
    Finally
      If DB.State = ConnectionState.Open Then DB.Close()
    End Try

  End Sub

  ''' <summary>
  ''' Derives the next R2010 ID from the highest stored one. The query takes the last five
  ''' characters of the top ID (IDs sort as text, descending), SQL Server converts them to a number
  ''' when 1 is added, and the result is left-padded with zeros. Example: top ID 00042 gives 42 + 1
  ''' = 43, padded to 00043. An empty table returns no row, so the result stays empty and 00001 is
  ''' returned. A non-numeric tail makes the query fail.
  ''' </summary>
  Public Function BuscaUltimoIDR2010()

    Try
      BuscaUltimoIDR2010 = ""
      DB.ConnectionString = ConnectionStringCENTRALIZADOR
      If DB.State = ConnectionState.Closed Then DB.Open()
      cmd.Connection = DB

      'Nota
      SQL = "select top 1  RIGHT(isnull(ID,''), 5) + 1 as NovoID FROM R2010REINF order by ID desc "

      cmd.CommandText = SQL
      RS = cmd.ExecuteReader
      While RS.Read
        BuscaUltimoIDR2010 = CStr(RS("NovoID").ToString.PadLeft(5, "0"))
      End While
      If BuscaUltimoIDR2010.ToString = "" Then
        BuscaUltimoIDR2010 = "00001"
      End If

    Catch ex As OleDbException
      Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
    Catch ex As Exception
      Throw New Exception("Mensagem: " & ex.Message)
    Finally
      If DB.State = ConnectionState.Open Then DB.Close()
    End Try

  End Function

  ''' <summary>
  ''' Same numbering as BuscaUltimoIDR2020's R2010 counterpart, run against R2020REINF, so each
  ''' table keeps its own sequence and both can hand out 00001.
  ''' </summary>
  Public Function BuscaUltimoIDR2020()

    Try
      BuscaUltimoIDR2020 = ""
      DB.ConnectionString = ConnectionStringCENTRALIZADOR
      If DB.State = ConnectionState.Closed Then DB.Open()
      cmd.Connection = DB

      SQL = "select top 1  RIGHT(isnull(ID,''), 5) + 1 as NovoID FROM R2020REINF order by ID desc "

      cmd.CommandText = SQL
      RS = cmd.ExecuteReader
      While RS.Read
        BuscaUltimoIDR2020 = CStr(RS("NovoID").ToString.PadLeft(5, "0"))
      End While
      If BuscaUltimoIDR2020.ToString = "" Then
        BuscaUltimoIDR2020 = "00001"
      End If

    Catch ex As OleDbException
      Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
    Catch ex As Exception
      Throw New Exception("Mensagem: " & ex.Message)
    Finally
      If DB.State = ConnectionState.Open Then DB.Close()
    End Try

  End Function

  ''' <summary>
  ''' Replaces the R2010 header for the provider, CaixaEntrada group, Ano and Mes. The delete and
  ''' insert run in one transaction, so a failing insert leaves the old row in place. ID is not part
  ''' of the delete key, so saving under a new ID still removes the previous header for that
  ''' provider and period. DataHoraCriacao comes from the server's GETDATE(). The method returns
  ''' True on success and reports failures only by throwing.
  ''' </summary>
  Public Function SalvaR2010()

    Try

      DB.ConnectionString = ConnectionStringCENTRALIZADOR
      If DB.State = ConnectionState.Closed Then DB.Open()
      cmd.Connection = DB
      ' The transaction starts only after the connection is open. The shared command must be
      ' enlisted in it, because OleDb refuses to run a command on a connection with a pending
      ' local transaction unless the command carries that transaction.
      objTran = DB.BeginTransaction()
      cmd.Transaction = objTran

      SQL = "delete R2010REINF "
      SQL += "where SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
      SQL += " and cnpjPrestador = " & Funcoes.aspas(cnpjPrestador)
      SQL += " and Ano = " & Funcoes.aspas(Ano)
      SQL += " and Mes = " & Funcoes.aspas(Mes)
      cmd.CommandText = SQL
      cmd.ExecuteNonQuery()

      SQL = "insert into R2010REINF ("
      SQL += "Ano,"
      SQL += "Mes,"
      SQL += "CaixaEntrada, "
      SQL += "ID, "
      SQL += "indRetif, "
      SQL += "nrRecibo, "
      SQL += "perApur, "
      SQL += "tpInsc, "
      SQL += "nrInsc, "
      SQL += "tpInscEstab, "
      SQL += "nrInscEstab, "
      SQL += "indObra, "
      SQL += "cnpjPrestador, "
      SQL += "vlrTotalBruto, "
      SQL += "vlrTotalBaseRet, "
      SQL += "vlrTotalRetPrinc, "
      SQL += "vlrTotalRetAdic, "
      SQL += "vlrTotalNRetPrinc, "
      SQL += "vlrTotalNRetAdic, "
      SQL += "codAnaCont, "
      SQL += "indCPRB, "
      SQL += "tpProcRetPrinc, "
      SQL += "nrProcRetPrinc, "
      SQL += "codSuspPrinc, "
      SQL += "valorPrinc, "
      SQL += "tpProcRetAdic, "
      SQL += "nrProcRetAdic, "
      SQL += "codSuspAdic, "
      SQL += "valorAdic, "
      SQL += "Usuario,"
      SQL += "DataHoraCriacao,"
      SQL += "XMLEvt"
      SQL += ") values ("

      SQL += Funcoes.aspas(Ano) & ","
      SQL += Funcoes.aspas(Mes) & ","
      SQL += Funcoes.aspas(CaixaEntrada) & ","
      SQL += Funcoes.aspas(ID) & ","
      SQL += Funcoes.aspas(indRetif) & ","
      SQL += Funcoes.aspas(nrRecibo) & ","
      ' perApur is stored through SQLDate as a date type, while the item saves use smalldatetime
      ' for dtEmissaoNF.
      SQL += Funcoes.SQLDate(perApur, "S", "date") & ","
      SQL += Funcoes.aspas(tpInsc) & ","
      SQL += Funcoes.aspas(nrInsc) & ","
      SQL += Funcoes.aspas(tpInscEstab) & ","
      SQL += Funcoes.aspas(nrInscEstab) & ","
      SQL += Funcoes.aspas(indObra) & ","
      SQL += Funcoes.aspas(cnpjPrestador) & ","
      SQL += Funcoes.SQLDecimal(vlrTotalBruto) & ","
      SQL += Funcoes.SQLDecimal(vlrTotalBaseRet) & ","
      SQL += Funcoes.SQLDecimal(vlrTotalRetPrinc) & ","
      SQL += Funcoes.SQLDecimal(vlrTotalRetAdic) & ","
      SQL += Funcoes.SQLDecimal(vlrTotalNRetPrinc) & ","
      SQL += Funcoes.SQLDecimal(vlrTotalNRetAdic) & ","
      SQL += Funcoes.aspas(codAnaCont) & ","
      SQL += Funcoes.aspas(indCPRB) & ","
      SQL += Funcoes.aspas(tpProcRetPrinc) & ","
      SQL += Funcoes.aspas(nrProcRetPrinc) & ","
      SQL += Funcoes.aspas(codSuspPrinc) & ","
      SQL += Funcoes.SQLDecimal(valorPrinc) & ","
      SQL += Funcoes.aspas(tpProcRetAdic) & ","
      SQL += Funcoes.aspas(nrProcRetAdic) & ","
      SQL += Funcoes.aspas(codSuspAdic) & ","
      SQL += Funcoes.SQLDecimal(valorAdic) & ","
      SQL += Funcoes.aspas(Usuario) & ","
      SQL += "GETDATE(),"
      SQL += Funcoes.aspas(XMLEvt) & ")"

      cmd.CommandText = SQL
      cmd.ExecuteNonQuery()

      objTran.Commit()

      Return True

    Catch ex As OleDbException
      Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
    Catch ex As Exception
      Throw New Exception("Mensagem: " & ex.Message)
    Finally
      cmd.Transaction = Nothing
      ' After Commit the transaction no longer reports a connection, so this rollback runs only
      ' when an exception skipped Commit. cmd.Transaction is cleared so later calls on the shared
      ' command do not carry a finished transaction.
      If objTran IsNot Nothing AndAlso objTran.Connection IsNot Nothing Then objTran.Rollback()
      objTran = Nothing
      If DB.State = ConnectionState.Open Then DB.Close()
    End Try

  End Function

  ''' <summary>
  ''' Same delete-then-insert in one transaction as SalvaR2010, run against R2020REINF. The header
  ''' row here also stores the tomador fields and one note's item values, serie through vlrNRetAdic.
  ''' </summary>
  Public Function SalvaR2020()

    Try

      DB.ConnectionString = ConnectionStringCENTRALIZADOR
      If DB.State = ConnectionState.Closed Then DB.Open()
      cmd.Connection = DB
      objTran = DB.BeginTransaction()
      cmd.Transaction = objTran

      SQL = "delete R2020REINF "
      SQL += " where SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
      SQL += " and cnpjPrestador = " & Funcoes.aspas(cnpjPrestador)
      SQL += " and Ano = " & Funcoes.aspas(Ano)
      SQL += " and Mes = " & Funcoes.aspas(Mes)
      cmd.CommandText = SQL
      cmd.ExecuteNonQuery()

      SQL = "insert into R2020REINF ("
      SQL += "Ano,"
      SQL += "Mes,"
      SQL += "CaixaEntrada, "
      SQL += "ID, "
      SQL += "indRetif, "
      SQL += "nrRecibo, "
      SQL += "perApur, "
      SQL += "tpInsc, "
      SQL += "nrInsc, "
      SQL += "tpInscEstabPrest, "
      SQL += "nrInscEstabPrest, "
      SQL += "tpInscTomador,"
      SQL += "nrInscTomador,"
      SQL += "indObra, "
      SQL += "cnpjPrestador, "
      SQL += "vlrTotalBruto, "
      SQL += "vlrTotalBaseRet, "
      SQL += "vlrTotalRetPrinc, "
      SQL += "vlrTotalRetAdic, "
      SQL += "vlrTotalNRetPrinc, "
      SQL += "vlrTotalNRetAdic, "
      SQL += "indCPRB, "

      SQL += "serie, "
      SQL += "numDocto, "
      SQL += "dtEmissaoNF, "
      SQL += "vlrBruto, "
      SQL += "obs, "
      SQL += "tpServico, "
      SQL += "vlrBaseRet, "
      SQL += "vlrRetencao, "
      SQL += "vlrRetSub, "
      SQL += "vlrNRetPrinc, "
      SQL += "vlrServicos15, "
      SQL += "vlrServicos20, "
      SQL += "vlrServicos25, "
      SQL += "vlrAdicional, "
      SQL += "vlrNRetAdic, "

      SQL += "tpProcRetPrinc, "
      SQL += "nrProcRetPrinc, "
      SQL += "codSuspPrinc, "
      SQL += "valorPrinc, "
      SQL += "tpProcRetAdic, "
      SQL += "nrProcRetAdic, "
      SQL += "codSuspAdic, "
      SQL += "valorAdic, "
      SQL += "Usuario,"
      SQL += "DataHoraCriacao,"
      SQL += "XMLEvt"
      SQL += ") values ("

      SQL += Funcoes.aspas(Ano) & ","
      SQL += Funcoes.aspas(Mes) & ","
      SQL += Funcoes.aspas(CaixaEntrada) & ","
      SQL += Funcoes.aspas(ID) & ","
      SQL += Funcoes.aspas(indRetif) & ","
      SQL += Funcoes.aspas(nrRecibo) & ","
      SQL += Funcoes.SQLDate(perApur, "S", "date") & ","
      SQL += Funcoes.aspas(tpInsc) & ","
      SQL += Funcoes.aspas(nrInsc) & ","
      SQL += Funcoes.aspas(tpInscEstab) & ","
      SQL += Funcoes.aspas(nrInscEstab) & ","
      SQL += Funcoes.aspas(tpInscTomador) & ","
      SQL += Funcoes.aspas(nrInscTomador) & ","
      SQL += Funcoes.aspas(indObra) & ","
      SQL += Funcoes.aspas(cnpjPrestador) & ","
      SQL += Funcoes.SQLDecimal(vlrTotalBruto) & ","
      SQL += Funcoes.SQLDecimal(vlrTotalBaseRet) & ","
      SQL += Funcoes.SQLDecimal(vlrTotalRetPrinc) & ","
      SQL += Funcoes.SQLDecimal(vlrTotalRetAdic) & ","
      SQL += Funcoes.SQLDecimal(vlrTotalNRetPrinc) & ","
      SQL += Funcoes.SQLDecimal(vlrTotalNRetAdic) & ","
      SQL += Funcoes.aspas(indCPRB) & ","
      SQL += Funcoes.aspas(serie) & ","
      SQL += Funcoes.aspas(numDocto) & ","
      ' When SQLDate yields the text NULL, an empty quoted string is inserted instead, so
      ' dtEmissaoNF receives '' rather than NULL.
      SQL += IIf(Funcoes.SQLDate(dtEmissaoNF, "S", "date") = "NULL", "''", Funcoes.SQLDate(dtEmissaoNF, "S", "date")) & ","
      SQL += Funcoes.SQLDecimal(vlrBruto) & ","
      SQL += Funcoes.aspas(obs) & ","
      SQL += Funcoes.aspas(tpServico) & ","
      SQL += Funcoes.SQLDecimal(vlrBaseRet) & ","
      SQL += Funcoes.SQLDecimal(vlrRetencao) & ","
      SQL += Funcoes.SQLDecimal(vlrRetSub) & ","
      SQL += Funcoes.SQLDecimal(vlrNRetPrinc) & ","
      SQL += Funcoes.SQLDecimal(vlrServicos15) & ","
      SQL += Funcoes.SQLDecimal(vlrServicos20) & ","
      SQL += Funcoes.SQLDecimal(vlrServicos25) & ","
      SQL += Funcoes.SQLDecimal(vlrAdicional) & ","
      SQL += Funcoes.SQLDecimal(vlrNRetAdic) & ","

      SQL += Funcoes.aspas(tpProcRetPrinc) & ","
      SQL += Funcoes.aspas(nrProcRetPrinc) & ","
      SQL += Funcoes.aspas(codSuspPrinc) & ","
      SQL += Funcoes.SQLDecimal(valorPrinc) & ","
      SQL += Funcoes.aspas(tpProcRetAdic) & ","
      SQL += Funcoes.aspas(nrProcRetAdic) & ","
      SQL += Funcoes.aspas(codSuspAdic) & ","
      SQL += Funcoes.SQLDecimal(valorAdic) & ","
      SQL += Funcoes.aspas(Usuario) & ","
      SQL += "GETDATE(),"
      SQL += Funcoes.aspas(XMLEvt) & ")"

      cmd.CommandText = SQL
      cmd.ExecuteNonQuery()

      objTran.Commit()

      Return True

    Catch ex As OleDbException
      Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
    Catch ex As Exception
      Throw New Exception("Mensagem: " & ex.Message)
    Finally
      cmd.Transaction = Nothing
      If objTran IsNot Nothing AndAlso objTran.Connection IsNot Nothing Then objTran.Rollback()
      objTran = Nothing
      If DB.State = ConnectionState.Open Then DB.Close()
    End Try

  End Function

  'Enviando
  Public Function GeraR2010XML(ByVal MySettingsPathNFeXML As String,
                                ByVal GCD As String, ByVal Centralizador As String)

    ' Builds the R2010 event from the header fields and the rows in DataSetItens and writes it to
    ' Reinf_eve_R2010.xml in the given folder, overwriting any earlier file. Nome and PathInput
    ' name the same file, so both arguments of GerarXMLEnvioLoteAssincronoAssinado point at it,
    ' and XMLEvt is read back from that path afterwards. With a null encoding XmlTextWriter writes
    ' UTF-8. The function returns True whenever it does not throw.
    Dim Nome As String = MySettingsPathNFeXML & "\Reinf_eve_R2010.xml"
    Dim PathInput As String = MySettingsPathNFeXML & "\Reinf_eve_R2010.xml"
    GeraR2010XML = True
    Dim textWriter As XmlTextWriter = Nothing
    Try

      textWriter = New XmlTextWriter(Nome, Nothing)
      textWriter.WriteStartDocument()

      textWriter.WriteStartElement("Reinf")
      textWriter.WriteAttributeString("xmlns", "http://www.reinf.esocial.gov.br/schemas/evtTomadorServicos/v2_01_02")

      textWriter.WriteStartElement("evtServTom")
      ' The id attribute is the literal ID followed by the ID field; for example, ID 00043 gives
      ' ID00043.
      textWriter.WriteAttributeString("id", "ID" & ID)

      textWriter.WriteStartElement("ideEvento")
      textWriter.WriteElementString("indRetif", indRetif)
      ' nrRecibo is written only when indRetif is 2 and the receipt is non-blank; any other
      ' indRetif omits it even if a receipt is set.
      If (indRetif = "2") And (nrRecibo.Trim.Length <> 0) Then textWriter.WriteElementString("nrRecibo", nrRecibo)
      ' CDate parses perApur, and the yyyy-MM format keeps only the year and month. A blank or
      ' unparsable perApur throws here, before the document is complete.
      textWriter.WriteElementString("perApur", Format(CDate(perApur), "yyyy-MM"))
      textWriter.WriteElementString("tpAmb", Reinv_var_tpAmb)
      textWriter.WriteElementString("procEmi", "1")
      textWriter.WriteElementString("verProc", Reinv_var_verProc)
      textWriter.WriteEndElement()

      textWriter.WriteStartElement("ideContri")
      textWriter.WriteElementString("tpInsc", tpInsc)
      ' Only the first eight characters of nrInsc are written, so a 14-character registration is
      ' cut to its leading eight.
      textWriter.WriteElementString("nrInsc", Mid(nrInsc, 1, 8))
      textWriter.WriteEndElement()

      textWriter.WriteStartElement("infoServTom")

      textWriter.WriteStartElement("ideEstabObra")
      textWriter.WriteElementString("tpInscEstab", tpInscEstab)
      textWriter.WriteElementString("nrInscEstab", nrInscEstab)
      textWriter.WriteElementString("indObra", indObra)

      'Prestador do servico
      textWriter.WriteStartElement("idePrestServ")
      textWriter.WriteElementString("cnpjPrestador", cnpjPrestador)

      ' Totals pass through MyVal and the #0.00 format: at least one integer digit, exactly two
      ' decimals and no grouping, so 1234.5 is written as 1234.50 and 0 as 0.00.
      textWriter.WriteElementString("vlrTotalBruto", Format(Funcoes.MyVal(vlrTotalBruto), "#0.00"))
      textWriter.WriteElementString("vlrTotalBaseRet", Format(Funcoes.MyVal(vlrTotalBaseRet), "#0.00"))
      textWriter.WriteElementString("vlrTotalRetPrinc", Format(Funcoes.MyVal(vlrTotalRetPrinc), "#0.00"))
      textWriter.WriteElementString("vlrTotalRetAdic", Format(Funcoes.MyVal(vlrTotalRetAdic), "#0.00"))
      textWriter.WriteElementString("vlrTotalNRetPrinc", Format(Funcoes.MyVal(vlrTotalNRetPrinc), "#0.00"))
      textWriter.WriteElementString("vlrTotalNRetAdic", Format(Funcoes.MyVal(vlrTotalNRetAdic), "#0.00"))
      textWriter.WriteElementString("indCPRB", indCPRB)

      Dim i As Integer

      ' The count comes from the first table while the rows are read from Itens, so Itens has to
      ' be the first table in DataSetItens. With no items the loop writes no nfs element.
      For i = 0 To DataSetItens.Tables(0).Rows.Count - 1

        textWriter.WriteStartElement("nfs")
        ' serie, numDocto and obs are passed as raw column values, so a NULL in any of them fails
        ' the conversion to the string argument and stops the build.
        textWriter.WriteElementString("serie", DataSetItens.Tables("Itens").Rows(i)("serie"))
        textWriter.WriteElementString("numDocto", DataSetItens.Tables("Itens").Rows(i)("numDocto"))
        ' The stored date goes through CDate and is then written as yyyy-MM-dd; a NULL date cannot
        ' be converted and ends the build with an exception.
        textWriter.WriteElementString("dtEmissaoNF", Format(CDate(DataSetItens.Tables("Itens").Rows(i)("dtEmissaoNF")), "yyyy-MM-dd"))
        textWriter.WriteElementString("vlrBruto", Format(Funcoes.MyVal(DataSetItens.Tables("Itens").Rows(i)("vlrBruto")), "#0.00"))
        textWriter.WriteElementString("obs", DataSetItens.Tables("Itens").Rows(i)("obs"))

        textWriter.WriteStartElement("infoTpServ")
        textWriter.WriteElementString("tpServico", DataSetItens.Tables("Itens").Rows(i)("tpServico").ToString)
        textWriter.WriteElementString("vlrBaseRet", Format(Funcoes.MyVal(DataSetItens.Tables("Itens").Rows(i)("vlrBaseRet")), "#0.00"))
        textWriter.WriteElementString("vlrRetencao", Format(Funcoes.MyVal(DataSetItens.Tables("Itens").Rows(i)("vlrRetencao")), "#0.00"))
        textWriter.WriteElementString("vlrRetSub", Format(Funcoes.MyVal(DataSetItens.Tables("Itens").Rows(i)("vlrRetSub")), "#0.00"))
        textWriter.WriteElementString("vlrNRetPrinc", Format(Funcoes.MyVal(DataSetItens.Tables("Itens").Rows(i)("vlrNRetPrinc")), "#0.00"))
        textWriter.WriteElementString("vlrServicos15", Format(Funcoes.MyVal(DataSetItens.Tables("Itens").Rows(i)("vlrServicos15")), "#0.00"))
        textWriter.WriteElementString("vlrServicos20", Format(Funcoes.MyVal(DataSetItens.Tables("Itens").Rows(i)("vlrServicos20")), "#0.00"))
        textWriter.WriteElementString("vlrServicos25", Format(Funcoes.MyVal(DataSetItens.Tables("Itens").Rows(i)("vlrServicos25")), "#0.00"))
        textWriter.WriteElementString("vlrAdicional", Format(Funcoes.MyVal(DataSetItens.Tables("Itens").Rows(i)("vlrAdicional")), "#0.00"))
        textWriter.WriteElementString("vlrNRetAdic", Format(Funcoes.MyVal(DataSetItens.Tables("Itens").Rows(i)("vlrNRetAdic")), "#0.00"))
        textWriter.WriteEndElement() 'tpServ
        textWriter.WriteEndElement() 'nfs
      Next

      ' idePrestServ is still open here, so these optional process blocks land inside it after the
      ' nfs elements. Each block is written only when its type field is non-blank. valorPrinc and
      ' valorAdic are written as stored, without the #0.00 formatting used for the totals.
      If tpProcRetPrinc.Trim.Length <> 0 Then
        textWriter.WriteStartElement("infoProcRetPr")
        textWriter.WriteElementString("tpProcRetPrinc", tpProcRetPrinc)
        textWriter.WriteElementString("nrProcRetPrinc", nrProcRetPrinc)
        textWriter.WriteElementString("codSuspPrinc", codSuspPrinc)
        textWriter.WriteElementString("valorPrinc", valorPrinc)
        textWriter.WriteEndElement()
      End If

      If tpProcRetAdic.Trim.Length <> 0 Then
        textWriter.WriteStartElement("infoProcRetAd")
        textWriter.WriteElementString("tpProcRetAdic", tpProcRetAdic)
        textWriter.WriteElementString("nrProcRetAdic", nrProcRetAdic)
        textWriter.WriteElementString("codSuspAdic", codSuspAdic)
        textWriter.WriteElementString("valorAdic", valorAdic)
        textWriter.WriteEndElement()
      End If

      ' These five closes end idePrestServ, ideEstabObra, infoServTom, evtServTom and Reinf. Close
      ' then flushes the document to disk before the file is handed on.
      textWriter.WriteEndElement()
      textWriter.WriteEndElement()
      textWriter.WriteEndElement()
      textWriter.WriteEndElement()
      textWriter.WriteEndElement()
      textWriter.Close()

      Dim ObjR2010Funcoes As New TORROREXReinfPrincipalFuncoes(GCD, Centralizador,
                                                          Me.CaixaEntrada,
                                                          ConnectionStringMYGASGER,
                                                          ConnectionStringCENTRALIZADOR)
      ObjR2010Funcoes.GerarXMLEnvioLoteAssincronoAssinado(Nome, PathInput, Me.ID)
      ' XMLEvt takes the file's contents after the call above, so SalvaR2010 stores whatever that
      ' file holds at this point.
      XMLEvt = System.IO.File.ReadAllText(PathInput)

    Catch ex As Exception
      Throw New Exception("Mensagem: " & ex.Message)
    Finally
      ' Closing here covers an exception raised mid-document, so the file handle is released
      ' before the error propagates.
      If textWriter IsNot Nothing Then textWriter.Close()
    End Try

  End Function

  'Enviando
  Public Function GeraR2020XML(ByVal MySettingsPathNFeXML As String,
                                ByVal GCD As String, ByVal Centralizador As String)

    ' Builds the R2020 event the same way as GeraR2010XML, into Reinf_eve_R2020.xml. The layout
    ' differs: an ideEstabPrest block wraps an ideTomador block that holds the tomador, indObra,
    ' the totals, the nfs elements and the process blocks. indCPRB is not written in this event.
    ' The loop counts rows of the Itens table itself, and tpServico is written without ToString,
    ' so a NULL tpServico fails the build.
    Dim Nome As String = MySettingsPathNFeXML & "\Reinf_eve_R2020.xml"
    Dim PathInput As String = MySettingsPathNFeXML & "\Reinf_eve_R2020.xml"

    GeraR2020XML = True
    Dim textWriter As XmlTextWriter = Nothing

    Try

      textWriter = New XmlTextWriter(Nome, Nothing)
      textWriter.WriteStartDocument()

      textWriter.WriteStartElement("Reinf")
      textWriter.WriteAttributeString("xmlns", "http://www.reinf.esocial.gov.br/schemas/evtPrestadorServicos/v2_01_02")
      textWriter.WriteStartElement("evtServPrest")
      textWriter.WriteAttributeString("id", "ID" & ID)

      textWriter.WriteStartElement("ideEvento")
      textWriter.WriteElementString("indRetif", indRetif)
      If indRetif = "2" And nrRecibo.Trim.Length <> 0 Then
        textWriter.WriteElementString("nrRecibo", nrRecibo)
      End If
      textWriter.WriteElementString("perApur", Format((CDate(perApur)), "yyyy-MM"))
      textWriter.WriteElementString("tpAmb", Reinv_var_tpAmb)
      textWriter.WriteElementString("procEmi", "1")
      textWriter.WriteElementString("verProc", Reinv_var_verProc)
      textWriter.WriteEndElement()

      textWriter.WriteStartElement("ideContri")
      textWriter.WriteElementString("tpInsc", tpInsc)
      textWriter.WriteElementString("nrInsc", Mid(nrInsc, 1, 8))
      textWriter.WriteEndElement()

      textWriter.WriteStartElement("infoServPrest")
      textWriter.WriteStartElement("ideEstabPrest")
      textWriter.WriteElementString("tpInscEstabPrest", tpInscEstab)
      textWriter.WriteElementString("nrInscEstabPrest", nrInscEstab)
      textWriter.WriteStartElement("ideTomador")
      textWriter.WriteElementString("tpInscTomador", tpInscTomador)
      textWriter.WriteElementString("nrInscTomador", nrInscTomador)
      textWriter.WriteElementString("indObra", indObra)

      textWriter.WriteElementString("vlrTotalBruto", Format(Funcoes.MyVal(vlrTotalBruto), "#0.00"))
      textWriter.WriteElementString("vlrTotalBaseRet", Format(Funcoes.MyVal(vlrTotalBaseRet), "#0.00"))
      textWriter.WriteElementString("vlrTotalRetPrinc", Format(Funcoes.MyVal(vlrTotalRetPrinc), "#0.00"))
      textWriter.WriteElementString("vlrTotalRetAdic", Format(Funcoes.MyVal(vlrTotalRetAdic), "#0.00"))
      textWriter.WriteElementString("vlrTotalNRetPrinc", Format(Funcoes.MyVal(vlrTotalNRetPrinc), "#0.00"))
      textWriter.WriteElementString("vlrTotalNRetAdic", Format(Funcoes.MyVal(vlrTotalNRetAdic), "#0.00"))

      Dim i As Integer

      For i = 0 To DataSetItens.Tables("Itens").Rows.Count - 1
        textWriter.WriteStartElement("nfs")
        textWriter.WriteElementString("serie", DataSetItens.Tables("Itens").Rows(i)("serie"))
        textWriter.WriteElementString("numDocto", DataSetItens.Tables("Itens").Rows(i)("numDocto"))
        textWriter.WriteElementString("dtEmissaoNF", Format(CDate(DataSetItens.Tables("Itens").Rows(i)("dtEmissaoNF")), "yyyy-MM-dd"))
        textWriter.WriteElementString("vlrBruto", Format(Funcoes.MyVal(DataSetItens.Tables("Itens").Rows(i)("vlrBruto")), "#0.00"))
        textWriter.WriteElementString("obs", DataSetItens.Tables("Itens").Rows(i)("obs"))

        textWriter.WriteStartElement("infoTpServ")
        textWriter.WriteElementString("tpServico", DataSetItens.Tables("Itens").Rows(i)("tpServico"))
        textWriter.WriteElementString("vlrBaseRet", Format(Funcoes.MyVal(DataSetItens.Tables("Itens").Rows(i)("vlrBaseRet")), "#0.00"))
        textWriter.WriteElementString("vlrRetencao", Format(Funcoes.MyVal(DataSetItens.Tables("Itens").Rows(i)("vlrRetencao")), "#0.00"))
        textWriter.WriteElementString("vlrRetSub", Format(Funcoes.MyVal(DataSetItens.Tables("Itens").Rows(i)("vlrRetSub")), "#0.00"))
        textWriter.WriteElementString("vlrNRetPrinc", Format(Funcoes.MyVal(DataSetItens.Tables("Itens").Rows(i)("vlrNRetPrinc")), "#0.00"))
        textWriter.WriteElementString("vlrServicos15", Format(Funcoes.MyVal(DataSetItens.Tables("Itens").Rows(i)("vlrServicos15")), "#0.00"))
        textWriter.WriteElementString("vlrServicos20", Format(Funcoes.MyVal(DataSetItens.Tables("Itens").Rows(i)("vlrServicos20")), "#0.00"))
        textWriter.WriteElementString("vlrServicos25", Format(Funcoes.MyVal(DataSetItens.Tables("Itens").Rows(i)("vlrServicos25")), "#0.00"))
        textWriter.WriteElementString("vlrAdicional", Format(Funcoes.MyVal(DataSetItens.Tables("Itens").Rows(i)("vlrAdicional")), "#0.00"))
        textWriter.WriteElementString("vlrNRetAdic", Format(Funcoes.MyVal(DataSetItens.Tables("Itens").Rows(i)("vlrNRetAdic")), "#0.00"))
        textWriter.WriteEndElement() 'tpServ
        textWriter.WriteEndElement() 'nfs
      Next

      ' ideTomador stays open after the invoices, so the process blocks below land inside it,
      ' beside the totals.

      If tpProcRetPrinc.Trim.Length <> 0 Then
        textWriter.WriteStartElement("infoProcRetPr")
        textWriter.WriteElementString("tpProcRetPrinc", tpProcRetPrinc)
        textWriter.WriteElementString("nrProcRetPrinc", nrProcRetPrinc)
        textWriter.WriteElementString("codSuspPrinc", codSuspPrinc)
        textWriter.WriteElementString("valorPrinc", valorPrinc)
        textWriter.WriteEndElement()
      End If

      If tpProcRetAdic.Trim.Length <> 0 Then
        textWriter.WriteStartElement("infoProcRetAd")
        textWriter.WriteElementString("tpProcRetAdic", tpProcRetAdic)
        textWriter.WriteElementString("nrProcRetAdic", nrProcRetAdic)
        textWriter.WriteElementString("codSuspAdic", codSuspAdic)
        textWriter.WriteElementString("valorAdic", valorAdic)
        textWriter.WriteEndElement()
      End If

      ' The remaining five closes end ideTomador, ideEstabPrest, infoServPrest, evtServPrest and Reinf.
      textWriter.WriteEndElement()
      textWriter.WriteEndElement()
      textWriter.WriteEndElement()
      textWriter.WriteEndElement()
      textWriter.WriteEndElement()
      textWriter.Close()

      Dim ObjR2020Funcoes As New TORROREXReinfPrincipalFuncoes(GCD, Centralizador,
                                                          Me.CaixaEntrada,
                                                          ConnectionStringMYGASGER,
                                                          ConnectionStringCENTRALIZADOR)
      ObjR2020Funcoes.GerarXMLEnvioLoteAssincronoAssinado(Nome, PathInput, Me.ID)
      XMLEvt = System.IO.File.ReadAllText(PathInput)

    Catch ex As Exception

      Throw New Exception("Mensagem: " & ex.Message)
    Finally
      If textWriter IsNot Nothing Then textWriter.Close()
    End Try

  End Function

  Public Function ValidaConteudo()

    ' Checks the required fields and returns False when MensagemErro is non-empty at the end.
    ' cnpjPrestador is always required, nrRecibo only when indRetif is 2, and indCPRB only when
    ' TipoServico is T. Each check assigns rather than appends, so when several fail only the last
    ' message is kept. Text already in MensagemErro before the call also yields False.
    ValidaConteudo = True

    If cnpjPrestador.Trim.Length = 0 Then MensagemErro = "O preenchimento do CNPJ do prestador/tomador é obrigatório." & vbCrLf
    If (indRetif = "2") And (nrRecibo.Length = 0) Then MensagemErro = "O preenchimento do número do recibo é obrigatório em casos de arquivo de retificação." & vbCrLf
    If (indCPRB.Trim.Length = 0) And (TipoServico = "T") Then MensagemErro = "O preenchimento do Indicativo de Contribuição Previdenciaria é obrigatório." & vbCrLf
    If MensagemErro.Length > 0 Then ValidaConteudo = False

  End Function

  'Salvando
  Public Sub BuscaTipoServicoParticipante()

    ' Looks the provider up in Participante by cnpjPrestador and copies tpServicoREINF into
    ' tpServico and razaosocial into RazaoSocial. With no match both keep their previous values;
    ' with several matches the last row read wins.
    Try

      DB.ConnectionString = ConnectionStringCENTRALIZADOR
      If DB.State = ConnectionState.Closed Then DB.Open()
      cmd.Connection = DB

      'Nota
      SQL = "select tpServicoREINF, razaosocial from participante where cnpjcpf = " & Funcoes.aspas(cnpjPrestador)

      cmd.CommandText = SQL
      RS = cmd.ExecuteReader
      While RS.Read
        tpServico = RS("tpServicoREINF").ToString
        RazaoSocial = RS("razaosocial").ToString
      End While
      Exit Sub

    Catch ex As OleDbException
      Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
    Catch ex As Exception
      Throw New Exception("Mensagem: " & ex.Message)
    Finally
      If DB.State = ConnectionState.Open Then DB.Close()
    End Try

  End Sub

  ''' <summary>
  ''' Fills the grid with the period's Buffer_A100 notes for the provider that have a positive
  ''' VL_INSS_RET, joined to Participante for the service type and name and to TORROREXCaixaEntrada
  ''' for Nome. The TipoServico parameter, not the field of the same name, picks IND_OPER: T gives 0
  ''' and any other value gives 1. The grid must already have columns named after every alias used
  ''' below.
  ''' </summary>
  Public Sub BuscaNotasParticipante(ByRef dtgNotas As DataGridView, ByVal TipoServico As String)

    Try
      Dim TipoOper As String = ""
      If TipoServico = "T" Then
        TipoOper = "0"
      Else
        TipoOper = "1"
      End If

      DB.ConnectionString = ConnectionStringCENTRALIZADOR
      If DB.State = ConnectionState.Closed Then DB.Open()
      ' DataSource is cleared before Rows.Clear because a data-bound DataGridView does not allow
      ' its rows to be cleared directly.
      dtgNotas.DataSource = Nothing
      dtgNotas.Rows.Clear()

      cmd.Connection = DB

      'Nota
      SQL = "select "
      SQL += "b.CaixaEntrada, "
      SQL += "c.Nome, "
      SQL += " serie = SER,"
      SQL += " numDocto = NUM_DOC,"
      SQL += " dtEmissaoNF = DT_DOC, "
      SQL += " vlrBruto = VL_DOC,"
      ' Under SQL Server's default concatenation rules, a NULL in NUM_DOC, COD_PART or razaosocial
      ' makes the whole obs NULL, which then reaches the grid as an empty string.
      SQL += " obs = 'Nota fiscal nro ' + NUM_DOC + ' // ' + b.COD_PART + ' - ' + p.razaosocial, "
      SQL += " tpServico = p.tpServicoREINF,"
      ' The base is the full document value, and both vlrRetSub and vlrRetencao take VL_INSS_RET,
      ' while the other amounts start at 0. Example: VL_DOC 1000 with VL_INSS_RET 110 gives
      ' vlrBaseRet 1000, vlrRetencao 110 and vlrRetSub 110.
      SQL += " vlrBaseRet = VL_DOC,"
      SQL += " vlrRetSub = VL_INSS_RET,"
      SQL += " vlrRetencao = VL_INSS_RET,"

      SQL += " vlrNRetPrinc = 0, "
      SQL += " vlrServicos15 = 0, "
      SQL += " vlrServicos20 = 0, "
      SQL += " vlrServicos25 = 0, "
      SQL += " vlrAdicional = 0,"
      SQL += " vlrNRetAdic = 0 "

      SQL += " from Buffer_A100 b with (NOLOCK), Participante p with (NOLOCK), TORROREXCaixaEntrada c with (NOLOCK) "
      SQL += " where b.COD_PART = p.cnpjcpf "
      SQL += " and b.CaixaEntrada = c.Identificacao "
      SQL += " and Ano = " & Funcoes.aspas(Ano)
      SQL += " and Mes = " & Funcoes.aspas(Mes)
      SQL += " and b.COD_PART = " & Funcoes.aspas(cnpjPrestador)
      SQL += " and IND_OPER = " & Funcoes.aspas(TipoOper)
      SQL += " and VL_INSS_RET > 0 "

      cmd.CommandText = SQL
      Dim DS As New DataSet
      Dim dtAdapter As New OleDbDataAdapter()
      dtAdapter.SelectCommand = cmd
      dtAdapter.Fill(DS, "Notas")
      Dim i As Integer
      For i = 0 To DS.Tables(0).Rows.Count - 1

        ' Each new row is addressed as the last row, RowCount - 1. The date is reformatted to
        ' dd/MM/yyyy and amounts go through CDbl and Format, so cells hold display text that
        ' SalvaR2010ItensGrid and SalvaR2020ItensGrid later turn back into SQL with SQLDate and
        ' SQLDecimal.
        dtgNotas.Rows.Add()

        dtgNotas.Rows(dtgNotas.RowCount - 1).Cells("CaixaEntrada").Value = DS.Tables(0).Rows(i)("CaixaEntrada").ToString.Trim
        dtgNotas.Rows(dtgNotas.RowCount - 1).Cells("Nome").Value = DS.Tables(0).Rows(i)("Nome").ToString.Trim
        dtgNotas.Rows(dtgNotas.RowCount - 1).Cells("serie").Value = DS.Tables(0).Rows(i)("serie").ToString.Trim
        dtgNotas.Rows(dtgNotas.RowCount - 1).Cells("numDocto").Value = DS.Tables(0).Rows(i)("numDocto").ToString.Trim
        ' A NULL emission date becomes an empty string, which CDate rejects, so one such note
        ' makes the whole fill throw.
        dtgNotas.Rows(dtgNotas.RowCount - 1).Cells("dtEmissaoNF").Value = Format(CDate(DS.Tables(0).Rows(i)("dtEmissaoNF").ToString), "dd/MM/yyyy")
        dtgNotas.Rows(dtgNotas.RowCount - 1).Cells("vlrBruto").Value = Format(CDbl(DS.Tables(0).Rows(i)("vlrBruto").ToString.Trim), "#0.0,0")
        dtgNotas.Rows(dtgNotas.RowCount - 1).Cells("obs").Value = DS.Tables(0).Rows(i)("obs").ToString.Trim
        dtgNotas.Rows(dtgNotas.RowCount - 1).Cells("tpServico").Value = DS.Tables(0).Rows(i)("tpServico").ToString.Trim
        dtgNotas.Rows(dtgNotas.RowCount - 1).Cells("vlrBaseRet").Value = Format(CDbl(DS.Tables(0).Rows(i)("vlrBaseRet").ToString.Trim), "#0.0,0")
        dtgNotas.Rows(dtgNotas.RowCount - 1).Cells("vlrRetSub").Value = Format(CDbl(DS.Tables(0).Rows(i)("vlrRetSub").ToString.Trim), "#0.0,0")
        dtgNotas.Rows(dtgNotas.RowCount - 1).Cells("vlrRetencao").Value = Format(CDbl(DS.Tables(0).Rows(i)("vlrRetencao").ToString.Trim), "#0.0,0")
        dtgNotas.Rows(dtgNotas.RowCount - 1).Cells("vlrNRetPrinc").Value = Format(CDbl(DS.Tables(0).Rows(i)("vlrNRetPrinc").ToString.Trim), "#0.0,0")
        dtgNotas.Rows(dtgNotas.RowCount - 1).Cells("vlrServicos15").Value = Format(CDbl(DS.Tables(0).Rows(i)("vlrServicos15").ToString.Trim), "#0.0,0")
        dtgNotas.Rows(dtgNotas.RowCount - 1).Cells("vlrServicos20").Value = Format(CDbl(DS.Tables(0).Rows(i)("vlrServicos20").ToString.Trim), "#0.0,0")
        dtgNotas.Rows(dtgNotas.RowCount - 1).Cells("vlrServicos25").Value = Format(CDbl(DS.Tables(0).Rows(i)("vlrServicos25").ToString.Trim), "#0.0,0")
        dtgNotas.Rows(dtgNotas.RowCount - 1).Cells("vlrAdicional").Value = Format(CDbl(DS.Tables(0).Rows(i)("vlrAdicional").ToString.Trim), "#0.0,0")
        dtgNotas.Rows(dtgNotas.RowCount - 1).Cells("vlrNRetAdic").Value = Format(CDbl(DS.Tables(0).Rows(i)("vlrNRetAdic").ToString.Trim), "#0.0,0")

      Next
      Exit Sub

    Catch ex As OleDbException
      Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
    Catch ex As Exception
      Throw New Exception("Mensagem: " & ex.Message)
    Finally
      If DB.State = ConnectionState.Open Then DB.Close()
    End Try

  End Sub

  ''' <summary>
  ''' Replaces every item of ID in the CaixaEntrada group and period with one insert per grid row,
  ''' reading each cell as text. The delete and inserts run as separate statements outside a
  ''' transaction, so a failure partway leaves the old items deleted and only the earlier rows
  ''' inserted. Every listed cell must hold a value, since .Value.ToString fails on a cell whose
  ''' value is Nothing.
  ''' </summary>
  Public Function SalvaR2010ItensGrid(ByVal datagridview1 As DataGridView)

    Try

      DB.ConnectionString = ConnectionStringCENTRALIZADOR
      If DB.State = ConnectionState.Closed Then DB.Open()
      cmd.Connection = DB

      SQL = "delete R2010REINFItens "
      SQL += " where  SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
      SQL += " and ID = " & Funcoes.aspas(ID)
      SQL += " and Ano = " & Funcoes.aspas(Ano)
      SQL += " and Mes = " & Funcoes.aspas(Mes)
      cmd.CommandText = SQL
      cmd.ExecuteNonQuery()

      Dim i As Integer
      For i = 0 To datagridview1.Rows.Count - 1

        SQL = "insert into R2010REINFItens ("
        SQL += "Ano,"
        SQL += "Mes,"
        SQL += "CaixaEntrada, "
        SQL += "ID, "
        SQL += "serie, "
        SQL += "numDocto, "
        SQL += "dtEmissaoNF, "
        SQL += "vlrBruto, "
        SQL += "obs, "
        SQL += "tpServico, "
        SQL += "vlrBaseRet, "
        SQL += "vlrRetencao, "
        SQL += "vlrRetSub, "
        SQL += "vlrNRetPrinc, "
        SQL += "vlrServicos15, "
        SQL += "vlrServicos20, "
        SQL += "vlrServicos25, "
        SQL += "vlrAdicional, "
        SQL += "vlrNRetAdic"
        SQL += ") values ("

        SQL += Funcoes.aspas(Ano) & ","
        SQL += Funcoes.aspas(Mes) & ","
        ' Each item takes its full CaixaEntrada from its own grid cell, not from the field used in
        ' the delete filter above.
        SQL += Funcoes.aspas(datagridview1.Rows.Item(i).Cells("CaixaEntrada").Value.ToString) & ","
        SQL += Funcoes.aspas(ID) & ","
        SQL += Funcoes.aspas(datagridview1.Rows.Item(i).Cells("serie").Value.ToString) & ","
        SQL += Funcoes.aspas(datagridview1.Rows.Item(i).Cells("numDocto").Value.ToString) & ","
        SQL += Funcoes.SQLDate(datagridview1.Rows.Item(i).Cells("dtEmissaoNF").Value.ToString, "S", "smalldatetime") & ","
        SQL += Funcoes.SQLDecimal(datagridview1.Rows.Item(i).Cells("vlrBruto").Value.ToString) & ","
        SQL += Funcoes.aspas(datagridview1.Rows.Item(i).Cells("obs").Value.ToString) & ","
        SQL += Funcoes.aspas(datagridview1.Rows.Item(i).Cells("tpServico").Value.ToString) & ","
        SQL += Funcoes.SQLDecimal(datagridview1.Rows.Item(i).Cells("vlrBaseRet").Value.ToString) & ","
        SQL += Funcoes.SQLDecimal(datagridview1.Rows.Item(i).Cells("vlrRetencao").Value.ToString) & ","
        SQL += Funcoes.SQLDecimal(datagridview1.Rows.Item(i).Cells("vlrRetSub").Value.ToString) & ","
        SQL += Funcoes.SQLDecimal(datagridview1.Rows.Item(i).Cells("vlrNRetPrinc").Value.ToString) & ","
        SQL += Funcoes.SQLDecimal(datagridview1.Rows.Item(i).Cells("vlrServicos15").Value.ToString) & ","
        SQL += Funcoes.SQLDecimal(datagridview1.Rows.Item(i).Cells("vlrServicos20").Value.ToString) & ","
        SQL += Funcoes.SQLDecimal(datagridview1.Rows.Item(i).Cells("vlrServicos25").Value.ToString) & ","
        SQL += Funcoes.SQLDecimal(datagridview1.Rows.Item(i).Cells("vlrAdicional").Value.ToString) & ","
        SQL += Funcoes.SQLDecimal(datagridview1.Rows.Item(i).Cells("vlrNRetAdic").Value.ToString) & ")"

        cmd.CommandText = SQL
        cmd.ExecuteNonQuery()

      Next
      Return True

    Catch ex As OleDbException
      Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
    Catch ex As Exception
      Throw New Exception("Mensagem: " & ex.Message)
    Finally
      If DB.State = ConnectionState.Open Then DB.Close()
    End Try

  End Function

  ''' <summary>
  ''' Same full replacement as SalvaR2010ItensGrid, with the same cell requirements, run against
  ''' R2020REINFItens.
  ''' </summary>
  Public Function SalvaR2020ItensGrid(ByVal datagridview1 As DataGridView)

    Try

      DB.ConnectionString = ConnectionStringCENTRALIZADOR
      If DB.State = ConnectionState.Closed Then DB.Open()
      cmd.Connection = DB

      SQL = "delete R2020REINFItens "
      SQL += "where SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
      SQL += " and ID = " & Funcoes.aspas(ID)
      SQL += " and Ano = " & Funcoes.aspas(Ano)
      SQL += " and Mes = " & Funcoes.aspas(Mes)

      cmd.CommandText = SQL
      cmd.ExecuteNonQuery()

      Dim i As Integer
      For i = 0 To datagridview1.Rows.Count - 1

        SQL = "insert into R2020REINFItens ("
        SQL += "Ano,"
        SQL += "Mes,"
        SQL += "CaixaEntrada, "
        SQL += "ID, "
        SQL += "serie, "
        SQL += "numDocto, "
        SQL += "dtEmissaoNF, "
        SQL += "vlrBruto, "
        SQL += "obs, "
        SQL += "tpServico, "
        SQL += "vlrBaseRet, "
        SQL += "vlrRetencao, "
        SQL += "vlrRetSub, "
        SQL += "vlrNRetPrinc, "
        SQL += "vlrServicos15, "
        SQL += "vlrServicos20, "
        SQL += "vlrServicos25, "
        SQL += "vlrAdicional, "
        SQL += "vlrNRetAdic"
        SQL += ") values ("

        SQL += Funcoes.aspas(Ano) & ","
        SQL += Funcoes.aspas(Mes) & ","
        SQL += Funcoes.aspas(datagridview1.Rows.Item(i).Cells("CaixaEntrada").Value.ToString) & ","
        SQL += Funcoes.aspas(ID) & ","
        SQL += Funcoes.aspas(datagridview1.Rows.Item(i).Cells("serie").Value.ToString) & ","
        SQL += Funcoes.aspas(datagridview1.Rows.Item(i).Cells("numDocto").Value.ToString) & ","
        SQL += Funcoes.SQLDate(datagridview1.Rows.Item(i).Cells("dtEmissaoNF").Value.ToString, "S", "smalldatetime") & ","
        SQL += Funcoes.SQLDecimal(datagridview1.Rows.Item(i).Cells("vlrBruto").Value.ToString) & ","
        SQL += Funcoes.aspas(datagridview1.Rows.Item(i).Cells("obs").Value.ToString) & ","
        SQL += Funcoes.aspas(datagridview1.Rows.Item(i).Cells("tpServico").Value.ToString) & ","
        SQL += Funcoes.SQLDecimal(datagridview1.Rows.Item(i).Cells("vlrBaseRet").Value.ToString) & ","
        SQL += Funcoes.SQLDecimal(datagridview1.Rows.Item(i).Cells("vlrRetencao").Value.ToString) & ","
        SQL += Funcoes.SQLDecimal(datagridview1.Rows.Item(i).Cells("vlrRetSub").Value.ToString) & ","
        SQL += Funcoes.SQLDecimal(datagridview1.Rows.Item(i).Cells("vlrNRetPrinc").Value.ToString) & ","
        SQL += Funcoes.SQLDecimal(datagridview1.Rows.Item(i).Cells("vlrServicos15").Value.ToString) & ","
        SQL += Funcoes.SQLDecimal(datagridview1.Rows.Item(i).Cells("vlrServicos20").Value.ToString) & ","
        SQL += Funcoes.SQLDecimal(datagridview1.Rows.Item(i).Cells("vlrServicos25").Value.ToString) & ","
        SQL += Funcoes.SQLDecimal(datagridview1.Rows.Item(i).Cells("vlrAdicional").Value.ToString) & ","
        SQL += Funcoes.SQLDecimal(datagridview1.Rows.Item(i).Cells("vlrNRetAdic").Value.ToString) & ")"

        cmd.CommandText = SQL
        cmd.ExecuteNonQuery()

      Next
      Return True

    Catch ex As OleDbException
      Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
    Catch ex As Exception
      Throw New Exception("Mensagem: " & ex.Message)
    Finally
      If DB.State = ConnectionState.Open Then DB.Close()
    End Try

  End Function

  ''' <summary>
  ''' Replaces a single item from the item fields. The delete matches the same group, ID, period,
  ''' numDocto and serie, so saving one note twice leaves one row, while a note with the same number
  ''' but another serie is kept beside it. The insert stores the full CaixaEntrada field.
  ''' </summary>
  Public Function SalvaR2010Itens()

    Try

      DB.ConnectionString = ConnectionStringCENTRALIZADOR
      If DB.State = ConnectionState.Closed Then DB.Open()
      cmd.Connection = DB

      SQL = "delete R2010REINFItens "
      SQL += " where SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
      SQL += " and numDocto = " & Funcoes.aspas(numDocto)
      SQL += " and serie = " & Funcoes.aspas(serie)

      SQL += " and ID = " & Funcoes.aspas(ID)
      SQL += " and Ano = " & Funcoes.aspas(Ano)
      SQL += " and Mes = " & Funcoes.aspas(Mes)
      cmd.CommandText = SQL
      cmd.ExecuteNonQuery()

      SQL = "insert into R2010REINFItens ("
      SQL += "Ano,"
      SQL += "Mes,"
      SQL += "CaixaEntrada, "
      SQL += "ID, "
      SQL += "serie, "
      SQL += "numDocto, "
      SQL += "dtEmissaoNF, "
      SQL += "vlrBruto, "
      SQL += "obs, "
      SQL += "tpServico, "
      SQL += "vlrBaseRet, "
      SQL += "vlrRetencao, "
      SQL += "vlrRetSub, "
      SQL += "vlrNRetPrinc, "
      SQL += "vlrServicos15, "
      SQL += "vlrServicos20, "
      SQL += "vlrServicos25, "
      SQL += "vlrAdicional, "
      SQL += "vlrNRetAdic"
      SQL += ") values ("

      SQL += Funcoes.aspas(Ano) & ","
      SQL += Funcoes.aspas(Mes) & ","
      SQL += Funcoes.aspas(CaixaEntrada) & ","
      SQL += Funcoes.aspas(ID) & ","
      SQL += Funcoes.aspas(serie) & ","
      SQL += Funcoes.aspas(numDocto) & ","
      SQL += Funcoes.SQLDate(dtEmissaoNF, "S", "smalldatetime") & ","
      SQL += Funcoes.SQLDecimal(vlrBruto) & ","
      SQL += Funcoes.aspas(obs) & ","
      SQL += Funcoes.aspas(tpServico) & ","
      SQL += Funcoes.SQLDecimal(vlrBaseRet) & ","
      SQL += Funcoes.SQLDecimal(vlrRetencao) & ","
      SQL += Funcoes.SQLDecimal(vlrRetSub) & ","
      SQL += Funcoes.SQLDecimal(vlrNRetPrinc) & ","
      SQL += Funcoes.SQLDecimal(vlrServicos15) & ","
      SQL += Funcoes.SQLDecimal(vlrServicos20) & ","
      SQL += Funcoes.SQLDecimal(vlrServicos25) & ","
      SQL += Funcoes.SQLDecimal(vlrAdicional) & ","
      SQL += Funcoes.SQLDecimal(vlrNRetAdic) & ")"

      cmd.CommandText = SQL
      cmd.ExecuteNonQuery()

      Return True

    Catch ex As OleDbException
      Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
    Catch ex As Exception
      Throw New Exception("Mensagem: " & ex.Message)
    Finally
      If DB.State = ConnectionState.Open Then DB.Close()
    End Try

  End Function

  ''' <summary>
  ''' Same single-item replacement as SalvaR2010Itens, keyed on group, ID, period, numDocto and
  ''' serie, run against R2020REINFItens.
  ''' </summary>
  Public Function SalvaR2020Itens()

    Try

      DB.ConnectionString = ConnectionStringCENTRALIZADOR
      If DB.State = ConnectionState.Closed Then DB.Open()
      cmd.Connection = DB

      SQL = "delete R2020REINFItens "
      SQL += "where SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
      SQL += " and numDocto = " & Funcoes.aspas(numDocto)
      SQL += " and serie = " & Funcoes.aspas(serie)
      SQL += " and ID = " & Funcoes.aspas(ID)
      SQL += " and Ano = " & Funcoes.aspas(Ano)
      SQL += " and Mes = " & Funcoes.aspas(Mes)

      cmd.CommandText = SQL
      cmd.ExecuteNonQuery()

      SQL = "insert into R2020REINFItens ("
      SQL += "Ano,"
      SQL += "Mes,"
      SQL += "CaixaEntrada, "
      SQL += "ID, "
      SQL += "serie, "
      SQL += "numDocto, "
      SQL += "dtEmissaoNF, "
      SQL += "vlrBruto, "
      SQL += "obs, "
      SQL += "tpServico, "
      SQL += "vlrBaseRet, "
      SQL += "vlrRetencao, "
      SQL += "vlrRetSub, "
      SQL += "vlrNRetPrinc, "
      SQL += "vlrServicos15, "
      SQL += "vlrServicos20, "
      SQL += "vlrServicos25, "
      SQL += "vlrAdicional, "
      SQL += "vlrNRetAdic"
      SQL += ") values ("

      SQL += Funcoes.aspas(Ano) & ","
      SQL += Funcoes.aspas(Mes) & ","
      SQL += Funcoes.aspas(CaixaEntrada) & ","
      SQL += Funcoes.aspas(ID) & ","
      SQL += Funcoes.aspas(serie) & ","
      SQL += Funcoes.aspas(numDocto) & ","
      SQL += Funcoes.SQLDate(dtEmissaoNF, "S", "smalldatetime") & ","
      SQL += Funcoes.SQLDecimal(vlrBruto) & ","
      SQL += Funcoes.aspas(obs) & ","
      SQL += Funcoes.aspas(tpServico) & ","
      SQL += Funcoes.SQLDecimal(vlrBaseRet) & ","
      SQL += Funcoes.SQLDecimal(vlrRetencao) & ","
      SQL += Funcoes.SQLDecimal(vlrRetSub) & ","
      SQL += Funcoes.SQLDecimal(vlrNRetPrinc) & ","
      SQL += Funcoes.SQLDecimal(vlrServicos15) & ","
      SQL += Funcoes.SQLDecimal(vlrServicos20) & ","
      SQL += Funcoes.SQLDecimal(vlrServicos25) & ","
      SQL += Funcoes.SQLDecimal(vlrAdicional) & ","
      SQL += Funcoes.SQLDecimal(vlrNRetAdic) & ")"

      cmd.CommandText = SQL
      cmd.ExecuteNonQuery()

      Return True

    Catch ex As OleDbException
      Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
    Catch ex As Exception
      Throw New Exception("Mensagem: " & ex.Message)
    Finally
      If DB.State = ConnectionState.Open Then DB.Close()
    End Try

  End Function

  ''' <summary>
  ''' Builds a report dataset for Ano and Mes across all CaixaEntrada groups and shows it in
  ''' rptViewer. The query joins headers to their items, to the CaixaEntrada table (matched on
  ''' nrInsc) and to Participante. TipoServico T reads the R2010 tables and any other value reads
  ''' the R2020 tables, while rows always go into the REINFGeralR2010 table type.
  ''' </summary>
  Public Sub ImprimeRelGeral(SomenteEnviados As Boolean)
    'Deixamos aqui apenas para fins de material para replicar

    Try

      DB.ConnectionString = ConnectionStringCENTRALIZADOR
      cmd.Connection = DB

      If DB.State = ConnectionState.Closed Then DB.Open()

      SQL = "select "
      SQL += "r.ID, "
      ' With SomenteEnviados the receipt column is selected and REINFLogTransmissao is joined. The
      ' where filters on l.cdStatus and l.cdStatusEve then drop headers with no log row, so only
      ' headers logged with both statuses 0 appear.
      If SomenteEnviados Then SQL += "l.NumeroRecibo, "
      SQL += "r.nrInsc, "
      SQL += "c.Nome, "
      SQL += "cnpjPrestador = r.cnpjPrestador + ' - ' + p.razaosocial, "
      SQL += "i.NumDocto, "
      SQL += "i.serie, "
      SQL += "i.dtEmissaoNF, "
      SQL += "i.vlrBruto, "

      ' Service codes are turned into their labels in SQL; a code not listed here becomes an empty
      ' string.
      SQL += "tpServico = case i.tpServico "
      SQL += " when '100000001' then 'Limpeza, conservação ou zeladoria' "
      SQL += " when '100000002' then 'Vigilância ou segurança' "
      SQL += " when '100000003' then 'Construção civil' "
      SQL += " when '100000004' then 'Serviços rurais' "
      SQL += " when '100000005' then 'Digitação' "
      SQL += " when '100000006' then 'Preparação de dados' "
      SQL += " when '100000007' then 'Acabamento' "
      SQL += " when '100000008' then 'Embalagem' "
      SQL += " when '100000009' then 'Acondicionamento' "
      SQL += " when '100000010' then 'Cobrança' "
      SQL += " when '100000011' then 'Coleta ou reciclagem' "
      SQL += " when '100000012' then 'Copa' "
      SQL += " when '100000013' then 'Hotelaria' "
      SQL += " when '100000014' then 'Corte ou ligação de serviços públicos' "
      SQL += " when '100000015' then 'Distribuição' "
      SQL += " when '100000016' then 'Treinamento' "
      SQL += " when '100000017' then 'Entrega de contas/documentos' "
      SQL += " when '100000018' then 'Ligação de medidores' "
      SQL += " when '100000019' then 'Leitura de medidores' "
      SQL += " when '100000020' then 'Manutenção' "
      SQL += " when '100000021' then 'Montagem' "
      SQL += " when '100000022' then 'Operação de máquinas' "
      SQL += " when '100000023' then 'Operação de pedágio/terminal' "
      SQL += " when '100000024' then 'Transporte de passageiros' "
      SQL += " when '100000025' then 'Portaria/recepção/ascensorista' "
      SQL += " when '100000026' then 'Recepção/triagem/movimentação de materiais' "
      SQL += " when '100000027' then 'Promoção de vendas/eventos' "
      SQL += " when '100000028' then 'Secretaria e expediente' "
      SQL += " when '100000029' then 'Saúde' "
      SQL += " when '100000030' then 'Telefonia/telemarketing' "
      SQL += " when '100000031' then 'Trabalho temporário' "
      SQL += " else '' end, "
      SQL += "i.vlrBaseRet, "
      SQL += "i.VlrRetencao "
      If TipoServico = "T" Then
        SQL += "from R2010REINF r inner join R2010REINFItens i "
      Else
        SQL += "from R2020REINF r inner join R2020REINFItens i "
      End If

      ' Items are joined on ID alone; Ano and Mes are filtered only on the header.
      SQL += "on r.ID = i.ID "
      SQL += "inner join TORROREXCaixaEntrada c on r.nrInsc = c.Identificacao "
      SQL += "inner join Participante p on r.cnpjPrestador = p.cnpjcpf "
      If SomenteEnviados Then
        SQL += "left join REINFLogTransmissao l on l.ID = r.ID "
        SQL += "where r.Ano = " & Funcoes.aspas(Ano)
        SQL += " and r.Mes = " & Funcoes.aspas(Mes)
        SQL += " and l.cdStatus = '0' "
        SQL += " and l.cdStatusEve = '0' "
      Else
        SQL += "where r.Ano = " & Funcoes.aspas(Ano)
        SQL += " and r.Mes = " & Funcoes.aspas(Mes)
      End If

      cmd.CommandText = SQL
      RS = cmd.ExecuteReader

      Dim RowAux As Relatorio.REINFGeralR2010Row
      Dim DT As New Relatorio.REINFGeralR2010DataTable
      DT.Namespace = "REINFGeralR2010"

      While RS.Read

        RowAux = DT.NewRow

        RowAux.ID = RS("ID")
        ' The report's nrInsc column receives the CaixaEntrada Nome, not the registration number.
        RowAux.nrInsc = RS("Nome")
        RowAux.cnpjPrestador = RS("cnpjPrestador")
        RowAux.NumDocto = RS("NumDocto")
        RowAux.serie = RS("serie")
        RowAux.dtEmissaoNF = RS("dtEmissaoNF")
        RowAux.vlrBruto = RS("vlrBruto")
        RowAux.tpServico = RS("tpServico")
        RowAux.vlrBaseRet = RS("vlrBaseRet")
        RowAux.vlrRetencao = RS("VlrRetencao")
        ' NumeroRecibo exists in the reader only when SomenteEnviados selected it, so it is read
        ' under the same condition.
        If SomenteEnviados Then RowAux.NumeroRecibo = RS("NumeroRecibo")

        DT.Rows.Add(RowAux)

      End While

      Dim DS As New DataSet
      DS.Tables.Add(DT)

      Dim rptDocument As New rptRelatorioGeral
      rptDocument.SetDataSource(DS)
      ' Formula text is a quoted literal, so single quotes in the centralizer name are doubled to
      ' stay inside the string. The period prints as Mes/Ano.
      rptDocument.DataDefinition.FormulaFields("CNPJ").Text = "'" & MySettingsCentralizador & " - " & MySettingsNomeCentralizador.Replace("'", "''") & "'"
      rptDocument.DataDefinition.FormulaFields("Periodo").Text = "'" & Mes & "/" & Ano & "'"
      Dim Extrato As New rptViewer
      Extrato.rptDocument = rptDocument
      Extrato.Show()

    Catch ex As OleDbException
      Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
    Catch ex As Exception
      Throw New Exception("Mensagem: " & ex.Message)
    Finally
      If DB.State = ConnectionState.Open Then DB.Close()
    End Try

  End Sub

  ''' <summary>
  ''' Recomputes three header totals from the R2010 items of Ano and Mes. Item amounts are summed
  ''' per ID into the session temp table #temp, which the update then joins on ID, Ano and Mes. Only
  ''' vlrTotalBruto, vlrTotalBaseRet and vlrTotalRetPrinc change, and headers without items keep
  ''' their values. No CaixaEntrada filter applies, so every group's headers for the period are
  ''' updated. Example: items of ID 00003 with vlrBruto 100 and 250 set that header's vlrTotalBruto
  ''' to 350.
  ''' </summary>
  Public Function CalculaTotais()

    Try

      DB.ConnectionString = ConnectionStringCENTRALIZADOR
      If DB.State = ConnectionState.Closed Then DB.Open()
      cmd.Connection = DB

      'Verificação específica (Em outras rotinas implementar os totalizadores por item)
      SQL = "select ID, Ano, Mes, SUM(vlrBruto) as vlrBruto, "
      SQL += "SUM(vlrBaseRet) as vlrBaseRet, "
      SQL += "SUM(vlrRetencao) as vlrRetencao, "
      SQL += "SUM(vlrRetSub) as vlrRetSub, "
      SQL += "SUM(vlrNRetPrinc) as vlrNRetPrinc, "
      SQL += "SUM(vlrServicos15) as vlrServicos15, "
      SQL += "SUM(vlrServicos20) as vlrServicos20, "
      SQL += "SUM(vlrServicos25) as vlrServicos25, "
      SQL += "SUM(vlrAdicional) as vlrAdicional, "
      SQL += "SUM(vlrNRetAdic) as vlrNRetAdic "
      SQL += "into #temp from R2010REINFItens "
      SQL += " where Ano = " & Funcoes.aspas(Ano)
      SQL += " and Mes = " & Funcoes.aspas(Mes)
      SQL += " group by ID, Ano, Mes "

      cmd.CommandText = SQL
      ' #temp exists only in this connection's session, so the update must run on the same open
      ' connection before Finally closes it.
      cmd.ExecuteNonQuery()

      SQL = "update R2010REINF "
      SQL += "set vlrTotalBruto = i.vlrBruto, "
      SQL += "vlrTotalBaseRet = i.vlrBaseRet, "
      ' vlrTotalRetPrinc takes the summed vlrRetencao; the summed vlrRetSub and the other sums in
      ' #temp are computed but not copied to the header.
      SQL += "vlrTotalRetPrinc = i.vlrRetencao "
      SQL += "from #temp i "
      SQL += "where R2010REINF.ID = i.ID "
      SQL += "and R2010REINF.Ano = i.Ano "
      SQL += "and R2010REINF.Mes = i.Mes "
      cmd.CommandText = SQL
      cmd.ExecuteNonQuery()

      Return True

    Catch ex As OleDbException
      Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
    Catch ex As Exception
      Throw New Exception("Mensagem: " & ex.Message)
    Finally
      If DB.State = ConnectionState.Open Then DB.Close()
    End Try

  End Function

  ''' <summary>
  ''' The ID parameter replaces the field for this delete. With an empty Numero every item of that
  ''' ID in the group and period is removed; otherwise only items with that numDocto are removed,
  ''' whatever their serie.
  ''' </summary>
  Public Function ExcluiNota2010Itens(ByVal ID As String, ByVal Numero As String)

    Try

      DB.ConnectionString = ConnectionStringCENTRALIZADOR
      If DB.State = ConnectionState.Closed Then DB.Open()
      cmd.Connection = DB

      SQL = "delete R2010REINFItens "
      SQL += " where  SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
      SQL += " and ID = " & Funcoes.aspas(ID)
      SQL += " and Ano = " & Funcoes.aspas(Ano)
      SQL += " and Mes = " & Funcoes.aspas(Mes)
      If Not Numero.Length = 0 Then SQL += " and numDocto = " & Funcoes.aspas(Numero)
      cmd.CommandText = SQL
      cmd.ExecuteNonQuery()

      Return True

    Catch ex As OleDbException
      Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
    Catch ex As Exception
      Throw New Exception("Mensagem: " & ex.Message)
    Finally
      If DB.State = ConnectionState.Open Then DB.Close()
    End Try

  End Function

  ''' <summary>
  ''' Deletes only the header row for ID in the CaixaEntrada group and period, using the ID
  ''' parameter rather than the field. Its items in R2010REINFItens stay unless ExcluiNota2010Itens
  ''' is also called.
  ''' </summary>
  Public Function ExcluiRegistroR2010REINF(ByVal ID As String)

    Try

      DB.ConnectionString = ConnectionStringCENTRALIZADOR
      If DB.State = ConnectionState.Closed Then DB.Open()
      cmd.Connection = DB

      SQL = "delete R2010REINF "
      SQL += " where  SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
      SQL += " and ID = " & Funcoes.aspas(ID)
      SQL += " and Ano = " & Funcoes.aspas(Ano)
      SQL += " and Mes = " & Funcoes.aspas(Mes)
      cmd.CommandText = SQL
      cmd.ExecuteNonQuery()

      Return True

    Catch ex As OleDbException
      Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
    Catch ex As Exception
      Throw New Exception("Mensagem: " & ex.Message)
    Finally
      If DB.State = ConnectionState.Open Then DB.Close()
    End Try

  End Function

End Class
