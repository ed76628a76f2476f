Imports System.IO
Imports System.Xml
Imports System.Data.OleDb

Public Class R2060Funcoes

    ''' <summary>
    ''' Helper instance whose aspas, SQLDate, SQLDecimal and MyVal calls format every value placed
    ''' in the SQL text and the XML.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes

    ''' <summary>
    ''' All queries in this class go to ConnectionStringCENTRALIZADOR. ConnectionStringMYGASGER is
    ''' only handed to the signing class in GeraR2060XML.
    ''' </summary>
    Public ConnectionStringCENTRALIZADOR As String = ""
    Public ConnectionStringMYGASGER As String = ""
    ''' <summary>
    ''' Inserts and deletes store and match this value whole. The reads and the header delete
    ''' compare only its first 7 characters.
    ''' </summary>
    Public CaixaEntrada As String = ""

    ''' <summary>
    ''' One connection and one command are shared by every method. Each method sets the connection
    ''' string, opens if closed and closes in Finally. Setting ConnectionString needs a closed
    ''' connection, and that holds on entry only because every method closes DB before returning or
    ''' throwing.
    ''' </summary>
    Dim DB As New System.Data.OleDb.OleDbConnection
    Dim cmd As New System.Data.OleDb.OleDbCommand
    ''' <summary>
    ''' Set only by SalvaR2060. It is cleared after Commit, so a non-Nothing value in Finally means
    ''' the work did not commit.
    ''' </summary>
    Dim objTran As System.Data.OleDb.OleDbTransaction

    Public DataSet As New System.Data.DataSet
    Public dtAdapter As New System.Data.OleDb.OleDbDataAdapter
    ''' <summary>
    ''' Reader shared by the read methods. It must be closed before the shared command runs another
    ''' query on the same connection.
    ''' </summary>
    Public RS As System.Data.OleDb.OleDbDataReader

    Public SQL As String

    Public MySettingsNomeCentralizador As String = ""
    Public MySettingsCentralizador As String = ""
    Public ID As String = ""
    Public Ano As String = ""
    Public Mes As String = ""

    ''' <summary>
    ''' Header values of one R2060REINF row, all kept as text. Loaded by BuscaRegistroIDR2060,
    ''' written by SalvaR2060 and turned into XML by GeraR2060XML.
    ''' </summary>
    Public indRetif As String = ""
    Public nrRecibo As String = ""
    Public perApur As String = ""
    Public tpInsc As String = ""
    Public nrInsc As String = ""
    Public tpInscEstab As String = ""
    Public nrInscEstab As String = ""
    Public vlrRecBrutaTotal As String = ""
    Public vlrCPApurTotal As String = ""
    Public vlrCPRBSuspTotal As String = ""

    ''' <summary>
    ''' Only codAtivEcon is read by the save methods, as the delete filter in SalvaR2060Processos
    ''' and SalvaR2060Ajustes. It must be set before those calls.
    ''' </summary>
    Public codAtivEcon As String = ""
    Public vlrRecBrutaAtiv As String = ""
    Public vlrExcRecBruta As String = ""
    Public vlrAdicRecBruta As String = ""
    Public vlrBcCPRB As String = ""
    Public vlrCPRBapur As String = ""

    Public tpAjuste As String = ""
    Public codAjuste As String = ""
    Public vlrAjuste As String = ""
    Public descAjuste As String = ""
    Public dtAjuste As String = ""


    Public tpProc As String = ""
    Public nrProc As String = ""
    Public codSusp As String = ""
    Public vlrCPRBSusp As String = ""

    Public Usuario As String = ""
    ''' <summary>
    ''' Holds the event XML, either read back from the table or taken from the signed file after
    ''' GeraR2060XML.
    ''' </summary>
    Public XMLEvt As String = ""


    ''' <summary>
    ''' Filled by BuscaRegistroIDR2060 with tables "Itens" and then "Processos". GeraR2060XML reads
    ''' "Itens" to write one tipoCod element per row.
    ''' </summary>
    Public DataSetItens As New DataSet

    ''' <summary>
    ''' Never cleared in this class, so text from an earlier validation stays and keeps
    ''' ValidaConteudo returning False.
    ''' </summary>
    Public MensagemErro As String = ""

    ''' <summary>
    ''' Loads only XMLEvt for the current ID, Ano and Mes into the field. If no row matches, XMLEvt
    ''' keeps whatever value it held before.
    ''' </summary>
    Public Sub BuscaXMLR2060()

        Try

            DB.ConnectionString = ConnectionStringCENTRALIZADOR

            If DB.State = ConnectionState.Closed Then

                DB.Open()

            End If

            cmd.Connection = DB

            SQL = "select top 1 XMLEvt FROM R2060REINF "
            SQL += " where Mes = " & Funcoes.aspas(Mes)
            SQL += " and Ano = " & Funcoes.aspas(Ano)
            SQL += " and ID = " & Funcoes.aspas(ID)

            cmd.CommandText = SQL

            RS = cmd.ExecuteReader

            While RS.Read

                ' Assigning the column straight to a String throws if the column is NULL. That
                ' error reaches the caller wrapped as "Mensagem: ...", unlike the ToString calls
                ' in BuscaRegistroIDR2060, which turn NULL into an empty string.
                XMLEvt = RS("XMLEvt")

            End While

        Catch exDB As System.Data.OleDb.OleDbException
            ' Both catch blocks replace the exception with a plain Exception carrying only a
            ' prefixed message. Callers see "Mensagem do Banco de Dados: " for provider errors and
            ' "Mensagem: " for everything else.
            Throw New Exception("Mensagem do Banco de Dados: " & exDB.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' Runs on success and on error, leaving DB closed so the next method can reassign its
            ' connection string.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        End Try

    End Sub


    ''' <summary>
    ''' Loads the header for ID, then its activity and process rows into DataSetItens. The header
    ''' must come first, because the two child queries filter on the Ano and Mes it sets.
    ''' </summary>
    Public Sub BuscaRegistroIDR2060()

        Try

            DB.ConnectionString = ConnectionStringCENTRALIZADOR

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "select * FROM R2060REINF"
            SQL += " where ID = " & Funcoes.aspas(ID)
            SQL += " order by ID desc "

            cmd.CommandText = SQL

            RS = cmd.ExecuteReader

            ' All rows share the same ID, so if several exist the last one read overwrites the
            ' fields. With ORDER BY ID DESC that order among them is not fixed.
            While RS.Read

                ID = RS("ID")
                indRetif = RS("indRetif").ToString
                nrRecibo = RS("nrRecibo").ToString
                perApur = RS("perApur").ToString
                tpInsc = RS("tpInsc").ToString
                nrInsc = RS("nrInsc").ToString
                tpInscEstab = RS("tpInscEstab").ToString
                nrInscEstab = RS("nrInscEstab").ToString
                vlrRecBrutaTotal = RS("vlrRecBrutaTotal").ToString
                vlrCPApurTotal = RS("vlrCPApurTotal").ToString
                vlrCPRBSuspTotal = RS("vlrCPRBSuspTotal").ToString
                XMLEvt = RS("XMLEvt").ToString
                Ano = RS("Ano").ToString
                Mes = RS("Mes").ToString

            End While

            ' Closes the reader so the data adapter can run the next statements on the same
            ' command and connection.
            RS.Close()

            SQL = "select "
            SQL += "codAtivEcon,"
            SQL += "vlrRecBrutaAtiv, "
            SQL += "vlrExcRecBruta, "
            SQL += "vlrAdicRecBruta,  "
            SQL += "vlrBcCPRB, "
            SQL += "vlrCPRBapur "
            SQL += " from R2060REINFAtivEcon b with (NOLOCK)"
            SQL += " where ID = " & Funcoes.aspas(ID)
            SQL += " and Ano = " & Funcoes.aspas(Ano)
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            ' In SQL Server, SUBSTRING with start 0 and length 8 returns the first 7 characters.
            ' This matches Mid(CaixaEntrada, 1, 7). For example, a CaixaEntrada of ten characters
            ' is compared on its first seven only.
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(Me.CaixaEntrada, 1, 7))
            SQL += " order by ID desc "

            cmd.CommandText = SQL

            Dim dtAdapterItens As New OleDb.OleDbDataAdapter

            dtAdapterItens.SelectCommand = cmd
            ' Fill adds rows to an existing "Itens" table. Calling this method twice on the same
            ' instance leaves both result sets in DataSetItens unless it is cleared first.
            dtAdapterItens.Fill(DataSetItens, "Itens")

            SQL = "select "
            SQL += "tpProc, "
            ' Display label: tpProc '1' gives '1 - ADM', and any other value, including NULL,
            ' gives '2 - JUD'.
            SQL += "tpProcNome = case tpProc when '1' then '1 - ADM' else '2 - JUD' end,"
            SQL += "nrProc, "
            SQL += "codSusp,  "
            SQL += "vlrCPRBSusp "
            SQL += " from R2060REINFProcessos b with (NOLOCK)"
            SQL += " where ID = " & Funcoes.aspas(ID)
            SQL += " and Ano = " & Funcoes.aspas(Ano)
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(Me.CaixaEntrada, 1, 7))
            SQL += " order by ID desc "

            cmd.CommandText = SQL

            dtAdapterItens.SelectCommand = cmd
            dtAdapterItens.Fill(DataSetItens, "Processos")


        Catch exDB As System.Data.OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & exDB.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Replaces the header row for ID, Ano and Mes by deleting and inserting inside one
    ''' transaction, so either both statements take effect or neither does. Returns True on commit
    ''' and otherwise throws.
    ''' </summary>
    Public Function SalvaR2060()

        Try

            DB.ConnectionString = ConnectionStringCENTRALIZADOR

            If DB.State = ConnectionState.Closed Then

                DB.Open()

            End If

            cmd.Connection = DB

            objTran = DB.BeginTransaction()
            cmd.Transaction = objTran

            ' This delete matches only ID, Ano and Mes, not CaixaEntrada. Every header row with
            ' that key is replaced by the single insert below.
            SQL = "delete R2060REINF "
            SQL = SQL & "where ID = " & Funcoes.aspas(ID)
            SQL = SQL & " and Ano = " & Funcoes.aspas(Ano)
            SQL = SQL & " and Mes = " & Funcoes.aspas(Mes)

            cmd.CommandText = SQL

            cmd.ExecuteNonQuery()

            SQL = "insert into R2060REINF ("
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
            SQL += "vlrRecBrutaTotal, "
            SQL += "vlrCPApurTotal, "
            SQL += "vlrCPRBSuspTotal, "
            SQL += "Usuario,"
            SQL += "DataHoraCriacao,"
            SQL += "XMLEvt"
            SQL += ") values ("
            SQL += Funcoes.aspas(Ano) & ","
            SQL += Funcoes.aspas(Mes) & ","
            SQL += Funcoes.aspas(Me.CaixaEntrada) & ","
            SQL += Funcoes.aspas(ID) & ","
            SQL += Funcoes.aspas(indRetif) & ","
            SQL += Funcoes.aspas(nrRecibo) & ","
            ' perApur goes through SQLDate and the three totals through SQLDecimal. All other
            ' values go through aspas as quoted text.
            SQL += Funcoes.SQLDate(perApur, "S", "date") & ","
            SQL += Funcoes.aspas(tpInsc) & ","
            SQL += Funcoes.aspas(nrInsc) & ","
            SQL += Funcoes.aspas(tpInscEstab) & ","
            SQL += Funcoes.aspas(nrInscEstab) & ","
            SQL += Funcoes.SQLDecimal(vlrRecBrutaTotal) & ","
            SQL += Funcoes.SQLDecimal(vlrCPApurTotal) & ","
            SQL += Funcoes.SQLDecimal(vlrCPRBSuspTotal) & ","
            SQL += Funcoes.aspas(Usuario) & ","
            ' The creation timestamp comes from the database server clock, not the client.
            SQL += "GETDATE(),"
            SQL += Funcoes.aspas(XMLEvt) & ")"

            cmd.CommandText = SQL

            cmd.ExecuteNonQuery()

            objTran.Commit()
            ' Cleared so the Finally block does not roll back a transaction that already
            ' committed.
            objTran = Nothing

            Return True

        Catch exDB As System.Data.OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & exDB.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' Detaches the transaction from the shared command so later methods do not send it. A
            ' transaction still present here has failed and is rolled back before the wrapped
            ' exception leaves.
            cmd.Transaction = Nothing
            If objTran IsNot Nothing Then
                objTran.Rollback()
                objTran = Nothing
            End If
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        End Try

    End Function

    ''' <summary>
    ''' Writes the R-2060 event XML file from the header fields and the "Itens" rows. It then has
    ''' TORROREXReinfPrincipalFuncoes produce the signed file and loads that file's text into
    ''' XMLEvt. Always returns True when it does not throw.
    ''' </summary>
    Public Function GeraR2060XML(ByVal MySettingsPathNFeXML As String, ByVal GCD As String, ByVal Centralizador As String)

        Dim strArquivoXML As String
        Dim XMLAssinado As String

        strArquivoXML = MySettingsPathNFeXML & "\Reinf_eve_R2060.xml"
        ' Input and signed output use the same path. The signing call is expected to overwrite the
        ' unsigned file, which is then read back.
        XMLAssinado = MySettingsPathNFeXML & "\Reinf_eve_R2060.xml"

        Dim ReturnValue As Object
        ReturnValue = True

        Dim writer As XmlTextWriter = Nothing

        Try

            writer = New XmlTextWriter(strArquivoXML, Nothing)
            writer.WriteStartDocument()
            writer.WriteStartElement("Reinf")
            writer.WriteAttributeString("xmlns", "http://www.reinf.esocial.gov.br/schemas/evtInfoCPRB/v2_01_02")

            writer.WriteStartElement("evtCPRB")
            writer.WriteAttributeString("id", "ID" & ID)

            writer.WriteStartElement("ideEvento")
            writer.WriteElementString("indRetif", indRetif)
            ' nrRecibo is written only for indRetif "2" with a non-blank receipt. Because And
            ' evaluates both sides, nrRecibo must not be Nothing; its initial value of ""
            ' satisfies this.
            If indRetif = "2" And nrRecibo.Trim.Length <> 0 Then
                writer.WriteElementString("nrRecibo", nrRecibo)
            End If
            ' CDate parses perApur using the current culture, and only year and month are kept. A
            ' text that cannot be parsed throws and ends the method through the catch below.
            writer.WriteElementString("perApur", Format(CDate(perApur), "yyyy-MM"))
            writer.WriteElementString("tpAmb", Diversos.Reinv_var_tpAmb)
            writer.WriteElementString("procEmi", "1")
            writer.WriteElementString("verProc", Diversos.Reinv_var_verProc)
            writer.WriteEndElement()

            writer.WriteStartElement("ideContri")
            writer.WriteElementString("tpInsc", tpInsc)
            ' Only the first 8 characters of nrInsc are sent. A 14-digit number becomes its first
            ' 8 digits.
            writer.WriteElementString("nrInsc", Mid(nrInsc, 1, 8))
            writer.WriteEndElement()

            writer.WriteStartElement("infoCPRB")
            writer.WriteStartElement("ideEstab")
            writer.WriteElementString("tpInscEstab", tpInscEstab)
            writer.WriteElementString("nrInscEstab", nrInscEstab)
            ' "#0.00" gives two decimals and at least one integer digit, so 0.5 becomes "0.50" and
            ' 1234 becomes "1234.00".
            writer.WriteElementString("vlrRecBrutaTotal", Format(Funcoes.MyVal(vlrRecBrutaTotal), "#0.00"))
            writer.WriteElementString("vlrCPApurTotal", Format(Funcoes.MyVal(vlrCPApurTotal), "#0.00"))
            writer.WriteElementString("vlrCPRBSuspTotal", Format(Funcoes.MyVal(vlrCPRBSuspTotal), "#0.00"))

            Dim i As Integer

            ' The row count comes from Tables(0) while values come from Tables("Itens"). These are
            ' the same table only when "Itens" was the first table filled, as BuscaRegistroIDR2060
            ' does. With no tables at all, Tables(0) throws.
            For i = 0 To DataSetItens.Tables(0).Rows.Count - 1

                writer.WriteStartElement("tipoCod")
                writer.WriteElementString("codAtivEcon", DataSetItens.Tables("Itens").Rows(i).Item("codAtivEcon"))
                writer.WriteElementString("vlrRecBrutaAtiv", Format(Funcoes.MyVal(DataSetItens.Tables("Itens").Rows(i).Item("vlrRecBrutaAtiv")), "#0.00"))
                writer.WriteElementString("vlrExcRecBruta", Format(Funcoes.MyVal(DataSetItens.Tables("Itens").Rows(i).Item("vlrExcRecBruta")), "#0.00"))
                writer.WriteElementString("vlrAdicRecBruta", Format(Funcoes.MyVal(DataSetItens.Tables("Itens").Rows(i).Item("vlrAdicRecBruta")), "#0.00"))
                writer.WriteElementString("vlrBcCPRB", Format(Funcoes.MyVal(DataSetItens.Tables("Itens").Rows(i).Item("vlrBcCPRB")), "#0.00"))
                writer.WriteElementString("vlrCPRBapur", Format(Funcoes.MyVal(DataSetItens.Tables("Itens").Rows(i).Item("vlrCPRBapur")), "#0.00"))
                writer.WriteEndElement()
            Next

            ' Ends ideEstab. infoCPRB, evtCPRB and Reinf are still open when the writer is closed.
            writer.WriteEndElement()
            writer.Close()

            Dim TORROREXReinfPrincipalFuncoes As New TORROREXReinfPrincipalFuncoes(GCD, Centralizador, Me.CaixaEntrada, Me.ConnectionStringMYGASGER, Me.ConnectionStringCENTRALIZADOR)
            ' The writer must be closed before this call so the file on disk is complete when the
            ' signing step reads it.
            TORROREXReinfPrincipalFuncoes.GerarXMLEnvioLoteAssincronoAssinado(strArquivoXML, XMLAssinado, ID)

            ' XMLEvt is updated only after signing succeeds. On any earlier failure it keeps its
            ' previous value.
            XMLEvt = IO.File.ReadAllText(XMLAssinado)

        Catch ex As Exception

            ' Closes the file handle before rethrowing so the XML file is not left locked. The
            ' signed-file steps are skipped.
            If writer IsNot Nothing Then
                writer.Close()
            End If

            Throw New Exception("Mensagem: " & ex.Message)

        End Try

        Return ReturnValue

    End Function

    ''' <summary>
    ''' Returns False when MensagemErro holds any text. A rectification (indRetif "2") without
    ''' nrRecibo adds a message, but text left from an earlier call also causes False.
    ''' </summary>
    Public Function ValidaConteudo()

        Dim ReturnValue As Object
        ReturnValue = True

        If indRetif = "2" And nrRecibo.Length = 0 Then

            MensagemErro = "O preenchimento do número do recibo é obrigatório em casos de arquivo de retificação." & vbCrLf

        End If

        If MensagemErro.Length > 0 Then

            ReturnValue = False

        End If

        Return ReturnValue

    End Function


    ''' <summary>
    ''' Replaces every process row of the current ID, CaixaEntrada, Ano, Mes and codAtivEcon field
    ''' with the grid's rows. Each statement runs on its own, with no transaction.
    ''' </summary>
    Public Function SalvaR2060Processos(ByVal datagridview1 As DataGridView)

        Try

            DB.ConnectionString = ConnectionStringCENTRALIZADOR

            If DB.State = ConnectionState.Closed Then

                DB.Open()

            End If

            cmd.Connection = DB

            ' This delete uses the codAtivEcon field, and the inserts below also store that field.
            ' Grid rows therefore all attach to the one activity set before the call.
            SQL = "delete R2060REINFProcessos "
            SQL = SQL & " where  ID = " & Funcoes.aspas(ID)
            SQL = SQL & " and CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
            SQL = SQL & " and Ano = " & Funcoes.aspas(Ano)
            SQL = SQL & " and Mes = " & Funcoes.aspas(Mes)
            SQL = SQL & " and codAtivEcon = " & Funcoes.aspas(codAtivEcon)

            cmd.CommandText = SQL

            cmd.ExecuteNonQuery()

            ' Each grid row's four cells must hold a value. A Nothing value makes ToString throw
            ' after the rows before it were already inserted.
            For i = 0 To datagridview1.Rows.Count - 1


                SQL = "insert into R2060REINFProcessos ("
                SQL += "Ano,"
                SQL += "Mes,"
                SQL += "CaixaEntrada,"
                SQL += "ID,"
                SQL += "codAtivEcon,"
                SQL += "tpProc,"
                SQL += "NrProc,"
                SQL += "codSusp,"
                SQL += "vlrCPRBSusp"
                SQL += ") values ("
                SQL += Funcoes.aspas(Ano) & ","
                SQL += Funcoes.aspas(Mes) & ","
                SQL += Funcoes.aspas(Me.CaixaEntrada) & ","
                SQL += Funcoes.aspas(ID) & ","
                SQL += Funcoes.aspas(codAtivEcon) & ","
                SQL += Funcoes.aspas(datagridview1.Rows(i).Cells("tpProc").Value.ToString) & ","
                SQL += Funcoes.aspas(datagridview1.Rows(i).Cells("nrProc").Value.ToString) & ","
                SQL += Funcoes.aspas(datagridview1.Rows(i).Cells("codSusp").Value.ToString) & ","
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(i).Cells("vlrCPRBSusp").Value.ToString) & ")"

                cmd.CommandText = SQL

                cmd.ExecuteNonQuery()

            Next

            Return True

        Catch exDB As System.Data.OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & exDB.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        End Try

    End Function

    'Exclui itens de Lote
    Public Function ExcluiR2060Itens(ByVal datagridview1 As DataGridView)

        ' Deletes the activity rows whose codAtivEcon matches each selected grid row, for the
        ' current ID, CaixaEntrada, Ano and Mes. Process and adjustment rows of those activities
        ' are not touched. With no selection, nothing is deleted and True is returned.
        Try

            DB.ConnectionString = ConnectionStringCENTRALIZADOR

            If DB.State = ConnectionState.Closed Then

                DB.Open()

            End If

            cmd.Connection = DB

            For i = 0 To datagridview1.SelectedRows.Count - 1

                SQL = "delete R2060REINFAtivEcon "
                SQL = SQL & " where ID = " & Funcoes.aspas(ID)
                SQL = SQL & " and CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
                SQL = SQL & " and Ano = " & Funcoes.aspas(Ano)
                SQL = SQL & " and Mes = " & Funcoes.aspas(Mes)
                SQL = SQL & " and codAtivEcon = " & Funcoes.aspas(datagridview1.SelectedRows(i).Cells("codAtivEcon").Value.ToString)

                cmd.CommandText = SQL

                cmd.ExecuteNonQuery()

            Next

            Return True

        Catch exDB As System.Data.OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & exDB.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        End Try

    End Function

    ''' <summary>
    ''' Saves each grid row as an activity row by deleting then inserting on codAtivEcon. Activities
    ''' stored in the table but absent from the grid are left as they are.
    ''' </summary>
    Public Function SalvaR2060Itens(ByVal datagridview1 As DataGridView)

        Try

            DB.ConnectionString = ConnectionStringCENTRALIZADOR

            If DB.State = ConnectionState.Closed Then

                DB.Open()

            End If

            cmd.Connection = DB

            For i = 0 To datagridview1.Rows.Count - 1

                ' The delete runs per row just before that row's insert. If the grid holds
                ' codAtivEcon 10 twice, the second pass deletes the first insert, so only the last
                ' row for 10 remains.
                SQL = "delete R2060REINFAtivEcon "
                SQL = SQL & " where ID = " & Funcoes.aspas(ID)
                SQL = SQL & " and CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
                SQL = SQL & " and Ano = " & Funcoes.aspas(Ano)
                SQL = SQL & " and Mes = " & Funcoes.aspas(Mes)
                SQL = SQL & " and codAtivEcon = " & Funcoes.aspas(datagridview1.Rows(i).Cells("codAtivEcon").Value.ToString)

                cmd.CommandText = SQL

                cmd.ExecuteNonQuery()


                SQL = "insert into R2060REINFAtivEcon ("
                SQL += "Ano,"
                SQL += "Mes,"
                SQL += "CaixaEntrada,"
                SQL += "ID,"
                SQL += "codAtivEcon,"
                SQL += "vlrRecBrutaAtiv,"
                SQL += "vlrExcRecBruta,"
                SQL += "vlrAdicRecBruta,"
                SQL += "vlrBcCPRB,"
                SQL += "vlrCPRBapur"
                SQL += ") values ("
                SQL += Funcoes.aspas(Ano) & ","
                SQL += Funcoes.aspas(Mes) & ","
                SQL += Funcoes.aspas(Me.CaixaEntrada) & ","
                SQL += Funcoes.aspas(ID) & ","
                SQL += Funcoes.aspas(datagridview1.Rows(i).Cells("codAtivEcon").Value.ToString) & ","
                ' The five amounts go through SQLDecimal, while codAtivEcon and the key values are
                ' quoted text.
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(i).Cells("vlrRecBrutaAtiv").Value.ToString) & ","
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(i).Cells("vlrExcRecBruta").Value.ToString) & ","
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(i).Cells("vlrAdicRecBruta").Value.ToString) & ","
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(i).Cells("vlrBcCPRB").Value.ToString) & ","
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(i).Cells("vlrCPRBapur").Value.ToString) & ")"

                cmd.CommandText = SQL

                cmd.ExecuteNonQuery()

            Next

            Return True

        Catch exDB As System.Data.OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & exDB.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        End Try

    End Function

    'Exclui itens de Registro
    Public Function ExcluiRegistroR2060REINF(ByVal ID As String)

        ' Deletes the header and all its activity and process rows for the passed ID, with Ano and
        ' Mes from the fields. Adjustment rows are not deleted here, and the three deletes run
        ' without a transaction.
        Try

            DB.ConnectionString = ConnectionStringCENTRALIZADOR

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "delete R2060REINF "
            ' The header is matched on the first 7 characters of CaixaEntrada, the same way
            ' BuscaRegistroIDR2060 reads. The child deletes below require the full value to be
            ' equal.
            SQL = SQL & " where  SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(Me.CaixaEntrada, 1, 7))
            SQL = SQL & " and ID = " & Funcoes.aspas(ID)
            SQL = SQL & " and Ano = " & Funcoes.aspas(Ano)
            SQL = SQL & " and Mes = " & Funcoes.aspas(Mes)

            cmd.CommandText = SQL

            cmd.ExecuteNonQuery()


            SQL = "delete R2060REINFAtivEcon "
            SQL = SQL & " where ID = " & Funcoes.aspas(ID)
            SQL = SQL & " and CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
            SQL = SQL & " and Ano = " & Funcoes.aspas(Ano)
            SQL = SQL & " and Mes = " & Funcoes.aspas(Mes)

            cmd.CommandText = SQL

            cmd.ExecuteNonQuery()


            SQL = "delete R2060REINFProcessos "
            SQL = SQL & " where  ID = " & Funcoes.aspas(ID)
            SQL = SQL & " and CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
            SQL = SQL & " and Ano = " & Funcoes.aspas(Ano)
            SQL = SQL & " and Mes = " & Funcoes.aspas(Mes)

            cmd.CommandText = SQL

            cmd.ExecuteNonQuery()

            Return True

        Catch exDB As System.Data.OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & exDB.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        End Try

    End Function

    ''' <summary>
    ''' Clears the adjustments of the codAtivEcon field for the current key, then inserts one row
    ''' per grid row. Each statement runs on its own, with no transaction.
    ''' </summary>
    Public Function SalvaR2060Ajustes(ByVal datagridview1 As DataGridView)

        Try

            DB.ConnectionString = ConnectionStringCENTRALIZADOR

            If DB.State = ConnectionState.Closed Then

                DB.Open()

            End If

            cmd.Connection = DB

            ' Only adjustments of the codAtivEcon field are removed, but each insert takes
            ' codAtivEcon from its grid row. A row for another activity is added without its old
            ' rows being cleared.
            SQL = "delete R2060REINFAjustes "
            SQL = SQL & " where ID = " & Funcoes.aspas(ID)
            SQL = SQL & " and CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
            SQL = SQL & " and Ano = " & Funcoes.aspas(Ano)
            SQL = SQL & " and Mes = " & Funcoes.aspas(Mes)
            SQL = SQL & " and codAtivEcon = " & Funcoes.aspas(codAtivEcon)

            cmd.CommandText = SQL

            cmd.ExecuteNonQuery()

            For i = 0 To datagridview1.Rows.Count - 1

                SQL = "insert into R2060REINFAjustes ("
                SQL += "Ano,"
                SQL += "Mes,"
                SQL += "CaixaEntrada,"
                SQL += "ID,"
                SQL += "codAtivEcon,"
                SQL += "tpAjuste,"
                SQL += "codAjuste,"
                SQL += "vlrAjuste,"
                SQL += "descAjuste,"
                SQL += "dtAjuste"
                SQL += ") values ("
                SQL += Funcoes.aspas(Ano) & ","
                SQL += Funcoes.aspas(Mes) & ","
                SQL += Funcoes.aspas(Me.CaixaEntrada) & ","
                SQL += Funcoes.aspas(ID) & ","
                SQL += Funcoes.aspas(datagridview1.Rows(i).Cells("codAtivEcon").Value.ToString) & ","
                SQL += Funcoes.aspas(datagridview1.Rows(i).Cells("tpAjuste").Value.ToString) & ","
                SQL += Funcoes.aspas(datagridview1.Rows(i).Cells("codAjuste").Value.ToString) & ","
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(i).Cells("vlrAjuste").Value.ToString) & ","
                SQL += Funcoes.aspas(datagridview1.Rows(i).Cells("descAjuste").Value.ToString) & ","
                ' dtAjuste is stored as quoted grid text, not through SQLDate as perApur is. Its
                ' format is whatever the cell's ToString yields.
                SQL += Funcoes.aspas(datagridview1.Rows(i).Cells("dtAjuste").Value.ToString) & ")"

                cmd.CommandText = SQL

                cmd.ExecuteNonQuery()

            Next

            Return True

        Catch exDB As System.Data.OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & exDB.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        End Try

    End Function


End Class
