' Holds one Reinf R-1070 process record (evtTabProcesso) in public fields and moves it between a
' SQL Server table, an XML event file and TORROREXReinfPrincipalFuncoes. A caller fills the
' fields, or loads them with BuscaRegistroIDR1070, and checks them with ValidaConteudo.
' GeraR1070XML writes the XML, hands the file to GerarXMLEnvioLoteAssincronoAssinado and reads the
' result into XMLEvt. SalvaR1070 then persists the fields, including whatever XMLEvt holds.
' BuscaUltimoIDR1070 supplies the next five-digit ID. The database methods share one
' OleDbConnection and one OleDbCommand, open the connection on entry, close it in Finally, and
' bind values by position through AdicionaParametro.
Imports RalvaNia.TORROREXMonitorWSFuncoes
Imports System.Data
Imports System.Data.OleDb
Imports System
Imports System.IO
Imports System.Xml
Imports System.Security.Cryptography.X509Certificates
Imports MideFen.CriptografiaFuncoes
Imports TORROREXReinfPrincipal.ReinfPrincipalFuncoes

Public Class R1070Funcoes

    ''' <summary>
    ''' Used only for SQLDate, which turns the date fields into SQL text inside SalvaR1070's INSERT.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes

    ''' <summary>
    ''' Every query runs on this connection string; the MYGASGER one is only passed on to
    ''' TORROREXReinfPrincipalFuncoes in GeraR1070XML.
    ''' </summary>
    Public ConnectionStringCENTRALIZADOR As String = ""
    Public ConnectionStringMYGASGER As String = ""
    ''' <summary>
    ''' Part of the row key in SalvaR1070. Its first 8 characters become nrInsc in the XML, and its
    ''' first 7 select the row in BuscaRegistroIDR1070.
    ''' </summary>
    Public CaixaEntrada As String = ""
    Public MySettingsUsuarioLogin As String = ""

    ''' <summary>
    ''' Shared by every method, and each one sets ConnectionString. ADO.NET allows that only while
    ''' the connection is closed, so the Finally blocks that close it are what let the next call
    ''' reuse it.
    ''' </summary>
    Private DB As New OleDbConnection
    ''' <summary>
    ''' One command object is reused across methods, so each method clears Parameters before
    ''' binding; leftover parameters would shift the positional ? bindings.
    ''' </summary>
    Private cmd As New OleDbCommand
    Private objTran As OleDbTransaction
    ' Objeto destinado a armazenar os dados retornados do banco de dados
    Public DataSet As New DataSet
    Private dtAdapter As New OleDbDataAdapter

    Private RS As OleDbDataReader

    Private SQL As String

    Public ID As String = ""
    Public PeriodoDe As String = ""
    Public PeriodoAte As String = ""
    Public IND As String = ""
    ''' <summary>
    ''' tpAmb, procEmi and verProc are only written into the XML. They are neither saved to nor
    ''' loaded from the table.
    ''' </summary>
    Public tpAmb As String = ""
    Public procEmi As String = ""
    Public verProc As String = ""
    Public tpProc As String = ""
    Public nrProc As String = ""
    Public codSusp As String = ""
    Public indSusp As String = ""
    Public dtDecisao As String = ""
    Public indDeposito As String = ""
    Public ufVara As String = ""
    Public codMunic As String = ""
    Public idVara As String = ""
    Public indAutoria As String = ""
    ''' <summary>
    ''' ValidaConteudo appends one message per line here.
    ''' </summary>
    Public MensagemErro As String = ""


    ''' <summary>
    ''' Only the IND = "A" branch writes these into the XML, and only for that value are they loaded
    ''' back from the table.
    ''' </summary>
    Public PeriodoDeNovaValidade As String = ""
    Public PeriodoAteNovaValidade As String = ""

    Public Usuario As String = ""
    Public Ano As String = ""
    Public Mes As String = ""

    ''' <summary>
    ''' Holds the file text read after GerarXMLEnvioLoteAssincronoAssinado has run; SalvaR1070
    ''' stores whatever is here.
    ''' </summary>
    Public XMLEvt As String = ""

    ''' <summary>
    ''' Returns the next ID as five characters. It takes the highest ID across the whole table, not
    ''' filtered by CaixaEntrada, adds 1 to its last five characters and zero-pads the result.
    ''' Example: a top ID of '00042' gives 43, padded to '00043'. An empty table yields no row, so
    ''' the fallback returns '00001'.
    ''' </summary>
    Function BuscaUltimoIDR1070()
        Try

            BuscaUltimoIDR1070 = ""
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            cmd.Connection = DB
            cmd.Parameters.Clear()
            ' RIGHT(...,5) + 1 relies on SQL Server converting the text to an integer. That drops
            ' the leading zeros, and PadLeft restores them.
            SQL = "select top 1  RIGHT(isnull(ID,''), 5) + 1 as NovoID " &
            "FROM R1070REINF " &
            "order by ID desc "
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader

            While RS.Read
                BuscaUltimoIDR1070 = RS("NovoID").ToString.PadLeft(5, "0")
            End While

            If BuscaUltimoIDR1070.ToString = "" Then
                BuscaUltimoIDR1070 = "00001"
            End If

        Catch ex As OleDbException
            ' Only the message text is carried over; the original exception is not attached as
            ' InnerException.
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Replaces the row for this ID and CaixaEntrada inside one transaction. The DELETE removes any
    ''' earlier version, and the INSERT then writes all fields, so saving twice leaves one row.
    ''' Returns True on success; failures are rethrown with a prefixed message.
    ''' </summary>
    Function SalvaR1070()
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            cmd.Connection = DB
            objTran = DB.BeginTransaction()
            cmd.Transaction = objTran

            cmd.Parameters.Clear()
            SQL = "delete R1070REINF " : SQL = SQL & "where ID = ?" : AdicionaParametro(ID)
            SQL = SQL & " and CaixaEntrada = ?" : AdicionaParametro(CaixaEntrada)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' The DELETE's two parameters must be cleared first; otherwise ID and CaixaEntrada
            ' would occupy the INSERT's first positional slots.
            cmd.Parameters.Clear()


            ' Placeholders and AdicionaParametro calls must stay in column order because OleDb
            ' binds ? by position. The 22 columns take 16 parameters, 5 SQLDate literals and
            ' GETDATE().
            SQL = "INSERT INTO R1070REINF ("
            SQL += "Ano," : SQL += "Mes,"
            SQL += "CaixaEntrada, " : SQL += "ID, " : SQL += "PeriodoDe, " : SQL += "PeriodoAte," : SQL += "PeriodoDeNovaValidade, " : SQL += "PeriodoAteNovaValidade,"
            SQL += "IND, " : SQL += "tpProc, " : SQL += "nrProc, " : SQL += "codSusp, " : SQL += "indSusp, " : SQL += "dtDecisao, " : SQL += "indDeposito, " : SQL += "ufVara, " : SQL += "codMunic, " : SQL += "idVara, " : SQL += "indAutoria,"
            SQL += "Usuario,"
            SQL += "DataHoraCriacao," : SQL += "XMLEvt" : SQL += ") values ("
            SQL = SQL & "?," : AdicionaParametro(Ano)
            SQL = SQL & "?," : AdicionaParametro(Mes)
            SQL = SQL & "?," : AdicionaParametro(CaixaEntrada)
            SQL = SQL & "?," : AdicionaParametro(ID)
            ' Dates are spliced in as SQL text returned by SQLDate and use no parameter slot, so
            ' no AdicionaParametro call goes with them.
            SQL = SQL & Funcoes.SQLDate(PeriodoDe, "S", "smalldatetime") & ","
            SQL = SQL & Funcoes.SQLDate(PeriodoAte, "S", "smalldatetime") & ","
            SQL = SQL & Funcoes.SQLDate(PeriodoDeNovaValidade, "S", "smalldatetime") & ","
            SQL = SQL & Funcoes.SQLDate(PeriodoAteNovaValidade, "S", "smalldatetime") & ","
            SQL = SQL & "?," : AdicionaParametro(IND)
            SQL = SQL & "?," : AdicionaParametro(tpProc)
            SQL = SQL & "?," : AdicionaParametro(nrProc)
            SQL = SQL & "?," : AdicionaParametro(codSusp)
            SQL = SQL & "?," : AdicionaParametro(indSusp)
            SQL = SQL & Funcoes.SQLDate(dtDecisao, "S", "smalldatetime") & ","
            SQL = SQL & "?," : AdicionaParametro(indDeposito)
            SQL = SQL & "?," : AdicionaParametro(ufVara)
            SQL = SQL & "?," : AdicionaParametro(codMunic)
            SQL = SQL & "?," : AdicionaParametro(idVara)
            SQL = SQL & "?," : AdicionaParametro(indAutoria)
            SQL = SQL & "?," : AdicionaParametro(Usuario)

            SQL += "GETDATE(),"

            SQL = SQL & "?)" : AdicionaParametro(XMLEvt)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            objTran.Commit()

            Return True

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' After Commit the transaction's Connection is Nothing, so this rollback runs only
            ' when an error left the transaction open.
            If objTran IsNot Nothing AndAlso objTran.Connection IsNot Nothing Then objTran.Rollback()
            ' Cleared so the shared command does not carry a finished transaction into the next
            ' method's queries.
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        End Try
    End Function


    ''' <summary>
    ''' Writes the event to Reinf_eve_R1070.xml under the given folder. It then passes that path as
    ''' both input and output to GerarXMLEnvioLoteAssincronoAssinado and reads the resulting file
    ''' into XMLEvt. Any error, including CDate failing on an empty or malformed date field, is
    ''' shown in a message box rather than thrown, and XMLEvt then keeps its previous value.
    ''' </summary>
    Public Sub GeraR1070XML(ByVal MySettingsPathNFeXML As String,
                            ByVal GCD As String,
                            ByVal Centralizador As String)

        Dim xmlEvento As XmlTextWriter = Nothing
        Try

            ' Both variables hold the same path, so whatever the routine writes to arquivoEnvio
            ' replaces the file it was given.
            Dim arquivo As String = MySettingsPathNFeXML & "\Reinf_eve_R1070.xml"
            Dim arquivoEnvio As String = MySettingsPathNFeXML & "\Reinf_eve_R1070.xml"
            ' With a Nothing encoding, XmlTextWriter writes UTF-8 and omits the encoding attribute
            ' from the declaration.
            xmlEvento = New XmlTextWriter(arquivo, Nothing)

            xmlEvento.WriteStartDocument()

            ' <Reinf>
            xmlEvento.WriteStartElement("Reinf") : xmlEvento.WriteAttributeString("xmlns", "http://www.reinf.esocial.gov.br/schemas/evtTabProcesso/v2_01_02")

            ' <evtTabProcesso>
            xmlEvento.WriteStartElement("evtTabProcesso") : xmlEvento.WriteAttributeString("id", "ID" & ID)

            ' <ideEvento>
            xmlEvento.WriteStartElement("ideEvento")
            xmlEvento.WriteElementString("tpAmb", tpAmb)
            xmlEvento.WriteElementString("procEmi", procEmi)
            xmlEvento.WriteElementString("verProc", verProc)
            xmlEvento.WriteEndElement()

            xmlEvento.WriteStartElement("ideContri")
            xmlEvento.WriteElementString("tpInsc", "1")
            ' nrInsc is the first 8 characters of CaixaEntrada; tpInsc is fixed at '1'.
            xmlEvento.WriteElementString("nrInsc", Mid(CaixaEntrada, 1, 8))
            xmlEvento.WriteEndElement()

            xmlEvento.WriteStartElement("infoProcesso")

            ' IND selects the child of infoProcesso: 'I' gives inclusao, 'A' gives alteracao and
            ' 'E' gives exclusao. Any other value leaves infoProcesso empty.
            If IND = "I" Then
                xmlEvento.WriteStartElement("inclusao")

                xmlEvento.WriteStartElement("ideProcesso")

                xmlEvento.WriteElementString("tpProc", tpProc)
                xmlEvento.WriteElementString("nrProc", nrProc)

                ' iniValid and fimValid keep only the year and month of the stored dates. CDate
                ' parses with the current culture, so the stored text must be a date that culture
                ' accepts.
                xmlEvento.WriteElementString("iniValid", Format(CDate(PeriodoDe), "yyyy-MM"))

                xmlEvento.WriteElementString("fimValid", Format(CDate(PeriodoAte), "yyyy-MM"))

                xmlEvento.WriteElementString("indAutoria", indAutoria)

                xmlEvento.WriteStartElement("infoSusp")
                xmlEvento.WriteElementString("codSusp", codSusp)
                xmlEvento.WriteElementString("indSusp", indSusp)
                ' Unlike the validity period, dtDecisao keeps the full day, as yyyy-MM-dd.
                xmlEvento.WriteElementString("dtDecisao", Format(CDate(dtDecisao), "yyyy-MM-dd"))
                xmlEvento.WriteElementString("indDeposito", indDeposito)
                xmlEvento.WriteEndElement()

                xmlEvento.WriteStartElement("dadosProcJud")
                xmlEvento.WriteElementString("ufVara", ufVara)
                xmlEvento.WriteElementString("codMunic", codMunic)
                xmlEvento.WriteElementString("idVara", idVara)
                xmlEvento.WriteEndElement()

                ' Closes ideProcesso, then inclusao.
                xmlEvento.WriteEndElement()
                xmlEvento.WriteEndElement()

            ElseIf IND = "A" Then

                xmlEvento.WriteStartElement("alteracao")

                xmlEvento.WriteStartElement("ideProcesso")

                xmlEvento.WriteElementString("tpProc", tpProc)
                xmlEvento.WriteElementString("nrProc", nrProc)

                xmlEvento.WriteElementString("iniValid", Format(CDate(PeriodoDe), "yyyy-MM"))

                xmlEvento.WriteElementString("fimValid", Format(CDate(PeriodoAte), "yyyy-MM"))

                xmlEvento.WriteElementString("indAutoria", indAutoria)

                xmlEvento.WriteStartElement("infoSusp")
                xmlEvento.WriteElementString("codSusp", codSusp)
                xmlEvento.WriteElementString("indSusp", indSusp)
                xmlEvento.WriteElementString("dtDecisao", Format(CDate(dtDecisao), "yyyy-MM-dd"))
                xmlEvento.WriteElementString("indDeposito", indDeposito)
                xmlEvento.WriteEndElement()

                xmlEvento.WriteStartElement("dadosProcJud")
                xmlEvento.WriteElementString("ufVara", ufVara)
                xmlEvento.WriteElementString("codMunic", codMunic)
                xmlEvento.WriteElementString("idVara", idVara)
                xmlEvento.WriteEndElement()

                ' ideProcesso is closed before novaValidade, so the new period is a sibling of
                ' ideProcesso inside alteracao rather than a child of it.
                xmlEvento.WriteEndElement()

                xmlEvento.WriteStartElement("novaValidade")

                xmlEvento.WriteElementString("iniValid", Format(CDate(PeriodoDeNovaValidade), "yyyy-MM"))

                xmlEvento.WriteElementString("fimValid", Format(CDate(PeriodoAteNovaValidade), "yyyy-MM"))

                xmlEvento.WriteEndElement()

                xmlEvento.WriteEndElement()

            ElseIf IND = "E" Then
                ' Exclusion carries only tpProc, nrProc and the period, with no infoSusp,
                ' dadosProcJud or indAutoria.
                xmlEvento.WriteStartElement("exclusao")

                xmlEvento.WriteStartElement("ideProcesso")

                xmlEvento.WriteElementString("tpProc", tpProc)
                xmlEvento.WriteElementString("nrProc", nrProc)
                ' Like the other branches, exclusion converts the stored period to year-month form.
                xmlEvento.WriteElementString("iniValid", Format(CDate(PeriodoDe), "yyyy-MM"))
                xmlEvento.WriteElementString("fimValid", Format(CDate(PeriodoAte), "yyyy-MM"))

                xmlEvento.WriteEndElement()
                xmlEvento.WriteEndElement()

            End If

            ' </infoProcesso>
            xmlEvento.WriteEndElement()

            ' </evtTabProcesso>
            xmlEvento.WriteEndElement()

            ' </Reinf>
            xmlEvento.WriteEndElement()
            ' Closing flushes and releases the file before the next routine reads it.
            xmlEvento.Close()

            Dim objTORROREXReinfPrincipalFuncoes As New TORROREXReinfPrincipalFuncoes(GCD, Centralizador, Me.CaixaEntrada, ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR)

            ' ID is passed along with the two paths; the constructor above receives both
            ' connection strings and CaixaEntrada.
            objTORROREXReinfPrincipalFuncoes.GerarXMLEnvioLoteAssincronoAssinado(arquivo, arquivoEnvio, Me.ID)

            XMLEvt = System.IO.File.ReadAllText(arquivoEnvio)
            xmlEvento.Close()

            XMLEvt = System.IO.File.ReadAllText(arquivoEnvio)


        Catch ex As Exception
            ' Errors are shown to the user instead of being propagated, so a normal return does
            ' not prove the XML was produced.
            MsgBox(ex.Message)
        Finally
            If xmlEvento IsNot Nothing Then xmlEvento.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Checks field combinations only for IND 'I' and 'A' and returns False when MensagemErro holds
    ''' any text. For other IND values it returns True without checking. MensagemErro is appended to
    ''' and never reset here, so text left from an earlier call also makes it return False.
    ''' </summary>
    Function ValidaConteudo()

        ValidaConteudo = True

        If IND = "A" Or IND = "I" Then

            ' indAutoria is required only when tpProc is '2'.
            If indAutoria.Length = 0 And tpProc = "2" Then
                MensagemErro += " - O preenchimento do Indicativo da Autoria da Ação Judicial é obrigatório se o Tipo de Processo Judicial selecionado é '2 - Judicial'" & vbNewLine
            End If

            ' With tpProc '1', indSusp must be 90, 92 or 03; with any other tpProc it must be none
            ' of those. Example: tpProc '2' with indSusp '92' fails the ElseIf test and adds the
            ' second message.
            If (indSusp <> "90" And indSusp <> "92" And indSusp <> "03") And tpProc = "1" Then
                MensagemErro += " - O preenchimento do Indicativo de Suspensão da Exigibilidade deve ser preenchido com '90' ou '92' se o Tipo de Processo Judicial selecionado é '1 - Administrativo'" & vbNewLine
            ElseIf (indSusp = "90" Or indSusp = "92" Or indSusp = "03") And tpProc <> "1" Then
                MensagemErro += " - O preenchimento do Indicativo de Suspensão da Exigibilidade não deve ser preenchido com '90' ou '92' se o Tipo de Processo Judicial selecionado é '2 - Judicial'" & vbNewLine
            End If

            ' indDeposito 'S' is rejected only when indSusp is '90'.
            If indDeposito = "S" And indSusp = "90" Then
                MensagemErro += " - O Indicativo de Depósito do Montante Integral deve ser preenchido com 'N' se o Indicativo de Suspensão de Exigibilidade está preenchido com '90'" & vbNewLine
            End If


            If MensagemErro.Length > 0 Then
                ValidaConteudo = False
                Exit Function
            End If


        End If
    End Function

    ''' <summary>
    ''' Loads the stored row for ID back into the fields, matching CaixaEntrada on its first 7
    ''' characters. If no row matches, the fields keep their current values; if several match, the
    ''' last row read wins.
    ''' </summary>
    Sub BuscaRegistroIDR1070()

        Try

            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            cmd.Connection = DB
            cmd.Parameters.Clear()
            SQL = "select * FROM R1070REINF"
            SQL += " where ID = ?" : AdicionaParametro(ID)
            ' SUBSTRING(x,0,8) in SQL Server starts before the first character, so it returns just
            ' the first 7, which is why Mid takes 7. Example: '12345678...' gives '1234567' on
            ' both sides.
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = ?" : AdicionaParametro(Mid(CaixaEntrada, 1, 7))
            SQL += " order by ID desc "
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader


            While RS.Read
                ' Each column is converted to String on assignment, and a NULL column throws,
                ' surfacing as the 'Mensagem:' exception. Dates come back as the current culture's
                ' date text, which GeraR1070XML later parses with CDate.
                ID = RS("ID")
                PeriodoDe = RS("PeriodoDe")
                PeriodoAte = RS("PeriodoAte")
                IND = RS("IND")
                tpProc = RS("tpProc")
                nrProc = RS("nrProc")
                codSusp = RS("codSusp")
                indSusp = RS("indSusp")
                dtDecisao = RS("dtDecisao")
                indDeposito = RS("indDeposito")
                ufVara = RS("ufVara")
                codMunic = RS("codMunic")
                idVara = RS("idVara")
                indAutoria = RS("indAutoria")

                ' The new validity period is read only for 'A'; for other values these fields keep
                ' what they held.
                If IND = "A" Then

                    PeriodoDeNovaValidade = RS("PeriodoDeNovaValidade")
                    PeriodoAteNovaValidade = RS("PeriodoAteNovaValidade")

                End If

                XMLEvt = RS("XMLEvt")
            End While

            RS.Close()

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Binds one positional OleDb parameter. The '?' name plays no part in matching, and Nothing is
    ''' sent as an empty string rather than DBNull.
    ''' </summary>
    Private Sub AdicionaParametro(ByVal valor As String)
        cmd.Parameters.AddWithValue("?", If(valor, ""))
    End Sub

End Class
