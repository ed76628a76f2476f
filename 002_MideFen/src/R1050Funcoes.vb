' Persists, reloads, validates and serialises one record of table R1050REINF, keyed by ID and
' CaixaEntrada, whose values live in the public fields of the class. The CENTRALIZADOR connection
' string and CaixaEntrada must be set before any database method runs. A typical flow gets a new
' ID from BuscaUltimoIDR1050, fills the fields and checks them with ValidaConteudo, then builds
' and signs the event with GeraR1050XML, which stores the signed text in XMLEvt, and writes it
' with SalvaR1050. BuscaRegistroIDR1050 refills the fields from a stored row, and
' PreencheGridRegistrosGravados lists a year and month's rows with their transmission state.
Imports System.Data.OleDb
Imports System.Windows.Forms

Public Class R1050Funcoes
    Dim Funcoes As New TORROREXMonitorFuncoes
    Public ConnectionStringCENTRALIZADOR As String = ""
    Public ConnectionStringMYGASGER As String = ""
    Public CaixaEntrada As String = ""
    Public MySettingsUsuarioLogin As String = ""
    ''' <summary>
    ''' One connection, command and reader are shared by every database method; each method sets the
    ''' connection string, opens it if closed and closes it in its Finally block, so the methods
    ''' must not run at the same time on one instance.
    ''' </summary>
    Dim DB As New OleDbConnection
    Dim cmd As New OleDbCommand
    Dim objTran As OleDbTransaction
    Public DataSet As New DataSet
    Dim dtAdapter As New OleDbDataAdapter
    Dim RS As OleDbDataReader
    Dim SQL As String

    ''' <summary>
    ''' State of the current event; IND holds "I", "A" or "E", which selects the XML branch and
    ''' decides whether the new-validity dates are read back.
    ''' </summary>
    Public ID As String = "", IND As String = "", tpEntLig As String = "", cnpjLig As String = ""
    Public iniValid As String = "", fimValid As String = "", iniValidNova As String = "", fimValidNova As String = ""
    Public MensagemErro As String = "", Usuario As String = "", Ano As String = "", Mes As String = ""
    Public XMLEvt As String = ""


    ''' <summary>
    ''' Returns the next five-digit ID as a string: the numeric value of the last five characters of
    ''' the highest ID plus one, left-padded with zeros.
    ''' </summary>
    Public Function BuscaUltimoIDR1050()
        Try
            Dim retorno = ""
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Connection = DB

            SQL = "select top 1 "
            SQL += " RIGHT(isnull(ID,''), 5) + 1 as NovoID"
            ' Ordering is on the ID column's own value, so the five-digit zero padding is what
            ' keeps the top row the highest number.
            SQL += " FROM R1050REINF order by ID desc "
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            While RS.Read
                ' For example, a top ID ending in "00042" gives 42 + 1 = 43, which pads to
                ' "00043".
                retorno = RS("NovoID").ToString.PadLeft(5, "0")
            End While

            ' An empty table returns no row, so numbering starts at "00001".
            If retorno.ToString = "" Then retorno = "00001"

            Return retorno
        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function


    ''' <summary>
    ''' Replaces the row for the current ID and CaixaEntrada: the delete and the insert share one
    ''' transaction, so a save repeated with the same key leaves a single row. Returns True on
    ''' success; failures are rethrown with a message prefix.
    ''' </summary>
    Public Function SalvaR1050()
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Connection = DB
            objTran = DB.BeginTransaction()
            cmd.Transaction = objTran

            SQL = "delete R1050REINF "

            SQL &= "where ID = " & Funcoes.aspas(ID)
            SQL &= " and CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()


            SQL = "INSERT INTO R1050REINF ("
            SQL &= "Ano,"
            SQL &= "Mes,"
            SQL &= "CaixaEntrada, "
            SQL &= "ID, "
            SQL &= "iniValid, "
            SQL &= "fimValid,"
            SQL &= "iniValidNova, "
            SQL &= "fimValidNova,"
            SQL &= "IND, "
            SQL &= "tpEntLig, "
            SQL &= "cnpjLig, "
            SQL &= "Usuario,"
            SQL &= "DataHoraCriacao,"
            SQL &= "XMLEvt"
            SQL &= ") values ("

            SQL &= "" & Funcoes.aspas(Ano) & ","
            SQL &= "" & Funcoes.aspas(Mes) & ","
            SQL &= "" & Funcoes.aspas(Me.CaixaEntrada) & ","
            SQL &= "" & Funcoes.aspas(ID) & ","

            ' The four validity fields go through SQLDate as smalldatetime values, while every
            ' other field is quoted as text by aspas.
            SQL &= "" & Funcoes.SQLDate(iniValid, "S", "smalldatetime") & ","
            SQL &= "" & Funcoes.SQLDate(fimValid, "S", "smalldatetime") & ","

            SQL &= "" & Funcoes.SQLDate(iniValidNova, "S", "smalldatetime") & ","
            SQL &= "" & Funcoes.SQLDate(fimValidNova, "S", "smalldatetime") & ","

            SQL &= "" & Funcoes.aspas(IND) & ","
            SQL &= "" & Funcoes.aspas(tpEntLig) & ","
            SQL &= "" & Funcoes.aspas(cnpjLig) & ","
            SQL &= "" & Funcoes.aspas(Usuario) & ","
            ' The creation timestamp comes from the server clock rather than from the client.
            SQL &= "GETDATE(),"
            SQL &= "" & Funcoes.aspas(XMLEvt) & ")"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            objTran.Commit()

            Return True
        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' Clears the transaction from the shared command so that later methods reusing cmd do
            ' not carry it over.
            If objTran IsNot Nothing AndAlso objTran.Connection IsNot Nothing Then objTran.Rollback()
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function


    ''' <summary>
    ''' Writes the unsigned event to Reinf_eve_R1050.xml in the given folder and hands it to
    ''' GerarXMLEnvioLoteAssincronoAssinado for signing. It then loads the signed file into XMLEvt,
    ''' which SalvaR1050 stores. Any error is shown in a message box instead of being thrown, and
    ''' XMLEvt then keeps its earlier value.
    ''' </summary>
    Sub GeraR1050XML(ByVal MySettingsPathNFeXML As String, ByVal GCD As String, ByVal Centralizador As String)
        Dim myXML As System.Xml.XmlTextWriter = Nothing
        Try
            Dim CaminhoArquivoXML As String = MySettingsPathNFeXML & "\Reinf_eve_R1050.xml"
            ' Both paths are the same, so the signed output is read back from the file that was
            ' just written.
            Dim CaminhoArquivoXMLAssinado As String = MySettingsPathNFeXML & "\Reinf_eve_R1050.xml"

            myXML = New System.Xml.XmlTextWriter(CaminhoArquivoXML, Nothing)
            myXML.WriteStartDocument()
            myXML.WriteStartElement("Reinf")
            myXML.WriteAttributeString("xmlns", "http://www.reinf.esocial.gov.br/schemas/evt1050TabLig/v2_01_02")
            myXML.WriteStartElement("evtTabLig")
            ' The event id attribute is the field ID prefixed with "ID".
            myXML.WriteAttributeString("id", "ID" & ID)

            myXML.WriteStartElement("ideEvento")
            myXML.WriteElementString("tpAmb", Reinv_var_tpAmb)
            myXML.WriteElementString("procEmi", "1")
            myXML.WriteElementString("verProc", Reinv_var_verProc)
            myXML.WriteEndElement() '</ideEvento>

            myXML.WriteStartElement("ideContri")
            myXML.WriteElementString("tpInsc", "1")
            ' The contributor number is the first eight characters of CaixaEntrada.
            myXML.WriteElementString("nrInsc", Mid(CaixaEntrada, 1, 8))
            myXML.WriteEndElement() '</ideContri>

            myXML.WriteStartElement("infoLig")

            ' Each branch writes the dates as year-month through CDate; an empty or unparsable
            ' date raises an exception, which ends in the message box. An IND other than I, A or E
            ' leaves infoLig empty.
            If IND = "I" Then
                myXML.WriteStartElement("inclusao")
                myXML.WriteStartElement("ideEntLig")
                myXML.WriteElementString("tpEntLig", tpEntLig)
                myXML.WriteElementString("cnpjLig", cnpjLig)
                myXML.WriteElementString("iniValid", Format(CDate(iniValid), "yyyy-MM"))
                myXML.WriteElementString("fimValid", Format(CDate(fimValid), "yyyy-MM"))
                myXML.WriteEndElement() ' </ideEntLig>
                myXML.WriteEndElement() ' </inclusao>
            ElseIf IND = "A" Then
                myXML.WriteStartElement("alteracao")
                myXML.WriteStartElement("ideEntLig")
                myXML.WriteElementString("tpEntLig", tpEntLig)
                myXML.WriteElementString("cnpjLig", cnpjLig)
                myXML.WriteElementString("iniValid", Format(CDate(iniValid), "yyyy-MM"))
                myXML.WriteElementString("fimValid", Format(CDate(fimValid), "yyyy-MM"))
                myXML.WriteEndElement() ' </ideEntLig>
                myXML.WriteStartElement("novaValidade")
                myXML.WriteElementString("iniValid", Format(CDate(iniValidNova), "yyyy-MM"))
                myXML.WriteElementString("fimValid", Format(CDate(fimValidNova), "yyyy-MM"))
                myXML.WriteEndElement() ' </novaValidade>
                myXML.WriteEndElement() ' </alteracao>
            ElseIf IND = "E" Then
                myXML.WriteStartElement("exclusao")
                myXML.WriteStartElement("ideEntLig")
                myXML.WriteElementString("cnpjLig", cnpjLig)
                myXML.WriteElementString("iniValid", Format(CDate(iniValid), "yyyy-MM"))
                myXML.WriteElementString("fimValid", Format(CDate(fimValid), "yyyy-MM"))
                myXML.WriteEndElement() ' </ideEntLig>
                myXML.WriteEndElement() ' </exclusao>
            End If

            myXML.WriteEndElement() ' </infoLig>
            myXML.WriteEndElement() ' </evtTabLig>
            myXML.WriteEndElement() ' </Reinf>
            myXML.Close()

            ' Signing needs both connection strings and CaixaEntrada besides the GCD and
            ' Centralizador arguments.
            Dim GeraArquivoReinf As New TORROREXReinfPrincipalFuncoes(GCD, Centralizador, Me.CaixaEntrada, ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR)

            GeraArquivoReinf.GerarXMLEnvioLoteAssincronoAssinado(CaminhoArquivoXML, CaminhoArquivoXMLAssinado, ID)

            XMLEvt = System.IO.File.ReadAllText(CaminhoArquivoXMLAssinado)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If myXML IsNot Nothing Then myXML.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns False when a required field is missing for an inclusion or alteration, and the
    ''' reasons are appended to MensagemErro. An exclusion returns True without checks.
    ''' </summary>
    Public Function ValidaConteudo()
        Dim retorno = True

        If IND = "A" Or IND = "I" Then

            If tpEntLig.Length = 0 Then MensagemErro &= "Classificação da entidade ligada não informada." & vbNewLine
            If cnpjLig.Length = 0 Then MensagemErro &= "CNPJ da entidade ligada não informada." & vbNewLine

            ' MensagemErro is appended to and not cleared here, so text already in it from earlier
            ' also makes the result False.
            If MensagemErro.Length > 0 Then retorno = False

        End If


        Return retorno

    End Function

    ''' <summary>
    ''' Loads the stored row for ID into the fields, matching the first seven characters of
    ''' CaixaEntrada. If several rows match, the last one read wins; if none match, the fields keep
    ''' their values.
    ''' </summary>
    Public Sub BuscaRegistroIDR1050()
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Connection = DB

            SQL = "select * FROM R1050REINF"
            SQL += " where ID = " & Funcoes.aspas(ID)
            ' In SQL Server, SUBSTRING from position 0 with length 8 yields the first seven
            ' characters, which matches the seven characters Mid takes on the client.
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL += " order by ID desc "


            cmd.CommandText = SQL
            RS = cmd.ExecuteReader

            While RS.Read
                ID = RS("ID")
                iniValid = RS("iniValid")
                fimValid = RS("fimValid")
                IND = RS("IND")
                tpEntLig = RS("tpEntLig")
                cnpjLig = RS("cnpjLig")

                ' The new-validity dates are read only for alterations, since other kinds of
                ' record may not carry them.
                If IND = "A" Then
                    iniValidNova = RS("iniValidNova")
                    fimValidNova = RS("fimValidNova")
                End If

                XMLEvt = RS("XMLEvt")

            End While
            RS.Close()

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Binds a grid to the period's events for this CaixaEntrada's seven-character prefix. Each row
    ''' is joined to Participante by CNPJ to get the company name, so rows whose CNPJ has no
    ''' participant are not listed.
    ''' </summary>
    Public Sub PreencheGridRegistrosGravados(ByRef datagridview As DataGridView, ByVal Ano As String, ByVal Mes As String)
        Try
            'limpa os valores do grid e preenche com os dados retornados
            datagridview.DataSource = Nothing

            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Connection = DB

            SQL = "select ID, "
            SQL &= "cnpjLig as [CNPJ da entidade ligada], "
            SQL &= "p.razaosocial as [Razão Social], "
            SQL &= "DataHoraCriacao as [Data/Hora da criação], "
            SQL &= "Usuario, "
            ' Enviado is 'S' when a transmission log row exists for the same ID, CaixaEntrada
            ' prefix, year, month and current environment with one of three protocol/status
            ' combinations, and 'N' otherwise.
            SQL &= "Enviado = case "
            SQL &= "    when exists (select ID from REINFLogTransmissao l "
            SQL &= "            where "
            SQL &= "                l.ID = r.ID "
            SQL &= "                and SUBSTRING(l.CaixaEntrada,0,8) = SUBSTRING(r.CaixaEntrada,0,8) "
            SQL &= "                and l.Ano = r.Ano "
            SQL &= "                and l.Mes = r.Mes "
            SQL += "                and l.tpAmb = " & Funcoes.aspas(Reinv_var_tpAmb)
            SQL &= "                and (    (isnull(l.NumeroProtocolo,'') =  '' and l.cdStatus = '0' and l.cdStatusEve = '0') "
            SQL &= "                      or (isnull(l.NumeroProtocolo,'') <> '' and l.cdStatus = '2' and l.cdStatusEve = '0') "
            SQL &= "                      or (isnull(l.NumeroProtocolo,'') <> '' and l.cdStatus = '1' and isnull(l.cdStatusEve,'') = '') "
            SQL &= "                    ) "
            SQL &= "                ) "
            SQL &= "    then 'S' "
            SQL &= "    else 'N' end, "
            SQL &= "XMLEvt "
            SQL &= " from R1050REINF r with (NOLOCK), "
            SQL &= " Participante p with (NOLOCK)"
            SQL &= " where r.cnpjLig = p.cnpjcpf "
            SQL += " and Ano = " & Funcoes.aspas(Ano)
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(Me.CaixaEntrada, 1, 7))

            cmd.CommandText = SQL

            ' A local DataSet hides the class field, so each call binds the grid to a new table
            ' and the public DataSet is left unchanged.
            Dim DataSet As New DataSet
            Dim dtAtapter As New OleDbDataAdapter

            dtAtapter.SelectCommand = cmd
            dtAtapter.Fill(DataSet, "Eventos")
            datagridview.DataSource = DataSet.Tables("Eventos")
        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub
End Class
