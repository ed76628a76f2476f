' Holds one rural-production acquisition record and its judicial-process items in public fields,
' and moves them between the R2055REINF and R2055REINFProcessos tables and an XML event file.
' Callers set the key fields (ID, Ano, Mes, CaixaEntrada, nrInscProd) and the connection strings.
' They then call a lookup to fill the fields and DataSetItens, or fill the fields and call the
' save, item-save or delete methods. GeraR2055XML writes the event XML from the fields, hands the
' file to TORROREXReinfPrincipalFuncoes, and stores the resulting text in XMLEvt, which SalvaR2055
' persists. The database methods share one connection, command and reader, open and close per
' call, bind values by position through DefineParametros, and rethrow errors as a plain Exception
' carrying only the message.
Option Strict Off
Option Explicit On
Imports RalvaNia.TORROREXSoap
Imports System.Xml
Imports System.IO
Public Class R2055Funcoes
    ''' <summary>
    ''' Supplies SQLDate, SQLDecimal and MyVal. Their results are spliced straight into SQL text or
    ''' into the XML instead of being bound as parameters.
    ''' </summary>
    Private Funcoes As New TORROREXMonitorFuncoes
    Public ConnectionStringCENTRALIZADOR As String = ""
    Public ConnectionStringMYGASGER As String = ""
    ''' <summary>
    ''' Some queries compare only the first seven characters of this value. Mid(CaixaEntrada, 1, 7)
    ''' on the client side matches SUBSTRING(CaixaEntrada,0,8) on the server.
    ''' </summary>
    Public CaixaEntrada As String = ""
    ''' <summary>
    ''' Every database method shares this connection. Each one sets the connection string, opens the
    ''' connection if it is closed, and closes it in Finally, so calls on one instance must not
    ''' overlap.
    ''' </summary>
    Private DB As New OleDb.OleDbConnection
    ''' <summary>
    ''' The single command is reused for every statement. Its text and parameters are replaced
    ''' before each execution.
    ''' </summary>
    Private cmd As New OleDb.OleDbCommand
    ''' <summary>
    ''' Set only by SalvaR2055 and SalvaR2055ItensGrid, which also detach it from the command when
    ''' they finish.
    ''' </summary>
    Private objTran As OleDb.OleDbTransaction
    Public DataSet As New DataSet
    Public dtAdapter As New OleDb.OleDbDataAdapter
    Public RS As OleDb.OleDbDataReader
    Public SQL As String
    Public MySettingsNomeCentralizador As String = ""
    Public MySettingsCentralizador As String = ""
    ''' <summary>
    ''' ID, Ano and Mes together key a record for saving and deleting. The lookups use them as
    ''' filters and then overwrite them with the values from the row found.
    ''' </summary>
    Public ID As String = ""
    Public Ano As String = ""
    Public Mes As String = ""
    Public indRetif As String = ""
    Public nrRecibo As String = ""
    Public perApur As String = ""
    Public tpInsc As String = ""
    Public nrInsc As String = ""
    Public tpInscAdq As String = ""
    Public nrInscAdq As String = ""
    Public tpInscProd As String = ""
    Public nrInscProd As String = ""
    Public indOpcCP As String = ""
    Public detAquis As String = ""
    Public vlrBruto As String = ""
    Public vlrCPDescPR As String = ""
    Public vlrRatDescPR As String = ""
    Public vlrSenarDesc As String = ""
    Public nrProcJud As String = ""
    Public codSusp As String = ""
    Public vlrCPNRet As String = ""
    Public vlrRatNRet As String = ""
    Public vlrSenarNRet As String = ""
    Public Usuario As String = ""
    ''' <summary>
    ''' Event XML text, filled by the lookups or by GeraR2055XML, and written to the database by
    ''' SalvaR2055.
    ''' </summary>
    Public XMLEvt As String = ""
    ''' <summary>
    ''' Filled by the lookups into table "Itens". Fill adds rows, so rows from an earlier call stay
    ''' unless the table is cleared.
    ''' </summary>
    Public DataSetItens As New DataSet
    ''' <summary>
    ''' Read by ValidaConteudo but never cleared there, so a message left from an earlier check
    ''' still counts as an error.
    ''' </summary>
    Public MensagemErro As String = ""

    Public Sub BuscaXMLR2055()
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Connection = DB
            ' Reads at most one row. When nothing matches, XMLEvt keeps whatever it held before.
            SQL = "select top 1 XMLEvt FROM R2055REINF "
            SQL += " where Mes = ?"
            SQL += " and Ano = ?"
            SQL += " and ID = ?"
            cmd.CommandText = SQL
            ' The argument order Mes, Ano, ID must follow the order of the ? marks, since OleDb
            ' binds parameters by position, not by name.
            DefineParametros(Mes, Ano, ID)
            RS = cmd.ExecuteReader
            While (RS.Read())
                XMLEvt = RS("XMLEvt")
            End While
        Catch ex As OleDb.OleDbException
            ' Only the message text reaches the caller, prefixed to show whether it came from the
            ' database.
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub
    Public Sub BuscaRegistroIDR2055()
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Connection = DB
            SQL = "select * FROM R2055REINF"
            SQL += " where ID = ?"
            ' With CaixaEntrada "ABCDEFGHIJ", Mid gives "ABCDEFG". SUBSTRING from position 0 with
            ' length 8 also yields "ABCDEFG", because position 0 falls before the first character.
            ' So only the seven-character prefix has to match.
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = ?"
            SQL += " and nrInscProd = ?"
            SQL += " order by ID desc "
            cmd.CommandText = SQL
            DefineParametros(ID, Mid(CaixaEntrada, 1, 7), nrInscProd)
            RS = cmd.ExecuteReader
            ' Each row read overwrites the fields, so the last row wins. With no match, the fields
            ' keep their prior values, including the Ano and Mes used by the items query below.
            While (RS.Read())
                ID = RS("ID")
                indRetif = RS("indRetif").ToString
                nrRecibo = RS("nrRecibo").ToString
                perApur = RS("perApur").ToString
                tpInsc = RS("tpInsc").ToString
                nrInsc = RS("nrInsc").ToString
                tpInscAdq = RS("tpInscAdq").ToString
                nrInscAdq = RS("nrInscAdq").ToString
                tpInscProd = RS("tpInscProd").ToString
                nrInscProd = RS("nrInscProd").ToString
                indOpcCP = RS("indOpcCP").ToString
                detAquis = RS("detAquis").ToString
                vlrBruto = RS("vlrBruto").ToString
                vlrCPDescPR = RS("vlrCPDescPR").ToString
                vlrRatDescPR = RS("vlrRatDescPR").ToString
                vlrSenarDesc = RS("vlrSenarDesc").ToString
                XMLEvt = RS("XMLEvt").ToString
                Ano = RS("Ano").ToString
                Mes = RS("Mes").ToString
            End While
            ' The reader must be closed before the same connection and command run the items
            ' query.
            RS.Close()

            SQL = "select "
            SQL += "nrProcJud, "
            SQL += "codSusp, "
            SQL += "vlrCPNRet,  "
            SQL += "vlrRatNRet, "
            SQL += "vlrSenarNRet "
            SQL += " from R2055REINFProcessos b with (NOLOCK)"
            SQL += " where ID = ?"
            SQL += " and Ano = ?"
            SQL += " and Mes = ?"
            ' Unlike the header query above, the items query compares the full CaixaEntrada, not
            ' its seven-character prefix.
            SQL += " and CaixaEntrada = ?"
            SQL += " order by ID desc "
            cmd.CommandText = SQL
            ' Ano and Mes here are the values just read from the header row, so the header query
            ' has to run first.
            DefineParametros(ID, Ano, Mes, CaixaEntrada)
            Dim da As New OleDb.OleDbDataAdapter
            da.SelectCommand = cmd
            ' The connection is still open from above, and Fill leaves it open. The Finally block
            ' closes it.
            da.Fill(DataSetItens, "Itens")
        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Same two-step lookup as BuscaRegistroIDR2055, except the header query matches the full
    ''' CaixaEntrada instead of its first seven characters.
    ''' </summary>
    Public Sub BuscaRegistroIDR2055Telas()
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Connection = DB
            SQL = "select * FROM R2055REINF"
            SQL += " where ID = ?"
            SQL += " and CaixaEntrada = ?"
            SQL += " and nrInscProd = ?"
            SQL += " order by ID desc "
            cmd.CommandText = SQL
            DefineParametros(ID, CaixaEntrada, nrInscProd)
            RS = cmd.ExecuteReader
            While (RS.Read())
                ID = RS("ID")
                indRetif = RS("indRetif").ToString
                nrRecibo = RS("nrRecibo").ToString
                perApur = RS("perApur").ToString
                tpInsc = RS("tpInsc").ToString
                nrInsc = RS("nrInsc").ToString
                tpInscAdq = RS("tpInscAdq").ToString
                nrInscAdq = RS("nrInscAdq").ToString
                tpInscProd = RS("tpInscProd").ToString
                nrInscProd = RS("nrInscProd").ToString
                indOpcCP = RS("indOpcCP").ToString
                detAquis = RS("detAquis").ToString
                vlrBruto = RS("vlrBruto").ToString
                vlrCPDescPR = RS("vlrCPDescPR").ToString
                vlrRatDescPR = RS("vlrRatDescPR").ToString
                vlrSenarDesc = RS("vlrSenarDesc").ToString
                XMLEvt = RS("XMLEvt").ToString
                Ano = RS("Ano").ToString
                Mes = RS("Mes").ToString
            End While
            RS.Close()

            SQL = "select "
            SQL += "nrProcJud, "
            SQL += "codSusp, "
            SQL += "vlrCPNRet,  "
            SQL += "vlrRatNRet, "
            SQL += "vlrSenarNRet "
            SQL += " from R2055REINFProcessos b with (NOLOCK)"
            SQL += " where ID = ?"
            SQL += " and Ano = ?"
            SQL += " and Mes = ?"
            SQL += " and CaixaEntrada = ?"
            SQL += " order by ID desc "
            cmd.CommandText = SQL
            DefineParametros(ID, Ano, Mes, CaixaEntrada)
            Dim da As New OleDb.OleDbDataAdapter
            da.SelectCommand = cmd
            da.Fill(DataSetItens, "Itens")
        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Replaces the header record: the delete and the insert run in one transaction, so both take
    ''' effect together or neither does. Returns True on success and otherwise throws.
    ''' </summary>
    Public Function SalvaR2055()
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Connection = DB
            objTran = DB.BeginTransaction()
            cmd.Transaction = objTran
            ' The delete keys on ID, Ano and Mes only. A row with the same keys under a different
            ' CaixaEntrada is also removed before the insert.
            SQL = "delete R2055REINF "
            SQL = SQL & "where ID = ?"
            SQL = SQL & " and Ano = ?"
            SQL = SQL & " and Mes = ?"
            cmd.CommandText = SQL
            DefineParametros(ID, Ano, Mes)
            cmd.ExecuteNonQuery()

            SQL = "insert into R2055REINF ("
            SQL += "Ano,"
            SQL += "Mes,"
            SQL += "CaixaEntrada, "
            SQL += "ID, "
            SQL += "indRetif, "
            SQL += "nrRecibo, "
            SQL += "perApur, "
            SQL += "tpInsc, "
            SQL += "nrInsc, "
            SQL += "tpInscAdq, "
            SQL += "nrInscAdq, "
            SQL += "tpInscProd, "
            SQL += "nrInscProd, "
            SQL += "indOpcCP, "
            SQL += "detAquis, "
            SQL += "vlrBruto, "
            SQL += "vlrCPDescPR, "
            SQL += "vlrRatDescPR, "
            SQL += "vlrSenarDesc, "
            SQL += "Usuario,"
            SQL += "DataHoraCriacao,"
            SQL += "XMLEvt"
            SQL += ") values ("
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            ' perApur is placed as SQL text, not as a parameter, so it has no ? mark and no entry
            ' in DefineParametros.
            SQL += Funcoes.SQLDate(perApur, "S", "date") & ","
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            ' The four amounts are also spliced as text. That leaves 16 ? marks for the 22
            ' columns, with DataHoraCriacao set by GETDATE().
            SQL += Funcoes.SQLDecimal(vlrBruto) & ","
            SQL += Funcoes.SQLDecimal(vlrCPDescPR) & ","
            SQL += Funcoes.SQLDecimal(vlrRatDescPR) & ","
            SQL += Funcoes.SQLDecimal(vlrSenarDesc) & ","
            SQL = SQL & "?,"
            SQL += "GETDATE(),"
            SQL = SQL & "?)"
            cmd.CommandText = SQL
            ' Sixteen values in the same order as the ? marks: six before perApur, eight between
            ' perApur and the amounts, then Usuario and XMLEvt.
            DefineParametros(Ano, Mes, CaixaEntrada, ID, indRetif, nrRecibo, tpInsc, nrInsc, tpInscAdq, nrInscAdq, tpInscProd, nrInscProd, indOpcCP, detAquis, Usuario, XMLEvt)
            cmd.ExecuteNonQuery()
            ' If anything throws before this commit, the connection is closed in Finally with the
            ' transaction still pending, and closing rolls it back.
            objTran.Commit()
            Return True
        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' Detaches the finished transaction so later methods that reuse the shared command
            ' don't carry it.
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
    ''' <summary>
    ''' Writes the event file, hands it to TORROREXReinfPrincipalFuncoes, then loads whatever that
    ''' call leaves at the same path into XMLEvt. Returns True unless an exception is rethrown.
    ''' </summary>
    Public Function GeraR2055XML(ByVal MySettingsPathNFeXML As String, ByVal GCD As String, ByVal Centralizador As String)
        'Criando o arquivo XML
        Dim XMLData As String = MySettingsPathNFeXML & "\Reinf_eve_R2055.xml"
        ' Same file as XMLData. Both names are passed on below.
        Dim xPath As String = MySettingsPathNFeXML & "\Reinf_eve_R2055.xml"
        GeraR2055XML = True
        Dim writer As XmlTextWriter = Nothing
        Try
            ' With a Nothing encoding, XmlTextWriter writes UTF-8 and leaves the encoding
            ' attribute out of the declaration.
            writer = New XmlTextWriter(XMLData, Nothing)
            writer.WriteStartDocument()
            'Grupo Reinf - XML - Documento Raiz
            writer.WriteStartElement("Reinf")
            'Grupo Reinf - XML - Construtor da TAG <Reinf>
            writer.WriteAttributeString("xmlns", "http://www.reinf.esocial.gov.br/schemas/evt2055AquisicaoProdRural/v2_01_02")

            'Reinf / evtAqProd
            writer.WriteStartElement("evtAqProd")
            ' The id attribute is the record ID with the prefix "ID"; for example, ID "123"
            ' becomes "ID123".
            writer.WriteAttributeString("id", "ID" & ID)

            'Reinf / evtAqProd / ideEvento
            writer.WriteStartElement("ideEvento")
            writer.WriteElementString("indRetif", indRetif)
            ' nrRecibo is written only for indRetif "2" and only when it holds something besides
            ' spaces.
            If indRetif = "2" And nrRecibo.Trim.Length <> 0 Then
                writer.WriteElementString("nrRecibo", nrRecibo)
            End If
            ' perApur must parse with CDate; only year and month are kept. A value that is not a
            ' date throws and aborts the file.
            writer.WriteElementString("perApur", Format(CDate(perApur), "yyyy-MM"))
            writer.WriteElementString("tpAmb", Diversos.Reinv_var_tpAmb)
            writer.WriteElementString("procEmi", "1")
            writer.WriteElementString("verProc", Diversos.Reinv_var_verProc)
            writer.WriteEndElement()

            'Reinf / evtAqProd / ideContri
            writer.WriteStartElement("ideContri")
            writer.WriteElementString("tpInsc", tpInsc)
            ' Only the first eight characters of nrInsc are written. A 14-character number is cut
            ' to its leading eight.
            writer.WriteElementString("nrInsc", Mid(nrInsc, 1, 8))
            writer.WriteEndElement()

            'Reinf / evtAqProd /  infoAquisProd
            writer.WriteStartElement("infoAquisProd")

            'Reinf / evtAqProd /  infoAquisProd / ideEstabAdquir
            writer.WriteStartElement("ideEstabAdquir")
            writer.WriteElementString("tpInscAdq", tpInscAdq)
            ' Longer values are cut to 14 characters. Shorter ones pass through unchanged.
            writer.WriteElementString("nrInscAdq", Mid(nrInscAdq, 1, 14))

            'Reinf / evtAqProd /  infoAquisProd / ideEstabAdquir / ideProdutor
            writer.WriteStartElement("ideProdutor")
            writer.WriteElementString("tpInscProd", tpInscProd)
            writer.WriteElementString("nrInscProd", Mid(nrInscProd, 1, 14))
            ' The element is left out for any value other than "S".
            If indOpcCP = "S" Then
                writer.WriteElementString("indOpcCP", indOpcCP)
            End If
            writer.WriteStartElement("detAquis")
            writer.WriteElementString("indAquis", detAquis)
            ' Amounts get two decimals and at least one integer digit: 0.5 becomes "0.50" and
            ' 1234.5 becomes "1234.50".
            writer.WriteElementString("vlrBruto", Format((Funcoes.MyVal(vlrBruto)), "#0.00"))
            writer.WriteElementString("vlrCPDescPR", Format((Funcoes.MyVal(vlrCPDescPR)), "#0.00"))
            writer.WriteElementString("vlrRatDescPR", Format((Funcoes.MyVal(vlrRatDescPR)), "#0.00"))
            writer.WriteElementString("vlrSenarDesc", Format((Funcoes.MyVal(vlrSenarDesc)), "#0.00"))
            'Reinf / evtAqProd /  infoAquisProd / ideEstabAdquir / ideProdutor / detAquis
            writer.WriteEndElement()

            'Reinf / evtAqProd /  infoAquisProd / ideEstabAdquir / ideProdutor
            writer.WriteEndElement()

            'Reinf / evtAqProd /  infoAquisProd / ideEstabAdquir
            writer.WriteEndElement()

            'Reinf / evtAqProd /  infoAquisProd
            writer.WriteEndElement()

            'Reinf / evtAqProd
            writer.WriteEndElement()

            ' Close ends the still-open Reinf root element and releases the file, so it is
            ' complete before the next class reads it.
            writer.Close()

            'Gerando uma instância da classe TORROREXReinfPrincipalFuncoes, mandando como params o GCD, Centralizador e o caminho da caixa de Entrada do Centralizador.
            Dim TORROREXReinfPrincipalFuncoes As New TORROREXReinfPrincipalFuncoes(GCD, Centralizador, Me.CaixaEntrada, ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR)

            ' Must run after Close above, since it works on the file just written at XMLData and
            ' xPath.
            TORROREXReinfPrincipalFuncoes.GerarXMLEnvioLoteAssincronoAssinado(XMLData, xPath, ID)
            ' XMLEvt is replaced with the file text as it stands after the call above.
            XMLEvt = File.ReadAllText(xPath)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' Closes the file when an error struck before the earlier Close. Otherwise this
            ' repeats a Close that already ran.
            If writer IsNot Nothing Then writer.Close()
        End Try
    End Function
    Public Function ValidaConteudo()
        ValidaConteudo = True
        ' A correction (indRetif "2") needs a receipt number. Here any nonzero length passes,
        ' including spaces, while GeraR2055XML trims before deciding whether to write it.
        If indRetif = "2" And nrRecibo.Length = 0 Then
            MensagemErro = ("O preenchimento do número do recibo é obrigatório em casos de arquivo de retificação." + vbCrLf)
        End If
        ' Fails whenever MensagemErro is non-empty, even if the message came from an earlier call.
        If MensagemErro.Length > 0 Then
            ValidaConteudo = False
        End If
    End Function
    ''' <summary>
    ''' The ID parameter hides the ID field here. Ano, Mes and CaixaEntrada still come from the
    ''' fields.
    ''' </summary>
    Public Function ExcluiRegistroR2055REINF(ByVal ID As String)
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Connection = DB
            SQL = "delete R2055REINF "
            SQL = SQL & " where  SUBSTRING(CaixaEntrada,0,8) = ?"
            SQL = SQL & " and ID = ?"
            SQL = SQL & " and Ano = ?"
            SQL = SQL & " and Mes = ?"
            cmd.CommandText = SQL
            DefineParametros(Mid(CaixaEntrada, 1, 7), ID, Ano, Mes)
            ' No transaction wraps the two deletes, so the header delete stays in effect even if
            ' the items delete fails.
            cmd.ExecuteNonQuery()

            SQL = "delete R2055REINFProcessos "
            SQL = SQL & " where  SUBSTRING(CaixaEntrada,0,8) = ?"
            SQL = SQL & " and ID = ?"
            SQL = SQL & " and Ano = ?"
            SQL = SQL & " and Mes = ?"
            cmd.CommandText = SQL
            DefineParametros(Mid(CaixaEntrada, 1, 7), ID, Ano, Mes)
            cmd.ExecuteNonQuery()

            Return True
        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
    ''' <summary>
    ''' Replaces the process items for the current key with the grid rows in one transaction. An
    ''' empty grid leaves no items. Returns True on success and otherwise throws.
    ''' </summary>
    Public Function SalvaR2055ItensGrid(ByVal datagridview1 As DataGridView)
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Connection = DB
            objTran = DB.BeginTransaction()
            cmd.Transaction = objTran
            ' Removes every item whose CaixaEntrada shares the first seven characters, along with
            ' ID, Ano and Mes.
            SQL = "delete R2055REINFProcessos "
            SQL = SQL & " where  SUBSTRING(CaixaEntrada,0,8) = ?"
            SQL = SQL & " and ID = ?"
            SQL = SQL & " and Ano = ?"
            SQL = SQL & " and Mes = ?"
            cmd.CommandText = SQL
            DefineParametros(Mid(CaixaEntrada, 1, 7), ID, Ano, Mes)
            cmd.ExecuteNonQuery()
            ' Every row counted here, except the new-row placeholder, which is skipped, needs cells
            ' named nrProcJud, codSusp, vlrCPNRet, vlrRatNRet and vlrSenarNRet with a value. A cell
            ' whose Value is Nothing fails at ToString.
            For index As Integer = 0 To datagridview1.Rows.Count - 1
                If datagridview1.Rows(index).IsNewRow Then Continue For
                SQL = "insert into R2055REINFProcessos ("
                SQL += "Ano,"
                SQL += "Mes,"
                SQL += "CaixaEntrada, "
                SQL += "ID, "
                SQL += "nrProcJud, "
                SQL += "codSusp, "
                SQL += "vlrCPNRet, "
                SQL += "vlrRatNRet, "
                SQL += "vlrSenarNRet, "
                SQL += "DataHoraCriacao, "
                SQL += "Usuario"
                SQL += ") values ("
                SQL = SQL & "?,"
                SQL = SQL & "?,"
                SQL = SQL & "?,"
                SQL = SQL & "?,"
                SQL = SQL & "?,"
                SQL = SQL & "?,"
                ' The three amounts are spliced as text, leaving 7 ? marks that match the seven
                ' values passed below.
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(index).Cells("vlrCPNRet").Value.ToString) & ","
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(index).Cells("vlrRatNRet").Value.ToString) & ","
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(index).Cells("vlrSenarNRet").Value.ToString) & ","
                SQL += "GETDATE(),"
                SQL = SQL & "?)"
                cmd.CommandText = SQL
                DefineParametros(Ano, Mes, CaixaEntrada, ID, datagridview1.Rows(index).Cells("nrProcJud").Value.ToString, datagridview1.Rows(index).Cells("codSusp").Value.ToString, Usuario)
                cmd.ExecuteNonQuery()
            Next
            ' All inserts commit together. An exception before this point leaves the transaction
            ' pending when Finally closes the connection, which rolls it back.
            objTran.Commit()
            Return True
        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
    ''' <summary>
    ''' RazaoSocial is ByRef. With several matches the last row read wins, and with no match the
    ''' caller's value is left unchanged.
    ''' </summary>
    Public Sub BuscaParticipanteProdutorRural(ByVal CPFCNPJ As String, ByRef RazaoSocial As String)
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Connection = DB
            SQL = "select razaosocial from Participante where cnpjcpf = ?"
            cmd.CommandText = SQL
            DefineParametros(CPFCNPJ)
            RS = cmd.ExecuteReader
            While (RS.Read())
                RazaoSocial = RS("razaosocial").ToString
            End While
        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the shared command's parameters with the given values, in order. Each statement has
    ''' to be called with exactly one value per ? mark, in the same order.
    ''' </summary>
    Private Sub DefineParametros(ByVal ParamArray valores() As String)
        cmd.Parameters.Clear()
        For Each valor As String In valores
            ' All values are bound as strings, and a Nothing value is sent as an empty string.
            cmd.Parameters.AddWithValue("?", If(valor, ""))
        Next
    End Sub

End Class
